' Checks StaticMethods against the update server and the registry: the service returns all three
' package addresses, CheckOfficeVersion draws its line at version 12, and add-in registration
' rejects a folder without a manifest.
Imports System.IO
Imports Xunit

'StaticMethods 與更新服務用戶端的規則及錯誤路徑 (登錄與精靈測試共用，故同一集合依序執行)
<Collection("Wizard")>
Public Class StaticMethodsTests

    <Fact>
    Sub UpdateService_AnswersBothOperationsWithPackageAddresses()
        Using service As New UpdateService.ClientUpdateService()
            Dim xHtml2Pdf As XElement = XElement.Parse(service.queryUpdateXMLHtml2Pdf().return)
            Assert.EndsWith("/SYVEBEXHtml2Pdf.zip", xHtml2Pdf.Element("Url").Value)
            Assert.EndsWith("/config.xml", xHtml2Pdf.Element("Config").Value)
            Assert.EndsWith("/E-SET.zip", XElement.Parse(service.queryUpdateXML045Client().return).Element("Url").Value)
        End Using
    End Sub

    ''' <summary>
    ''' The last case has no number after its final dot, so parsing fails and the not-found message
    ''' is expected.
    ''' </summary>
    <Theory>
    <InlineData("Word.Application.11", False, "(11.0)過舊")>
    <InlineData("Word.Application.12", True, "(12.0)符合")>
    <InlineData("Word.Application", False, "找不到")>
    Sub CheckOfficeVersion_PassesFromOffice2007(strCurVer As String, blExpected As Boolean, strMessagePart As String)
        SetOffice(strCurVer)
        Dim strMessage As String = Nothing
        Assert.Equal(blExpected, StaticMethods.CheckOfficeVersion(strMessage))
        Assert.Contains(strMessagePart, strMessage)
    End Sub

    <Fact>
    Sub SyvebexWordAddInRegistry_WithoutVstoManifest_Throws()
        ' NewFolder is empty, so no .vsto file is found.
        Assert.Throws(Of FileNotFoundException)(Sub() StaticMethods.SyvebexWordAddInRegistry(NewFolder()))
    End Sub

End Class
