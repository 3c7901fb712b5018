' Drives a six-page setup wizard whose pages are tabs of tabControl_1. Pages change only when
' blCanChangPage has been set, and DoWork then runs the step for the newly selected page: check
' Office and VSTO, choose options, download the two zip packages, install, and finish. The
' download flags and WebClient fields are shared between DownloadFiles and the async completion
' handlers, so a failed download can be retried by going back a page and forward again. The
' install step reads the chosen options and zip paths, unpacks the archives, configures the Word
' add-in, and creates desktop shortcuts.
Imports System.Activator
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.IO
Imports System.Threading
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.VisualBasic.Devices
Imports System.Diagnostics
Public Class frmMain

    Dim h2pWebClient As WebClient
    ''' <summary>
    ''' The GUID with its dashes removed makes the zip name unique for each run; the path is
    ''' relative, so the file lands in the process's current directory.
    ''' </summary>
    Dim h2pZipFilePath As String = "h2p-" & System.Guid.NewGuid.ToString.Replace("-", "") & ".zip"
    ''' <summary>
    ''' Set to True either when the download succeeds or when the package is not selected, so
    ''' CheckDownLoadComplete can treat both cases alike.
    ''' </summary>
    Dim h2pDownloadComplete As Boolean = False
    ''' <summary>
    ''' Holds the time of the first progress event; later events measure the average download rate
    ''' from this moment.
    ''' </summary>
    Dim H2pLastUpdate As Date?

    Dim esetWebClient As WebClient
    Dim esetZipFilePath As String = "eset-" & System.Guid.NewGuid.ToString.Replace("-", "") & ".zip"
    Dim esetDownloadComplete As Boolean = False
    Dim esetLastUpdate As Date?

    Dim CFGWebClient As WebClient
    Dim CFGWebPath As String = "config.xml"
    Dim CFGWebClientComplete As Boolean = False
    ''' <summary>
    ''' A one-shot permit: tabControl_1_Selecting cancels any page change unless this is True, then
    ''' resets it to False, so each permit allows a single change.
    ''' </summary>
    Public blCanChangPage As Boolean = False
    ''' <summary>
    ''' Set after a successful install so that returning to the install page does not run the
    ''' installation again.
    ''' </summary>
    Public blIsInstalled As Boolean = False
#Region "Load"
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Shrinking the tab headers to almost nothing hides them, so pages are changed only from
        ' code and not by clicking a tab.
        tabControl_1.ItemSize = New Size(1, 1)
        tabControl_1.SelectedIndex = 0
        usrCtrl1.lbTitle.Text = "歡迎使用TIPO程式安裝精靈"
        usrCtrl1.lbDescription.Text = "系統將依序帶您完成所有安裝功能！"

        usrCtrl2.lbTitle.Text = "正在檢查您的Microsoft Office版本及相關功能"
        usrCtrl2.lbDescription.Text = "系統將自動檢查您的Office版本是否符合需求(Office 2007以上版本)，" & vbCrLf &
                "這可能需要幾分鐘時間..."

        usrCtrl3.lbTitle.Text = "安裝選項設定"
        usrCtrl3.lbDescription.Text = "請選取須安裝選項。"

        usrCtrl4.lbTitle.Text = "正在下載檔案"
        usrCtrl4.lbDescription.Text = "下載時間依各人網路速度不同，可能需要幾分鐘時間，請稍候！"

        usrCtrl5.lbTitle.Text = "程式安裝中"
        usrCtrl5.lbDescription.Text = "正在安裝程式必要檔案!"

        usrCtrl6.lbTitle.Text = "安裝精靈成功完成"
        usrCtrl6.lbDescription.Text = "您已成功完成安裝!"

        usrCtrl1.btnBack.Visible = False
        usrCtrl1.btnFinish.Visible = False

        usrCtrl2.btnBack.Enabled = False
        usrCtrl2.btnNext.Enabled = False
        usrCtrl2.btnFinish.Visible = False

        usrCtrl3.btnFinish.Visible = False
        usrCtrl4.btnBack.Enabled = False
        usrCtrl4.btnNext.Enabled = False
        usrCtrl4.btnFinish.Visible = False

        usrCtrl5.btnBack.Enabled = True
        usrCtrl5.btnNext.Enabled = False
        usrCtrl5.btnFinish.Visible = False

        usrCtrl6.pnl_2.Visible = False
    End Sub
#End Region

