' Provides a SOAP client for a remote row-file service with two operations. Log uploads a DataSet,
' and Send passes an identifier and a recipient; each answers with a Boolean. RowFile offers each
' operation as a blocking call, a Begin/End pair and an XAsync method whose reply arrives through
' LogCompleted or SendCompleted, carrying the matching event-args class. The endpoint comes from
' application settings, and the Url and UseDefaultCredentials wrappers share a flag that decides
' when default credentials are dropped after the address moves off the local machine.
Option Strict Off
Option Explicit On

Imports RowPro.GUI
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.SolvoNix
    
    ''' <summary>
    ''' Each instance keeps its own address, credential setting and completion delegates. Operation
    ''' names passed to Invoke must match methods bound to the RowFileSoap binding.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RowFileSoap", [Namespace]:="http://www.solvonix.com/service/rowfile/")>  _
    Public Class RowFile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Both completion delegates stay Nothing until the matching XAsync overload first runs;
        ''' after that they are reused.
        ''' </summary>
        Private LogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Stays False only while the credential choice was made automatically for a local
        ''' endpoint. Any explicit assignment, or a non-local start address, sets it True, and the
        ''' Url setter then leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Reads the RPEngine_SolvoNix_RowFile setting through the shadowed Url setter. The
            ' flag must be reset after UseDefaultCredentials is assigned, because that setter
            ' always marks the choice explicit.
            Me.Url = Global.RowPro.GUI.My.MySettings.Default.RPEngine_SolvoNix_RowFile
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when moving from a local address to a
                ' non-local one while the choice is still automatic. Example: localhost port 8080
                ' to another host clears them; localhost port 8080 to localhost port 9090 keeps
                ' them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Uses the base property so the flag is not set and the choice remains
                    ' automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event LogCompleted As LogCompletedEventHandler
        
        Public Event SendCompleted As SendCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/rowfile/Log", RequestNamespace:="http://www.solvonix.com/service/rowfile/", ResponseNamespace:="http://www.solvonix.com/service/rowfile/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Log(ByVal RowFileDS As System.Data.DataSet) As Boolean
            ' Sends the DataSet as the single request part, serialized as XML, and reads the
            ' Boolean reply at index 0.
            Dim results() As Object = Me.Invoke("Log", New Object() {RowFileDS})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginLog(ByVal RowFileDS As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Log", New Object() {RowFileDS}, callback, asyncState)
        End Function
        
        Public Function EndLog(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub LogAsync(ByVal RowFileDS As System.Data.DataSet)
            Me.LogAsync(RowFileDS, Nothing)
        End Sub
        
        Public Overloads Sub LogAsync(ByVal RowFileDS As System.Data.DataSet, ByVal userState As Object)
            If (Me.LogOperationCompleted Is Nothing) Then
                Me.LogOperationCompleted = AddressOf Me.OnLogOperationCompleted
            End If
            Me.InvokeAsync("Log", New Object() {RowFileDS}, Me.LogOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogOperationCompleted(ByVal arg As Object)
            ' LogCompletedEvent is the event's hidden backing field; with no subscriber, the reply
            ' and any error are discarded.
            If (Not (Me.LogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogCompleted(Me, New LogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/rowfile/Send", RequestNamespace:="http://www.solvonix.com/service/rowfile/", ResponseNamespace:="http://www.solvonix.com/service/rowfile/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Send(ByVal Id As String, ByVal Recipient As String) As Boolean
            ' Id and Recipient are both strings sent in that order, so swapping the arguments
            ' still compiles but sends the values to the wrong parts.
            Dim results() As Object = Me.Invoke("Send", New Object() {Id, Recipient})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSend(ByVal Id As String, ByVal Recipient As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Send", New Object() {Id, Recipient}, callback, asyncState)
        End Function
        
        Public Function EndSend(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendAsync(ByVal Id As String, ByVal Recipient As String)
            Me.SendAsync(Id, Recipient, Nothing)
        End Sub
        
        Public Overloads Sub SendAsync(ByVal Id As String, ByVal Recipient As String, ByVal userState As Object)
            If (Me.SendOperationCompleted Is Nothing) Then
                Me.SendOperationCompleted = AddressOf Me.OnSendOperationCompleted
            End If
            Me.InvokeAsync("Send", New Object() {Id, Recipient}, Me.SendOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendCompleted(Me, New SendCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending XAsync call started with the same userState, and its completed event
        ''' reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute address with host localhost, in any case, and port
        ''' 1024 or above. Example: port 8080 gives True, port 80 gives False, and a non-absolute
        ''' string makes the Uri constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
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
    ''' Wraps the reply array from the base class and exposes its Boolean through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' RaiseExceptionIfNecessary throws when the call failed or was cancelled. Reading
                ' Result in those cases therefore throws rather than returning False.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same structure as LogCompletedEventArgs, but for replies to SendAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws when Error is set or the call was cancelled, so a False value always
                ' comes from a completed reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
