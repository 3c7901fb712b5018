' Calls a SOAP update service that has two parameterless operations, and turns each response into
' a small class holding one nullable string. Each operation can be called synchronously or
' asynchronously. The client takes its endpoint from application settings and keeps a flag
' recording whether UseDefaultCredentials was assigned from outside, so that leaving a local
' high-port endpoint can switch default credentials off. A synchronous call returns the first
' object from Invoke. An asynchronous call hands a lazily created callback to InvokeAsync, which
' raises the matching Completed event with a typed event-args object whose Result property
' rethrows any error or cancellation.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UpdateService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ClientUpdateServiceSOAP11Binding", [Namespace]:="http://tiponet.tipo.gov.tw/ClientUpdateService/")>  _
    Partial Public Class ClientUpdateService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync for this operation; it is created on the first
        ''' asynchronous call and reused after that.
        ''' </summary>
        Private queryUpdateXMLHtml2PdfOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same role as the field above, for the other operation.
        ''' </summary>
        Private queryUpdateXML045ClientOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials has been assigned through the shadowing property; the
        ''' Url setter clears default credentials only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url property, but MyBase.Url is still empty here, so the
            ' setter's credential check cannot fire.
            Me.Url = Global.Setup.My.MySettings.Default.Setup_UpdateService_ClientUpdateService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the assignment above, because the shadowing UseDefaultCredentials
                ' setter sets this flag to True; resetting it records that the credentials were
                ' chosen here rather than by a caller.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint counts as explicitly set, so later Url changes never touch
                ' the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when all three conditions hold: the current URL
                ' is local, the credentials were switched on by the constructor, and the new URL
                ' is not local. For example, moving from localhost on port 8080 to a remote host
                ' turns them off, while moving between two local ports keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, True or False, marks the choice as explicit, so the Url setter
                ' leaves it alone from then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event queryUpdateXMLHtml2PdfCompleted As queryUpdateXMLHtml2PdfCompletedEventHandler
        
        '''<remarks/>
        Public Event queryUpdateXML045ClientCompleted As queryUpdateXML045ClientCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:queryUpdateXMLHtml2Pdf", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function queryUpdateXMLHtml2Pdf() As <System.Xml.Serialization.XmlElementAttribute("queryUpdateXMLHtml2PdfResponse", [Namespace]:="http://tiponet.tipo.gov.tw/ClientUpdateService/xsd/")> queryUpdateXMLHtml2PdfResponse
            ' No arguments are sent. With the Bare parameter style the single response element
            ' becomes results(0), which is cast to the response type.
            Dim results() As Object = Me.Invoke("queryUpdateXMLHtml2Pdf", New Object(-1) {})
            Return CType(results(0),queryUpdateXMLHtml2PdfResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub queryUpdateXMLHtml2PdfAsync()
            Me.queryUpdateXMLHtml2PdfAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub queryUpdateXMLHtml2PdfAsync(ByVal userState As Object)
            ' Lazy creation keeps one delegate per client instance for every asynchronous call of
            ' this operation.
            If (Me.queryUpdateXMLHtml2PdfOperationCompleted Is Nothing) Then
                Me.queryUpdateXMLHtml2PdfOperationCompleted = AddressOf Me.OnqueryUpdateXMLHtml2PdfOperationCompleted
            End If
            ' userState is returned in the completed event args so callers can tell overlapping
            ' calls apart; CancelAsync takes the same value.
            Me.InvokeAsync("queryUpdateXMLHtml2Pdf", New Object(-1) {}, Me.queryUpdateXMLHtml2PdfOperationCompleted, userState)
        End Sub
        
        Private Sub OnqueryUpdateXMLHtml2PdfOperationCompleted(ByVal arg As Object)
            ' queryUpdateXMLHtml2PdfCompletedEvent is the event's hidden backing field; when
            ' nothing is subscribed, the result is dropped.
            If (Not (Me.queryUpdateXMLHtml2PdfCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes InvokeCompletedEventArgs to this callback, so the cast holds
                ' for calls started by the method above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent queryUpdateXMLHtml2PdfCompleted(Me, New queryUpdateXMLHtml2PdfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:queryUpdateXML045Client", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function queryUpdateXML045Client() As <System.Xml.Serialization.XmlElementAttribute("queryUpdateXML045ClientResponse", [Namespace]:="http://tiponet.tipo.gov.tw/ClientUpdateService/xsd/")> queryUpdateXML045ClientResponse
            ' Same single-element unwrapping as queryUpdateXMLHtml2Pdf, typed to this operation's
            ' response.
            Dim results() As Object = Me.Invoke("queryUpdateXML045Client", New Object(-1) {})
            Return CType(results(0),queryUpdateXML045ClientResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub queryUpdateXML045ClientAsync()
            Me.queryUpdateXML045ClientAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub queryUpdateXML045ClientAsync(ByVal userState As Object)
            ' Same lazy delegate creation as the other operation, in its own field.
            If (Me.queryUpdateXML045ClientOperationCompleted Is Nothing) Then
                Me.queryUpdateXML045ClientOperationCompleted = AddressOf Me.OnqueryUpdateXML045ClientOperationCompleted
            End If
            Me.InvokeAsync("queryUpdateXML045Client", New Object(-1) {}, Me.queryUpdateXML045ClientOperationCompleted, userState)
        End Sub
        
        Private Sub OnqueryUpdateXML045ClientOperationCompleted(ByVal arg As Object)
            ' Raises the event only when there are subscribers; otherwise the completed call is
            ' discarded.
            If (Not (Me.queryUpdateXML045ClientCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent queryUpdateXML045ClientCompleted(Me, New queryUpdateXML045ClientCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base method; passing the userState given to an Async call cancels
            ' that pending call.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty URL counts as non-local, which is what the constructor's first Url
            ' assignment relies on.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw, so callers must
            ' supply an absolute URL.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://tiponet.tipo.gov.tw/ClientUpdateService/xsd/")>  _
    Partial Public Class queryUpdateXMLHtml2PdfResponse
        
        ''' <summary>
        ''' Holds the response's return element; it is Nothing when the element is missing or marked
        ''' nil.
        ''' </summary>
        Private returnField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [return] As String
            Get
                Return Me.returnField
            End Get
            Set
                Me.returnField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://tiponet.tipo.gov.tw/ClientUpdateService/xsd/")>  _
    Partial Public Class queryUpdateXML045ClientResponse
        
        ''' <summary>
        ''' Same single nullable string as the other response class.
        ''' </summary>
        Private returnField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [return] As String
            Get
                Return Me.returnField
            End Get
            Set
                Me.returnField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class queryUpdateXMLHtml2PdfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw array from InvokeAsync; element 0 holds the typed response.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored unchecked; a failed call may leave this empty, which is why Result checks for
            ' errors before indexing.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result As queryUpdateXMLHtml2PdfResponse
            Get
                ' Throws if the call failed or was cancelled, so the error surfaces when Result is
                ' read rather than when the event is raised.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),queryUpdateXMLHtml2PdfResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class queryUpdateXML045ClientCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw array from InvokeAsync; element 0 holds this operation's response.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result As queryUpdateXML045ClientResponse
            Get
                ' Same error and cancellation check as the other event args before the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),queryUpdateXML045ClientResponse)
            End Get
        End Property
    End Class
    
End Namespace

Namespace UpdateService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub queryUpdateXMLHtml2PdfCompletedEventHandler(ByVal sender As Object, ByVal e As queryUpdateXMLHtml2PdfCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0")>  _
    Public Delegate Sub queryUpdateXML045ClientCompletedEventHandler(ByVal sender As Object, ByVal e As queryUpdateXML045ClientCompletedEventArgs)
    
End Namespace