#Region "Check Page"
    ''' <summary>
    ''' Once both flags are True, DoCheckPage skips the whole check; together they also decide
    ''' whether the Word option can be chosen.
    ''' </summary>
    Private OfficePassCheck As Boolean = False
    Private VSTOPassCheck As Boolean = False
    Private Sub tabControl_1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabControl_1.Selecting
        If Not blCanChangPage Then
            e.Cancel = True
            Return
        End If

        ' AndAlso keeps checkBeforeDownload from running, and from showing its message box, for
        ' any index other than 3.
        If tabControl_1.SelectedIndex.Equals(3) AndAlso Not checkBeforeDownload() Then
            e.Cancel = True
        End If

        ' Resetting the permit here means even a cancelled change uses it up.
        blCanChangPage = False
    End Sub
    Private Sub tabControl_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabControl_1.SelectedIndexChanged
        DoWork()
    End Sub

    ''' <summary>
    ''' Each page's work runs when the page becomes selected, so going back and forward to a page
    ''' runs its work again; the workers guard themselves with flags or null checks.
    ''' </summary>
    Private Sub DoWork()
        If tabControl_1.SelectedIndex.Equals(1) Then
            DoCheckPage()
        ElseIf tabControl_1.SelectedIndex.Equals(2) Then
            DoInstallOption()
        ElseIf tabControl_1.SelectedIndex.Equals(3) Then
            ' Catches failures raised before any async download starts, such as StaticMethods
            ' failing to supply a download URI.
            Try
                DownloadFiles()
            Catch ex As Exception
                '無法取得下載網址(如更新服務無法連線)
                DownloadFailed(ex)
            End Try
        ElseIf tabControl_1.SelectedIndex.Equals(4) Then
            DoInstallAction()
        ElseIf tabControl_1.SelectedIndex.Equals(5) Then
            usrCtrl6.pnl_1.Visible = False
            usrCtrl6.pnl_2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Both checks run again unless both passed earlier, so a passed Office check is also repeated
    ''' when only VSTO failed.
    ''' </summary>
    Private Sub DoCheckPage()
        If Not (OfficePassCheck AndAlso VSTOPassCheck) Then
            '------------------------------------------
            lbCheckVSOT.Visible = False
            ' Timer1 animates ProgressBar1 while the checks block the UI thread; it is switched
            ' off and the bar is set to 100 once they finish.
            Timer1.Enabled = True
            If StaticMethods.CheckOfficeVersion(lbCheckOffice.Text) Then
                OfficePassCheck = True
            Else
                lbCheckOffice.ForeColor = Color.Red
            End If

            '------------------------------------------
            lbCheckVSOT.Visible = True
            If StaticMethods.VSTO_Installed Then
                VSTOPassCheck = True
                lbCheckVSOT.Text = "VSTO 已成功安裝！"
            Else
                ProgressBar1.Visible = True
                ' The VSTO install runs on a worker thread. The loop polls it every 10 ms, and
                ' Application.DoEvents lets pending window messages, including Timer1 ticks, run
                ' while the wait goes on.
                Dim thdInstallVSTO As New Thread(AddressOf StaticMethods.InstallVSTO)
                thdInstallVSTO.Start()
                While thdInstallVSTO.IsAlive
                    Thread.Sleep(10)
                    Application.DoEvents()
                End While

                ProgressBar1.Visible = False
                ' The installed state is read again after the worker ends, because the thread
                ' returns no result of its own.
                If StaticMethods.VSTO_Installed Then
                    VSTOPassCheck = True
                    lbCheckVSOT.Text = "VSTO 已成功安裝！"
                Else
                    VSTOPassCheck = False
                    lbCheckVSOT.Text = "未安裝VSTO Runtime元件，無法使用增益集功能！"
                    lbCheckVSOT.ForeColor = Color.Red
                End If
            End If
            '------------------------------------------
            ProgressBar1.Value = 100
            Timer1.Enabled = False

            ' The buttons are enabled whatever the outcome, so the user can continue even without
            ' VSTO; the Word option is then disabled on the next page.
            usrCtrl2.btnBack.Enabled = True
            usrCtrl2.btnNext.Enabled = True

        End If

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The bar rises by Step until it reaches 90, then drops to 80. For example, with Step 10
        ' it alternates 80 and 90 until DoCheckPage sets it to 100.
        If ProgressBar1.Value < 90 Then
            ProgressBar1.Value += ProgressBar1.Step
        Else
            ProgressBar1.Value = 80
        End If

    End Sub
