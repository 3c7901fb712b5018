' Holds the routines behind the setup wizard's pages, in three groups. Prerequisite checks read
' the registry for the Word version and the VSTO runtime, and can run the bundled runtime
' installer. Service lookups ask the update web service for package addresses. Install steps unzip
' packages, rewrite template agency codes, register the Word add-in and fetch a single file. The
' module keeps no state, so each lookup makes a fresh SOAP call. The install steps work on folders
' that earlier steps filled; for example, UpdateTemplateForm needs the extracted ZH-ITM.xml and
' the Template folder.
Imports System.IO
Imports System.Net
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.Win32
Module StaticMethods

#Region "Check Page"
    'Office 2007 的版本號為 12
    Private Const iOffice2007 As Integer = 12

    '檢查Office版本(Office 2007以上版本)，檢查結果寫入strMessage
    Public Function CheckOfficeVersion(ByRef strMessage As String) As Boolean
        ' strCurVer stays Nothing when the key or its default value is missing, or when the value
        ' is not a string, and each of these cases falls into the not-found branch below.
        Dim strCurVer As String = Nothing
        Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey("Word.Application\CurVer")
            If key IsNot Nothing Then
                strCurVer = TryCast(key.GetValue(""), String)
            End If
        End Using

        '預設值格式為 Word.Application.N
        Dim iVersion As Integer
        ' The version is the text after the last dot: "Word.Application.16" gives 16, while
        ' "Word.Application" gives "Application", which fails TryParse and is reported as Office
        ' not found.
        If strCurVer Is Nothing OrElse Not Integer.TryParse(strCurVer.Substring(strCurVer.LastIndexOf(".") + 1), iVersion) Then
            strMessage = "找不到Microsoft Office，無法使用增益集功能！"
            Return False
        End If

        ' Example: "Word.Application.11" gives 11, which is below 12, so the too-old message shows
        ' "(11.0)" and False is returned.
        If iVersion < iOffice2007 Then
            strMessage = String.Format("您的Office版本({0}.0)過舊，須Office 2007以上版本！", iVersion)
            Return False
        End If

        ' Like both failure exits, this path assigns strMessage, so a caller can always display
        ' it.
        strMessage = String.Format("您的Office版本({0}.0)符合需求！", iVersion)
        Return True
    End Function

    Public Function VSTO_Installed() As Boolean
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VSTO Runtime Setup\v4R")
            ' Both the key and its Version value must exist; a key without Version counts as not
            ' installed.
            Return key IsNot Nothing AndAlso key.GetValue("Version") IsNot Nothing
        End Using
    End Function

    '於執行緒中安裝VSTO Runtime；安裝程式不存在或失敗時不丟出例外，結果由VSTO_Installed判斷
    Public Sub InstallVSTO()
        Try
            Dim psi As New ProcessStartInfo(Path.Combine(Application.StartupPath, "vstor_redist.exe"), "/q /norestart")
            psi.UseShellExecute = False
            ' With UseShellExecute False the executable starts directly and the call blocks until
            ' it exits; a missing file throws inside Try and is only logged.
            Using p As Process = Process.Start(psi)
                p.WaitForExit()
            End Using
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub
#End Region

#Region "Download"
    Public Function html2Pdf_uri() As Uri
        ' Each call contacts the update service again and throws if the reply has no Url element.
        Return New Uri(Html2PdfUpdateXML().Element("Url").Value)
    End Function

    Public Function eSet_uri() As Uri
        Using service As New UpdateService.ClientUpdateService()
            Return New Uri(XElement.Parse(service.queryUpdateXML045Client().return).Element("Url").Value)
        End Using
    End Function

    '更新服務回傳的Html2Pdf更新資訊 <Update><Url>..</Url><Config>..</Config></Update>
    Private Function Html2PdfUpdateXML() As XElement
        Using service As New UpdateService.ClientUpdateService()
            Return XElement.Parse(service.queryUpdateXMLHtml2Pdf().return)
        End Using
    End Function
#End Region

#Region "Install Action"
    Public Sub UnZip(strZipFile As String, strFolder As String, strPassword As String)
        Dim fz As New FastZip()
        If Not String.IsNullOrEmpty(strPassword) Then
            fz.Password = strPassword
        End If
        fz.ExtractZip(strZipFile, strFolder, "")
    End Sub

    '以ZH-ITM查詢結果的機關代碼，重新編寫Template內各範本表單的機關代碼(未安裝Html2Pdf則略過)
    Public Sub UpdateTemplateForm(strFolder As String)
        ' A missing folder means Html2Pdf was not installed, so nothing is rewritten and no error
        ' is raised.
        If Not Directory.Exists(strFolder) Then
            Return
        End If

        ' The code comes from the first AgencyCode element anywhere in ZH-ITM.xml; First throws if
        ' there is none.
        Dim strAgencyCode As String = XElement.Load(Path.Combine(strFolder, "ZH-ITM.xml")).Descendants("AgencyCode").First().Value

        ' Only .xml files directly inside Template are visited; every AgencyCode element in each
        ' one gets the same code, and the file is saved over itself.
        For Each strForm As String In Directory.GetFiles(Path.Combine(strFolder, "Template"), "*.xml")
            Dim xForm As XDocument = XDocument.Load(strForm)
            For Each xCode As XElement In xForm.Descendants("AgencyCode")
                xCode.Value = strAgencyCode
            Next
            xForm.Save(strForm)
        Next
    End Sub

    '註冊Word增益集(資料夾內的.vsto資訊清單)
    Public Sub SyvebexWordAddInRegistry(strFolder As String)
        ' If several manifests exist, whichever one GetFiles lists first is registered.
        Dim strManifest As String = Directory.GetFiles(strFolder, "*.vsto").FirstOrDefault()
        If strManifest Is Nothing Then
            Throw New FileNotFoundException(String.Format("{0}內找不到增益集資訊清單(.vsto)", strFolder))
        End If

        Dim strName As String = Path.GetFileNameWithoutExtension(strManifest)
        ' The key is named after the manifest file without its extension, so SyvebexWordAddIn.vsto
        ' becomes Addins\SyvebexWordAddIn; an existing key is reused, so the values are
        ' overwritten.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Office\Word\Addins\" & strName)
            key.SetValue("Description", strName)
            key.SetValue("FriendlyName", strName)
            key.SetValue("LoadBehavior", 3, RegistryValueKind.DWord)
            ' The "|vstolocal" suffix makes the VSTO runtime run the add-in from this folder.
            key.SetValue("Manifest", Path.GetFullPath(strManifest) & "|vstolocal")
        End Using
    End Sub

    '依更新服務的strName項目(如Config)取得最新檔案，以原檔名下載至strFolder
    Public Sub getServerURI(strName As String, strFolder As String)
        ' strName picks an element such as "Config"; if the element is absent, Element returns
        ' Nothing and reading Value throws.
        Dim fileUri As New Uri(Html2PdfUpdateXML().Element(strName).Value)
        Using client As New WebClient()
            ' The file keeps the last segment of the URL path, so ".../config.xml" is saved as
            ' strFolder\config.xml, replacing any existing file.
            client.DownloadFile(fileUri, Path.Combine(strFolder, Path.GetFileName(fileUri.LocalPath)))
        End Using
    End Sub
#End Region

End Module
