'替身：更新服務伺服器 (ClientUpdateService 與其下載檔案)。
'以 HttpListener 在 localhost 的指定連接埠上回應 SOAP 1.1 (document/literal, bare) 的 queryUpdateXMLHtml2Pdf
'與 queryUpdateXML045Client，回傳以本身網址與所提供套件資料夾組成的更新 XML；
'並以 GET 提供 packages 內各套件資料夾的 zip 檔 (含最上層資料夾) 與 config.xml。
'用法: UpdateServer.exe 連接埠
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports ICSharpCode.SharpZipLib.Zip
Module UpdateServer

    Private ReadOnly strPackages As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "packages")

    Sub Main(args As String())
        Dim strBase As String = String.Format("http://localhost:{0}/", args(0))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(strBase)
        listener.Start()
        Console.WriteLine("UpdateServer: " & strBase)

        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context, strBase)
            Catch ex As Exception
                Console.WriteLine(ex)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(context As HttpListenerContext, strBase As String)
        Dim request As HttpListenerRequest = context.Request
        Console.WriteLine("{0} {1}", request.HttpMethod, request.Url)

        If request.HttpMethod = "POST" Then
            '作業名稱取自 SOAPAction 標頭 "urn:作業名稱"
            Dim strOperation As String = request.Headers("SOAPAction").Trim(""""c).Replace("urn:", "")
            Dim strUpdate As String
            Select Case strOperation
                Case "queryUpdateXMLHtml2Pdf"
                    strUpdate = String.Format("<Update><Url>{0}SYVEBEXHtml2Pdf.zip</Url><Config>{0}config.xml</Config></Update>", strBase)
                Case "queryUpdateXML045Client"
                    strUpdate = String.Format("<Update><Url>{0}E-SET.zip</Url></Update>", strBase)
                Case Else
                    context.Response.StatusCode = 404
                    Return
            End Select

            Dim strEnvelope As String = String.Format(
                "<?xml version=""1.0"" encoding=""utf-8""?>" &
                "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                "<{0}Response xmlns=""http://tiponet.tipo.gov.tw/ClientUpdateService/xsd/""><return>{1}</return></{0}Response>" &
                "</soap:Body></soap:Envelope>", strOperation, SecurityElement.Escape(strUpdate))
            Send(context, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(strEnvelope))
            Return
        End If

        Dim strName As String = Uri.UnescapeDataString(request.Url.AbsolutePath.TrimStart("/"c))
        Dim strFolder As String = Path.Combine(strPackages, Path.GetFileNameWithoutExtension(strName))
        If strName.EndsWith(".zip") AndAlso Directory.Exists(strFolder) Then
            Send(context, "application/zip", ZipFolder(strFolder))
        ElseIf strName = "config.xml" Then
            Send(context, "text/xml", File.ReadAllBytes(Path.Combine(strPackages, strName)))
        Else
            context.Response.StatusCode = 404
        End If
    End Sub

    '將資料夾壓縮為 zip，項目名稱保留最上層資料夾 (如 E-SET/E-SET.exe)
    Private Function ZipFolder(strFolder As String) As Byte()
        Using ms As New MemoryStream()
            Using zip As New ZipOutputStream(ms)
                For Each strFile As String In Directory.GetFiles(strFolder, "*", SearchOption.AllDirectories)
                    Dim strEntry As String = Path.GetFileName(strFolder) & "/" & strFile.Substring(strFolder.Length + 1).Replace("\", "/")
                    zip.PutNextEntry(New ZipEntry(strEntry))
                    Dim data As Byte() = File.ReadAllBytes(strFile)
                    zip.Write(data, 0, data.Length)
                Next
            End Using
            Return ms.ToArray()
        End Using
    End Function

    Private Sub Send(context As HttpListenerContext, strType As String, data As Byte())
        context.Response.ContentType = strType
        context.Response.ContentLength64 = data.Length
        context.Response.OutputStream.Write(data, 0, data.Length)
    End Sub

End Module
