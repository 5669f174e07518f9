' Wraps the shared real-time network client in shared methods and events for the GUI: connecting,
' registering the user, listing and creating sessions, checking boats in, and relaying chat.
' Requests go out through netClient. Replies come back through callbacks passed with the request
' or through handlers bound with Handles, and most of those only re-raise them as this class's own
' events. A connection goes Connect, then Register on Connected, and Connected status is raised
' only once registration succeeds. State lives in shared fields: the current race session, the
' lane assignments, the chat history, the racing flag and a chat form shown on its own thread.
Imports com_solvonixwww 'InternetBoat, InternetSession, RowerVisual, Weight, InternetRower, InternetSetts, Duration, GPS, InternetBoat, UnitType
Imports Rowpro.Realtime.Interop.NetClientM '.ChatPresenceM, .ConnectState
Imports RowPro.GUI.NetServerConnection.ConnectionStatus 'NotConnected, Connected, RegisterFailed.  I know this is bad VB6 but I dont care they were just not worth the effort to add them individually to the namespace.
Public Class NetServerConnection
#Region "Private Module Members"
    ''' <summary>
    ''' Created lazily by GetInstance; the shared members work without it, but the race-state
    ''' handler is only attached once it exists.
    ''' </summary>
    Private Shared _singleton As NetServerConnection
    Private Shared _mu As New System.Threading.Mutex
    ''' <summary>
    ''' A single client instance; every handler below is bound to its events through Handles, so
    ''' they start firing as soon as the class is first used.
    ''' </summary>
    Private Shared WithEvents netClient As Rowpro.Realtime.Interop.NetClientM = Rowpro.Realtime.Interop.NetClientM.Instance
#End Region
#Region "Events"
    Public Shared Event Status_Changed(ByVal Status As NetServerConnection.ConnectionStatus)
    Public Shared Event LostConnection()
    Public Shared Event SessionList_Retreived(ByVal SessionList() As InternetSession)
    Public Shared Event Checked_In(ByVal BoatID As Integer, ByVal InternetSession As InternetSession)
    Public Shared Event Checked_Out()
    Public Shared Event QuickRace_Created(ByVal InternetSession As InternetSession)
    Public Shared Event QuickRace_Created_Error()
    Public Shared Event LocalErg_LanesAssigned(ByVal InternetSession As InternetSession, ByVal LaneAssignments As Collection)
    Public Shared Event LocalErg_LaneAssignment_Error()
    Public Shared Event OnServerTime(ByVal [result] As Integer, ByRef [time] As Date)
    Public Shared Event CheckInForm_Closed(ByVal CheckInResult As CheckInResult)
    ''' <summary>
    ''' Filled by EnterBoats and updated in place by netClient_OnBoatsEntered; the property returns
    ''' this same instance, so callers see later changes without fetching it again.
    ''' </summary>
    Private Shared colLocalErgLaneAssignment As New Collection
    Public Shared ReadOnly Property LocalErgLaneAssignments() As Collection
        Get
            Return colLocalErgLaneAssignment
        End Get
    End Property
#End Region
#Region "Chat Events Handlers"
    Public Shared Event OnChatGroupInfo(ByVal GroupID As Integer, ByVal GroupName As String, ByVal Users As ArrayList, ByVal Groups As ArrayList)
    Public Shared Event OnChatPresence(ByVal UserID As Integer, ByVal Presence As ChatPresenceM)
    Public Shared Event OnChatTyping(ByVal UserID As Integer, ByVal Typing As ChatTypingM)
    Public Shared Event OnChatUserAdded(ByVal UserInfo As ChatUserInfoM)
    Public Shared Event OnChatUserRemoved(ByVal UserID As Integer)
    Public Shared Event OnChatWantToRace(ByVal UserID As Integer, ByVal WantToRace As ChatWantToRaceM)

