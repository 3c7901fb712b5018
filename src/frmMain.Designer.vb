<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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
        Me.components = New System.ComponentModel.Container()
        Me.tabControl_1 = New System.Windows.Forms.TabControl()
        Me.tPageWelcome = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.usrCtrl1 = New Setup.UserControl1()
        Me.tPageCheck = New System.Windows.Forms.TabPage()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbCheckVSOT = New System.Windows.Forms.Label()
        Me.lbCheckOffice = New System.Windows.Forms.Label()
        Me.usrCtrl2 = New Setup.UserControl1()
        Me.tPageOption = New System.Windows.Forms.TabPage()
        Me.pnlOption = New System.Windows.Forms.Panel()
        Me.btnBrows = New System.Windows.Forms.Button()
        Me.txtInstallPath = New System.Windows.Forms.TextBox()
        Me.chkShortCut = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkESET = New System.Windows.Forms.CheckBox()
        Me.chkH2p = New System.Windows.Forms.CheckBox()
        Me.chkWord = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.usrCtrl3 = New Setup.UserControl1()
        Me.tPageDownload = New System.Windows.Forms.TabPage()
        Me.pnlDownload = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.pnlESET = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.prgBar_ESET = New System.Windows.Forms.ProgressBar()
        Me.lbDownMSG_ESET = New System.Windows.Forms.Label()
        Me.pnlH2P = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.prgBar_H2P = New System.Windows.Forms.ProgressBar()
        Me.lbDownMSG_H2P = New System.Windows.Forms.Label()
        Me.usrCtrl4 = New Setup.UserControl1()
        Me.tPageInstall = New System.Windows.Forms.TabPage()
        Me.pnlInstall = New System.Windows.Forms.Panel()
        Me.lbItem = New System.Windows.Forms.Label()
        Me.lbALL = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.prgBar_Item = New System.Windows.Forms.ProgressBar()
        Me.prgBar_ALL = New System.Windows.Forms.ProgressBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.usrCtrl5 = New Setup.UserControl1()
        Me.tPageCompletion = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.usrCtrl6 = New Setup.UserControl1()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tabControl_1.SuspendLayout()
        Me.tPageWelcome.SuspendLayout()
        Me.tPageCheck.SuspendLayout()
        Me.tPageOption.SuspendLayout()
        Me.pnlOption.SuspendLayout()
        Me.tPageDownload.SuspendLayout()
        Me.pnlDownload.SuspendLayout()
        Me.pnlESET.SuspendLayout()
        Me.pnlH2P.SuspendLayout()
        Me.tPageInstall.SuspendLayout()
        Me.pnlInstall.SuspendLayout()
        Me.tPageCompletion.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl_1
        '
        Me.tabControl_1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabControl_1.Controls.Add(Me.tPageWelcome)
        Me.tabControl_1.Controls.Add(Me.tPageCheck)
        Me.tabControl_1.Controls.Add(Me.tPageOption)
        Me.tabControl_1.Controls.Add(Me.tPageDownload)
        Me.tabControl_1.Controls.Add(Me.tPageInstall)
        Me.tabControl_1.Controls.Add(Me.tPageCompletion)
        Me.tabControl_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl_1.ItemSize = New System.Drawing.Size(1, 5)
        Me.tabControl_1.Location = New System.Drawing.Point(0, 0)
        Me.tabControl_1.Margin = New System.Windows.Forms.Padding(4)
        Me.tabControl_1.Multiline = True
        Me.tabControl_1.Name = "tabControl_1"
        Me.tabControl_1.SelectedIndex = 0
        Me.tabControl_1.Size = New System.Drawing.Size(909, 631)
        Me.tabControl_1.TabIndex = 0
        '
        'tPageWelcome
        '
        Me.tPageWelcome.Controls.Add(Me.Label1)
        Me.tPageWelcome.Controls.Add(Me.usrCtrl1)
        Me.tPageWelcome.Location = New System.Drawing.Point(4, 4)
        Me.tPageWelcome.Margin = New System.Windows.Forms.Padding(1)
        Me.tPageWelcome.Name = "tPageWelcome"
        Me.tPageWelcome.Padding = New System.Windows.Forms.Padding(1)
        Me.tPageWelcome.Size = New System.Drawing.Size(901, 618)
        Me.tPageWelcome.TabIndex = 0
        Me.tPageWelcome.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(677, 512)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "請按[下一步]繼續"
        '
        'usrCtrl1
        '
        Me.usrCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrCtrl1.Location = New System.Drawing.Point(1, 1)
        Me.usrCtrl1.Margin = New System.Windows.Forms.Padding(5)
        Me.usrCtrl1.Name = "usrCtrl1"
        Me.usrCtrl1.Size = New System.Drawing.Size(899, 616)
        Me.usrCtrl1.TabIndex = 0
        '
        'tPageCheck
        '
        Me.tPageCheck.Controls.Add(Me.ProgressBar1)
        Me.tPageCheck.Controls.Add(Me.lbCheckVSOT)
        Me.tPageCheck.Controls.Add(Me.lbCheckOffice)
        Me.tPageCheck.Controls.Add(Me.usrCtrl2)
        Me.tPageCheck.Location = New System.Drawing.Point(4, 4)
        Me.tPageCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.tPageCheck.Name = "tPageCheck"
        Me.tPageCheck.Padding = New System.Windows.Forms.Padding(4)
        Me.tPageCheck.Size = New System.Drawing.Size(901, 618)
        Me.tPageCheck.TabIndex = 1
        Me.tPageCheck.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(221, 414)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(625, 29)
        Me.ProgressBar1.Step = 5
        Me.ProgressBar1.TabIndex = 3
        '
        'lbCheckVSOT
        '
        Me.lbCheckVSOT.AutoSize = True
        Me.lbCheckVSOT.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbCheckVSOT.Location = New System.Drawing.Point(216, 305)
        Me.lbCheckVSOT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbCheckVSOT.Name = "lbCheckVSOT"
        Me.lbCheckVSOT.Size = New System.Drawing.Size(278, 25)
        Me.lbCheckVSOT.TabIndex = 2
        Me.lbCheckVSOT.Text = "正在檢查您的VSOT安裝情形..."
        '
        'lbCheckOffice
        '
        Me.lbCheckOffice.AutoSize = True
        Me.lbCheckOffice.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbCheckOffice.Location = New System.Drawing.Point(216, 178)
        Me.lbCheckOffice.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbCheckOffice.Name = "lbCheckOffice"
        Me.lbCheckOffice.Size = New System.Drawing.Size(243, 25)
        Me.lbCheckOffice.TabIndex = 1
        Me.lbCheckOffice.Text = "正在檢查您的Office版本..."
        '
        'usrCtrl2
        '
        Me.usrCtrl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrCtrl2.Location = New System.Drawing.Point(4, 4)
        Me.usrCtrl2.Margin = New System.Windows.Forms.Padding(5)
        Me.usrCtrl2.Name = "usrCtrl2"
        Me.usrCtrl2.Size = New System.Drawing.Size(893, 610)
        Me.usrCtrl2.TabIndex = 0
        '
        'tPageOption
        '
        Me.tPageOption.Controls.Add(Me.pnlOption)
        Me.tPageOption.Controls.Add(Me.usrCtrl3)
        Me.tPageOption.Location = New System.Drawing.Point(4, 4)
        Me.tPageOption.Margin = New System.Windows.Forms.Padding(4)
        Me.tPageOption.Name = "tPageOption"
        Me.tPageOption.Size = New System.Drawing.Size(901, 618)
        Me.tPageOption.TabIndex = 2
        Me.tPageOption.UseVisualStyleBackColor = True
        '
        'pnlOption
        '
        Me.pnlOption.Controls.Add(Me.btnBrows)
        Me.pnlOption.Controls.Add(Me.txtInstallPath)
        Me.pnlOption.Controls.Add(Me.chkShortCut)
        Me.pnlOption.Controls.Add(Me.Label4)
        Me.pnlOption.Controls.Add(Me.chkESET)
        Me.pnlOption.Controls.Add(Me.chkH2p)
        Me.pnlOption.Controls.Add(Me.chkWord)
        Me.pnlOption.Controls.Add(Me.Label3)
        Me.pnlOption.Location = New System.Drawing.Point(197, 119)
        Me.pnlOption.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlOption.Name = "pnlOption"
        Me.pnlOption.Size = New System.Drawing.Size(673, 429)
        Me.pnlOption.TabIndex = 1
        '
        'btnBrows
        '
        Me.btnBrows.Location = New System.Drawing.Point(575, 251)
        Me.btnBrows.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrows.Name = "btnBrows"
        Me.btnBrows.Size = New System.Drawing.Size(57, 29)
        Me.btnBrows.TabIndex = 7
        Me.btnBrows.Text = "瀏覽"
        Me.btnBrows.UseVisualStyleBackColor = True
        '
        'txtInstallPath
        '
        Me.txtInstallPath.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtInstallPath.Location = New System.Drawing.Point(41, 254)
        Me.txtInstallPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInstallPath.Name = "txtInstallPath"
        Me.txtInstallPath.ReadOnly = True
        Me.txtInstallPath.Size = New System.Drawing.Size(524, 27)
        Me.txtInstallPath.TabIndex = 6
        '
        'chkShortCut
        '
        Me.chkShortCut.AutoSize = True
        Me.chkShortCut.Checked = True
        Me.chkShortCut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShortCut.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkShortCut.Location = New System.Drawing.Point(41, 314)
        Me.chkShortCut.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShortCut.Name = "chkShortCut"
        Me.chkShortCut.Size = New System.Drawing.Size(146, 28)
        Me.chkShortCut.TabIndex = 5
        Me.chkShortCut.Text = "建立桌面捷徑"
        Me.chkShortCut.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(36, 225)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 24)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "系統安裝路徑"
        '
        'chkESET
        '
        Me.chkESET.AutoSize = True
        Me.chkESET.Checked = True
        Me.chkESET.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkESET.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkESET.Location = New System.Drawing.Point(41, 169)
        Me.chkESET.Margin = New System.Windows.Forms.Padding(4)
        Me.chkESET.Name = "chkESET"
        Me.chkESET.Size = New System.Drawing.Size(272, 28)
        Me.chkESET.TabIndex = 3
        Me.chkESET.Text = "安裝E-SET電子服務快遞工具"
        Me.chkESET.UseVisualStyleBackColor = True
        '
        'chkH2p
        '
        Me.chkH2p.AutoSize = True
        Me.chkH2p.Checked = True
        Me.chkH2p.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkH2p.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkH2p.Location = New System.Drawing.Point(41, 115)
        Me.chkH2p.Margin = New System.Windows.Forms.Padding(4)
        Me.chkH2p.Name = "chkH2p"
        Me.chkH2p.Size = New System.Drawing.Size(485, 28)
        Me.chkH2p.TabIndex = 2
        Me.chkH2p.Text = "安裝Html2pdf(適用於Office2003或Windows Server)"
        Me.chkH2p.UseVisualStyleBackColor = True
        '
        'chkWord
        '
        Me.chkWord.AutoSize = True
        Me.chkWord.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chkWord.Location = New System.Drawing.Point(41, 65)
        Me.chkWord.Margin = New System.Windows.Forms.Padding(4)
        Me.chkWord.Name = "chkWord"
        Me.chkWord.Size = New System.Drawing.Size(272, 28)
        Me.chkWord.TabIndex = 1
        Me.chkWord.Text = "安裝Office Word增益集工具"
        Me.chkWord.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(36, 19)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "選取安裝項目"
        '
        'usrCtrl3
        '
        Me.usrCtrl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrCtrl3.Location = New System.Drawing.Point(0, 0)
        Me.usrCtrl3.Margin = New System.Windows.Forms.Padding(5)
        Me.usrCtrl3.Name = "usrCtrl3"
        Me.usrCtrl3.Size = New System.Drawing.Size(901, 618)
        Me.usrCtrl3.TabIndex = 0
        '
        'tPageDownload
        '
        Me.tPageDownload.Controls.Add(Me.pnlDownload)
        Me.tPageDownload.Controls.Add(Me.usrCtrl4)
        Me.tPageDownload.Location = New System.Drawing.Point(4, 4)
        Me.tPageDownload.Margin = New System.Windows.Forms.Padding(4)
        Me.tPageDownload.Name = "tPageDownload"
        Me.tPageDownload.Size = New System.Drawing.Size(901, 618)
        Me.tPageDownload.TabIndex = 3
        Me.tPageDownload.UseVisualStyleBackColor = True
        '
        'pnlDownload
        '
        Me.pnlDownload.Controls.Add(Me.TextBox1)
        Me.pnlDownload.Controls.Add(Me.pnlESET)
        Me.pnlDownload.Controls.Add(Me.pnlH2P)
        Me.pnlDownload.Location = New System.Drawing.Point(216, 119)
        Me.pnlDownload.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.Size = New System.Drawing.Size(675, 426)
        Me.pnlDownload.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(21, 368)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(636, 43)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "執行[下一步]前請先關閉安裝資料夾內所有檔案及程式，避免使用權限，造成無法安裝。"
        Me.TextBox1.Visible = False
        '
        'pnlESET
        '
        Me.pnlESET.Controls.Add(Me.Label7)
        Me.pnlESET.Controls.Add(Me.prgBar_ESET)
        Me.pnlESET.Controls.Add(Me.lbDownMSG_ESET)
        Me.pnlESET.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlESET.Location = New System.Drawing.Point(0, 159)
        Me.pnlESET.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlESET.Name = "pnlESET"
        Me.pnlESET.Size = New System.Drawing.Size(675, 159)
        Me.pnlESET.TabIndex = 7
        Me.pnlESET.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 11)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 24)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "E-SET下載進度"
        '
        'prgBar_ESET
        '
        Me.prgBar_ESET.Location = New System.Drawing.Point(32, 52)
        Me.prgBar_ESET.Margin = New System.Windows.Forms.Padding(4)
        Me.prgBar_ESET.Name = "prgBar_ESET"
        Me.prgBar_ESET.Size = New System.Drawing.Size(521, 29)
        Me.prgBar_ESET.TabIndex = 4
        '
        'lbDownMSG_ESET
        '
        Me.lbDownMSG_ESET.AutoSize = True
        Me.lbDownMSG_ESET.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbDownMSG_ESET.Location = New System.Drawing.Point(40, 98)
        Me.lbDownMSG_ESET.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDownMSG_ESET.Name = "lbDownMSG_ESET"
        Me.lbDownMSG_ESET.Size = New System.Drawing.Size(61, 22)
        Me.lbDownMSG_ESET.TabIndex = 5
        Me.lbDownMSG_ESET.Text = "下載中"
        '
        'pnlH2P
        '
        Me.pnlH2P.Controls.Add(Me.Label5)
        Me.pnlH2P.Controls.Add(Me.prgBar_H2P)
        Me.pnlH2P.Controls.Add(Me.lbDownMSG_H2P)
        Me.pnlH2P.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlH2P.Location = New System.Drawing.Point(0, 0)
        Me.pnlH2P.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlH2P.Name = "pnlH2P"
        Me.pnlH2P.Size = New System.Drawing.Size(675, 159)
        Me.pnlH2P.TabIndex = 6
        Me.pnlH2P.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 21)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(179, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Html2PDF下載進度"
        '
        'prgBar_H2P
        '
        Me.prgBar_H2P.Location = New System.Drawing.Point(32, 62)
        Me.prgBar_H2P.Margin = New System.Windows.Forms.Padding(4)
        Me.prgBar_H2P.Name = "prgBar_H2P"
        Me.prgBar_H2P.Size = New System.Drawing.Size(521, 29)
        Me.prgBar_H2P.TabIndex = 1
        '
        'lbDownMSG_H2P
        '
        Me.lbDownMSG_H2P.AutoSize = True
        Me.lbDownMSG_H2P.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbDownMSG_H2P.Location = New System.Drawing.Point(40, 108)
        Me.lbDownMSG_H2P.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDownMSG_H2P.Name = "lbDownMSG_H2P"
        Me.lbDownMSG_H2P.Size = New System.Drawing.Size(61, 22)
        Me.lbDownMSG_H2P.TabIndex = 2
        Me.lbDownMSG_H2P.Text = "下載中"
        '
        'usrCtrl4
        '
        Me.usrCtrl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrCtrl4.Location = New System.Drawing.Point(0, 0)
        Me.usrCtrl4.Margin = New System.Windows.Forms.Padding(5)
        Me.usrCtrl4.Name = "usrCtrl4"
        Me.usrCtrl4.Size = New System.Drawing.Size(901, 618)
        Me.usrCtrl4.TabIndex = 0
        '
        'tPageInstall
        '
        Me.tPageInstall.Controls.Add(Me.pnlInstall)
        Me.tPageInstall.Controls.Add(Me.usrCtrl5)
        Me.tPageInstall.Location = New System.Drawing.Point(4, 4)
        Me.tPageInstall.Margin = New System.Windows.Forms.Padding(4)
        Me.tPageInstall.Name = "tPageInstall"
        Me.tPageInstall.Size = New System.Drawing.Size(901, 618)
        Me.tPageInstall.TabIndex = 4
        Me.tPageInstall.UseVisualStyleBackColor = True
        '
        'pnlInstall
        '
        Me.pnlInstall.Controls.Add(Me.lbItem)
        Me.pnlInstall.Controls.Add(Me.lbALL)
        Me.pnlInstall.Controls.Add(Me.Label9)
        Me.pnlInstall.Controls.Add(Me.prgBar_Item)
        Me.pnlInstall.Controls.Add(Me.prgBar_ALL)
        Me.pnlInstall.Controls.Add(Me.Label8)
        Me.pnlInstall.Controls.Add(Me.Label6)
        Me.pnlInstall.Location = New System.Drawing.Point(239, 154)
        Me.pnlInstall.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlInstall.Name = "pnlInstall"
        Me.pnlInstall.Size = New System.Drawing.Size(639, 392)
        Me.pnlInstall.TabIndex = 1
        '
        'lbItem
        '
        Me.lbItem.AutoSize = True
        Me.lbItem.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbItem.Location = New System.Drawing.Point(156, 158)
        Me.lbItem.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbItem.Name = "lbItem"
        Me.lbItem.Size = New System.Drawing.Size(43, 24)
        Me.lbItem.TabIndex = 6
        Me.lbItem.Text = "0 %"
        '
        'lbALL
        '
        Me.lbALL.AutoSize = True
        Me.lbALL.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbALL.Location = New System.Drawing.Point(156, 32)
        Me.lbALL.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbALL.Name = "lbALL"
        Me.lbALL.Size = New System.Drawing.Size(43, 24)
        Me.lbALL.TabIndex = 5
        Me.lbALL.Text = "0 %"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(423, 356)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 22)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "請按[下一步]繼續"
        Me.Label9.Visible = False
        '
        'prgBar_Item
        '
        Me.prgBar_Item.Location = New System.Drawing.Point(44, 201)
        Me.prgBar_Item.Margin = New System.Windows.Forms.Padding(4)
        Me.prgBar_Item.Name = "prgBar_Item"
        Me.prgBar_Item.Size = New System.Drawing.Size(521, 29)
        Me.prgBar_Item.TabIndex = 3
        '
        'prgBar_ALL
        '
        Me.prgBar_ALL.Location = New System.Drawing.Point(44, 81)
        Me.prgBar_ALL.Margin = New System.Windows.Forms.Padding(4)
        Me.prgBar_ALL.Name = "prgBar_ALL"
        Me.prgBar_ALL.Size = New System.Drawing.Size(521, 29)
        Me.prgBar_ALL.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(39, 158)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 24)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "項目進度"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(39, 32)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "整體進度"
        '
        'usrCtrl5
        '
        Me.usrCtrl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrCtrl5.Location = New System.Drawing.Point(0, 0)
        Me.usrCtrl5.Margin = New System.Windows.Forms.Padding(5)
        Me.usrCtrl5.Name = "usrCtrl5"
        Me.usrCtrl5.Size = New System.Drawing.Size(901, 618)
        Me.usrCtrl5.TabIndex = 0
        '
        'tPageCompletion
        '
        Me.tPageCompletion.Controls.Add(Me.Label2)
        Me.tPageCompletion.Controls.Add(Me.usrCtrl6)
        Me.tPageCompletion.Location = New System.Drawing.Point(4, 4)
        Me.tPageCompletion.Margin = New System.Windows.Forms.Padding(4)
        Me.tPageCompletion.Name = "tPageCompletion"
        Me.tPageCompletion.Size = New System.Drawing.Size(901, 618)
        Me.tPageCompletion.TabIndex = 5
        Me.tPageCompletion.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(629, 500)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "請按[完成]結束安裝精靈"
        '
        'usrCtrl6
        '
        Me.usrCtrl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrCtrl6.Location = New System.Drawing.Point(0, 0)
        Me.usrCtrl6.Margin = New System.Windows.Forms.Padding(5)
        Me.usrCtrl6.Name = "usrCtrl6"
        Me.usrCtrl6.Size = New System.Drawing.Size(901, 618)
        Me.usrCtrl6.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(909, 631)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabControl_1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(927, 676)
        Me.MinimumSize = New System.Drawing.Size(927, 676)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TIPO程式安裝精靈"
        Me.tabControl_1.ResumeLayout(False)
        Me.tPageWelcome.ResumeLayout(False)
        Me.tPageWelcome.PerformLayout()
        Me.tPageCheck.ResumeLayout(False)
        Me.tPageCheck.PerformLayout()
        Me.tPageOption.ResumeLayout(False)
        Me.pnlOption.ResumeLayout(False)
        Me.pnlOption.PerformLayout()
        Me.tPageDownload.ResumeLayout(False)
        Me.pnlDownload.ResumeLayout(False)
        Me.pnlDownload.PerformLayout()
        Me.pnlESET.ResumeLayout(False)
        Me.pnlESET.PerformLayout()
        Me.pnlH2P.ResumeLayout(False)
        Me.pnlH2P.PerformLayout()
        Me.tPageInstall.ResumeLayout(False)
        Me.pnlInstall.ResumeLayout(False)
        Me.pnlInstall.PerformLayout()
        Me.tPageCompletion.ResumeLayout(False)
        Me.tPageCompletion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabControl_1 As TabControl
    Friend WithEvents tPageWelcome As TabPage
    Friend WithEvents tPageCheck As TabPage
    Friend WithEvents tPageOption As TabPage
    Friend WithEvents tPageDownload As TabPage
    Friend WithEvents tPageInstall As TabPage
    Friend WithEvents tPageCompletion As TabPage
    Friend WithEvents usrCtrl6 As UserControl1
    Friend WithEvents usrCtrl1 As UserControl1
    Friend WithEvents usrCtrl2 As UserControl1
    Friend WithEvents usrCtrl3 As UserControl1
    Friend WithEvents usrCtrl4 As UserControl1
    Friend WithEvents usrCtrl5 As UserControl1
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lbCheckVSOT As Label
    Friend WithEvents lbCheckOffice As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents pnlOption As Panel
    Friend WithEvents btnBrows As Button
    Friend WithEvents txtInstallPath As TextBox
    Friend WithEvents chkShortCut As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chkESET As CheckBox
    Friend WithEvents chkH2p As CheckBox
    Friend WithEvents chkWord As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents pnlDownload As Panel
    Friend WithEvents lbDownMSG_ESET As Label
    Friend WithEvents prgBar_ESET As ProgressBar
    Friend WithEvents Label7 As Label
    Friend WithEvents lbDownMSG_H2P As Label
    Friend WithEvents prgBar_H2P As ProgressBar
    Friend WithEvents Label5 As Label
    Friend WithEvents pnlInstall As Panel
    Friend WithEvents prgBar_ALL As ProgressBar
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents prgBar_Item As ProgressBar
    Friend WithEvents Label9 As Label
    Friend WithEvents pnlESET As Panel
    Friend WithEvents pnlH2P As Panel
    Friend WithEvents lbItem As Label
    Friend WithEvents lbALL As Label
    Friend WithEvents TextBox1 As TextBox
End Class
