Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.jalrevo
    
    ''' <summary>
    ''' SOAP client for the registration service. Each operation has two forms. The blocking form
    ''' calls Invoke and returns the result directly. The event form calls InvokeAsync and reports
    ''' back through a typed Completed event. The WebServiceBinding attribute names the binding
    ''' whose operations these methods map to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ProductRegistrationSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class ProductRegistration
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for HelloWorldAsync. It is created on the first call and reused, so
        ''' every asynchronous call shares one delegate instance.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same role as the field above, but for RegisterFullAsync.
        ''' </summary>
        Private RegisterFullOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes true once the credential setting counts as chosen, either by the caller or by
        ''' the constructor for a non-local address. While it stays false, the Url setter may switch
        ''' default credentials off when the address moves from local to remote.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The address comes from application settings and goes through the shadowed Url setter
            ' below, not straight to the base property.
            Me.Url = My.MySettings.Default.Pro_Backup_com_jalrevo_ProductRegistration
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' A local service automatically gets the current user's default credentials.
                Me.UseDefaultCredentials = true
                ' This must follow the line above. The shadowed setter marks the choice as
                ' explicit, and this line resets it, so a later move to a remote address can undo
                ' the automatic choice.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote address the setting counts as chosen, so later Url changes never
                ' touch credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three conditions hold: the old
                ' address is local, nobody chose credentials, and the new address is not local.
                ' For example, moving from localhost on port 8080 to a remote host turns them off,
                ' while moving between two local addresses keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old address is tested above before this store, so the check must stay ahead
                ' of the assignment.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment through this property counts as explicit, so from then on the Url
                ' setter leaves credentials alone.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterFullCompleted As RegisterFullCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' A zero-length argument array is sent because the operation takes no parameters. The
            ' first result element is the returned string.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is built once. The completion routine below turns the base class's
            ' generic result into the typed event.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the backing field Visual Basic creates for the event.
            ' When no handler is attached, the finished call's result is dropped.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterFull", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterFull(ByVal userid As String, ByVal password As String, ByVal key As String, ByVal PID As String, ByVal HID As String, ByVal Name As String, ByVal Company As String, ByVal ContactNO As String, ByVal Addres As String, ByVal productId As String, ByVal version As String, ByRef ClientNo As Long, ByRef days As Long) As Integer
            ' The incoming ClientNo and days values are sent as the last two request parameters,
            ' then overwritten by the response.
            Dim results() As Object = Me.Invoke("RegisterFull", New Object() {userid, password, key, PID, HID, Name, Company, ContactNO, Addres, productId, version, ClientNo, days})
            ' Results hold the return value first, then the ByRef outputs in order. For a response
            ' of 0, 1234 and 30, this sets ClientNo to 1234 and days to 30, and the function
            ' returns 0.
            ClientNo = CType(results(1),Long)
            days = CType(results(2),Long)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterFullAsync(ByVal userid As String, ByVal password As String, ByVal key As String, ByVal PID As String, ByVal HID As String, ByVal Name As String, ByVal Company As String, ByVal ContactNO As String, ByVal Addres As String, ByVal productId As String, ByVal version As String, ByVal ClientNo As Long, ByVal days As Long)
            ' ClientNo and days are passed by value here. Their returned values arrive through
            ' RegisterFullCompletedEventArgs instead.
            Me.RegisterFullAsync(userid, password, key, PID, HID, Name, Company, ContactNO, Addres, productId, version, ClientNo, days, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterFullAsync(ByVal userid As String, ByVal password As String, ByVal key As String, ByVal PID As String, ByVal HID As String, ByVal Name As String, ByVal Company As String, ByVal ContactNO As String, ByVal Addres As String, ByVal productId As String, ByVal version As String, ByVal ClientNo As Long, ByVal days As Long, ByVal userState As Object)
            If (Me.RegisterFullOperationCompleted Is Nothing) Then
                ' The delegate is built on first use and reused for later calls.
                Me.RegisterFullOperationCompleted = AddressOf Me.OnRegisterFullOperationCompleted
            End If
            Me.InvokeAsync("RegisterFull", New Object() {userid, password, key, PID, HID, Name, Company, ContactNO, Addres, productId, version, ClientNo, days}, Me.RegisterFullOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterFullOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the registration result of an asynchronous call is lost.
            If (Not (Me.RegisterFullCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterFullCompleted(Me, New RegisterFullCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call that was started with this same userState object.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' An address counts as local only when its host is localhost, compared without case, and
        ''' its port is 1024 or higher. A null or empty address counts as remote.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' For example, localhost on port 8080 returns true, while localhost on the default
            ' HTTP port 80 returns false.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw response array handed over by the client's completion routine. Result reads element
        ''' 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, namely the client's completion routine, creates
        ''' these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, before the results are indexed.
                ' Check Error and Cancelled first to avoid the exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterFullCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the return code at index 0 and the ClientNo and days outputs at indexes 1 and 2.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Each getter repeats the failure check, so all three throw after a failed or
                ' cancelled call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ClientNo() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 matches the position the blocking RegisterFull reads for ClientNo.
                Return CType(Me.results(1),Long)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property days() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2 matches the position the blocking RegisterFull reads for days.
                Return CType(Me.results(2),Long)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub RegisterFullCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterFullCompletedEventArgs)
    
End Namespace
