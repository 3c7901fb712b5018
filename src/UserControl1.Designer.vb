<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl1
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lbDescription = New System.Windows.Forms.Label()
        Me.lbTitle = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnl_2 = New System.Windows.Forms.Panel()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.pnl_1 = New System.Windows.Forms.Panel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancle = New System.Windows.Forms.Button()
        Me.pnlContent = New System.Windows.Forms.Panel()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lbNextMSG = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnl_2.SuspendLayout()
        Me.pnl_1.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lbDescription)
        Me.pnlTop.Controls.Add(Me.lbTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(439, 101)
        Me.pnlTop.TabIndex = 0
        '
        'lbDescription
        '
        Me.lbDescription.AutoSize = True
        Me.lbDescription.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbDescription.Location = New System.Drawing.Point(45, 54)
        Me.lbDescription.Margin = New System.Windows.Forms.Padding(3)
        Me.lbDescription.Name = "lbDescription"
        Me.lbDescription.Size = New System.Drawing.Size(101, 19)
        Me.lbDescription.TabIndex = 1
        Me.lbDescription.Text = "lbDescription"
        '
        'lbTitle
        '
        Me.lbTitle.AutoSize = True
        Me.lbTitle.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbTitle.Location = New System.Drawing.Point(15, 14)
        Me.lbTitle.Name = "lbTitle"
        Me.lbTitle.Size = New System.Drawing.Size(76, 26)
        Me.lbTitle.TabIndex = 0
        Me.lbTitle.Text = "lbTitle"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.pnl_2)
        Me.pnlBottom.Controls.Add(Me.pnl_1)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 360)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(567, 52)
        Me.pnlBottom.TabIndex = 1
        '
        'pnl_2
        '
        Me.pnl_2.Controls.Add(Me.btnFinish)
        Me.pnl_2.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl_2.Location = New System.Drawing.Point(96, 0)
        Me.pnl_2.Name = "pnl_2"
        Me.pnl_2.Size = New System.Drawing.Size(178, 50)
        Me.pnl_2.TabIndex = 5
        '
        'btnFinish
        '
        Me.btnFinish.Location = New System.Drawing.Point(82, 12)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(75, 23)
        Me.btnFinish.TabIndex = 3
        Me.btnFinish.Text = "完成"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'pnl_1
        '
        Me.pnl_1.Controls.Add(Me.btnNext)
        Me.pnl_1.Controls.Add(Me.btnBack)
        Me.pnl_1.Controls.Add(Me.btnCancle)
        Me.pnl_1.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl_1.Location = New System.Drawing.Point(274, 0)
        Me.pnl_1.Name = "pnl_1"
        Me.pnl_1.Size = New System.Drawing.Size(291, 50)
        Me.pnl_1.TabIndex = 4
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(132, 12)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "下一步＞"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(51, 12)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "＜上一步"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancle
        '
        Me.btnCancle.Location = New System.Drawing.Point(213, 12)
        Me.btnCancle.Name = "btnCancle"
        Me.btnCancle.Size = New System.Drawing.Size(75, 23)
        Me.btnCancle.TabIndex = 2
        Me.btnCancle.Text = "取消"
        Me.btnCancle.UseVisualStyleBackColor = True
        '
        'pnlContent
        '
        Me.pnlContent.Controls.Add(Me.lbNextMSG)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlContent.Location = New System.Drawing.Point(0, 113)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(439, 247)
        Me.pnlContent.TabIndex = 2
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.SystemColors.HotTrack
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(128, 360)
        Me.pnlLeft.TabIndex = 3
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlContent)
        Me.pnlRight.Controls.Add(Me.pnlTop)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(128, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(439, 360)
        Me.pnlRight.TabIndex = 4
        '
        'lbNextMSG
        '
        Me.lbNextMSG.AutoSize = True
        Me.lbNextMSG.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbNextMSG.ForeColor = System.Drawing.Color.Blue
        Me.lbNextMSG.Location = New System.Drawing.Point(297, 218)
        Me.lbNextMSG.Name = "lbNextMSG"
        Me.lbNextMSG.Size = New System.Drawing.Size(120, 17)
        Me.lbNextMSG.TabIndex = 0
        Me.lbNextMSG.Text = "請點選[下一步]繼續"
        Me.lbNextMSG.Visible = False
        '
        'UserControl1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlBottom)
        Me.Name = "UserControl1"
        Me.Size = New System.Drawing.Size(567, 412)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnl_2.ResumeLayout(False)
        Me.pnl_1.ResumeLayout(False)
        Me.pnlContent.ResumeLayout(False)
        Me.pnlContent.PerformLayout()
        Me.pnlRight.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As Panel
    Friend WithEvents lbDescription As Label
    Friend WithEvents lbTitle As Label
    Friend WithEvents pnlBottom As Panel
    Friend WithEvents btnFinish As Button
    Friend WithEvents btnCancle As Button
    Friend WithEvents btnNext As Button
    Friend WithEvents btnBack As Button
    Friend WithEvents pnlContent As Panel
    Friend WithEvents pnlLeft As Panel
    Friend WithEvents pnlRight As Panel
    Friend WithEvents pnl_2 As Panel
    Friend WithEvents pnl_1 As Panel
    Friend WithEvents lbNextMSG As Label
End Class