#End Region

#Region "Option Install"
    Private Sub DoInstallOption()

        ' The defaults, including the Word checkbox state, are filled in only while the path box
        ' is empty, so returning to this page keeps the user's choices.
        If String.IsNullOrEmpty(txtInstallPath.Text) Then
            ' Collects the upper-case drive letters of fixed drives only, so removable and network
            ' drives are never proposed.
            Dim DriverList As List(Of String) = My.Computer.FileSystem.Drives.Where(Function(Drive) Drive.DriveType = IO.DriveType.Fixed).Select(Function(Drive) Drive.Name.ToUpper.
                                                        Substring(0, 1)).ToList

            If DriverList.Contains("D") Then
                txtInstallPath.Text = "D:\Syvebex"

            Else
                ' With no fixed drive, FirstOrDefault yields Nothing, which String.Format renders
                ' as empty text.
                txtInstallPath.Text = String.Format("{0}:\Syvebex\", DriverList.FirstOrDefault)

            End If

            If OfficePassCheck AndAlso VSTOPassCheck Then
                chkWord.Checked = True
                chkWord.Enabled = True
                ' The Replace removes an earlier marker before the marker is appended again.
                chkWord.Text = String.Format("{0} (建議安裝)", chkWord.Text.Replace("(建議安裝)", ""))
            Else
                chkWord.Checked = False
                chkWord.Enabled = False
                chkWord.Text = String.Format("{0} (無法安裝)", chkWord.Text.Replace("(無法安裝)", ""))
                chkWord.ForeColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False when a selected product's target folder already exists, or when checking
    ''' throws. Existing folders are joined with commas; for example, if both exist under
    ''' D:\Syvebex, the message lists "D:\Syvebex\SYVEBEXHtml2Pdf,D:\Syvebex\E-SET".
    ''' </summary>
    Private Function checkBeforeDownload() As Boolean

        Dim blResult As Boolean = True

        Dim strSyvebexHtml2pdf As String = txtInstallPath.Text + "\SYVEBEXHtml2Pdf"
        Dim streSetPath As String = txtInstallPath.Text + "\E-SET"
        Dim strResult As String = ""

        Try


            If chkH2p.Checked = True And Directory.Exists(strSyvebexHtml2pdf) = True Then
                strResult = strSyvebexHtml2pdf + ","
            End If

            If chkESET.Checked = True And Directory.Exists(streSetPath) = True Then
                strResult = strResult + streSetPath + ","
            End If

            If strResult.Length > 0 Then

                ' Drops the comma left after the last folder name.
                strResult = strResult.Substring(0, strResult.Length - 1)
                strResult = String.Format("{0}已經存在" & vbCrLf &
                                   "，為避免誤刪原有資料，請檢查原有資料夾並手動刪除後，再執行下一步進行安裝。", strResult)

                MessageBox.Show(strResult, "安裝前檢查", MessageBoxButtons.OK, MessageBoxIcon.Error)
                blResult = False
            End If
        Catch ex As Exception
            ' Any exception blocks the step without showing a message.
            blResult = False
        End Try

        Return blResult
    End Function
#End Region

#Region "Download"
    Private Sub DownloadFiles()
        ' A client left non-null means that download is running or has succeeded, so it is not
        ' started again. The failure handlers set the client back to Nothing, so only failed
        ' downloads restart when the page is revisited.
        If h2pWebClient Is Nothing Then
            If chkH2p.Checked Then
                pnlH2P.Visible = True
                Dim h2pUri As Uri = StaticMethods.html2Pdf_uri()
                h2pWebClient = New WebClient()
                AddHandler h2pWebClient.DownloadProgressChanged, AddressOf OnH2pDownLoadProgressChanged
                AddHandler h2pWebClient.DownloadFileCompleted, AddressOf OnH2pComplete
                h2pWebClient.DownloadFileAsync(h2pUri, h2pZipFilePath)
            Else
                ' An unselected package counts as done, so CheckDownLoadComplete can still enable
                ' Next.
                h2pDownloadComplete = True
            End If
        End If

        If esetWebClient Is Nothing Then
            If chkESET.Checked Then
                pnlESET.Visible = True
                Dim esetUri As Uri = StaticMethods.eSet_uri()
                esetWebClient = New WebClient()
                AddHandler esetWebClient.DownloadProgressChanged, AddressOf OneSetDownLoadProgressChanged
                AddHandler esetWebClient.DownloadFileCompleted, AddressOf OneSetComplete
                esetWebClient.DownloadFileAsync(esetUri, esetZipFilePath)
            Else
                esetDownloadComplete = True
            End If
        End If

        ' This call matters when neither package is selected: both flags are already True and no
        ' completion event will ever fire.
        CheckDownLoadComplete()
    End Sub

    ''' <summary>
    ''' WebClient raises progress events away from the UI thread, so Invoke runs the update on the
    ''' bar's thread. The first event only records the start time. Later events show the average
    ''' rate as bytes ÷ elapsed seconds ÷ 1,048,576; for example, 10,485,760 bytes after 5 s shows
    ''' 2.00 MB/sec.
    ''' </summary>
    Private Sub OnH2pDownLoadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        ' The disposed check skips events that arrive after the form has closed.
        If Not prgBar_H2P Is Nothing Then
            If Not prgBar_H2P.IsDisposed Then
                prgBar_H2P.Invoke(
                    Sub()
                        prgBar_H2P.Value = e.ProgressPercentage
                        If Not H2pLastUpdate.HasValue Then
                            lbDownMSG_H2P.Text = ""
                            H2pLastUpdate = DateAndTime.Now
                        Else
                            lbDownMSG_H2P.Text = String.Format("已下載：{0:n2} MB，共 {1:n2} MB，平均下載速率：{2:n2} MB/sec",
                                                               (e.BytesReceived / 1024 / 1024),
                                                               (e.TotalBytesToReceive / 1024 / 1024),
                                                               (e.BytesReceived / (DateAndTime.Now.Subtract(H2pLastUpdate)).TotalSeconds / 1024 / 1024))
                        End If
                    End Sub
                    )
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the HTML2PDF handler, but for the E-SET bar, label and start time.
    ''' </summary>
    Private Sub OneSetDownLoadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        If Not prgBar_ESET Is Nothing Then
            If Not prgBar_ESET.IsDisposed Then
                prgBar_ESET.Invoke(
                    Sub()
                        prgBar_ESET.Value = e.ProgressPercentage
                        If Not esetLastUpdate.HasValue Then
                            lbDownMSG_ESET.Text = ""
                            esetLastUpdate = DateAndTime.Now
                        Else
                            lbDownMSG_ESET.Text = String.Format("已下載：{0:n2} MB，共 {1:n2} MB，平均下載速率：{2:n2} MB/sec",
                                                                (e.BytesReceived / 1024 / 1024),
                                                                (e.TotalBytesToReceive / 1024 / 1024),
                                                                (e.BytesReceived / (DateAndTime.Now.Subtract(esetLastUpdate)).TotalSeconds / 1024 / 1024))
                        End If
                    End Sub
                    )
            End If
        End If
    End Sub

    Private Sub OnH2pComplete(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If Not e.Cancelled AndAlso e.Error Is Nothing Then
            ' success
            h2pDownloadComplete = True
            CheckDownLoadComplete()
        Else
            ' Clearing the client lets DownloadFiles start this download again after the user goes
            ' back and then forward.
            h2pWebClient = Nothing
            DownloadFailed(e.Error)
        End If
    End Sub

    Private Sub OneSetComplete(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If Not e.Cancelled AndAlso e.Error Is Nothing Then
            ' success
            esetDownloadComplete = True
            CheckDownLoadComplete()
        Else
            esetWebClient = Nothing
            DownloadFailed(e.Error)
        End If
    End Sub

    '下載失敗：顯示原因並啟用[上一步]，返回後再按[下一步]即重新下載未完成的檔案
    Private Sub DownloadFailed(ex As Exception)
        usrCtrl4.btnBack.Enabled = True
        MessageBox.Show(String.Format("下載失敗，錯誤原因：{0}", ex.Message), "下載失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Next is enabled only when both flags are True, which means every selected package has
    ''' finished downloading.
    ''' </summary>
    Private Sub CheckDownLoadComplete()
        If h2pDownloadComplete AndAlso esetDownloadComplete Then
            usrCtrl4.btnBack.Enabled = True
            usrCtrl4.btnNext.Enabled = True
            TextBox1.Text = String.Format("執行[下一步]前請先關閉{0}內所有檔案及程式，避免使用權限，造成無法安裝。", txtInstallPath.Text)
        End If
    End Sub
#End Region

#Region "Install Action"

    ''' <summary>
    ''' The steps run in a fixed order: check the folders, create the root folder, unzip, update the
    ''' template, register the Word add-in and run caspol, then create shortcuts. Each
    ''' AddProgressBarValue call animates the overall bar up to that stage's mark.
    ''' </summary>
    Private Sub DoInstallAction()
        If blIsInstalled Then
            Return
        End If

        Try
            Dim strInstallPath As String = txtInstallPath.Text

            AddProgressBarValue(5)
            ' The folder check runs again because folders may have appeared since the download
            ' page; on failure the method returns with blIsInstalled still False.
            If Not checkBeforeDownload() Then
                Return
            End If

            '建立install目錄

            If Not Directory.Exists(strInstallPath) Then
                Directory.CreateDirectory(strInstallPath)
            End If

            AddProgressBarValue(10)

            '安裝HTML2PDF
            If (chkH2p.Checked) Then
                ' The archive is expected to contain its own top-level folder, which the later
                ' steps address as SYVEBEXHtml2Pdf or E-SET under the install path.
                StaticMethods.UnZip(h2pZipFilePath, strInstallPath + "\", "")
            End If

            AddProgressBarValue(30)

            '安裝E-SET
            If chkESET.Checked Then
                StaticMethods.UnZip(esetZipFilePath, strInstallPath + "\", "")
            End If

            AddProgressBarValue(50)

            '更新TIPOHtml2PDF範本庫路徑(已修改參照路徑故免更新)
            '再重新編寫機關代碼，使用ZH-ITM查詢結果機關代碼偵測
            StaticMethods.UpdateTemplateForm(strInstallPath + "\SYVEBEXHtml2Pdf")

            AddProgressBarValue(76)

            '=====Word AddIn設定動作=====
            If chkWord.Checked Then
                StaticMethods.SyvebexWordAddInRegistry(strInstallPath + "\SYVEBEXHtml2Pdf")

                Dim strSyvebexHtml2pdf As String = strInstallPath + "\SYVEBEXHtml2Pdf"

                Dim startPath As String = "C:\Windows\Microsoft.Net\Framework"

                '取得最新config指定的網址
                StaticMethods.getServerURI("Config", strSyvebexHtml2pdf)

                ' A pointer size of 8 bytes means a 64-bit process, so the Framework64 directory
                ' is used.
                If (IntPtr.Size = 8) Then
                    startPath &= "64"
                End If

                startPath &= "\v4.0.30319\caspol.exe"

                Using myProcess As New Process()
                    myProcess.StartInfo.FileName = startPath
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

                    ' The caspol arguments are -u for the user policy level, -ag to add a code
                    ' group under All_Code, -url for every file in the add-in folder with the
                    ' FullTrust permission set, and -n and -d for the name and description, which
                    ' take the same text.
                    myProcess.StartInfo.Arguments = String.Format(" -u -ag All_Code -url ""{0}\*"" FullTrust -n ""{1}"" -d ""{1}""",
                                                                  strSyvebexHtml2pdf, "Tipo轉檔小工具"
                                                                 )
                    ' UseShellExecute must be False for standard input to be redirected.
                    myProcess.StartInfo.UseShellExecute = False
                    myProcess.StartInfo.RedirectStandardInput = True
                    myProcess.Start()

                    Thread.Sleep(500) '使用sleep 500 毫秒等待起殆啟動

                    ' Writing "y" answers caspol's confirmation prompt; WaitForExit then blocks
                    ' the UI until the tool ends.
                    myProcess.StandardInput.WriteLine("y")
                    myProcess.WaitForExit()
                End Using
            End If


            AddProgressBarValue(90)

            '----建立捷徑----
            '注意:務必先準備好要建立的捷徑
            '意即不可連結的檔案必須先存在才能存檔，
            '所以通常軟體安裝時都會先建立檔案再建立捷徑
            '--------------------------------------------
            If (chkShortCut.Checked) Then
                Dim objShell As Object
                Dim objSoftwareLnk As Object
                Dim objSyvebex2pdfLnk As Object
                ' The COM type is created from its class id and used through late-bound calls on
                ' Object, which compile only with Option Strict off.
                Dim typeShell As Type = System.Type.GetTypeFromCLSID(New Guid("72C24DD5-D70A-438B-8A42-98424B88AFB8"))
                objShell = Activator.CreateInstance(typeShell)

                If chkH2p.Checked Then
                    objSyvebex2pdfLnk = objShell.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\html2PDF.lnk")
                    objSyvebex2pdfLnk.TargetPath = strInstallPath + "\SYVEBEXHtml2Pdf\html2pdf.exe"
                    objSyvebex2pdfLnk.IconLocation = strInstallPath + "\SYVEBEXHtml2Pdf\html2pdf.exe"
                    objSyvebex2pdfLnk.WorkingDirectory = strInstallPath + "\SYVEBEXHtml2Pdf\"
                    objSyvebex2pdfLnk.Save()
                    ' Each shortcut's COM object is released right after it is saved; the shell
                    ' object is released last, after every shortcut made from it.
                    Marshal.FinalReleaseComObject(objSyvebex2pdfLnk)
                End If
                '----------------------------------------------------------------------------
                If chkESET.Checked Then
                    objSoftwareLnk = objShell.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\E-SET.lnk")
                    objSoftwareLnk.TargetPath = strInstallPath + "\E-SET\E-SET.exe"
                    objSoftwareLnk.IconLocation = strInstallPath + "\E-SET\E-SET.exe"
                    objSoftwareLnk.WorkingDirectory = strInstallPath + "\E-SET\"
                    objSoftwareLnk.Save()
                    Marshal.FinalReleaseComObject(objSoftwareLnk)
                End If
                Marshal.FinalReleaseComObject(objShell)
            End If

            AddProgressBarValue(100)
            Label9.Visible = True
            ' The wizard can move on only after this point; Cancel is disabled because the
            ' installation has finished.
            usrCtrl5.btnBack.Enabled = True
            usrCtrl5.btnNext.Enabled = True
            usrCtrl5.btnCancle.Enabled = False
            blIsInstalled = True
        Catch ioe As IOException
            '處理檔案被其他處理程序所使用(常見)
            MessageBox.Show(String.Format("安裝失敗，錯誤原因：{0}", ioe.Message), "安裝失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(String.Format("安裝失敗，錯誤原因：{0}", ex.Message), "安裝失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves prgBar_ALL from its current value toward the target in steps of 5, and each step runs
    ''' prgBar_Item from 0 to 100. The step count comes from floating division rounded into an
    ''' Integer; for example, going from 50 to 76 gives 26 / 5 = 5.2, so 5 steps are taken.
    ''' </summary>
    Private Sub AddProgressBarValue(iALL_NewValue As Integer)
        Dim iItemStep As Integer = 5
        Dim iStartValue As Integer = prgBar_ALL.Value
        Dim iAllStepCnt As Integer = (iALL_NewValue - iStartValue) / iItemStep

        For iAllCount As Integer = 1 To iAllStepCnt
            prgBar_Item.Value = 0
            ' This runs 21 times at 5 each, and Increment stops at the bar's maximum.
            For iItemCount As Integer = 1 To (100 / iItemStep) + 1
                prgBar_Item.Increment(iItemStep)
                lbItem.Text = prgBar_Item.Value.ToString + " %"
                If prgBar_ALL.Value > 100 Then
                    prgBar_ALL.Value = 100
                Else
                    ' The Floor term stays 0 until the last two item ticks, when it adds 1.
                    prgBar_ALL.Value = iStartValue + ((iAllCount - 1) * iItemStep) + Math.Floor(iItemStep * iItemCount / 100)
                End If
                lbALL.Text = prgBar_ALL.Value.ToString + " %"
                ' Each sleep followed by DoEvents repaints the bars, so the whole animation runs
                ' on the UI thread.
                Thread.Sleep(100)
                Application.DoEvents()
            Next

            prgBar_Item.Value = 100
            lbItem.Text = prgBar_Item.Value.ToString + " %"
            Thread.Sleep(200)
            Application.DoEvents()

            If prgBar_ALL.Value > 100 Then
                prgBar_ALL.Value = 100
            Else
                prgBar_ALL.Increment(iItemStep)
            End If
            lbALL.Text = prgBar_ALL.Value.ToString + " %"
            Thread.Sleep(100)
            Application.DoEvents()
        Next

        Exit Sub
    End Sub


#End Region

    ''' <summary>
    ''' The dialog opens at the current path, and the path changes only when the user confirms with
    ''' OK.
    ''' </summary>
    Private Sub btnBrows_Click(sender As Object, e As EventArgs) Handles btnBrows.Click
        Using dlg = New FolderBrowserDialog()
            dlg.SelectedPath = txtInstallPath.Text
            If (dlg.ShowDialog() = DialogResult.OK) Then
                txtInstallPath.Text = dlg.SelectedPath
            End If
        End Using
    End Sub

End Class
