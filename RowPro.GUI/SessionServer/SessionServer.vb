' A client for a remote SOAP session service, built on SoapHttpClientProtocol, whose endpoint
' address comes from application settings. Each remote operation can be called in up to three
' ways: a blocking call through Invoke, a Begin/End pair over BeginInvoke and EndInvoke, or an
' XxxAsync method whose completion arrives through a Completed event raised from a private
' OnXxxOperationCompleted handler. All forms of one operation pass the same operation name and an
' object array of arguments in parameter order. They read the reply from a results array whose
' slot 0 holds the return value and whose later slots hold the ByRef values. Url and
' UseDefaultCredentials are shadowed and share the useDefaultCredentialsSetExplicitly flag with
' the constructor. Together they let a local endpoint use default credentials until the caller
' chooses credentials or moves the proxy to a non-local address.
Imports RowPro.GUI
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' The proxy sits in namespace com_solvonixwww beside the data types it sends (the C# project
' com_solvonixwww); the GUI project imports SessionServer as an alias of that
' namespace, so SessionServer.X and com_solvonixwww.X name the same types.
Namespace Global.com_solvonixwww
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members. DesignerCategory("code")
    ''' stops the IDE from opening the class in a component designer. WebServiceBinding names the
    ''' SOAP binding that every SoapDocumentMethod attribute below belongs to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SessionServerSoap", [Namespace]:="http://www.sessionhost.example/service/sessionServer/")>  _
    Public Class SessionServer
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one cached SendOrPostCallback, created on the first XxxAsync call and
        ''' reused after that. InvokeAsync hands it the InvokeCompletedEventArgs when the call ends,
        ''' and it forwards them to the matching On…OperationCompleted method.
        ''' </summary>
        Private SessionListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SessionListBetaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SessionResultsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResultsListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ErrorTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fullSessionListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fullSessionListBetaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ServerTimeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RowerUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RowerProfileCreateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CallSessionServerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ServerURLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SessionServerUpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BoatListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckInOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckIn2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckOutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sessionStartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sessionStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateQuickSessionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private rowerSearchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private registerRowerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private registerParticipantOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SessionSaveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SessionSaveBetaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SessionResultSaveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SessionGetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False means UseDefaultCredentials still holds the automatic value the constructor chose
        ''' for a local endpoint. True means the caller assigned it, or the endpoint started out
        ''' non-local. The Url setter clears default credentials only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets the endpoint first and then decides how credentials were chosen. The flag ends up
        ''' False only when the configured address is local.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter rather than MyBase.Url, so the credential rule
            ' in that setter also runs on the first assignment.
            Me.Url = Global.RowPro.GUI.My.MySettings.Default.RPEngine_SessionServer_SessionServer
            ' Parses the configured address again. Only a localhost host with a port of 1024 or
            ' more counts as local. Text that is not an absolute URI makes the Uri constructor
            ' throw here, which fails construction.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed setter also sets
                ' useDefaultCredentialsSetExplicitly to True. The next line must come after it, to
                ' mark the value as automatic again so that a later move to a non-local Url can
                ' clear it.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote starting endpoint the flag is treated as a caller choice. As a
                ' result, Url changes never touch UseDefaultCredentials on a proxy that began
                ' non-local.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, not Overrides, so the credential rule runs only when the proxy is used
        ''' through a variable of this class type. Code holding it as a base protocol type sets the
        ''' base Url directly and skips the rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the old address is local, the credential choice is
                ' still the automatic one, and the new address is not local. Example: moving from
                ' localhost port 8080 to another host clears default credentials. Moving to
                ' localhost port 9090 keeps them, and so does any move after a caller has assigned
                ' UseDefaultCredentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through the
                    ' shadowed setter would wrongly mark the automatic choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored last, after the test above has read the old one from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every assignment by a caller is recorded. The getter only reports the
        ''' base value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Outside the constructor nothing resets this flag to False. After the first
                ' explicit assignment, the Url setter leaves credentials alone for the life of the
                ' proxy.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' There is one Completed event per XxxAsync operation, raised from the private
        ''' On…OperationCompleted handlers. Operations that return a value pass the full results
        ''' array. Operations with no return value pass a plain AsyncCompletedEventArgs carrying
        ''' only Error, Cancelled and UserState.
        ''' </summary>
        Public Event SessionListCompleted As SessionListCompletedEventHandler
        
        Public Event SessionListBetaCompleted As SessionListBetaCompletedEventHandler
        
        Public Event SessionResultsCompleted As SessionResultsCompletedEventHandler
        
        Public Event ResultsListCompleted As ResultsListCompletedEventHandler
        
        Public Event ErrorTestCompleted As ErrorTestCompletedEventHandler
        
        Public Event fullSessionListCompleted As fullSessionListCompletedEventHandler
        
        Public Event fullSessionListBetaCompleted As fullSessionListBetaCompletedEventHandler
        
        Public Event ServerTimeCompleted As ServerTimeCompletedEventHandler
        
        Public Event UserUpdateCompleted As UserUpdateCompletedEventHandler
        
        Public Event RowerUpdateCompleted As RowerUpdateCompletedEventHandler
        
        Public Event RowerProfileCreateCompleted As RowerProfileCreateCompletedEventHandler
        
        Public Event CallSessionServerCompleted As CallSessionServerCompletedEventHandler
        
        Public Event ServerURLCompleted As ServerURLCompletedEventHandler
        
        Public Event SessionServerUpCompleted As SessionServerUpCompletedEventHandler
        
        Public Event BoatListCompleted As BoatListCompletedEventHandler
        
        Public Event CheckInCompleted As CheckInCompletedEventHandler
        
        Public Event CheckIn2Completed As CheckIn2CompletedEventHandler
        
        Public Event CheckOutCompleted As CheckOutCompletedEventHandler
        
        Public Event sessionStartCompleted As sessionStartCompletedEventHandler
        
        Public Event sessionStatusCompleted As sessionStatusCompletedEventHandler
        
        Public Event StateCompleted As StateCompletedEventHandler
        
        Public Event CreateQuickSessionCompleted As CreateQuickSessionCompletedEventHandler
        
        Public Event rowerSearchCompleted As rowerSearchCompletedEventHandler
        
        Public Event registerRowerCompleted As registerRowerCompletedEventHandler
        
        Public Event registerParticipantCompleted As registerParticipantCompletedEventHandler
        
        Public Event SessionSaveCompleted As SessionSaveCompletedEventHandler
        
        Public Event SessionSaveBetaCompleted As SessionSaveBetaCompletedEventHandler
        
        Public Event SessionResultSaveCompleted As SessionResultSaveCompletedEventHandler
        
        Public Event SessionGetCompleted As SessionGetCompletedEventHandler
        
        Public Event SendMessageCompleted As SendMessageCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped binding: the arguments travel as child elements of a request
        ''' element named after the operation, in the namespace given here. The first string is sent
        ''' as the SOAPAction header that selects the server method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionList", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SessionList(ByVal SerialNo As String, ByVal UserId As Integer) As InternetSession()
            ' Invoke looks up this method's serialization metadata by the name "SessionList". The
            ' string must therefore match this method's name, and the array must list the
            ' arguments in parameter order. The call blocks until the reply arrives and surfaces a
            ' SOAP fault as SoapException.
            Dim results() As Object = Me.Invoke("SessionList", New Object() {SerialNo, UserId})
            ' Slot 0 holds the return value. If it is Nothing, CType to an array type yields
            ' Nothing rather than an empty array, so callers should test for it.
            Return CType(results(0),InternetSession())
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking. The returned IAsyncResult must later be passed to
        ''' EndSessionList, and callback runs once the reply or an error has arrived.
        ''' </summary>
        Public Function BeginSessionList(ByVal SerialNo As String, ByVal UserId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SessionList", New Object() {SerialNo, UserId}, callback, asyncState)
        End Function
        
        Public Function EndSessionList(ByVal asyncResult As System.IAsyncResult) As InternetSession()
            ' EndInvoke waits if the call is still running, and rethrows any transport or SOAP
            ' error here rather than in BeginSessionList.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),InternetSession())
        End Function
        
        ''' <summary>
        ''' Forwards with no user state, so the completion cannot be matched to a particular request
        ''' and cannot be singled out for CancelAsync.
        ''' </summary>
        Public Overloads Sub SessionListAsync(ByVal SerialNo As String, ByVal UserId As Integer)
            Me.SessionListAsync(SerialNo, UserId, Nothing)
        End Sub
        
        Public Overloads Sub SessionListAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal userState As Object)
            ' The delegate is built once on first use. Every later SessionListAsync call passes
            ' the same instance to InvokeAsync.
            If (Me.SessionListOperationCompleted Is Nothing) Then
                Me.SessionListOperationCompleted = AddressOf Me.OnSessionListOperationCompleted
            End If
            ' Returns at once. The reply, error or cancellation reaches
            ' OnSessionListOperationCompleted through the cached callback, together with
            ' userState.
            Me.InvokeAsync("SessionList", New Object() {SerialNo, UserId}, Me.SessionListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs that InvokeAsync passes as Object, and turns them
        ''' into the public SessionListCompleted event.
        ''' </summary>
        Private Sub OnSessionListOperationCompleted(ByVal arg As Object)
            ' SessionListCompletedEvent is the hidden backing field VB creates for the event.
            ' Testing it skips building the argument object when nobody has subscribed.
            If (Not (Me.SessionListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole results array goes into the event arguments along with Error,
                ' Cancelled and UserState. A handler should check Error and Cancelled before
                ' reading the sessions, because a failed or cancelled call brings no reply.
                RaiseEvent SessionListCompleted(Me, New SessionListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same arguments and result type as SessionList but a different SOAP action, so the two
        ''' calls may get different answers from the server. They share only the base class here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionListBeta", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SessionListBeta(ByVal SerialNo As String, ByVal UserId As Integer) As InternetSession()
            ' The name must stay "SessionListBeta". Passing "SessionList" would serialize against
            ' the other method's metadata and reach the other server action.
            Dim results() As Object = Me.Invoke("SessionListBeta", New Object() {SerialNo, UserId})
            Return CType(results(0),InternetSession())
        End Function
        
        ''' <summary>
        ''' Non-blocking form of SessionListBeta. The sessions come from EndSessionListBeta, called
        ''' with the returned IAsyncResult, usually inside callback.
        ''' </summary>
        Public Function BeginSessionListBeta(ByVal SerialNo As String, ByVal UserId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SessionListBeta", New Object() {SerialNo, UserId}, callback, asyncState)
        End Function
        
        Public Function EndSessionListBeta(ByVal asyncResult As System.IAsyncResult) As InternetSession()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Reads slot 0 exactly as the blocking form does, so both paths yield the same array
            ' for the same reply.
            Return CType(results(0),InternetSession())
        End Function
        
        Public Overloads Sub SessionListBetaAsync(ByVal SerialNo As String, ByVal UserId As Integer)
            Me.SessionListBetaAsync(SerialNo, UserId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has its own cached callback and Completed event, so SessionListCompleted handlers never
        ''' see replies to this action.
        ''' </summary>
        Public Overloads Sub SessionListBetaAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal userState As Object)
            If (Me.SessionListBetaOperationCompleted Is Nothing) Then
                Me.SessionListBetaOperationCompleted = AddressOf Me.OnSessionListBetaOperationCompleted
            End If
            Me.InvokeAsync("SessionListBeta", New Object() {SerialNo, UserId}, Me.SessionListBetaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSessionListBetaOperationCompleted(ByVal arg As Object)
            If (Not (Me.SessionListBetaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a handler is attached. A handler should check Error before
                ' using the results, as for SessionList.
                RaiseEvent SessionListBetaCompleted(Me, New SessionListBetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the listing calls, this action takes a version string first. The order version,
        ''' then SessionId, must stay in step with the parameter list below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionResults", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SessionResults(ByVal version As String, ByVal SessionId As Integer) As internetSessionResult()
            ' Two arguments, version then SessionId, matching the parameter order that Invoke uses
            ' to serialize them.
            Dim results() As Object = Me.Invoke("SessionResults", New Object() {version, SessionId})
            ' The reply is an array of internetSessionResult rather than sessions. Slot 0 is cast
            ' to that array type.
            Return CType(results(0),internetSessionResult())
        End Function
        
        Public Function BeginSessionResults(ByVal version As String, ByVal SessionId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same two arguments. Pass the IAsyncResult to EndSessionResults
            ' to get the result array or the call's error.
            Return Me.BeginInvoke("SessionResults", New Object() {version, SessionId}, callback, asyncState)
        End Function
        
        Public Function EndSessionResults(ByVal asyncResult As System.IAsyncResult) As internetSessionResult()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),internetSessionResult())
        End Function
        
        Public Overloads Sub SessionResultsAsync(ByVal version As String, ByVal SessionId As Integer)
            Me.SessionResultsAsync(version, SessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the event arguments. When several requests overlap, it
        ''' is the only way to tell which SessionId a reply answers.
        ''' </summary>
        Public Overloads Sub SessionResultsAsync(ByVal version As String, ByVal SessionId As Integer, ByVal userState As Object)
            If (Me.SessionResultsOperationCompleted Is Nothing) Then
                Me.SessionResultsOperationCompleted = AddressOf Me.OnSessionResultsOperationCompleted
            End If
            Me.InvokeAsync("SessionResults", New Object() {version, SessionId}, Me.SessionResultsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSessionResultsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SessionResultsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results together with the error and cancel state, so a handler can
                ' tell a failed lookup from an empty one.
                RaiseEvent SessionResultsCompleted(Me, New SessionResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the version string and returns sessions, so the argument array has a single
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/ResultsList", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResultsList(ByVal version As String) As InternetSession()
            Dim results() As Object = Me.Invoke("ResultsList", New Object() {version})
            ' The sessions come from slot 0, cast as in the other listing calls.
            Return CType(results(0),InternetSession())
        End Function
        
        Public Function BeginResultsList(ByVal version As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ResultsList", New Object() {version}, callback, asyncState)
        End Function
        
        Public Function EndResultsList(ByVal asyncResult As System.IAsyncResult) As InternetSession()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),InternetSession())
        End Function
        
        Public Overloads Sub ResultsListAsync(ByVal version As String)
            Me.ResultsListAsync(version, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the one-argument call in the background, with the reply delivered through
        ''' ResultsListCompleted.
        ''' </summary>
        Public Overloads Sub ResultsListAsync(ByVal version As String, ByVal userState As Object)
            If (Me.ResultsListOperationCompleted Is Nothing) Then
                Me.ResultsListOperationCompleted = AddressOf Me.OnResultsListOperationCompleted
            End If
            Me.InvokeAsync("ResultsList", New Object() {version}, Me.ResultsListOperationCompleted, userState)
        End Sub
        
        Private Sub OnResultsListOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResultsListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds ResultsListCompletedEventArgs from the full results array, whatever the
                ' outcome of the call.
                RaiseEvent ResultsListCompleted(Me, New ResultsListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An operation with no arguments that returns a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/ErrorTest", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ErrorTest() As Boolean
            ' New Object(-1) {} is an empty array (upper bound -1), which is how a call with no
            ' arguments is passed to Invoke.
            Dim results() As Object = Me.Invoke("ErrorTest", New Object(-1) {})
            ' The Boolean in slot 0 is unboxed with CType. A SOAP fault never reaches this line,
            ' because Invoke has already thrown.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginErrorTest(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same empty argument array. The Boolean is read in EndErrorTest.
            Return Me.BeginInvoke("ErrorTest", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndErrorTest(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ErrorTestAsync()
            Me.ErrorTestAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback and starts the argument-less call. The result arrives through
        ''' ErrorTestCompleted.
        ''' </summary>
        Public Overloads Sub ErrorTestAsync(ByVal userState As Object)
            If (Me.ErrorTestOperationCompleted Is Nothing) Then
                Me.ErrorTestOperationCompleted = AddressOf Me.OnErrorTestOperationCompleted
            End If
            Me.InvokeAsync("ErrorTest", New Object(-1) {}, Me.ErrorTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnErrorTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.ErrorTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the full results array so a handler can read the Boolean once it has
                ' checked Error.
                RaiseEvent ErrorTestCompleted(Me, New ErrorTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three arguments: version first, then the same serial number and user id that SessionList
        ''' takes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/fullSessionList", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fullSessionList(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer) As InternetSession()
            ' The array order version, SerialNo, UserId must match the parameters, because Invoke
            ' maps the elements to parameters by position.
            Dim results() As Object = Me.Invoke("fullSessionList", New Object() {version, SerialNo, UserId})
            Return CType(results(0),InternetSession())
        End Function
        
        ''' <summary>
        ''' Begin form with the three arguments. EndfullSessionList returns the sessions.
        ''' </summary>
        Public Function BeginfullSessionList(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("fullSessionList", New Object() {version, SerialNo, UserId}, callback, asyncState)
        End Function
        
        Public Function EndfullSessionList(ByVal asyncResult As System.IAsyncResult) As InternetSession()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),InternetSession())
        End Function
        
        Public Overloads Sub fullSessionListAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer)
            Me.fullSessionListAsync(version, SerialNo, UserId, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels through unchanged, so a handler can match this listing to the request
        ''' that started it.
        ''' </summary>
        Public Overloads Sub fullSessionListAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal userState As Object)
            If (Me.fullSessionListOperationCompleted Is Nothing) Then
                Me.fullSessionListOperationCompleted = AddressOf Me.OnfullSessionListOperationCompleted
            End If
            Me.InvokeAsync("fullSessionList", New Object() {version, SerialNo, UserId}, Me.fullSessionListOperationCompleted, userState)
        End Sub
        
        Private Sub OnfullSessionListOperationCompleted(ByVal arg As Object)
            If (Not (Me.fullSessionListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when subscribed, carrying the full results array plus error and
                ' cancel state.
                RaiseEvent fullSessionListCompleted(Me, New fullSessionListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same arguments and result as fullSessionList but a separate SOAP action, with its own
        ''' callback and event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/fullSessionListBeta", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fullSessionListBeta(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer) As InternetSession()
            ' The name "fullSessionListBeta" selects this method's metadata. It must not be
            ' swapped for the non-beta name.
            Dim results() As Object = Me.Invoke("fullSessionListBeta", New Object() {version, SerialNo, UserId})
            Return CType(results(0),InternetSession())
        End Function
        
        Public Function BeginfullSessionListBeta(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("fullSessionListBeta", New Object() {version, SerialNo, UserId}, callback, asyncState)
        End Function
        
        Public Function EndfullSessionListBeta(ByVal asyncResult As System.IAsyncResult) As InternetSession()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),InternetSession())
        End Function
        
        Public Overloads Sub fullSessionListBetaAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer)
            Me.fullSessionListBetaAsync(version, SerialNo, UserId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Its own cached callback means fullSessionListCompleted handlers never see these replies.
        ''' </summary>
        Public Overloads Sub fullSessionListBetaAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal userState As Object)
            If (Me.fullSessionListBetaOperationCompleted Is Nothing) Then
                Me.fullSessionListBetaOperationCompleted = AddressOf Me.OnfullSessionListBetaOperationCompleted
            End If
            Me.InvokeAsync("fullSessionListBeta", New Object() {version, SerialNo, UserId}, Me.fullSessionListBetaOperationCompleted, userState)
        End Sub
        
        Private Sub OnfullSessionListBetaOperationCompleted(ByVal arg As Object)
            If (Not (Me.fullSessionListBetaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results for the beta listing event in the same way as the other
                ' listing handlers.
                RaiseEvent fullSessionListBetaCompleted(Me, New fullSessionListBetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the server's Date.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/ServerTime", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ServerTime() As Date
            ' The empty argument array stands for no parameters. Invoke blocks until the server
            ' answers.
            Dim results() As Object = Me.Invoke("ServerTime", New Object(-1) {})
            ' Returns the deserialized Date from slot 0 with no adjustment here. Any time zone
            ' handling is left to the caller.
            Return CType(results(0),Date)
        End Function
        
        Public Function BeginServerTime(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ServerTime", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndServerTime(ByVal asyncResult As System.IAsyncResult) As Date
            ' EndInvoke rethrows a failed call here, before the Date cast is reached.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub ServerTimeAsync()
            Me.ServerTimeAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the argument-less time request. The Date arrives inside ServerTimeCompleted's
        ''' arguments.
        ''' </summary>
        Public Overloads Sub ServerTimeAsync(ByVal userState As Object)
            If (Me.ServerTimeOperationCompleted Is Nothing) Then
                Me.ServerTimeOperationCompleted = AddressOf Me.OnServerTimeOperationCompleted
            End If
            Me.InvokeAsync("ServerTime", New Object(-1) {}, Me.ServerTimeOperationCompleted, userState)
        End Sub
        
        Private Sub OnServerTimeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ServerTimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the event arguments from the results array, so a handler reads the Date
                ' only after checking Error.
                RaiseEvent ServerTimeCompleted(Me, New ServerTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Computer is ByRef: its current value is sent to the server and then replaced by the
        ''' value the server returns, while the Boolean result is the return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/UserUpdate", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserUpdate(ByVal SerialNo As String, ByVal UserId As Integer, ByVal Rower As InternetRower, ByRef Computer As String) As Boolean
            ' The array holds Computer's current value. The caller's variable is not changed until
            ' the reply has been read on the next line.
            Dim results() As Object = Me.Invoke("UserUpdate", New Object() {SerialNo, UserId, Rower, Computer})
            ' Slot 1 carries the returned Computer value, because slot 0 is reserved for the
            ' return value. Example: a reply array of {True, "PC-2"} leaves Computer as "PC-2" and
            ' returns True.
            Computer = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Begin form takes Computer ByVal. The server's replacement value can only be read
        ''' through the ByRef argument of EndUserUpdate.
        ''' </summary>
        Public Function BeginUserUpdate(ByVal SerialNo As String, ByVal UserId As Integer, ByVal Rower As InternetRower, ByVal Computer As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UserUpdate", New Object() {SerialNo, UserId, Rower, Computer}, callback, asyncState)
        End Function
        
        Public Function EndUserUpdate(ByVal asyncResult As System.IAsyncResult, ByRef Computer As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Fills the ByRef Computer from slot 1 before returning the Boolean from slot 0,
            ' exactly as the blocking form does.
            Computer = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UserUpdateAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal Rower As InternetRower, ByVal Computer As String)
            Me.UserUpdateAsync(SerialNo, UserId, Rower, Computer, Nothing)
        End Sub
        
        ''' <summary>
        ''' The event form also sends Computer by value. The returned Computer value is available
        ''' only inside the results array handed to UserUpdateCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub UserUpdateAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal Rower As InternetRower, ByVal Computer As String, ByVal userState As Object)
            If (Me.UserUpdateOperationCompleted Is Nothing) Then
                Me.UserUpdateOperationCompleted = AddressOf Me.OnUserUpdateOperationCompleted
            End If
            Me.InvokeAsync("UserUpdate", New Object() {SerialNo, UserId, Rower, Computer}, Me.UserUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the full results array, so both the Boolean and the returned Computer
                ' value reach the handler.
                RaiseEvent UserUpdateCompleted(Me, New UserUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two parameters are ByRef: UserId and Computer. Each is sent with its current value and
        ''' overwritten from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/RowerUpdate", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RowerUpdate(ByVal version As String, ByVal SerialNo As String, ByRef UserId As Integer, ByVal Rower As InternetRower, ByRef Computer As String) As Boolean
            ' Five arguments in parameter order. The ByRef values go out with whatever the caller
            ' holds now.
            Dim results() As Object = Me.Invoke("RowerUpdate", New Object() {version, SerialNo, UserId, Rower, Computer})
            ' ByRef values follow the return value in the order they are declared: UserId in slot
            ' 1, then Computer in slot 2. Example: a reply of {True, 42, "PC-2"} sets UserId to
            ' 42, sets Computer to "PC-2" and returns True.
            UserId = CType(results(1),Integer)
            Computer = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ByVal copies here. The updated UserId and Computer come back only through
        ''' EndRowerUpdate.
        ''' </summary>
        Public Function BeginRowerUpdate(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Rower As InternetRower, ByVal Computer As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RowerUpdate", New Object() {version, SerialNo, UserId, Rower, Computer}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes UserId and Computer ByRef so the asynchronous path can deliver the same values
        ''' that the blocking form writes back.
        ''' </summary>
        Public Function EndRowerUpdate(ByVal asyncResult As System.IAsyncResult, ByRef UserId As Integer, ByRef Computer As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            UserId = CType(results(1),Integer)
            Computer = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RowerUpdateAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Rower As InternetRower, ByVal Computer As String)
            Me.RowerUpdateAsync(version, SerialNo, UserId, Rower, Computer, Nothing)
        End Sub
        
        ''' <summary>
        ''' In the event form the caller's variables are never updated. The new UserId and Computer
        ''' values are only inside the results array given to the event.
        ''' </summary>
        Public Overloads Sub RowerUpdateAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Rower As InternetRower, ByVal Computer As String, ByVal userState As Object)
            If (Me.RowerUpdateOperationCompleted Is Nothing) Then
                Me.RowerUpdateOperationCompleted = AddressOf Me.OnRowerUpdateOperationCompleted
            End If
            Me.InvokeAsync("RowerUpdate", New Object() {version, SerialNo, UserId, Rower, Computer}, Me.RowerUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnRowerUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.RowerUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes all three result slots to RowerUpdateCompletedEventArgs.
                RaiseEvent RowerUpdateCompleted(Me, New RowerUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub: the reply carries no return value, so the blocking form only waits for the call
        ''' to finish or throw.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/RowerProfileCreate", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RowerProfileCreate(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Email As String, ByVal Password As String, ByVal Computer As String, ByVal Best2K As Decimal, ByVal publish As PublishOption)
            ' Eight arguments in parameter order, with Best2K sent as a Decimal and publish as the
            ' XML name of its PublishOption value. The results of Invoke are discarded.
            Me.Invoke("RowerProfileCreate", New Object() {version, SerialNo, UserId, Email, Password, Computer, Best2K, publish})
        End Sub
        
        Public Function BeginRowerProfileCreate(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Email As String, ByVal Password As String, ByVal Computer As String, ByVal Best2K As Decimal, ByVal publish As PublishOption, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same eight arguments. Nothing is returned later, but
            ' EndRowerProfileCreate must still be called.
            Return Me.BeginInvoke("RowerProfileCreate", New Object() {version, SerialNo, UserId, Email, Password, Computer, Best2K, publish}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke is still needed to complete the call and surface any error, even though there
        ''' is no value to return.
        ''' </summary>
        Public Sub EndRowerProfileCreate(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub RowerProfileCreateAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Email As String, ByVal Password As String, ByVal Computer As String, ByVal Best2K As Decimal, ByVal publish As PublishOption)
            Me.RowerProfileCreateAsync(version, SerialNo, UserId, Email, Password, Computer, Best2K, publish, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the background call. RowerProfileCreateCompleted reports only success, failure or
        ''' cancellation.
        ''' </summary>
        Public Overloads Sub RowerProfileCreateAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Email As String, ByVal Password As String, ByVal Computer As String, ByVal Best2K As Decimal, ByVal publish As PublishOption, ByVal userState As Object)
            If (Me.RowerProfileCreateOperationCompleted Is Nothing) Then
                Me.RowerProfileCreateOperationCompleted = AddressOf Me.OnRowerProfileCreateOperationCompleted
            End If
            Me.InvokeAsync("RowerProfileCreate", New Object() {version, SerialNo, UserId, Email, Password, Computer, Best2K, publish}, Me.RowerProfileCreateOperationCompleted, userState)
        End Sub
        
        Private Sub OnRowerProfileCreateOperationCompleted(ByVal arg As Object)
            If (Not (Me.RowerProfileCreateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' There is no result to pass on, so the event uses a plain AsyncCompletedEventArgs
                ' with only Error, Cancelled and UserState.
                RaiseEvent RowerProfileCreateCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RequestElementName and ResponseElementName keep the wire names SessionServer and
        ''' SessionServerResponse, even though the VB method is called CallSessionServer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionServer", RequestElementName:="SessionServer", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseElementName:="SessionServerResponse", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CallSessionServer() As <System.Xml.Serialization.XmlElementAttribute("SessionServerResult")> String
            ' Invoke gets the VB method name, not the wire name, because it looks up metadata by
            ' method. The reply is read from the element SessionServerResult named by the
            ' attribute on the return value.
            Dim results() As Object = Me.Invoke("CallSessionServer", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginCallSessionServer(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form also uses the VB method name, so it serializes with the same renamed
            ' request element.
            Return Me.BeginInvoke("CallSessionServer", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndCallSessionServer(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CallSessionServerAsync()
            Me.CallSessionServerAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the renamed call in the background. The string result arrives through
        ''' CallSessionServerCompleted.
        ''' </summary>
        Public Overloads Sub CallSessionServerAsync(ByVal userState As Object)
            If (Me.CallSessionServerOperationCompleted Is Nothing) Then
                Me.CallSessionServerOperationCompleted = AddressOf Me.OnCallSessionServerOperationCompleted
            End If
            Me.InvokeAsync("CallSessionServer", New Object(-1) {}, Me.CallSessionServerOperationCompleted, userState)
        End Sub
        
        Private Sub OnCallSessionServerOperationCompleted(ByVal arg As Object)
            If (Not (Me.CallSessionServerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results array so a handler can read the returned string after checking
                ' Error.
                RaiseEvent CallSessionServerCompleted(Me, New CallSessionServerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An operation with no arguments that returns a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/ServerURL", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ServerURL() As String
            ' The empty argument array stands for no parameters, and slot 0 holds the returned
            ' string.
            Dim results() As Object = Me.Invoke("ServerURL", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginServerURL(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ServerURL", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndServerURL(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ServerURLAsync()
            Me.ServerURLAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback and starts the call. The string is delivered through
        ''' ServerURLCompleted.
        ''' </summary>
        Public Overloads Sub ServerURLAsync(ByVal userState As Object)
            If (Me.ServerURLOperationCompleted Is Nothing) Then
                Me.ServerURLOperationCompleted = AddressOf Me.OnServerURLOperationCompleted
            End If
            Me.InvokeAsync("ServerURL", New Object(-1) {}, Me.ServerURLOperationCompleted, userState)
        End Sub
        
        Private Sub OnServerURLOperationCompleted(ByVal arg As Object)
            If (Not (Me.ServerURLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a handler is attached, with the full results array.
                RaiseEvent ServerURLCompleted(Me, New ServerURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Boolean query with no arguments. Because this is the blocking form, a failed
        ''' connection shows up as an exception, not as False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionServerUp", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SessionServerUp() As Boolean
            ' A transport failure or SOAP fault makes Invoke throw before this cast, so the method
            ' returns a value only when the server answered.
            Dim results() As Object = Me.Invoke("SessionServerUp", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The address ("host:port") of the race server this computer is to use.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/CheckLoadBalancer", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckLoadBalancer() As String
            ' Sends no arguments and returns the string in slot 0. Invoke blocks until the reply
            ' arrives, so a caller on the interface thread waits for the whole round trip.
            Dim results() As Object = Me.Invoke("CheckLoadBalancer", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The name string "SessionServerUp" ties this Begin form to the SessionServerUp operation,
        ''' whatever its place in the class.
        ''' </summary>
        Public Function BeginSessionServerUp(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SessionServerUp", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndSessionServerUp(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Any failure is rethrown by EndInvoke, so reaching this cast means the server
            ' returned a Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SessionServerUpAsync()
            Me.SessionServerUpAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of the status query. Connection errors arrive in the event's Error
        ''' instead of being thrown.
        ''' </summary>
        Public Overloads Sub SessionServerUpAsync(ByVal userState As Object)
            If (Me.SessionServerUpOperationCompleted Is Nothing) Then
                Me.SessionServerUpOperationCompleted = AddressOf Me.OnSessionServerUpOperationCompleted
            End If
            Me.InvokeAsync("SessionServerUp", New Object(-1) {}, Me.SessionServerUpOperationCompleted, userState)
        End Sub
        
        Private Sub OnSessionServerUpOperationCompleted(ByVal arg As Object)
            If (Not (Me.SessionServerUpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results, so a handler sees either the Boolean or the error that
                ' stopped the call.
                RaiseEvent SessionServerUpCompleted(Me, New SessionServerUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a serial number, a user id and a session id, and returns an array of InternetBoat.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/BoatList", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BoatList(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer) As InternetBoat()
            ' Arguments are packed in parameter order, with SerialNo first and SessionId last.
            Dim results() As Object = Me.Invoke("BoatList", New Object() {SerialNo, UserId, SessionId})
            Return CType(results(0),InternetBoat())
        End Function
        
        Public Function BeginBoatList(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BoatList", New Object() {SerialNo, UserId, SessionId}, callback, asyncState)
        End Function
        
        Public Function EndBoatList(ByVal asyncResult As System.IAsyncResult) As InternetBoat()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),InternetBoat())
        End Function
        
        Public Overloads Sub BoatListAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer)
            Me.BoatListAsync(SerialNo, UserId, SessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the boat request in the background. The array comes back through
        ''' BoatListCompleted.
        ''' </summary>
        Public Overloads Sub BoatListAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal userState As Object)
            If (Me.BoatListOperationCompleted Is Nothing) Then
                Me.BoatListOperationCompleted = AddressOf Me.OnBoatListOperationCompleted
            End If
            Me.InvokeAsync("BoatList", New Object() {SerialNo, UserId, SessionId}, Me.BoatListOperationCompleted, userState)
        End Sub
        
        Private Sub OnBoatListOperationCompleted(ByVal arg As Object)
            If (Not (Me.BoatListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the full results array, so the boat list is available to the handler once
                ' it has checked Error.
                RaiseEvent BoatListCompleted(Me, New BoatListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub with the same three arguments as BoatList. The blocking form only waits for
        ''' success or an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/CheckIn", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CheckIn(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer)
            ' The reply carries no value, so the results of Invoke are ignored.
            Me.Invoke("CheckIn", New Object() {SerialNo, UserId, SessionId})
        End Sub
        
        Public Function BeginCheckIn(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckIn", New Object() {SerialNo, UserId, SessionId}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call started by BeginCheckIn and rethrows its error, if any.
        ''' </summary>
        Public Sub EndCheckIn(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub CheckInAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer)
            Me.CheckInAsync(SerialNo, UserId, SessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the background call. CheckInCompleted reports only completion, error or
        ''' cancellation.
        ''' </summary>
        Public Overloads Sub CheckInAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal userState As Object)
            If (Me.CheckInOperationCompleted Is Nothing) Then
                Me.CheckInOperationCompleted = AddressOf Me.OnCheckInOperationCompleted
            End If
            Me.InvokeAsync("CheckIn", New Object() {SerialNo, UserId, SessionId}, Me.CheckInOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckInOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckInCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses a plain AsyncCompletedEventArgs because there is no result to pass on.
                RaiseEvent CheckInCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like CheckIn but with an InternetRower appended as a fourth argument, which the
        ''' serializer sends as a nested element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/CheckIn2", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CheckIn2(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal rower As InternetRower)
            ' The rower object goes into the array last, matching its place in the parameter list.
            Me.Invoke("CheckIn2", New Object() {SerialNo, UserId, SessionId, rower})
        End Sub
        
        Public Function BeginCheckIn2(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal rower As InternetRower, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckIn2", New Object() {SerialNo, UserId, SessionId, rower}, callback, asyncState)
        End Function
        
        Public Sub EndCheckIn2(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub CheckIn2Async(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal rower As InternetRower)
            Me.CheckIn2Async(SerialNo, UserId, SessionId, rower, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the four-argument call in the background with its own callback and event.
        ''' </summary>
        Public Overloads Sub CheckIn2Async(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal rower As InternetRower, ByVal userState As Object)
            If (Me.CheckIn2OperationCompleted Is Nothing) Then
                Me.CheckIn2OperationCompleted = AddressOf Me.OnCheckIn2OperationCompleted
            End If
            Me.InvokeAsync("CheckIn2", New Object() {SerialNo, UserId, SessionId, rower}, Me.CheckIn2OperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckIn2OperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckIn2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports completion of the rower check-in without a result payload.
                RaiseEvent CheckIn2Completed(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three arguments as CheckIn in the same order, but a different SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/CheckOut", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CheckOut(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer)
            ' The reply carries no value, so the results of Invoke are not used.
            Me.Invoke("CheckOut", New Object() {SerialNo, UserId, SessionId})
        End Sub
        
        Public Function BeginCheckOut(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckOut", New Object() {SerialNo, UserId, SessionId}, callback, asyncState)
        End Function
        
        Public Sub EndCheckOut(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub CheckOutAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer)
            Me.CheckOutAsync(SerialNo, UserId, SessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form of CheckOut. It shares neither its callback nor its event with CheckIn.
        ''' </summary>
        Public Overloads Sub CheckOutAsync(ByVal SerialNo As String, ByVal UserId As Integer, ByVal SessionId As Integer, ByVal userState As Object)
            If (Me.CheckOutOperationCompleted Is Nothing) Then
                Me.CheckOutOperationCompleted = AddressOf Me.OnCheckOutOperationCompleted
            End If
            Me.InvokeAsync("CheckOut", New Object() {SerialNo, UserId, SessionId}, Me.CheckOutOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckOutOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckOutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain completion arguments, as for the other operations with no return value.
                RaiseEvent CheckOutCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The argument order differs from CheckIn: SessionId comes first, then serialNo and
        ''' UserId. Swapping SessionId and UserId, both Integer, still compiles and silently sends
        ''' the wrong ids.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/sessionStart", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub sessionStart(ByVal SessionId As Integer, ByVal serialNo As String, ByVal UserId As Integer)
            ' The array follows this method's own parameter order, not the order used by CheckIn
            ' and CheckOut.
            Me.Invoke("sessionStart", New Object() {SessionId, serialNo, UserId})
        End Sub
        
        Public Function BeginsessionStart(ByVal SessionId As Integer, ByVal serialNo As String, ByVal UserId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sessionStart", New Object() {SessionId, serialNo, UserId}, callback, asyncState)
        End Function
        
        Public Sub EndsessionStart(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub sessionStartAsync(ByVal SessionId As Integer, ByVal serialNo As String, ByVal UserId As Integer)
            Me.sessionStartAsync(SessionId, serialNo, UserId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form with the same SessionId-first order. Completion is reported through
        ''' sessionStartCompleted.
        ''' </summary>
        Public Overloads Sub sessionStartAsync(ByVal SessionId As Integer, ByVal serialNo As String, ByVal UserId As Integer, ByVal userState As Object)
            If (Me.sessionStartOperationCompleted Is Nothing) Then
                Me.sessionStartOperationCompleted = AddressOf Me.OnsessionStartOperationCompleted
            End If
            Me.InvokeAsync("sessionStart", New Object() {SessionId, serialNo, UserId}, Me.sessionStartOperationCompleted, userState)
        End Sub
        
        Private Sub OnsessionStartOperationCompleted(ByVal arg As Object)
            If (Not (Me.sessionStartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports only the error and cancel state, since the call returns nothing.
                RaiseEvent sessionStartCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only a session id and returns a sessionState value read from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/sessionStatus", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sessionStatus(ByVal SessionId As Integer) As sessionState
            Dim results() As Object = Me.Invoke("sessionStatus", New Object() {SessionId})
            ' Slot 0 is cast to sessionState. A fault has already been thrown by Invoke before
            ' this point.
            Return CType(results(0),sessionState)
        End Function
        
        Public Function BeginsessionStatus(ByVal SessionId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sessionStatus", New Object() {SessionId}, callback, asyncState)
        End Function
        
        Public Function EndsessionStatus(ByVal asyncResult As System.IAsyncResult) As sessionState
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),sessionState)
        End Function
        
        Public Overloads Sub sessionStatusAsync(ByVal SessionId As Integer)
            Me.sessionStatusAsync(SessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the status query in the background. userState helps match overlapping queries to
        ''' their session ids.
        ''' </summary>
        Public Overloads Sub sessionStatusAsync(ByVal SessionId As Integer, ByVal userState As Object)
            If (Me.sessionStatusOperationCompleted Is Nothing) Then
                Me.sessionStatusOperationCompleted = AddressOf Me.OnsessionStatusOperationCompleted
            End If
            Me.InvokeAsync("sessionStatus", New Object() {SessionId}, Me.sessionStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnsessionStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.sessionStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results array so the handler can read the sessionState.
                RaiseEvent sessionStatusCompleted(Me, New sessionStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same argument and result type as sessionStatus, but a separate SOAP action with its own
        ''' event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/State", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function State(ByVal SessionId As Integer) As sessionState
            ' The name "State" selects this method's metadata and SOAP action.
            Dim results() As Object = Me.Invoke("State", New Object() {SessionId})
            Return CType(results(0),sessionState)
        End Function
        
        Public Function BeginState(ByVal SessionId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("State", New Object() {SessionId}, callback, asyncState)
        End Function
        
        Public Function EndState(ByVal asyncResult As System.IAsyncResult) As sessionState
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),sessionState)
        End Function
        
        Public Overloads Sub StateAsync(ByVal SessionId As Integer)
            Me.StateAsync(SessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form with its own cached callback, so sessionStatusCompleted handlers never
        ''' receive these replies.
        ''' </summary>
        Public Overloads Sub StateAsync(ByVal SessionId As Integer, ByVal userState As Object)
            If (Me.StateOperationCompleted Is Nothing) Then
                Me.StateOperationCompleted = AddressOf Me.OnStateOperationCompleted
            End If
            Me.InvokeAsync("State", New Object() {SessionId}, Me.StateOperationCompleted, userState)
        End Sub
        
        Private Sub OnStateOperationCompleted(ByVal arg As Object)
            If (Not (Me.StateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when subscribed, carrying the results array and the error and cancel
                ' state.
                RaiseEvent StateCompleted(Me, New StateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four arguments in the order name, distance, SerialNo, userId. The Integer reply is
        ''' returned as it arrives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/CreateQuickSession", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateQuickSession(ByVal name As String, ByVal distance As Integer, ByVal SerialNo As String, ByVal userId As Integer) As Integer
            ' Distance is sent as an Integer. This client does no checking of name or distance
            ' before the call.
            Dim results() As Object = Me.Invoke("CreateQuickSession", New Object() {name, distance, SerialNo, userId})
            ' Slot 0 holds the Integer the server sends back. No conversion happens beyond
            ' unboxing.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginCreateQuickSession(ByVal name As String, ByVal distance As Integer, ByVal SerialNo As String, ByVal userId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateQuickSession", New Object() {name, distance, SerialNo, userId}, callback, asyncState)
        End Function
        
        Public Function EndCreateQuickSession(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateQuickSessionAsync(ByVal name As String, ByVal distance As Integer, ByVal SerialNo As String, ByVal userId As Integer)
            Me.CreateQuickSessionAsync(name, distance, SerialNo, userId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form. The Integer is read from CreateQuickSessionCompleted's results after
        ''' checking Error.
        ''' </summary>
        Public Overloads Sub CreateQuickSessionAsync(ByVal name As String, ByVal distance As Integer, ByVal SerialNo As String, ByVal userId As Integer, ByVal userState As Object)
            If (Me.CreateQuickSessionOperationCompleted Is Nothing) Then
                Me.CreateQuickSessionOperationCompleted = AddressOf Me.OnCreateQuickSessionOperationCompleted
            End If
            Me.InvokeAsync("CreateQuickSession", New Object() {name, distance, SerialNo, userId}, Me.CreateQuickSessionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateQuickSessionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateQuickSessionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the full results array so the Integer reaches the handler.
                RaiseEvent CreateQuickSessionCompleted(Me, New CreateQuickSessionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a version string and a search string, and returns an array of InternetRower.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/rowerSearch", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function rowerSearch(ByVal version As String, ByVal search As String) As InternetRower()
            ' The search text is passed exactly as given, with no trimming or escaping here. XML
            ' encoding is left to the serializer.
            Dim results() As Object = Me.Invoke("rowerSearch", New Object() {version, search})
            Return CType(results(0),InternetRower())
        End Function
        
        Public Function BeginrowerSearch(ByVal version As String, ByVal search As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("rowerSearch", New Object() {version, search}, callback, asyncState)
        End Function
        
        Public Function EndrowerSearch(ByVal asyncResult As System.IAsyncResult) As InternetRower()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),InternetRower())
        End Function
        
        Public Overloads Sub rowerSearchAsync(ByVal version As String, ByVal search As String)
            Me.rowerSearchAsync(version, search, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the search in the background. userState lets a handler ignore replies to searches
        ''' that have since been replaced.
        ''' </summary>
        Public Overloads Sub rowerSearchAsync(ByVal version As String, ByVal search As String, ByVal userState As Object)
            If (Me.rowerSearchOperationCompleted Is Nothing) Then
                Me.rowerSearchOperationCompleted = AddressOf Me.OnrowerSearchOperationCompleted
            End If
            Me.InvokeAsync("rowerSearch", New Object() {version, search}, Me.rowerSearchOperationCompleted, userState)
        End Sub
        
        Private Sub OnrowerSearchOperationCompleted(ByVal arg As Object)
            If (Not (Me.rowerSearchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the rower array results for the handler.
                RaiseEvent rowerSearchCompleted(Me, New rowerSearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SessionId is a String here, unlike the Integer SessionId of most other operations, so an
        ''' Integer id has to be turned into text to pass it. Register is the Boolean sent last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/registerRower", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub registerRower(ByVal version As String, ByVal SessionId As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Register As Boolean)
            ' Five arguments in parameter order. The reply carries no value, so the results of
            ' Invoke are ignored.
            Me.Invoke("registerRower", New Object() {version, SessionId, SerialNo, UserId, Register})
        End Sub
        
        Public Function BeginregisterRower(ByVal version As String, ByVal SessionId As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Register As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("registerRower", New Object() {version, SessionId, SerialNo, UserId, Register}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call and rethrows any error, since there is no result to return.
        ''' </summary>
        Public Sub EndregisterRower(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub registerRowerAsync(ByVal version As String, ByVal SessionId As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Register As Boolean)
            Me.registerRowerAsync(version, SessionId, SerialNo, UserId, Register, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form with the same String SessionId. Completion is reported without a result.
        ''' </summary>
        Public Overloads Sub registerRowerAsync(ByVal version As String, ByVal SessionId As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Register As Boolean, ByVal userState As Object)
            If (Me.registerRowerOperationCompleted Is Nothing) Then
                Me.registerRowerOperationCompleted = AddressOf Me.OnregisterRowerOperationCompleted
            End If
            Me.InvokeAsync("registerRower", New Object() {version, SessionId, SerialNo, UserId, Register}, Me.registerRowerOperationCompleted, userState)
        End Sub
        
        Private Sub OnregisterRowerOperationCompleted(ByVal arg As Object)
            If (Not (Me.registerRowerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain completion arguments, because registerRower returns nothing.
                RaiseEvent registerRowerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like registerRower but without a serial number: version, a String SessionId, UserId and
        ''' the Register flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/registerParticipant", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub registerParticipant(ByVal version As String, ByVal SessionId As String, ByVal UserId As Integer, ByVal Register As Boolean)
            ' Four arguments in parameter order. Dropping or reordering one would shift every
            ' later element on the wire.
            Me.Invoke("registerParticipant", New Object() {version, SessionId, UserId, Register})
        End Sub
        
        Public Function BeginregisterParticipant(ByVal version As String, ByVal SessionId As String, ByVal UserId As Integer, ByVal Register As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("registerParticipant", New Object() {version, SessionId, UserId, Register}, callback, asyncState)
        End Function
        
        Public Sub EndregisterParticipant(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub registerParticipantAsync(ByVal version As String, ByVal SessionId As String, ByVal UserId As Integer, ByVal Register As Boolean)
            Me.registerParticipantAsync(version, SessionId, UserId, Register, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background with its own callback and completion event.
        ''' </summary>
        Public Overloads Sub registerParticipantAsync(ByVal version As String, ByVal SessionId As String, ByVal UserId As Integer, ByVal Register As Boolean, ByVal userState As Object)
            If (Me.registerParticipantOperationCompleted Is Nothing) Then
                Me.registerParticipantOperationCompleted = AddressOf Me.OnregisterParticipantOperationCompleted
            End If
            Me.InvokeAsync("registerParticipant", New Object() {version, SessionId, UserId, Register}, Me.registerParticipantOperationCompleted, userState)
        End Sub
        
        Private Sub OnregisterParticipantOperationCompleted(ByVal arg As Object)
            If (Not (Me.registerParticipantCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports only the error and cancel state for the participant registration.
                RaiseEvent registerParticipantCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' session is ByRef: the object is sent and then replaced with the instance read from the
        ''' reply. After the call the caller holds a new object rather than the one it passed. The
        ''' Integer result comes from slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionSave", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SessionSave(ByVal version As String, ByVal SerialNo As String, ByRef session As InternetSession) As Integer
            ' Sends the session object as it is now, serialized into the request body alongside
            ' version and SerialNo.
            Dim results() As Object = Me.Invoke("SessionSave", New Object() {version, SerialNo, session})
            ' Replacing the reference means any other variable still pointing at the old
            ' InternetSession keeps the values it had before the save.
            session = CType(results(1),InternetSession)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The Begin form takes session ByVal. The server's copy comes back only through
        ''' EndSessionSave.
        ''' </summary>
        Public Function BeginSessionSave(ByVal version As String, ByVal SerialNo As String, ByVal session As InternetSession, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SessionSave", New Object() {version, SerialNo, session}, callback, asyncState)
        End Function
        
        Public Function EndSessionSave(ByVal asyncResult As System.IAsyncResult, ByRef session As InternetSession) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Fills the ByRef session from slot 1 before returning slot 0, matching the blocking
            ' form.
            session = CType(results(1),InternetSession)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SessionSaveAsync(ByVal version As String, ByVal SerialNo As String, ByVal session As InternetSession)
            Me.SessionSaveAsync(version, SerialNo, session, Nothing)
        End Sub
        
        ''' <summary>
        ''' In the event form the caller's session variable is never replaced. The returned session
        ''' is only inside the results given to SessionSaveCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub SessionSaveAsync(ByVal version As String, ByVal SerialNo As String, ByVal session As InternetSession, ByVal userState As Object)
            If (Me.SessionSaveOperationCompleted Is Nothing) Then
                Me.SessionSaveOperationCompleted = AddressOf Me.OnSessionSaveOperationCompleted
            End If
            Me.InvokeAsync("SessionSave", New Object() {version, SerialNo, session}, Me.SessionSaveOperationCompleted, userState)
        End Sub
        
        Private Sub OnSessionSaveOperationCompleted(ByVal arg As Object)
            If (Not (Me.SessionSaveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes both the Integer and the returned session, in the results array, to the
                ' handler.
                RaiseEvent SessionSaveCompleted(Me, New SessionSaveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as SessionSave, including the ByRef session and the Integer result, but a
        ''' separate SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionSaveBeta", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SessionSaveBeta(ByVal version As String, ByVal SerialNo As String, ByRef session As InternetSession) As Integer
            ' The name "SessionSaveBeta" selects this action. The argument order matches
            ' SessionSave.
            Dim results() As Object = Me.Invoke("SessionSaveBeta", New Object() {version, SerialNo, session})
            ' Slot 1 again holds the returned session, which replaces the caller's reference.
            session = CType(results(1),InternetSession)
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginSessionSaveBeta(ByVal version As String, ByVal SerialNo As String, ByVal session As InternetSession, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SessionSaveBeta", New Object() {version, SerialNo, session}, callback, asyncState)
        End Function
        
        Public Function EndSessionSaveBeta(ByVal asyncResult As System.IAsyncResult, ByRef session As InternetSession) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            session = CType(results(1),InternetSession)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SessionSaveBetaAsync(ByVal version As String, ByVal SerialNo As String, ByVal session As InternetSession)
            Me.SessionSaveBetaAsync(version, SerialNo, session, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form with its own callback, so SessionSaveCompleted handlers never see these
        ''' replies.
        ''' </summary>
        Public Overloads Sub SessionSaveBetaAsync(ByVal version As String, ByVal SerialNo As String, ByVal session As InternetSession, ByVal userState As Object)
            If (Me.SessionSaveBetaOperationCompleted Is Nothing) Then
                Me.SessionSaveBetaOperationCompleted = AddressOf Me.OnSessionSaveBetaOperationCompleted
            End If
            Me.InvokeAsync("SessionSaveBeta", New Object() {version, SerialNo, session}, Me.SessionSaveBetaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSessionSaveBetaOperationCompleted(ByVal arg As Object)
            If (Not (Me.SessionSaveBetaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the Integer result and the returned session for the handler.
                RaiseEvent SessionSaveBetaCompleted(Me, New SessionSaveBetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a version and one internetSessionResult, and returns nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionResultSave", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SessionResultSave(ByVal version As String, ByVal Result As internetSessionResult)
            ' The result object is serialized as a nested element. The results of Invoke are
            ' discarded.
            Me.Invoke("SessionResultSave", New Object() {version, Result})
        End Sub
        
        Public Function BeginSessionResultSave(ByVal version As String, ByVal Result As internetSessionResult, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SessionResultSave", New Object() {version, Result}, callback, asyncState)
        End Function
        
        Public Sub EndSessionResultSave(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub SessionResultSaveAsync(ByVal version As String, ByVal Result As internetSessionResult)
            Me.SessionResultSaveAsync(version, Result, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the save in the background. Completion carries only error and cancel state.
        ''' </summary>
        Public Overloads Sub SessionResultSaveAsync(ByVal version As String, ByVal Result As internetSessionResult, ByVal userState As Object)
            If (Me.SessionResultSaveOperationCompleted Is Nothing) Then
                Me.SessionResultSaveOperationCompleted = AddressOf Me.OnSessionResultSaveOperationCompleted
            End If
            Me.InvokeAsync("SessionResultSave", New Object() {version, Result}, Me.SessionResultSaveOperationCompleted, userState)
        End Sub
        
        Private Sub OnSessionResultSaveOperationCompleted(ByVal arg As Object)
            If (Not (Me.SessionResultSaveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses plain completion arguments because there is no reply value.
                RaiseEvent SessionResultSaveCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four arguments in the order version, SessionId, SerialNo, UserId. Note that SessionId
        ''' comes before SerialNo here, unlike BoatList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SessionGet", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SessionGet(ByVal version As String, ByVal SessionId As Integer, ByVal SerialNo As String, ByVal UserId As Integer) As InternetSession
            ' The array follows this method's parameter order, which differs from the listing and
            ' check-in calls.
            Dim results() As Object = Me.Invoke("SessionGet", New Object() {version, SessionId, SerialNo, UserId})
            ' Returns the single InternetSession in slot 0. A reply without one gives Nothing.
            Return CType(results(0),InternetSession)
        End Function
        
        Public Function BeginSessionGet(ByVal version As String, ByVal SessionId As Integer, ByVal SerialNo As String, ByVal UserId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SessionGet", New Object() {version, SessionId, SerialNo, UserId}, callback, asyncState)
        End Function
        
        Public Function EndSessionGet(ByVal asyncResult As System.IAsyncResult) As InternetSession
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),InternetSession)
        End Function
        
        Public Overloads Sub SessionGetAsync(ByVal version As String, ByVal SessionId As Integer, ByVal SerialNo As String, ByVal UserId As Integer)
            Me.SessionGetAsync(version, SessionId, SerialNo, UserId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form. The session is read from SessionGetCompleted's results once Error has
        ''' been checked.
        ''' </summary>
        Public Overloads Sub SessionGetAsync(ByVal version As String, ByVal SessionId As Integer, ByVal SerialNo As String, ByVal UserId As Integer, ByVal userState As Object)
            If (Me.SessionGetOperationCompleted Is Nothing) Then
                Me.SessionGetOperationCompleted = AddressOf Me.OnSessionGetOperationCompleted
            End If
            Me.InvokeAsync("SessionGet", New Object() {version, SessionId, SerialNo, UserId}, Me.SessionGetOperationCompleted, userState)
        End Sub
        
        Private Sub OnSessionGetOperationCompleted(ByVal arg As Object)
            If (Not (Me.SessionGetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the results array holding the InternetSession.
                RaiseEvent SessionGetCompleted(Me, New SessionGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a subject, a body and an array of rower ids, along with version, serial number and
        ''' user id, and returns nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.sessionhost.example/service/sessionServer/SendMessage", RequestNamespace:="http://www.sessionhost.example/service/sessionServer/", ResponseNamespace:="http://www.sessionhost.example/service/sessionServer/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendMessage(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Subject As String, ByVal Body As String, ByVal RowerIds() As Integer)
            ' RowerIds goes into the object array as a single element, so it is serialized as one
            ' list of integers rather than spread over separate arguments.
            Me.Invoke("SendMessage", New Object() {version, SerialNo, UserId, Subject, Body, RowerIds})
        End Sub
        
        Public Function BeginSendMessage(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Subject As String, ByVal Body As String, ByVal RowerIds() As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SendMessage", New Object() {version, SerialNo, UserId, Subject, Body, RowerIds}, callback, asyncState)
        End Function
        
        Public Sub EndSendMessage(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub SendMessageAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Subject As String, ByVal Body As String, ByVal RowerIds() As Integer)
            Me.SendMessageAsync(version, SerialNo, UserId, Subject, Body, RowerIds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form with the same six arguments. Completion is reported without a result.
        ''' </summary>
        Public Overloads Sub SendMessageAsync(ByVal version As String, ByVal SerialNo As String, ByVal UserId As Integer, ByVal Subject As String, ByVal Body As String, ByVal RowerIds() As Integer, ByVal userState As Object)
            If (Me.SendMessageOperationCompleted Is Nothing) Then
                Me.SendMessageOperationCompleted = AddressOf Me.OnSendMessageOperationCompleted
            End If
            Me.InvokeAsync("SendMessage", New Object() {version, SerialNo, UserId, Subject, Body, RowerIds}, Me.SendMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain completion arguments, because SendMessage returns nothing.
                RaiseEvent SendMessageCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending XxxAsync call that was started with this userState. Its Completed
        ''' event then reports Cancelled. The call is passed straight to the base class with no
        ''' extra behaviour.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Tells whether an address counts as local for the credential rule: True only when the
        ''' host text is localhost, in any letter case, and the port is 1024 or more.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as non-local, so the constructor and the Url setter treat
            ' an unset address as remote.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws UriFormatException for relative or malformed text. The exception propagates
            ' to the constructor or to the Url setter that asked.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
