' Stand-in for the five wininet.dll functions that the GUI's connection monitor
' (InternetConnection) declares, which can't be had here. It does their work with the .NET
' network classes: InternetOpen keeps the access type and proxy of a session, InternetOpenUrl
' sends a GET to the address it is given and hands back a handle once any HTTP answer arrives,
' and InternetGetConnectedState reports a LAN connection while a network interface of this
' machine is up (the loopback one counts: the services the GUI uses run on this machine).
Imports System.Collections.Generic
Imports System.Net
Imports System.Net.NetworkInformation

Public Module WinInet

    Private Const INTERNET_CONNECTION_LAN As Integer = &H2
    Private Const INTERNET_OPEN_TYPE_PROXY As Integer = 3
    Private Const INTERNET_OPTION_PROXY_USERNAME As Integer = 43
    Private Const INTERNET_OPTION_PROXY_PASSWORD As Integer = 44
    Private Const conTimeOut As Integer = 5000

    Private Class InternetSession
        Public AccessType As Integer
        Public ProxyName As String
        Public ProxyUsername As String
        Public ProxyPassword As String
    End Class

    Private ReadOnly objLock As New Object
    Private ReadOnly colHandles As New Dictionary(Of Integer, Object)
    Private intNextHandle As Integer = 1

    Public Function InternetGetConnectedState(ByRef lpdwFlags As Integer, ByVal dwReserved As Integer) As Boolean
        For Each objInterface As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If objInterface.OperationalStatus = OperationalStatus.Up OrElse objInterface.NetworkInterfaceType = NetworkInterfaceType.Loopback Then
                lpdwFlags = INTERNET_CONNECTION_LAN
                Return True
            End If
        Next
        lpdwFlags = 0
        Return False
    End Function

    Public Function InternetOpen(ByVal lpszAgent As String, ByVal dwAccessType As Integer, ByVal lpszProxyName As String, ByVal lpszProxyBypass As String, ByVal dwFlags As Integer) As Integer
        Dim objSession As New InternetSession
        objSession.AccessType = dwAccessType
        objSession.ProxyName = lpszProxyName
        Return AddHandle(objSession)
    End Function

    Public Function InternetSetOptionStr(ByVal hInet As Integer, ByVal dwOption As Integer, ByVal sBuffer As String, ByVal dwBufferLength As Integer) As Boolean
        Dim objSession As InternetSession = TryCast(GetHandle(hInet), InternetSession)
        If objSession Is Nothing Then Return False
        Select Case dwOption
            Case INTERNET_OPTION_PROXY_USERNAME
                objSession.ProxyUsername = Left(sBuffer, dwBufferLength)
            Case INTERNET_OPTION_PROXY_PASSWORD
                objSession.ProxyPassword = Left(sBuffer, dwBufferLength)
            Case Else
                Return False
        End Select
        Return True
    End Function

    Public Function InternetOpenUrl(ByVal hInet As Integer, ByVal lpszUrl As String, ByVal lpszHeaders As String, ByVal dwHeadersLength As Integer, ByVal dwFlags As Integer, ByVal dwContext As Integer) As Integer
        Dim objSession As InternetSession = TryCast(GetHandle(hInet), InternetSession)
        If objSession Is Nothing Then Return 0
        Dim objResponse As WebResponse
        Try
            Dim objRequest As HttpWebRequest = CType(WebRequest.Create(lpszUrl), HttpWebRequest)
            objRequest.Timeout = conTimeOut
            objRequest.UserAgent = "RowPro"
            If objSession.AccessType = INTERNET_OPEN_TYPE_PROXY AndAlso Not String.IsNullOrEmpty(objSession.ProxyName) Then
                Dim objProxy As New WebProxy(objSession.ProxyName)
                If Not String.IsNullOrEmpty(objSession.ProxyUsername) Then objProxy.Credentials = New NetworkCredential(objSession.ProxyUsername, objSession.ProxyPassword)
                objRequest.Proxy = objProxy
            End If
            objResponse = objRequest.GetResponse()
        Catch ex As WebException When ex.Response IsNot Nothing
            ' An HTTP error status is still an answer from the site.
            objResponse = ex.Response
        Catch ex As Exception
            Return 0
        End Try
        Return AddHandle(objResponse)
    End Function

    Public Function InternetCloseHandle(ByVal hInet As Integer) As Integer
        Dim objHandle As Object
        SyncLock objLock
            If Not colHandles.TryGetValue(hInet, objHandle) Then Return 0
            colHandles.Remove(hInet)
        End SyncLock
        If TypeOf objHandle Is WebResponse Then CType(objHandle, WebResponse).Close()
        Return 1
    End Function

    Private Function AddHandle(ByVal objHandle As Object) As Integer
        SyncLock objLock
            Dim intHandle As Integer = intNextHandle
            intNextHandle += 1
            colHandles(intHandle) = objHandle
            Return intHandle
        End SyncLock
    End Function

    Private Function GetHandle(ByVal intHandle As Integer) As Object
        SyncLock objLock
            Dim objHandle As Object = Nothing
            colHandles.TryGetValue(intHandle, objHandle)
            Return objHandle
        End SyncLock
    End Function

End Module
