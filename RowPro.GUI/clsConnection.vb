''' <summary>
''' Checks whether the program can reach its online services and turns the outcome into a
''' ConnectionMessage holding a type, a user-facing message, optional details and a help topic.
''' InternetConnection either runs the check directly or passes it to a connection form.
''' GetConnectionMessage tests the license service and, for logon and race-server checks, calls
''' CanLogon to send the user's profile to the session server. When the service test throws, two
''' more addresses are probed in turn to tell a site outage from missing internet access or a bad
''' proxy.
''' </summary>
Public Class clsConnection

    ''' <summary>
    ''' The license test and both fallback probes share this timeout; WebRequest.Timeout reads it as
    ''' milliseconds, so each probe waits at most five seconds.
    ''' </summary>
    Const conTimeOut As Integer = 5000

    Public Enum ConnectionType
        Internet
        Logon
        RaceServer
    End Enum

    ''' <summary>
    ''' With ShowDialog False, the check runs on the calling thread. Otherwise the form's ShowDialog
    ''' overload takes the type and its message is passed back, and Using disposes the form once it
    ''' returns.
    ''' </summary>
    Public Function InternetConnection(ByVal ConnectionType As ConnectionType, Optional ByVal ShowDialog As Boolean = True) As ConnectionMessage

        If Not ShowDialog Then
            Return GetConnectionMessage(ConnectionType)
        End If

        Using frmN As New frmConnection
            Return frmN.ShowDialog(ConnectionType)
        End Using

    End Function

    ''' <summary>
    ''' A False test result gives Error101 at once, with no probes; only an exception leads to the
    ''' probe ladder below. Internet checks succeed with an empty message, while Logon and
    ''' RaceServer defer to CanLogon, with StartChat True only for RaceServer.
    ''' </summary>
    Public Function GetConnectionMessage(ByVal ConnectionType As ConnectionType) As ConnectionMessage

        Try
            Dim uDRL As New MyLicense
            uDRL.Timeout = conTimeOut
            ' The test and every probe each get their own proxy, built from the same configured
            ' address and port.
            If Config.UseProxy Then
                uDRL.Proxy = New System.Net.WebProxy(Config.ProxyAddress, CType(Config.ProxyPort, Integer))
            End If

            If uDRL.Test Then
                Select Case ConnectionType

                    Case ConnectionType.Internet
                        Return (New ConnectionMessage(ConnectionMessage.MessageType.Success, "")) 'Success!

                    Case ConnectionType.Logon
                        Return CanLogon(False)

                    Case ConnectionType.RaceServer
                        Return CanLogon(True)

                End Select
            Else
                Return (New ConnectionMessage(ConnectionMessage.MessageType.Error101, _
                    MLString.ml_string(817, "RowPro is unable to access Web Services at www.solvonix.com"), _
                    String.Format(MLString.ml_string(819, "ERROR 101: RowPro has encountered an unknown Internet connection error.  Please inform {0} and try again later."), GlobalStrings.GetInstance.AssistEmail)))
            End If
        Catch Ex As Exception
            'Connection Error
            Dim strUri As New Uri(My.MySettings.Default.RPEngine_SessionServer_SessionServer)

            ' First probe: if the session server's address answers, Error102 is returned. It
            ' quotes the message of the original exception Ex, not anything from the probe.
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(strUri)
            request.Timeout = conTimeOut

            If Config.UseProxy Then
                request.Proxy = New System.Net.WebProxy(Config.ProxyAddress, CType(Config.ProxyPort, Integer))
            End If

            Try
                ' GetResponse throws on timeout, on connection failure and on HTTP error statuses,
                ' so only a real reply reaches the Return.
                Dim response As System.Net.WebResponse = request.GetResponse()
                response.Close()

                request = Nothing
                Return (New ConnectionMessage(ConnectionMessage.MessageType.Error102, _
                MLString.ml_string(820, "RowPro is unable to connect to www.solvonix.com"), _
                String.Format(MLString.ml_string(821, "ERROR 102: The website www.solvonix.com is unavailable.  Please inform {1} and try again later.{0}{0}Message: {2}"), vbNewLine, GlobalStrings.GetInstance.AssistEmail, Ex.Message)))
            Catch

                ' A second site, the row-file service's address, shows whether any internet access exists at all.
                strUri = New Uri(My.MySettings.Default.RPEngine_SolvoNix_RowFile)
                ' Reached only when the session server probe failed: a reply from this second
                ' address gives Error103a.
                request = System.Net.WebRequest.Create(strUri)

                request.Timeout = conTimeOut
                If Config.UseProxy Then
                    request.Proxy = New System.Net.WebProxy(Config.ProxyAddress, CType(Config.ProxyPort, Integer))
                End If

                Try
                    Dim response As System.Net.WebResponse = request.GetResponse()
                    response.Close()
                    request = Nothing

                    Return (New ConnectionMessage(ConnectionMessage.MessageType.Error103a, _
                    MLString.ml_string(822, "RowPro is unable to connect to the Internet.  Please check if you can access the Internet using your web browser."), _
                    String.Format(MLString.ml_string(823, "ERROR 103a: If your web browser is unable to access the Internet, please check your Internet connection and Firewall.{0}{0}Message: {1}"), vbNewLine, Ex.Message), _
                    "TroubleshootERROR103"))


                Catch

                    ' Both probes failed. With a proxy configured, Error103c puts the proxy
                    ' address and port into its details; without one, Error103b asks for firewall
                    ' permission. All three 103 variants share one help topic.
                    request = Nothing

                    If Config.UseProxy Then
                        Return New ConnectionMessage(ConnectionMessage.MessageType.Error103c, _
                       MLString.ml_string(824, "RowPro is unable to connect to the Internet using your Proxy Server settings.  Please make sure your Proxy settings are correct."), _
                       String.Format(MLString.ml_string(825, "ERROR 103c: You have told RowPro to use the Proxy Server {1}:{2} to access the Internet.  Make sure that these settings are correct.  If your web browser can access the Internet, please configure your PC and Firewall to give RowPro permission to access the Internet.{0}{0}Message: {3}"), vbNewLine, Config.ProxyAddress, Config.ProxyPort, Ex.Message), _
                       "TroubleshootERROR103")

                    Else
                        Return (New ConnectionMessage(ConnectionMessage.MessageType.Error103b, _
                        MLString.ml_string(822, "RowPro is unable to connect to the Internet.  Please check if you can access the Internet using your web browser."), _
                        String.Format(MLString.ml_string(827, "ERROR 103b: If your web browser can access the Internet, please configure your PC and Firewall to give RowPro permission to access the Internet.{0}{0}Message: {1}"), vbNewLine, Ex.Message), _
                        "TroubleshootERROR103"))
                    End If
                End Try

            End Try

        End Try

    End Function

    ''' <summary>
    ''' Sends the user's profile and rower visuals to the session server through RowerUpdate,
    ''' together with the product version and license serial number. A True reply counts as a valid
    ''' logon, and False gives InvalidLogin. StartChat changes only the wording of the success
    ''' message.
    ''' </summary>
    Public Shared Function CanLogon(ByVal StartChat As Boolean) As ConnectionMessage
        'test a successful logon
        'verifies the user is valid
        Dim srSession As New MySessionServer
        Dim irProfile As New SessionServer.InternetRower
        irProfile.Gender = clsUser.GetInternetGender
        irProfile.Name = clsUser.Fullname
        ' The birthday is sent as text in the form four-digit year, two-digit month and two-digit
        ' day, joined by hyphens.
        irProfile.Birthdate = Format(clsUser.Birthday, "yyyy-MM-dd")
        Dim wtWeight As New SessionServer.Weight
        wtWeight.unit = clsUser.GetInternetWeight
        wtWeight.value = clsUser.Weight
        irProfile.Weight = wtWeight

        Dim irvVisual As New SessionServer.RowerVisual
        irvVisual.boat = clsUser.Visual.Boat
        irvVisual.hair = clsUser.Visual.Hair
        irvVisual.oarEmblem = clsUser.Visual.OarEmblem
        irvVisual.shirt = clsUser.Visual.shirt
        irvVisual.shorts = clsUser.Visual.shorts
        irvVisual.skin = clsUser.Visual.Skin
        irProfile.RowerVisual = irvVisual


        Try
            If srSession.RowerUpdate(Application.ProductVersion, RowProLicense.GetInstance.SerialNumber, clsUser.UserID, irProfile, "XXXX") Then
                If StartChat Then
                    Return (New ConnectionMessage(ConnectionMessage.MessageType.Success, String.Format(MLString.ml_string(828, "Please Wait: Loading{0}Internet Sessions..."), vbNewLine)))
                Else
                    Return (New ConnectionMessage(ConnectionMessage.MessageType.Success, MLString.ml_string(833, "Please Wait: Loading... ")))
                End If
            Else
                Return (New ConnectionMessage(ConnectionMessage.MessageType.InvalidLogin, MLString.ml_string(834, "You are not a registered Internet User.  Please go to the Internet section of the RowPro Control Center and register yourself for Internet rowing.")))
            End If
        Catch UAEx As UnauthorizedAccessException
            ' This catch must stay ahead of the general one. It deactivates the local license
            ' before returning UnauthorizedCopy, whereas any other exception yields Failure and
            ' leaves the license untouched.
            RowProLicense.GetInstance.DeactivateLicense()
            Return (New ConnectionMessage(ConnectionMessage.MessageType.UnauthorizedCopy, MLString.ml_string(835, "The Product Key in this copy of RowPro is invalid and has been Deactivated."), String.Format(MLString.ml_string(836, "ERROR 99: SolvoNix has Deactivated this copy of RowPro.  Please contact {0} for assistance."), GlobalStrings.GetInstance.AssistEmail)))
        Catch Ex As Exception
            Return (New ConnectionMessage(ConnectionMessage.MessageType.Failure, MLString.ml_string(837, "RowPro has encountered an unknown error."), String.Format(MLString.ml_string(838, "ERROR 100: RowPro has encountered an unknown Internet connection error.  Please inform {0} and try again later."), GlobalStrings.GetInstance.AssistEmail)))
        End Try

    End Function

End Class
''' <summary>
''' Result of a connection check: Type tells the cases apart, Message is the short text, Details the
''' longer explanation and HelpIndex an optional help topic.
''' </summary>
Public Class ConnectionMessage

    Public Enum MessageType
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
        ''' <summary>
        ''' Cancelled is pinned to 99; the others count up from Success at 0, which makes Success
        ''' the type's default value.
        ''' </summary>
        Cancelled = 99
    End Enum

    Private intType As MessageType
    Private strMessage As String
    Private strDetails As String
    Private strHelpIndex As String
    Private blnIsError As Boolean

    Public Property Type() As MessageType
        Get
            Return intType
        End Get
        Set(ByVal Value As MessageType)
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
            ' IsError follows Details alone, not Type: any non-empty text sets it True and an
            ' empty string sets it False. InvalidLogin, having no details, reports False.
            blnIsError = (Value <> "")
        End Set
    End Property

    Public ReadOnly Property IsError() As Boolean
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

    ''' <summary>
    ''' Details and HelpIndex default to empty, so a two-argument call leaves IsError False; the
    ''' same rule as the Details setter is applied here directly.
    ''' </summary>
    Public Sub New(ByVal Type As MessageType, ByVal Message As String, Optional ByVal Details As String = "", Optional ByVal HelpIndex As String = "")

        intType = Type
        strMessage = Message
        strDetails = Details
        strHelpIndex = HelpIndex
        blnIsError = (Details <> "")

    End Sub

End Class
