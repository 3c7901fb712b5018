''' <summary>
''' Wires the Back, Next, Cancel and Finish buttons of a wizard page placed two levels inside a
''' TabControl. Back and Next set frmMain's blCanChangPage flag before moving to a neighbouring tab.
''' </summary>
Public Class UserControl1

    Private Sub btnCancle_Click(sender As Object, e As EventArgs) Handles btnCancle.Click
        ' frmMain is closed only if the user answers Yes.
        If MsgBox("確定結束安裝?", vbYesNo + vbQuestion) = vbYes Then
            frmMain.Close()
        End If
    End Sub

    Private Sub btnFinish_Click(sender As Object, e As EventArgs) Handles btnFinish.Click
        frmMain.Close()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        With frmMain
            ' Assumes the parent's parent is the TabControl.
            Dim tc As TabControl = Parent.Parent '此物件ˋ
            .blCanChangPage = True
            tc.SelectedIndex -= 1
        End With

    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        With frmMain
            Dim tc As TabControl = Parent.Parent '此物件ˋ
            .blCanChangPage = True
            tc.SelectedIndex += 1
        End With
    End Sub

    Private Sub btnNext_VisibleChanged(sender As Object, e As EventArgs) Handles btnNext.VisibleChanged
        lbNextMSG.Visible = False
    End Sub
End Class