#End Region

    ''' <summary>
    ''' Subscribes this instance to race-state changes so chat can be suspended during a race; each
    ''' new instance adds another subscription.
    ''' </summary>
    Public Sub New()
        AddHandler RaceServerConnection.SessionStatus_Changed, AddressOf RaceServerConnection_SessionStatus_Changed
    End Sub

    ''' <summary>
    ''' The mutex makes the null check and construction atomic, so two threads calling at once still
    ''' get one instance and one race-state subscription.
    ''' </summary>
    Public Shared Function GetInstance() As NetServerConnection
        _mu.WaitOne()
        Try
            If _singleton Is Nothing Then
                _singleton = New NetServerConnection
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _singleton
    End Function
    Public Shared Sub Connect()
        Try
            ' Only starts a connection from Disconnected or LostConnection, so calls made while
            ' connecting or connected do nothing.
            If NetServerConnection.GetConnectionState = ConnectState.Disconnected Or NetServerConnection.GetConnectionState = ConnectState.LostConnection Then

                ' The address is expected as host:port, e.g. "host:5000" gives InStr 5, Left(…,4)
                ' = "host" and Right(…,4) = "5000". Without a colon, InStr returns 0 and Left gets
                ' -1, which throws and is swallowed by the empty Catch.
                Dim strServerAddress As String = Config.RaceServer
                ' A false return from the client leads straight to Disconnect, leaving its state
                ' at rest for the next attempt.
                If Not netClient.Connect(Left(strServerAddress, InStr(strServerAddress, ":") - 1), Right(strServerAddress, Len(strServerAddress) - InStr(strServerAddress, ":"))) Then
                    Disconnect()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub Register()
        ' Normally reached from netClient_OnConnectState on Connected; the outcome arrives later
        ' as Registered or RegisterFailed.
        netClient.Register(RowProLicense.GetInstance.SerialNumber, clsUser.UserID, clsUser.Fullname)
    End Sub

    Private Shared blnSwitchUser As Boolean = False
    ''' <summary>
    ''' Sets the switch flag and asks the client to unregister the current user.
    ''' </summary>
    Public Shared Sub SwitchUser()
        blnSwitchUser = True
        netClient.Unregister()
    End Sub

    Public Shared Sub Disconnect()
        netClient.Disconnect()
    End Sub

    Private Shared Sub netClient_OnConnectState(ByVal state As ConnectState) Handles netClient.OnConnectState
        ' The icon timer runs only while connecting or reconnecting; every other state stops it,
        ' so the animation freezes on whichever frame was last raised.
        If state = ConnectState.Connecting Or state = ConnectState.Reconnecting Then
            tmrConnecting.Start()
        Else
            tmrConnecting.Stop()
        End If
        Select Case state
            Case ConnectState.Connected '2
                ' No status is raised here; the GUI hears Connected only from the Registered case
                ' below.
                Register()

            Case ConnectState.ConnectFailed '3
                ' Disconnect comes before the event, so listeners already see the client torn
                ' down.
                Disconnect()
                RaiseEvent Status_Changed(NetServerConnection.ConnectionStatus.ConnectFailed)

            Case ConnectState.Connecting '1

                RaiseEvent Status_Changed(NetServerConnection.ConnectionStatus.Connecting)

            Case ConnectState.Disconnected '0
                RaiseEvent Status_Changed(NetServerConnection.ConnectionStatus.NotConnected)

            Case ConnectState.LostConnection
                RaiseEvent Status_Changed(NetServerConnection.ConnectionStatus.LostConnection)
                ' Raises both the generic status change and the dedicated LostConnection event, so
                ' either kind of listener can react.
                RaiseEvent LostConnection()

            Case ConnectState.Registered '7
                RaiseEvent Status_Changed(NetServerConnection.ConnectionStatus.Connected)
                ' After registering, the client views chat group 0, which should bring back an
                ' OnChatGroupInfo for it.
                ViewChatGroup(0)

            Case ConnectState.RegisterFailed '6
                RaiseEvent Status_Changed(NetServerConnection.ConnectionStatus.RegisterFailed)

        End Select
    End Sub

    Public Shared Sub GetServerTime()
        netClient.GetServerTime()
    End Sub

    Private Shared Sub netClient_OnServerTime(ByVal result As Integer, ByRef time As Date) Handles netClient.OnServerTime
        ' Passes result and time through unchanged; time is ByRef in both events.
        RaiseEvent OnServerTime(result, time)
    End Sub
    Public Shared Function GetConnectionState() As ConnectState
        Return netClient.GetConnectionState
    End Function

    ''' <summary>
    ''' Requests the listing of public RowPro races.  Listing will come back via the SessionList_Handler procedure.
    ''' </summary>
    Public Shared Sub GetSessionList()
        netClient.GetSessionList(AddressOf SessionList_Handler)
    End Sub

    ''' <summary>
    ''' Response for GetSessionList request to server.  Raises SessionList_Retreived event which in turn diplays listing.
    ''' </summary>
    Private Shared Sub SessionList_Handler(ByVal result As Int32, ByVal errorMessage As String, ByVal SessionList() As InternetSession)

        ' The list is raised whatever result and errorMessage say, so listeners must handle a
        ' failed or empty list themselves.
        RaiseEvent SessionList_Retreived(SessionList)
    End Sub
    ''' <summary>
    ''' States seen by the GUI; the netClient_OnConnectState handler maps the client's ConnectState
    ''' onto these.
    ''' </summary>
    Enum ConnectionStatus
        NotConnected
        Connecting
        Connected
        ConnectFailed
        LostConnection
        RegisterFailed
    End Enum

    ''' <summary>
    ''' Passed to Close_CheckInForm and carried unchanged to CheckInForm_Closed listeners.
    ''' </summary>
    Enum CheckInResult
        Withdraw
        RunRace
        Finish
    End Enum

    Public Shared Sub Close_CheckInForm(ByVal CheckInResult As CheckInResult)
        RaiseEvent CheckInForm_Closed(CheckInResult)
    End Sub
    ''' <summary>
    ''' The race session this client is working with: set by EnterBoats, replaced by the server's
    ''' copy or Nothing in CreateQuickRace_Handler, and raised with LocalErg_LanesAssigned.
    ''' </summary>
    Public Shared objRaceSession As InternetSession

    ''' <summary>
    ''' Instance method, so it needs GetInstance. For Distance 2000 the duration becomes 2000
    ''' meters; the lane list holds a single 0.
    ''' </summary>
    Public Sub CreateQuickRace(ByVal RaceName As String, ByVal Distance As Integer)
        Dim objLanes As New ArrayList
        objLanes.Add(0)
        Dim objDuration As New Duration
        objDuration.unit = UnitType.UnitDistanceMeters
        objDuration.value = Distance

        ' A local session is stored before the request goes out, so objRaceSession holds the name
        ' and distance until the handler replaces it.
        objRaceSession = New InternetSession

        objRaceSession.Name = RaceName
        objRaceSession.Duration = objDuration

        netClient.CreateQuickSession(RaceName, Distance, objLanes, AddressOf CreateQuickRace_Handler)
    End Sub

    ''' <summary>
    ''' Response for CreateQuickRace request to server.  Raises QuickRace_Created or QuickRace_Created_Error event depending on response.
    ''' </summary>
    Private Shared Sub CreateQuickRace_Handler(ByVal result As Int32, ByVal errorMessage As String, ByVal session As InternetSession)
        ' Zero means success. On success the server's session replaces the local one; on failure
        ' it is cleared and the user gets a localized message with the server's error text.
        If result = 0 Then
            objRaceSession = session
            RaiseEvent QuickRace_Created(objRaceSession)
        Else
            objRaceSession = Nothing
            Messaging.MessageBox(MLString.ml_string(1947, "Problem Creating Quick Row"), String.Format(MLString.ml_string(1948, "There was a problem creating the Quick Row:  '{0}'.  If the problem persists, please contact {1} for help."), errorMessage, GlobalStrings.GetInstance.AssistEmail), Messaging.MessageBoxStyle.Exclamation)
            RaiseEvent QuickRace_Created_Error()
        End If
    End Sub

    ''' <summary>
    ''' Makes call to net server to check in.
    ''' </summary>
    ''' <param name="RaceSession">The race session of the race being checked into.</param>
    ''' <param name="Master">Whether the person checking in is the local boat. </param>
    Public Shared Sub EnterBoats(ByVal RaceSession As InternetSession, ByVal Master As Boolean)
        ' When Master is true this new boat is discarded in favour of the session's first boat.
        Dim boat As New InternetBoat
        Dim boats() As InternetBoat
        Dim Rower As New InternetRower
        Dim Weight As New Weight
        Dim visual As New RowerVisual

        objRaceSession = RaceSession

        ' Resets the lane assignments to one entry with lane 0, matching the single boat sent
        ' below; netClient_OnBoatsEntered fills in its real lane.
        colLocalErgLaneAssignment.Clear()
        colLocalErgLaneAssignment.Add(New LocalErgLaneAssignment(0))

        Rower.Gender = clsUser.GetInternetGender '1
        Rower.Name = clsUser.Fullname
