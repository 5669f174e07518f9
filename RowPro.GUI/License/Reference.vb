' Provides a SOAP client for a remote licensing service, together with the License record carried
' in its requests and replies. LicenseService reads its endpoint from application settings. It
' offers each operation in three forms: a blocking call, a Begin/End pair for the IAsyncResult
' pattern, and an XAsync method that reports through a matching XCompleted event. The blocking and
' End forms unpack the same reply layout, with the return value first and an updated License
' second, so a License passed ByRef is replaced by the server's copy. The Url and
' UseDefaultCredentials wrappers share one flag that decides whether default credentials are
' dropped when the endpoint moves off the local machine.
Option Strict Off
Option Explicit On

Imports RowPro.GUI
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.License
    
    ''' <summary>
    ''' Each instance keeps its own address, credential setting and cached completion delegates.
    ''' Every operation is bound to the LicenseServiceSoap binding, so the operation name passed to
    ''' Invoke must match a method that carries the SoapDocumentMethod attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LicenseServiceSoap", [Namespace]:="http://www.solvonix.com/services/license")>  _
    Public Class LicenseService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The completion delegates start as Nothing and are created by the first call to the
        ''' matching XAsync overload. After that they are reused, so each instance allocates one
        ''' callback per operation.
        ''' </summary>
        Private ActivateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateEvalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeactivateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LicensesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once the credential choice counts as deliberate: the caller set
        ''' UseDefaultCredentials, or the constructor found a non-local endpoint. While it is False,
        ''' the Url setter may switch default credentials off on its own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Assigns the configured address through the shadowed Url setter, so the credential check
        ''' below runs on the value read from the RPEngine_License_LicenseService setting.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.RowPro.GUI.My.MySettings.Default.RPEngine_License_LicenseService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' For a local endpoint, default credentials are turned on automatically. The flag
                ' is reset on the next line because the UseDefaultCredentials setter always marks
                ' the choice explicit; swapping these two lines would make the automatic choice
                ' look deliberate.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote endpoint is treated as already decided, so later changes to Url never
                ' alter its credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when all three conditions hold: the current address
                ' is local, the choice was automatic, and the new address is not local. Example:
                ' with the flag False, moving from localhost on port 8080 to any other host turns
                ' UseDefaultCredentials off. Moving from localhost port 8080 to localhost port
                ' 9090 leaves it on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property rather than the shadowed one, so the flag stays
                    ' False and the setting still counts as automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the value already in place, marks the choice explicit. After
        ''' that, the Url setter never changes it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events fire only for calls started through the XAsync methods; the blocking and
        ''' Begin/End forms never raise them.
        ''' </summary>
        Public Event ActivateCompleted As ActivateCompletedEventHandler
        
        Public Event RegisterCompleted As RegisterCompletedEventHandler
        
        Public Event ActivateEvalCompleted As ActivateEvalCompletedEventHandler
        
        Public Event TestCompleted As TestCompletedEventHandler
        
        Public Event DeactivateCompleted As DeactivateCompletedEventHandler
        
        Public Event LicensesCompleted As LicensesCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/services/license/Activate", RequestNamespace:="http://www.solvonix.com/services/license", ResponseNamespace:="http://www.solvonix.com/services/license", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Activate(ByRef License As License) As Result
            ' Sends License as the single request part. In the reply array, index 0 holds the
            ' Result return value and index 1 holds the License sent back for the ByRef parameter.
            Dim results() As Object = Me.Invoke("Activate", New Object() {License})
            ' The caller's variable is pointed at the License object read from the reply. Other
            ' references to the object that was passed in do not see the server's changes.
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Function BeginActivate(ByVal License As License, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' License is passed by value here; the server's updated copy comes back only through
            ' the ByRef parameter of EndActivate.
            Return Me.BeginInvoke("Activate", New Object() {License}, callback, asyncState)
        End Function
        
        Public Function EndActivate(ByVal asyncResult As System.IAsyncResult, ByRef License As License) As Result
            ' EndInvoke waits for the call to finish and throws if it failed. asyncResult must be
            ' the value returned by BeginActivate on this instance.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Overloads Sub ActivateAsync(ByVal License As License)
            Me.ActivateAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub ActivateAsync(ByVal License As License, ByVal userState As Object)
            ' Lazily creates the shared completion delegate on first use, as described for the
            ' delegate fields.
            If (Me.ActivateOperationCompleted Is Nothing) Then
                Me.ActivateOperationCompleted = AddressOf Me.OnActivateOperationCompleted
            End If
            ' Returns at once; the reply reaches OnActivateOperationCompleted through the delegate
            ' rather than being returned here.
            Me.InvokeAsync("Activate", New Object() {License}, Me.ActivateOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateOperationCompleted(ByVal arg As Object)
            ' ActivateCompletedEvent is the hidden backing field of the ActivateCompleted event.
            ' When nobody has subscribed, the reply, including any error, is discarded without
            ' building event args.
            If (Not (Me.ActivateCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs carrying the results array,
                ' the error, the cancelled flag and the caller's userState. All four are handed
                ' unchanged to the typed event args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateCompleted(Me, New ActivateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/services/license/Register", RequestNamespace:="http://www.solvonix.com/services/license", ResponseNamespace:="http://www.solvonix.com/services/license", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Register(ByVal UserDetails As User, ByRef License As License) As Result
            ' Request parts go in parameter order, UserDetails first and then License. The reply
            ' uses the same layout as Activate, with Result at index 0 and the License at index 1.
            Dim results() As Object = Me.Invoke("Register", New Object() {UserDetails, License})
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Function BeginRegister(ByVal UserDetails As User, ByVal License As License, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' As with BeginActivate, the updated License is returned only by EndRegister.
            Return Me.BeginInvoke("Register", New Object() {UserDetails, License}, callback, asyncState)
        End Function
        
        Public Function EndRegister(ByVal asyncResult As System.IAsyncResult, ByRef License As License) As Result
            Dim results() As Object = Me.EndInvoke(asyncResult)
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Overloads Sub RegisterAsync(ByVal UserDetails As User, ByVal License As License)
            Me.RegisterAsync(UserDetails, License, Nothing)
        End Sub
        
        Public Overloads Sub RegisterAsync(ByVal UserDetails As User, ByVal License As License, ByVal userState As Object)
            If (Me.RegisterOperationCompleted Is Nothing) Then
                Me.RegisterOperationCompleted = AddressOf Me.OnRegisterOperationCompleted
            End If
            ' The completion path mirrors ActivateAsync: the lazily created delegate leads to
            ' OnRegisterOperationCompleted and then to the RegisterCompleted event.
            Me.InvokeAsync("Register", New Object() {UserDetails, License}, Me.RegisterOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterCompleted(Me, New RegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/services/license/ActivateEval", RequestNamespace:="http://www.solvonix.com/services/license", ResponseNamespace:="http://www.solvonix.com/services/license", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateEval(ByRef License As License) As Result
            ' Has the same request and reply shape as Activate; only the operation name sent to
            ' the service differs.
            Dim results() As Object = Me.Invoke("ActivateEval", New Object() {License})
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Function BeginActivateEval(ByVal License As License, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActivateEval", New Object() {License}, callback, asyncState)
        End Function
        
        Public Function EndActivateEval(ByVal asyncResult As System.IAsyncResult, ByRef License As License) As Result
            Dim results() As Object = Me.EndInvoke(asyncResult)
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Overloads Sub ActivateEvalAsync(ByVal License As License)
            Me.ActivateEvalAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub ActivateEvalAsync(ByVal License As License, ByVal userState As Object)
            If (Me.ActivateEvalOperationCompleted Is Nothing) Then
                Me.ActivateEvalOperationCompleted = AddressOf Me.OnActivateEvalOperationCompleted
            End If
            Me.InvokeAsync("ActivateEval", New Object() {License}, Me.ActivateEvalOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateEvalOperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateEvalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateEvalCompleted(Me, New ActivateEvalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/services/license/Test", RequestNamespace:="http://www.solvonix.com/services/license", ResponseNamespace:="http://www.solvonix.com/services/license", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Test() As Boolean
            ' New Object(-1) {} is a zero-length array, because an upper bound of -1 gives no
            ' elements. Test therefore sends an empty request and reads a single Boolean at index
            ' 0.
            Dim results() As Object = Me.Invoke("Test", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginTest(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Test", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndTest(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub TestAsync()
            Me.TestAsync(Nothing)
        End Sub
        
        Public Overloads Sub TestAsync(ByVal userState As Object)
            If (Me.TestOperationCompleted Is Nothing) Then
                Me.TestOperationCompleted = AddressOf Me.OnTestOperationCompleted
            End If
            Me.InvokeAsync("Test", New Object(-1) {}, Me.TestOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TestCompleted(Me, New TestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/services/license/Deactivate", RequestNamespace:="http://www.solvonix.com/services/license", ResponseNamespace:="http://www.solvonix.com/services/license", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Deactivate(ByRef License As License) As Result
            ' Has the same shape as Activate: one License out, then Result at index 0 and the
            ' returned License at index 1.
            Dim results() As Object = Me.Invoke("Deactivate", New Object() {License})
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Function BeginDeactivate(ByVal License As License, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Deactivate", New Object() {License}, callback, asyncState)
        End Function
        
        Public Function EndDeactivate(ByVal asyncResult As System.IAsyncResult, ByRef License As License) As Result
            Dim results() As Object = Me.EndInvoke(asyncResult)
            License = CType(results(1),License)
            Return CType(results(0),Result)
        End Function
        
        Public Overloads Sub DeactivateAsync(ByVal License As License)
            Me.DeactivateAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub DeactivateAsync(ByVal License As License, ByVal userState As Object)
            If (Me.DeactivateOperationCompleted Is Nothing) Then
                Me.DeactivateOperationCompleted = AddressOf Me.OnDeactivateOperationCompleted
            End If
            Me.InvokeAsync("Deactivate", New Object() {License}, Me.DeactivateOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeactivateOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeactivateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeactivateCompleted(Me, New DeactivateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/services/license/Licenses", RequestNamespace:="http://www.solvonix.com/services/license", ResponseNamespace:="http://www.solvonix.com/services/license", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Licenses(ByVal LicenseNo As String) As LicenseKey()
            ' Nothing is passed ByRef here, so the reply holds only the LicenseKey array at index
            ' 0.
            Dim results() As Object = Me.Invoke("Licenses", New Object() {LicenseNo})
            Return CType(results(0),LicenseKey())
        End Function
        
        Public Function BeginLicenses(ByVal LicenseNo As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Licenses", New Object() {LicenseNo}, callback, asyncState)
        End Function
        
        Public Function EndLicenses(ByVal asyncResult As System.IAsyncResult) As LicenseKey()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LicenseKey())
        End Function
        
        Public Overloads Sub LicensesAsync(ByVal LicenseNo As String)
            Me.LicensesAsync(LicenseNo, Nothing)
        End Sub
        
        Public Overloads Sub LicensesAsync(ByVal LicenseNo As String, ByVal userState As Object)
            If (Me.LicensesOperationCompleted Is Nothing) Then
                Me.LicensesOperationCompleted = AddressOf Me.OnLicensesOperationCompleted
            End If
            Me.InvokeAsync("Licenses", New Object() {LicenseNo}, Me.LicensesOperationCompleted, userState)
        End Sub
        
        Private Sub OnLicensesOperationCompleted(ByVal arg As Object)
            If (Not (Me.LicensesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LicensesCompleted(Me, New LicensesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending XAsync call that was started with the same userState. Its completed
        ''' event then reports Cancelled instead of a result.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute address whose host is localhost, in any letter case,
        ''' and whose port is 1024 or higher. Example: localhost on port 8080 gives True; localhost
        ''' on port 80 gives False; any other host gives False. A string that is not an absolute URI
        ''' makes the Uri constructor throw, so a malformed setting fails the constructor.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as non-local and is never parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Plain data record sent to and returned by Activate, Register, ActivateEval and Deactivate.
    ''' XmlSerializer writes each public read/write property as an element in the service namespace.
    ''' Unset Long and Integer members go out as 0, and unset string members stay Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.solvonix.com/services/license")>  _
    Public Class License
        
        Private loginField As String
        
        ''' <summary>
        ''' ComputerId, CodeEntryNo, RegKey1 and RegKey2 are 64-bit values, while UserId is 32-bit.
        ''' Values assigned from elsewhere in the program must fit these widths.
        ''' </summary>
        Private computerIdField As Long
        
        Private codeEntryNoField As Long
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private countryCodeField As String
        
        Private c2VersionField As String
        
        Private licenseNoField As String
        
        Private userIdField As Integer
        
        Private keyField As String
        
        Private regKey1Field As Long
        
        Private regKey2Field As Long
        
        Private versionField As String
        
        Public Property Login() As String
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        Public Property ComputerId() As Long
            Get
                Return Me.computerIdField
            End Get
            Set
                Me.computerIdField = value
            End Set
        End Property
        
        Public Property CodeEntryNo() As Long
            Get
                Return Me.codeEntryNoField
            End Get
            Set
                Me.codeEntryNoField = value
            End Set
        End Property
        
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        Public Property C2Version() As String
            Get
                Return Me.c2VersionField
            End Get
            Set
                Me.c2VersionField = value
            End Set
        End Property
        
        Public Property LicenseNo() As String
            Get
                Return Me.licenseNoField
            End Get
            Set
                Me.licenseNoField = value
            End Set
        End Property
        
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        Public Property RegKey1() As Long
            Get
                Return Me.regKey1Field
            End Get
            Set
                Me.regKey1Field = value
            End Set
        End Property
        
        Public Property RegKey2() As Long
            Get
                Return Me.regKey2Field
            End Get
            Set
                Me.regKey2Field = value
            End Set
        End Property
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
End Namespace
