' Checks whether the internet, the login service or the race server can be reached and turns the
' result into a ConnectionMessage for display. GetConnectionMessage first tests the license web
' service. If the test passes, it returns at once for a plain internet check or moves on to
' CanLogon. If the test throws, it probes two websites to tell an outage on the product's own site
' apart from a local network or proxy problem. CanLogon uploads the current user's rower profile
' and, when asked, also connects chat to the race server and explains any failure.
' ConnectionMessage carries the type, short message, details and help topic, and derives IsError
' from whether details are present.
Imports System.IO
Imports Microsoft.Win32
Imports System.Net

Public Class clsConnection
    Enum ConnectionType
        Internet
        Logon
        RaceServer
    End Enum

    ''' <summary>
    ''' Timeout in milliseconds (5 seconds), applied to the service call and to each probe request.
    ''' </summary>
    Const conTimeOut As Integer = 5000
    Public Function InternetConnection(ByVal ConnectionType As ConnectionType) As ConnectionMessage
        Using dlgConnection As New frmConnection()
            ' The dialog is disposed once this overload of ShowDialog returns its result for the
            ' given connection type.
            Return dlgConnection.ShowDialog(ConnectionType)
        End Using
    End Function
    Public Function GetConnectionMessage(ByVal ConnectionType As ConnectionType) As ConnectionMessage
        Try
            Dim svService As New License.LicenseService
            svService.Timeout = conTimeOut
            ' The same proxy settings are used here and in both probes, so a wrong proxy affects
            ' all three requests.
            If Config.UseProxy Then svService.Proxy = New WebProxy(Config.ProxyAddress, CType(Config.ProxyPort, Integer))

            ' Test returning False, rather than throwing, means the service answered but failed;
            ' this is reported as error 101.
            If svService.Test() Then
                Select Case ConnectionType
                    Case ConnectionType.Internet
                        Return New ConnectionMessage(ConnectionMessage.MessageType.Success, "")
                    Case ConnectionType.Logon
                        ' Logon only updates the rower profile; RaceServer also connects chat.
                        Return CanLogon(False)
                    Case ConnectionType.RaceServer
                        Return CanLogon(True)
                End Select
            Else
                Return New ConnectionMessage(ConnectionMessage.MessageType.Error101, _
                            "RowPro is unable to access Web Services at www.streamwave.example", "ERROR 101: RowPro has encountered an unknown Internet connection error.  Please inform assist@streamwave.example and try again later.")
            End If

        Catch ex As Exception
            ' Check if other hosts can be accessed
            Dim objWebRequest As System.Net.WebRequest
            Dim objWebResponse As System.Net.WebResponse
            Dim uriWeb As Uri
            ' The service threw, so the product's own website is tried first: if it answers, the
            ' site is up but its services are not, and error 102 is returned.
            uriWeb = New Uri("http://www.streamwave.example/")
            objWebRequest = System.Net.WebRequest.Create(uriWeb)
            objWebRequest.Timeout = conTimeOut
            If Config.UseProxy Then objWebRequest.Proxy = New WebProxy(Config.ProxyAddress, CType(Config.ProxyPort, Integer))
            Try
                objWebResponse = objWebRequest.GetResponse
                objWebResponse.Close()
                objWebRequest = Nothing


                ' The details quote ex, the original service exception, not the probe's error; the
                ' same holds in every case below.
                Return New ConnectionMessage(ConnectionMessage.MessageType.Error102, _
                            "RowPro is unable to connect to the www.streamwave.example", "ERROR 102: The website www.streamwave.example is unavailable.  Please inform assist@streamwave.example and try again later." & vbCrLf & vbCrLf & "Message: " & ex.Message)
            Catch exi As Exception
                ' The first site failed as well, so a second, unrelated public site shows whether
                ' the internet can be reached at all; if it answers, error 103a is returned.
                uriWeb = New Uri("http://www.microsoft.com/")
                objWebRequest = System.Net.WebRequest.Create(uriWeb)
                objWebRequest.Timeout = conTimeOut
                If Config.UseProxy Then objWebRequest.Proxy = New WebProxy(Config.ProxyAddress, CType(Config.ProxyPort, Integer))
                Try
                    objWebResponse = objWebRequest.GetResponse
                    objWebResponse.Close()
                    objWebRequest = Nothing

                    Return New ConnectionMessage(ConnectionMessage.MessageType.Error103a, _
                               "RowPro is unable to connect to the Internet.  Please check if you can access the Internet using your web browser.", _
                               "ERROR 103a: If your web browser is unable to access the Internet, please check your Internet connection and Firewall." & vbCrLf & vbCrLf & "Message: " & ex.Message, "TroubleshootERROR103")
                Catch exs As Exception
                    ' Neither site answered, so the proxy setting decides between 103c, which
                    ' quotes the configured proxy address and port, and 103b.
                    objWebRequest = Nothing
                    ' Check if a proxy is used
                    If Config.UseProxy Then
                        Return New ConnectionMessage(ConnectionMessage.MessageType.Error103c, _
                                        "RowPro is unable to connect to the Internet using your Proxy Server settings.  Please make sure your Proxy settings are correct.", _
                                        "ERROR 103c: You have told RowPro to use the Proxy Server " & Config.ProxyAddress & ":" & Config.ProxyPort & " to access the Internet.  Make sure that these settings are correct.  If your web browser can access the Internet, please configure your PC and Firewall to give RowPro permission to access the Internet." & vbCrLf & vbCrLf & ex.Message, "TroubleshootERROR103")
                    Else
                        Return New ConnectionMessage(ConnectionMessage.MessageType.Error103b, _
                                        "RowPro is unable to connect to the Internet.  Please check if you can access the Internet using your web browser.", _
                                        "ERROR 103b: If your web browser can access the Internet, please configure your PC and Firewall to give RowPro permission to access the Internet." & vbCrLf & vbCrLf & ex.Message, "TroubleshootERROR103")
                    End If

                End Try
            End Try

        End Try

    End Function

    Public Shared Function CanLogon(ByVal StartChat As Boolean) As ConnectionMessage

        Dim svServer As New SessionServer.SessionServer
        Dim rowerOwner As New SessionServer.InternetRower
        Dim rvVisual As SessionServer.RowerVisual
        Dim objWeight As New SessionServer.Weight

        rvVisual = New SessionServer.RowerVisual()
        rowerOwner.Gender = clsUser.GetInternetGender
        rowerOwner.Name = clsUser.Fullname
        ' Formatting to yyyy-MM-dd and parsing it back drops the time of day and keeps only the
        ' date.
        rowerOwner.Birthdate = CDate(Format(clsUser.Birthday, "yyyy-MM-dd"))
        objWeight.unit = clsUser.GetInternetWeight()
        objWeight.value = CType(clsUser.Weight, Decimal)

        rowerOwner.Weight = objWeight
        rvVisual.boat = clsUser.Visual.Boat
        rvVisual.hair = clsUser.Visual.Hair
        rvVisual.oarEmblem = clsUser.Visual.OarEmblem
        rvVisual.shirt = clsUser.Visual.Shirt
        rvVisual.shorts = clsUser.Visual.Shorts
        rvVisual.skin = clsUser.Visual.Skin
        rowerOwner.RowerVisual = rvVisual

        Try
            ' RowerUpdate returning False means the user is not registered for internet rowing,
            ' which becomes InvalidLogin; an UnauthorizedAccessException from it leads to
            ' deactivation below.
            If svServer.RowerUpdate(Application.ProductVersion, CType(GetSerialNumber(), String), clsUser.UserID, rowerOwner, Chat.Computer) Then
                ' Start Chat ?
                If StartChat Then
                    ' First check Race Server Connection
                    Chat.Connect()

                    If Chat.Connected Then
                        Return New ConnectionMessage(ConnectionMessage.MessageType.Success, _
                                        "Please Wait: Loading " & vbCrLf & "Internet Sessions...")
                    Else
                        ' If the session web service is up but the race connection failed, the
                        ' likely cause is the blocked port named in error 105; if the service is
                        ' down, or the check throws, error 104 reports the race server as
                        ' unavailable.
                        Try
                            ' Successful Login, but race server not found
                            If svServer.SessionServerUp() Then
                                ' TCP Port 9100 is blocked
                                Return New ConnectionMessage(ConnectionMessage.MessageType.Port9100Failure, _
                                        "RowPro is unable to connect to the Streamwave Race Server via TCP Port 9100.", _
                                        "ERROR 105: Access to the Internet via TCP Port 9100 is blocked by your PC or Firewall.  Please open TCP Port 9100 on your PC and Firewall.", _
                                        "TroubleshootERROR105")
                            ElseIf True Then
                                Return New ConnectionMessage(ConnectionMessage.MessageType.RaceServerFailure, _
                                        "RowPro is unable to connect to the Streamwave Race Server.", _
                                        "ERROR 104: The Streamwave Race Server is unavailable.  Please inform assist@streamwave.example and try again later.")
                            End If
                        Catch exp As Exception
                            Return New ConnectionMessage(ConnectionMessage.MessageType.RaceServerFailure, _
                                        "RowPro is unable to connect to the Streamwave Race Server.", _
                                        "ERROR 104: The Streamwave Race Server is unavailable.  Please inform assist@streamwave.example and try again later.")

                        End Try
                    End If
                Else
                    Return New ConnectionMessage(ConnectionMessage.MessageType.Success, "Please Wait: Loading... ")
                End If

                ' Not a registered RowPro Internet User
            Else
                Return New ConnectionMessage(ConnectionMessage.MessageType.InvalidLogin, _
                        "You are not a registered Internet User.  Please go to the Internet section of the RowPro Control Center and register yourself for Internet rowing.")

            End If
        Catch ex2 As UnauthorizedAccessException
            ' DeactivateLicense runs before error 99 is returned to the caller.
            DeactivateLicense()
            Return New ConnectionMessage(ConnectionMessage.MessageType.UnauthorizedCopy, "The Product Key in this copy of RowPro is invalid and has been Deactivated.", "ERROR 99: Streamwave has Deactivated this copy of RowPro.  Please contact assist@streamwave.example for assistance.")
        Catch ex As Exception
            ' Any other exception from the update or the chat connection gives the generic error
            ' 100.
            Return New ConnectionMessage(ConnectionMessage.MessageType.Failure, "RowPro has encountered an unknown error.", "ERROR 100: RowPro has encountered an unknown Internet connection error.  Please inform assist@streamwave.example and try again later.")
        End Try


    End Function
End Class

Public Class ConnectionMessage
    Enum MessageType
        Success
        InvalidLogin
        Failure
        RaceServerFailure
        UnauthorizedCopy
        Port9100Failure
        MessageOnly
        Error101
        Error102
        Error103a
        Error103b
        Error103c
    End Enum

    Private intType As MessageType
    Private strMessage As String
    Private strDetails As String
    Private strHelpIndex As String
    Private blnIsError As Boolean

    Public Property Type() As ConnectionMessage.MessageType
        Get
            Return intType
        End Get
        Set(ByVal Value As ConnectionMessage.MessageType)
            intType = Value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return strMessage
        End Get
        Set(ByVal Value As String)
            strMessage = Value
        End Set
    End Property
    Public Property Details() As String
        Get
            Return strDetails
        End Get
        Set(ByVal Value As String)
            strDetails = Value
            ' Keeps IsError in step with Details: any non-empty text marks the message as an
            ' error, whatever its Type.
            blnIsError = (Value <> "")
        End Set
    End Property
    ReadOnly Property IsError() As Boolean
        Get
            Return blnIsError
        End Get
    End Property
    Public Property HelpIndex() As String
        Get
            Return strHelpIndex
        End Get
        Set(ByVal Value As String)
            strHelpIndex = Value
        End Set
    End Property
    Public Sub New(ByVal Type As MessageType, ByVal Message As String, Optional ByVal Details As String = "", Optional ByVal HelpIndex As String = "")
        intType = Type
        strMessage = Message
        strDetails = Details
        strHelpIndex = HelpIndex
        ' IsError depends only on Details. InvalidLogin is built without details, so it reports
        ' False even though it is not a success; every other error built in this file passes
        ' details and reports True.
        blnIsError = (Details <> "")
    End Sub
End Class
