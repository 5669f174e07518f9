' Connects this client to the session web service and the realtime race client so the user can
' join internet sessions. Callers refresh the session list and then pick a session through
' SelectedSession, which reloads that session's boats. They then check in, start or withdraw using
' the selected session's id, passing this machine's serial number and the current user id each
' time. RefreshSessionList clears the selection, so SelectedSession must be set again before any
' call that reads its id. RaceServerConnect opens the race connection and records success in
' blnConnected.
Imports Rowpro.Realtime

Public Class Internet

    ''' <summary>
    ''' Shared, so every Internet instance works with the same race client object.
    ''' </summary>
    Private Shared WithEvents RaceClient As New Interop.RaceClientM()
    Private lvServer As New SessionServer.SessionServer
    Private lvSessionList() As SessionServer.InternetSession
    Private lvSelectedSession As SessionServer.InternetSession
    Private lvBoatList() As SessionServer.InternetBoat
    Private Shared intOpenChatWindows As Integer
    Private Shared strChatText As String
    Private blnConnected As Boolean = False
    Private Shared strChatMessage As String
    Public SerialNo As String
    Public Shared Computer As String
    Public Shared strChatConversation As String

    Public Property SelectedSession() As SessionServer.InternetSession
        Get
            SelectedSession = lvSelectedSession
        End Get
        Set(ByVal Value As SessionServer.InternetSession)
            lvSelectedSession = Value
            ' Value must not be Nothing, because RefreshBoatList reads its id straight away;
            ' reloading here keeps BoatList matched to the current selection.
            RefreshBoatList()
        End Set
    End Property
    Public ReadOnly Property SessionList() As SessionServer.InternetSession()
        Get
            SessionList = lvSessionList
        End Get
    End Property
    Public ReadOnly Property BoatList() As SessionServer.InternetBoat()
        Get
            BoatList = lvBoatList
        End Get
    End Property
    Public ReadOnly Property RowerList(ByVal Boat As SessionServer.InternetBoat) As SessionServer.InternetRower()
        Get
            RowerList = Boat.rowers
        End Get
    End Property
    Public Sub RefreshSessionList()
        lvSessionList = lvServer.SessionList(SerialNo, clsUser.UserID)
        ' The old selection may not be in the new list, so it is cleared; boat list, check-in,
        ' start and withdraw calls all need a new selection first.
        lvSelectedSession = Nothing
    End Sub
    Public Sub RefreshBoatList()
        lvBoatList = lvServer.BoatList(SerialNo, clsUser.UserID, lvSelectedSession.id)
    End Sub
    Public Sub Withdraw()
        Try
            ' Any failure from the server is discarded, so the caller cannot tell whether the
            ' withdrawal went through.
            lvServer.CheckOut(SerialNo, clsUser.UserID, lvSelectedSession.id)
        Catch ex As Exception
        End Try
    End Sub
    Public Function RaceServerConnect() As Boolean
        RaceServerConnect = False
        Dim strServer As String
        Try
            If Not blnConnected Then
                ' A RaceServer entry in the app config, in host:port form, takes precedence over
                ' the address chosen by the load balancer.
                If IsNothing(System.Configuration.ConfigurationSettings.AppSettings("RaceServer")) Then
                    strServer = lvServer.CheckLoadBalancer()
                Else
                    strServer = System.Configuration.ConfigurationSettings.AppSettings("RaceServer")
                End If
                ' Splits at the first colon: for abc:9100, InStr gives 4, so the host is the first
                ' 3 characters and the port is the last 8 - 4 = 4 characters.
                RaceServerConnect = RaceClient.Connect(Computer, Left(strServer, InStr(strServer, ":") - 1), Microsoft.VisualBasic.Right(strServer, Len(strServer) - InStr(strServer, ":")))
            Else
                ' Once a connection has succeeded, later calls skip the server entirely and report
                ' success.
                RaceServerConnect = True
            End If

            If Not RaceServerConnect And Not blnConnected Then
                MsgBox("RowPro can not connect to the Race Server.  Please try again later.", MsgBoxStyle.Exclamation, "Race Server Connection")
            Else
                blnConnected = True
            End If

            Return RaceServerConnect
        Catch ex As Exception
            ' A config or split failure, such as a server string without a colon where Left gets
            ' length -1, returns False without showing the message box.
            Return False
        End Try

    End Function
    Public Sub CheckIn()
        lvServer.CheckIn(SerialNo, clsUser.UserID, lvSelectedSession.id)
    End Sub
    Public Sub StartSession()
        lvServer.sessionStart(lvSelectedSession.id, SerialNo, clsUser.UserID)
    End Sub
    Public Function GetSessionState(ByVal SessionID As Integer) As SessionServer.sessionState
        GetSessionState = lvServer.sessionStatus(SessionID)
    End Function
    Public Sub New()
        ' The serial number is read once at construction and sent with every session call.
        SerialNo = CType(GetSerialNumber(), String)
    End Sub
#Region "Create quick race"
    Public Function CreateQuickRace(ByVal RaceName As String, ByVal Distance As Integer) As String

        Dim mySession As New SessionServer.InternetSession
        Dim myDuration As New SessionServer.Duration


        Try
            With mySession
                ' Only the id comes from the server; the other fields are filled locally from the
                ' arguments, and the distance is always taken as meters.
                .id = lvServer.CreateQuickSession(RaceName, Distance, SerialNo, clsUser.UserID)
                myDuration.value = Distance
                myDuration.unit = SessionServer.UnitType.meters
                .Duration = myDuration
                .Type = SessionServer.SessionType.QuickRace
                .Name = RaceName
            End With

            ' Assigning through the property rather than the field also loads the new session's
            ' boat list.
            SelectedSession = mySession
            ' An empty string means success; otherwise the exception text is returned for display.
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
#End Region
End Class
