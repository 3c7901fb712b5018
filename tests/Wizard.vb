' Runs wizard tests on one dedicated STA thread. Run queues each test there, shows the form,
' blocks the calling test thread until the action ends, and then rethrows any failure on that
' thread. Click and WaitFor depend on this thread's message loop, so they are called from inside a
' Run action. Click answers modal dialogs with a timer that keeps firing while the dialog runs its
' own loop. The other helpers prepare registry keys, the VSTO installer file and empty temp
' folders.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32

'測試輔助：所有表單動作在同一條 UI 執行緒上執行 (My.Forms 的預設執行個體依執行緒區分，
'UserControl1 的按鈕作用於該執行緒的 My.Forms.frmMain，與程式本身相同)
Module Wizard

    Private ReadOnly actions As New BlockingCollection(Of Action)()
    ''' <summary>
    ''' Initialised with the module, so the thread starts on the first use of any Wizard member.
    ''' </summary>
    Private ReadOnly uiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                ' The UI thread runs actions one at a time in the order they were
                                ' added. GetConsumingEnumerable blocks while the queue is empty
                                ' and never ends, because adding is never completed; IsBackground
                                ' lets the process exit anyway.
                                For Each action As Action In actions.GetConsumingEnumerable()
                                    action()
                                Next
                            End Sub)
        t.IsBackground = True
        ' Windows Forms common dialogs such as the folder browser need an STA thread.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    '於 UI 執行緒顯示 My.Forms.frmMain 並執行 test，結束時關閉仍開著的精靈
    Sub Run(test As Action(Of frmMain))
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            actions.Add(Sub()
                            Dim form As frmMain = Global.Setup.My.MyProject.Forms.frmMain
                            Try
                                form.Show()
                                test(form)
                            Catch ex As Exception
                                failure = ExceptionDispatchInfo.Capture(ex)
                            Finally
                                ' Some tests close the form themselves, so Close runs only if the
                                ' form is still open; done is set even after a failure, so Run
                                ' cannot hang.
                                If Not form.IsDisposed Then form.Close()
                                done.Set()
                            End Try
                        End Sub)
            done.Wait()
        End Using
        ' Rethrows on the test thread with the original stack, so xUnit reports the real failure;
        ' nothing happens when the test passed.
        failure?.Throw()
    End Sub

    '按下按鈕，以 answer 回答其間開啟的訊息方塊或對話方塊；傳回其標題，未開啟則為 Nothing。
    'waitSeconds 大於 0 時，等候 (至多該秒數) 按下後才開啟的對話方塊
    Function Click(button As Button, Optional answer As DialogResult = DialogResult.OK, Optional waitSeconds As Integer = 0) As String
        Dim caption As String = Nothing
        Using timer As New Windows.Forms.Timer() With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' The tick runs on this thread even while PerformClick is
                                       ' blocked inside a modal loop; setting DialogResult closes
                                       ' the modal form and lets PerformClick return.
                                       Dim dialog As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                       If dialog IsNot Nothing Then
                                           caption = dialog.Text
                                           dialog.DialogResult = answer
                                       End If
                                   End Sub
            timer.Start()
            button.PerformClick()
            ' Without waitSeconds, a dialog opened later by background work would be missed,
            ' because the timer is disposed when Using ends.
            If waitSeconds > 0 Then WaitFor(Function() caption IsNot Nothing, waitSeconds)
        End Using
        Return caption
    End Function

    '處理訊息直到條件成立，逾時則失敗
    Sub WaitFor(condition As Func(Of Boolean), seconds As Integer)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Throw New TimeoutException()
            ' DoEvents keeps the form and Click's timer working during the wait, and Sleep stops
            ' the loop from spinning.
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    '設定 Office (Word.Application.N)，Nothing 表示未安裝
    Sub SetOffice(strCurVer As String)
        ' throwOnMissing False makes the delete a no-op when no Office key exists.
        Registry.ClassesRoot.DeleteSubKeyTree("Word.Application", False)
        If strCurVer IsNot Nothing Then
            Registry.ClassesRoot.CreateSubKey("Word.Application\CurVer").SetValue("", strCurVer)
        End If
    End Sub

    '移除 VSTO Runtime 的安裝紀錄；installer 決定 vstor_redist.exe 是否在 Setup 的啟動目錄
    Sub UninstallVsto(installer As Boolean)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\VSTO Runtime Setup\v4R", False)
        Dim strExe As String = Path.Combine(Application.StartupPath, "vstor_redist.exe")
        ' Moving the installer to or from a ".hidden" name decides whether InstallVSTO can find
        ' it; each move first checks for its source, so repeated calls do nothing.
        If installer AndAlso File.Exists(strExe & ".hidden") Then File.Move(strExe & ".hidden", strExe)
        If Not installer AndAlso File.Exists(strExe) Then File.Move(strExe, strExe & ".hidden")
    End Sub

    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

End Module
