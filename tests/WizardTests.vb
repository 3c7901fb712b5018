' Drives the setup wizard the way a user would, pressing the user controls' buttons through
' Wizard.Click inside Wizard.Run and answering any dialogs that appear. Each test first sets up
' the registry and folders it depends on. It then checks page indices, label texts and colours,
' and for installs, the files, registry values and caspol grant left afterwards. Settings, the
' installer file and package folders that a test changes are restored in Finally blocks, because
' every test shares one machine state and one stub server.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports Xunit

'精靈各頁的測試，經由 UserControl1 的按鈕操作 My.Forms.frmMain，使用 stubs/ 的替身 (tests/run.sh 啟動)
<Collection("Wizard")>
Public Class WizardTests

    ''' <summary>
    ''' The key name matches the manifest file without its extension, as SyvebexWordAddInRegistry
    ''' builds it; deleting it first means its presence afterwards proves the install wrote it.
    ''' </summary>
    Private Const strAddInKey As String = "Software\Microsoft\Office\Word\Addins\SyvebexWordAddIn"

    '由歡迎頁前往安裝選項頁，安裝於 strFolder，不建立捷徑 (mono 沒有 COM)
    Private Sub ToOptions(f As frmMain, strFolder As String)
        ' Moves from the welcome page to the check page, then to the options page at index 2.
        Click(f.usrCtrl1.btnNext)
        Click(f.usrCtrl2.btnNext)
        f.txtInstallPath.Text = strFolder
        f.chkShortCut.Checked = False
    End Sub

    <Fact>
    Sub Start_OpensOnWelcomePage()
        Wizard.Run(Sub(f)
                       Assert.Equal(0, f.tabControl_1.SelectedIndex)
                       Assert.Equal("歡迎使用TIPO程式安裝精靈", f.usrCtrl1.lbTitle.Text)
                       Assert.True(f.usrCtrl1.btnNext.Visible AndAlso f.usrCtrl1.btnCancle.Visible)
                       Assert.False(f.usrCtrl1.btnBack.Visible)
                   End Sub)
    End Sub

    <Fact>
    Sub NextAndBack_MoveOnePage_AndPagesChangeNoOtherWay()
        SetOffice("Word.Application.16")
        Wizard.Run(Sub(f)
                       Click(f.usrCtrl1.btnNext)
                       Assert.Equal(1, f.tabControl_1.SelectedIndex)
                       Click(f.usrCtrl2.btnBack)
                       Assert.Equal(0, f.tabControl_1.SelectedIndex)
                       ' Setting SelectedIndex directly is reverted to 0, so only the buttons
                       ' change pages.
                       f.tabControl_1.SelectedIndex = 2
                       Assert.Equal(0, f.tabControl_1.SelectedIndex)
                   End Sub)
    End Sub

    <Fact>
    Sub Cancel_AsksBeforeClosing()
        Wizard.Run(Sub(f)
                       ' Answering No keeps the form open, and Yes disposes it; a caption other
                       ' than Nothing shows that the question was asked each time.
                       Assert.NotNull(Click(f.usrCtrl1.btnCancle, DialogResult.No))
                       Assert.False(f.IsDisposed)
                       Assert.NotNull(Click(f.usrCtrl1.btnCancle, DialogResult.Yes))
                       Assert.True(f.IsDisposed)
                   End Sub)
    End Sub

    <Fact>
    Sub CheckPage_NoOfficeAndNoVstoInstaller_ReportsBothAndDisablesWordOption()
        SetOffice(Nothing)
        ' With no Office and the installer hidden, InstallVSTO fails quietly and both checks turn
        ' red.
        UninstallVsto(installer:=False)
        Try
            Wizard.Run(Sub(f)
                           Click(f.usrCtrl1.btnNext)
                           Assert.Equal("找不到Microsoft Office，無法使用增益集功能！", f.lbCheckOffice.Text)
                           Assert.Equal(Color.Red, f.lbCheckOffice.ForeColor)
                           Assert.Equal("未安裝VSTO Runtime元件，無法使用增益集功能！", f.lbCheckVSOT.Text)
                           Assert.Equal(Color.Red, f.lbCheckVSOT.ForeColor)

                           Click(f.usrCtrl2.btnNext)
                           Assert.False(f.chkWord.Enabled OrElse f.chkWord.Checked)
                           Assert.EndsWith("(無法安裝)", f.chkWord.Text)
                       End Sub)
        Finally
            ' Restores the installer even if an assertion failed, so later tests can install VSTO.
            UninstallVsto(installer:=True)
        End Try
    End Sub

    <Fact>
    Sub CheckPage_OfficeAndVstoInstaller_PassAndOptionsGetDefaults()
        SetOffice("Word.Application.16")
        ' The VSTO key is removed but the installer is present, so the check page runs the stub
        ' installer, which writes the Version value that VSTO_Installed then finds.
        UninstallVsto(installer:=True)
        Wizard.Run(Sub(f)
                       Click(f.usrCtrl1.btnNext)
                       Assert.Contains("16", f.lbCheckOffice.Text)
                       Assert.NotEqual(Color.Red, f.lbCheckOffice.ForeColor)
                       Assert.Equal("VSTO 已成功安裝！", f.lbCheckVSOT.Text)

                       Click(f.usrCtrl2.btnNext)
                       Assert.Equal(2, f.tabControl_1.SelectedIndex)
                       Assert.True(f.chkWord.Enabled AndAlso f.chkWord.Checked)
                       Assert.EndsWith("(建議安裝)", f.chkWord.Text)
                       ' Accepts either D:\Syvebex or "X:\Syvebex\" on any drive letter.
                       Assert.Matches("^(D:\\Syvebex|.:\\Syvebex\\)$", f.txtInstallPath.Text)

                       Dim strFolder As String = NewFolder()
                       f.txtInstallPath.Text = strFolder
                       ' The browse dialog is answered OK, and the textbox must still hold the
                       ' folder typed before it.
                       Assert.NotNull(Click(f.btnBrows, DialogResult.OK))
                       Assert.Equal(strFolder, f.txtInstallPath.Text)
                   End Sub)
    End Sub

    <Fact>
    Sub NextToDownload_WhenSyvebexHtml2PdfExists_ShowsErrorAndStaysOnOptions()
        SetOffice("Word.Application.16")
        Dim strFolder As String = NewFolder()
        ' An existing SYVEBEXHtml2Pdf subfolder makes Next raise the "安裝前檢查" dialog and keeps the
        ' wizard on the options page with the Html2Pdf panel hidden.
        Directory.CreateDirectory(Path.Combine(strFolder, "SYVEBEXHtml2Pdf"))
        Wizard.Run(Sub(f)
                       ToOptions(f, strFolder)
                       Assert.Equal("安裝前檢查", Click(f.usrCtrl3.btnNext))
                       Assert.Equal(2, f.tabControl_1.SelectedIndex)
                       Assert.True(f.tPageOption.Visible)
                       Assert.False(f.pnlH2P.Visible)
                   End Sub)
    End Sub

    <Fact>
    Sub DownloadAndInstall_AllPackages_InstallsAndFinishes()
        SetOffice("Word.Application.16")
        Registry.CurrentUser.DeleteSubKeyTree(strAddInKey, False)
        ' The target contains a space and sits in a fresh temp folder; "Syvebex Tools" itself does
        ' not exist yet.
        Dim strFolder As String = Path.Combine(NewFolder(), "Syvebex Tools")
        Wizard.Run(Sub(f)
                       ToOptions(f, strFolder)

                       Click(f.usrCtrl3.btnNext)
                       ' The download runs in the background; WaitFor pumps messages until Next on
                       ' the download page is enabled, for at most 30 seconds.
                       WaitFor(Function() f.usrCtrl4.btnNext.Enabled, 30)
                       Assert.Equal(100, f.prgBar_H2P.Value)
                       Assert.Equal(100, f.prgBar_ESET.Value)
                       Assert.Contains(strFolder, f.TextBox1.Text)

                       ' A successful install opens no dialog, so Click returns Nothing.
                       Assert.Null(Click(f.usrCtrl4.btnNext))
                       Assert.True(f.blIsInstalled)
                       Assert.True(f.usrCtrl5.btnNext.Enabled)

                       Click(f.usrCtrl5.btnNext)
                       Assert.True(f.usrCtrl6.btnFinish.Visible)
                       Click(f.usrCtrl6.btnFinish)
                       Assert.True(f.IsDisposed)
                   End Sub)

        ' The served zips keep their top folder, so files land in strFolder\SYVEBEXHtml2Pdf and
        ' strFolder\E-SET.
        Dim strH2p As String = Path.Combine(strFolder, "SYVEBEXHtml2Pdf")
        Assert.True(File.Exists(Path.Combine(strH2p, "html2pdf.exe")))
        Assert.True(File.Exists(Path.Combine(strFolder, "E-SET", "E-SET.exe")))
        Assert.True(File.Exists(Path.Combine(strH2p, "config.xml")))
        Dim strCode As String = XElement.Load(Path.Combine(strH2p, "ZH-ITM.xml")).Element("AgencyCode").Value
        ' After the install rewrote the template, its agency code must equal the one in
        ' ZH-ITM.xml.
        Assert.Equal(strCode, XElement.Load(Path.Combine(strH2p, "Template", "Form01.xml")).Element("AgencyCode").Value)
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(strAddInKey)
            Assert.Equal(3, key.GetValue("LoadBehavior"))
            Assert.Matches("SYVEBEXHtml2Pdf.SyvebexWordAddIn\.vsto\|vstolocal$", CStr(key.GetValue("Manifest")))
        End Using
        'caspol 替身記錄的授與：FullTrust 給安裝的增益集資料夾
        Dim grant As String() = File.ReadAllLines("caspol.log").Last().Split(ControlChars.Tab)
        Assert.Equal(strFolder & "\SYVEBEXHtml2Pdf\*", grant(Array.IndexOf(grant, "-url") + 1))
    End Sub

    <Fact>
    Sub Download_WhenServiceOrPackageFails_ShowsErrorAndDownloadsAgainAfterBack()
        SetOffice("Word.Application.16")
        Dim settings As Global.Setup.My.MySettings = Global.Setup.My.MySettings.Default
        Dim strService As String = settings.Setup_UpdateService_ClientUpdateService
        ' The E-SET package folder in the stub update server's build output, reached from the
        ' test's startup folder.
        Dim strESet As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "../../../../stubs/UpdateServer/bin/Debug/net48/packages/E-SET"))
        Try
            Wizard.Run(Sub(f)
                           ToOptions(f, NewFolder())
                           '更新服務無法連線
                           settings("Setup_UpdateService_ClientUpdateService") = "http://localhost:1/ClientUpdateService"
                           Assert.Equal("下載失敗", Click(f.usrCtrl3.btnNext))
                           Assert.True(f.usrCtrl4.btnBack.Enabled)
                           Assert.False(f.usrCtrl4.btnNext.Enabled)

                           '伺服器沒有 E-SET 套件
                           settings("Setup_UpdateService_ClientUpdateService") = strService
                           ' With the folder renamed, the stub answers 404 for E-SET.zip; this
                           ' failure comes from the background download, so Click waits up to 30
                           ' seconds for the dialog.
                           Directory.Move(strESet, strESet & ".hidden")
                           Click(f.usrCtrl4.btnBack)
                           Assert.Equal("下載失敗", Click(f.usrCtrl3.btnNext, waitSeconds:=30))
                           Assert.False(f.usrCtrl4.btnNext.Enabled)

                           Directory.Move(strESet & ".hidden", strESet)
                           Click(f.usrCtrl4.btnBack)
                           ' After the package is restored, Back and then Next start a fresh
                           ' download, which now completes.
                           Click(f.usrCtrl3.btnNext)
                           WaitFor(Function() f.usrCtrl4.btnNext.Enabled, 30)
                       End Sub)
        Finally
            ' Restores the service address and the package folder even after a failure, because
            ' later tests use both.
            settings("Setup_UpdateService_ClientUpdateService") = strService
            If Directory.Exists(strESet & ".hidden") Then Directory.Move(strESet & ".hidden", strESet)
        End Try
    End Sub

    <Fact>
    Sub Install_WordAddInWithoutHtml2Pdf_ShowsErrorAndStays()
        SetOffice("Word.Application.16")
        Dim strFolder As String = NewFolder()
        Wizard.Run(Sub(f)
                       ToOptions(f, strFolder)
                       ' Unchecking Html2Pdf while the Word add-in stays checked makes the install
                       ' step show "安裝失敗", leave blIsInstalled False and keep Next disabled.
                       f.chkH2p.Checked = False

                       Click(f.usrCtrl3.btnNext)
                       WaitFor(Function() f.usrCtrl4.btnNext.Enabled, 30)
                       Assert.Equal("安裝失敗", Click(f.usrCtrl4.btnNext))
                       Assert.False(f.blIsInstalled)
                       Assert.False(f.usrCtrl5.btnNext.Enabled)
                   End Sub)
        ' The E-SET files are still on disk after the failed install.
        Assert.True(File.Exists(Path.Combine(strFolder, "E-SET", "E-SET.exe")))
    End Sub

End Class