#Disable Warning BC42016 ' Conversion from string "yyyy-MM-dd" to type 'Date' is not supported. Wrap it in a call to the 'CDate' conversion function.
        ' The date is formatted as a yyyy-MM-dd string and then converted implicitly back into the
        ' Date field, which is why the warning is suppressed around it.
        Rower.Birthdate = Strings.Format(clsUser.Birthday, "yyyy-MM-dd")
#Enable Warning BC42016 ' Conversion from string "yyyy-MM-dd" to type 'Date' is not supported. Wrap it in a call to the 'CDate' conversion function.
        Weight.unit = clsUser.GetInternetWeight ' od_pounds '2
        Weight.value = CDec(clsUser.Weight)
        Rower.Weight = Weight
        visual.boat = clsUser.Visual.Boat '0
        visual.hair = clsUser.Visual.Hair '0
        visual.oarEmblem = clsUser.Visual.OarEmblem '0
        visual.shirt = clsUser.Visual.Shirt
        visual.shorts = clsUser.Visual.Shorts
        visual.skin = clsUser.Visual.Skin
        Rower.RowerVisual = visual
        ' The master reuses the session's first boat with its existing fields; anyone else gets a
        ' fresh boat whose owner is taken from RaceServerConnection.
        If Master Then
            boat = RaceSession.boats(0)
        Else
            boat.OwnerUserId = RaceServerConnection.GetLocalBoatOwnerID
        End If

        ' Either way, the boat's rower list is replaced by a one-element array holding only the
        ' local user.
        boat.rowers = New InternetRower(0) {}
        boat.rowers(0) = Rower

        ReDim boats(0)
        boats(0) = boat

        ' Only the session Id and the one-boat array are sent; the result arrives in
        ' netClient_OnBoatsEntered.
        netClient.EnterBoats(RaceSession.Id, boats)
    End Sub

    ''' <summary>
    ''' Response for EnterBoats request to server.  Raises LocalErg_LanesAssigned or LocalErg_LaneAssignment_Error event.
    ''' </summary>
    ''' <param name="resultCode">
    '''  One of the following:
    ''ERESULT_c_nSuccess                        =  0,
    ''ERESULT_c_nBadSession                     = -2001,
    ''ERESULT_c_nNotRegistered                  = -2002, (login failure,)
    ''ERESULT_c_nSessionNotAccepting            = -2003,
    ''ERESULT_c_nInvalidBoatsStructure          = -2004,
    ''ERESULT_c_nDistanceNotAllowed             = -2005,
    ''ERESULT_c_nNotInSameSession               = -2006,
    ''ERESULT_c_nNotAllowed                     = -2007,
    ''ERESULT_c_nNotSoloSession                 = -2008,
    ''ERESULT_c_nLaneUnavailable                = -2009,
    ''ERESULT_c_nOwnerCannotEnterSecondBoat     = -2010
    '''</param>
    ''' <param name="errorMessage">The actual error message if this was a failuire.</param>
    ''' <param name="session">The internet session itself.</param>
    Private Shared Sub netClient_OnBoatsEntered(ByVal resultCode As Integer, ByVal errorMessage As String, ByVal hostEntryID As Integer, ByVal session As InternetSession) Handles netClient.OnBoatsEntered
        ' Collection indexes start at 1, so the first boat in session.boats writes its lane into
        ' the entry EnterBoats created, the second into entry 2, and so on.
        If resultCode = 0 Then
            Dim intCount As Integer = 1
            For Each objBoat As InternetBoat In session.boats
                Dim objLaneAssignment As LocalErgLaneAssignment = colLocalErgLaneAssignment.Item(intCount)
                objLaneAssignment.LaneNo = objBoat.Lane
                intCount += 1
            Next
            ' The session raised is the one stored by EnterBoats, not the session passed to this
            ' handler.
            RaiseEvent LocalErg_LanesAssigned(objRaceSession, colLocalErgLaneAssignment)
        Else
            ' On failure the assignments are emptied before the message box, so
            ' LocalErgLaneAssignments is empty when the error event fires.
            colLocalErgLaneAssignment.Clear()
            Messaging.MessageBox(MLString.ml_string(1949, "Unable to Check In"), String.Format(MLString.ml_string(1950, "RowPro is unable to check you in to this Online Row:  '{0}'.  If the problem persists, please contact {1} for help."), errorMessage, GlobalStrings.GetInstance.AssistEmail), Messaging.MessageBoxStyle.Exclamation)
            RaiseEvent LocalErg_LaneAssignment_Error()
        End If
    End Sub

    Public Shared Event Change_Connecting_Icon(ByVal Icon As System.Drawing.Icon)
    ''' <summary>
    ''' Fires every 200 ms on a thread-pool thread while connecting, so Change_Connecting_Icon
    ''' listeners are called off the UI thread.
    ''' </summary>
    Private Shared WithEvents tmrConnecting As New System.Timers.Timer(200)
    Private Const conConnecting As Integer = 200
    Private Shared intConnectingIcon As Integer = 1
    Private Shared Sub tmrConnecting_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrConnecting.Elapsed
        ' Cycles frames 1 to 6 and wraps back to 1, so one full animation takes 6 × 200 ms = 1.2
        ' seconds; the counter keeps its frame between connection attempts.
        Select Case intConnectingIcon
            Case 1 'Connecting 1
                intConnectingIcon += 1
                RaiseEvent Change_Connecting_Icon(My.Resources.RS_Connecting1)
            Case 2 'Connecting 2
                intConnectingIcon += 1
                RaiseEvent Change_Connecting_Icon(My.Resources.RS_Connecting2)
            Case 3 'Connecting 3
                intConnectingIcon += 1
                RaiseEvent Change_Connecting_Icon(My.Resources.RS_Connecting3)
            Case 4 'Connecting 4
                intConnectingIcon += 1
                RaiseEvent Change_Connecting_Icon(My.Resources.RS_Connecting4)
            Case 5 'Connecting 5
                intConnectingIcon += 1
                RaiseEvent Change_Connecting_Icon(My.Resources.RS_Connecting5)
            Case 6 'Connecting 6
                intConnectingIcon = 1
                RaiseEvent Change_Connecting_Icon(My.Resources.RS_Connecting6)
        End Select
    End Sub

    ''' <summary>
    ''' Chat history in order of arrival: messages sent by ChatMessage and messages received alike.
    ''' It is handed to the chat form when that form is opened.
    ''' </summary>
    Private Shared arrMessages As New ArrayList
#Region "Chat Methods"

    Private Shared blnRacing As Boolean = False
    ''' <summary>
    ''' The setter also publishes presence, BusyRace while racing and Offline otherwise; the
    ''' race-state handler below changes blnRacing directly without touching presence.
    ''' </summary>
    Public Property Racing As Boolean
        Get
            Return blnRacing
        End Get
        Set(ByVal value As Boolean)
            blnRacing = value
            If value Then
                netClient.SetPresence(ChatPresenceM.BusyRace)
            Else
                netClient.SetPresence(ChatPresenceM.Offline)
            End If
        End Set
    End Property

    Public Shared Sub ViewChatGroup(ByVal GroupID As Integer)
        netClient.ViewChatGroup(GroupID)
    End Sub


    Private Shared Sub netClient_OnChatGroupInfo(ByVal groupID As Int32, ByVal groupName As String, ByVal users As System.Collections.ArrayList, ByVal groups As System.Collections.ArrayList) Handles netClient.OnChatGroupInfo
        RaiseEvent OnChatGroupInfo(groupID, groupName, users, groups)
    End Sub

    Public Shared Sub ChatMessage(ByVal UserName As String, ByVal Host As String, ByVal Destination As Integer, ByVal Message As String)
        Dim objMessage As New ChatMessageM
        With objMessage
            .destination = Destination
            .userName = UserName
            .hostName = Host
            .message = Message
            ' Outgoing messages carry sender 0; the copy is kept in the local history after it is
            ' sent.
            .senderID = 0
        End With
        netClient.SendChat(objMessage)
        arrMessages.Add(objMessage)
    End Sub

    Private Shared blnMessageWaiting As Boolean = False
    ''' <summary>
    ''' While racing, the message is only stored and flagged; the chat form is shown later when the
    ''' race state leaves Racing.
    ''' </summary>
    Private Shared Sub netClient_OnChatMessage(ByVal message As ChatMessageM) Handles netClient.OnChatMessage
        arrMessages.Add(message)

        If blnRacing Then
            blnMessageWaiting = True
        Else
            DisplayForm(message)
        End If

    End Sub

    Private Shared Sub netClient_OnChatPresence(ByVal userID As Int32, ByVal presence As ChatPresenceM) Handles netClient.OnChatPresence
        RaiseEvent OnChatPresence(userID, presence)
    End Sub

    Private Shared Sub netClient_OnChatTyping(ByVal userID As Int32, ByVal typing As ChatTypingM) Handles netClient.OnChatTyping
        RaiseEvent OnChatTyping(userID, typing)
    End Sub

    Private Shared Sub netClient_OnChatUserAdded(ByVal userInfo As ChatUserInfoM) Handles netClient.OnChatUserAdded
        RaiseEvent OnChatUserAdded(userInfo)
    End Sub

    Private Shared Sub netClient_OnChatUserRemoved(ByVal userID As Int32) Handles netClient.OnChatUserRemoved
        RaiseEvent OnChatUserRemoved(userID)
    End Sub

    Private Shared Sub netClient_OnChatWantToRace(ByVal userID As Int32, ByVal wantToRace As ChatWantToRaceM) Handles netClient.OnChatWantToRace
        RaiseEvent OnChatWantToRace(userID, wantToRace)
    End Sub

    Public Shared Sub SetTyping(ByVal Type As ChatTypingM)
        netClient.SetTyping(Type)
    End Sub
    Public Shared Sub SetPresence(ByVal Type As ChatPresenceM)
        netClient.SetPresence(Type)
    End Sub

    Public Sub ClearChatHistory()
        arrMessages.Clear()
    End Sub

    Private Shared objMessage As ChatMessageM 'The message received that caused a form to open.  We hold it to start with at the form to give it in as an argument to get it to display.

    ''' <summary>
    ''' The message is handed over through the shared objMessage field, not as a thread argument, so
    ''' a second call before RunChat reads it replaces it.
    ''' </summary>
    Public Shared Sub DisplayForm(Optional ByVal Message As ChatMessageM = Nothing)
        objMessage = Message
        Dim newShow As System.Threading.ThreadStart
        newShow = New System.Threading.ThreadStart(AddressOf RunChat)
        Dim tickThread As System.Threading.Thread = New System.Threading.Thread(newShow)
        ' Each call starts a new thread, which lets the modal chat form run its own message loop
        ' without blocking the caller.
        tickThread.Start()
    End Sub
    Private Shared frmChat As New frmChat
    Private Shared Sub RunChat()
        Try
            If frmChat.Visible Then
                ' Both branches pass the message to the visible form; only an inactive form is
                ' restored, and only when there is no message, i.e. when opened on request or
                ' after a race.
                If frmChat Is Form.ActiveForm Then
                    frmChat.MessageRecieved(objMessage)
                Else
                    frmChat.MessageRecieved(objMessage)
                    If IsNothing(objMessage) Then
                        frmChat.RestoreChat()
                    End If
                End If
            Else
                ' A fresh form is made for every opening. It starts minimized when an incoming
                ' message opened it and is shown modally with the full history, which blocks this
                ' thread until it closes.
                frmChat = New frmChat
                If Not IsNothing(objMessage) Then frmChat.WindowState = FormWindowState.Minimized
                frmChat.ShowDialog(arrMessages)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub RaceServerConnection_SessionStatus_Changed(ByVal raceState As Rowpro.Realtime.Interop.RaceClientM.RaceStateM)
        Try
            Select Case raceState
                ' Entering a race closes any open chat and disables the chat control on the main
                ' form.
                Case Rowpro.Realtime.Interop.RaceClientM.RaceStateM.Racing
                    blnRacing = True
                    If frmChat.Visible Then
                        frmChat.CloseChat()
                    End If
                    frmMain.EnableChat(False)
                ' Leaving a race in any of these three states shows a chat form that was held back
                ' by netClient_OnChatMessage, then clears the flag and re-enables chat.
                Case Rowpro.Realtime.Interop.RaceClientM.RaceStateM.Stopped, Rowpro.Realtime.Interop.RaceClientM.RaceStateM.Waiting, Rowpro.Realtime.Interop.RaceClientM.RaceStateM.Disconnected
                    blnRacing = False
                    If blnMessageWaiting Then
                        DisplayForm()
                        blnMessageWaiting = False
                    End If
                    frmMain.EnableChat(True)
            End Select
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Session Chat"
    Public Shared Event OnSessionChat(ByVal User As String, ByVal Host As String, ByVal Message As String)
    ''' <summary>
    ''' Chat scoped to the current race session; outgoing text goes to the client, and incoming text
    ''' is re-raised as OnSessionChat.
    ''' </summary>
    Public Shared Sub SessionChat(ByVal User As String, ByVal Host As String, ByVal Message As String)
        netClient.SessionChat(User, Host, Message)
    End Sub
    Private Shared Sub netClient_OnSessionChat(ByVal User As String, ByVal Host As String, ByVal Message As String) Handles netClient.OnSessionChat
        RaiseEvent OnSessionChat(User, Host, Message)
    End Sub
#End Region
End Class
