Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop
Imports com_solvonixwww

''' <summary>
''' Online rowing through the GUI's own classes against the race server stand-in, started by each
''' test on a free port of 127.0.0.1. The other rower is a second client of the stand-in.
''' </summary>
Public Class RaceTests
    Implements IDisposable

    ''' <summary>
    ''' The session store; its Sessions object is handed to the race server and queried by the tests
    ''' for session ids, rowers and results.
    ''' </summary>
    Private ReadOnly server As StandIn.StandInServer
    ''' <summary>
    ''' Listens on its own free port; CountdownMilliseconds = 1000 keeps each race's countdown to
    ''' one second.
    ''' </summary>
    Private ReadOnly race As StandIn.RaceServer

    ''' <summary>
    ''' Runs before each test, so each test gets fresh servers on new ports, and the GUI is pointed
    ''' at the race server's address before any test connects.
    ''' </summary>
    Public Sub New()
        server = New StandIn.StandInServer(FreePort())
        server.Start()
        race = New StandIn.RaceServer(server.Sessions, FreePort()) With {.CountdownMilliseconds = 1000}
        race.Start()
        GuiUser.Prepare("127.0.0.1:" & race.Port)
    End Sub

    ''' <summary>
    ''' The GUI client disconnects first, while the race server is still up, then the servers stop
    ''' in the reverse order of starting.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        NetServerConnection.Disconnect()
        race.Stop()
        server.Stop()
    End Sub

    <Fact>
    Public Sub TrayMenuConnectsAndDisconnects()
        GuiUser.UiThread()
        Dim main As New frmMain
        ' frmMain_Load hooks the tray icon to the connection's status; that is all of it used here.
        GuiUser.HookTray(main)
        ' Field reads the form's private controls by name, so these names must match the designer
        ' fields.
        Dim rsItem As ToolStripMenuItem = Field(Of ToolStripMenuItem)(main, "tsmRS_Disconnect")
        Dim icon As NotifyIcon = Field(Of NotifyIcon)(main, "nfiRS_Connection")

        ' The first click connects; the item's Tag becomes "Connected" only after the round trip,
        ' and the server then counts one signed-in rower.
        rsItem.PerformClick()
        Wait.Until(Function() CStr(rsItem.Tag) = "Connected")
        Assert.Equal("Online Rowing Server Connection Status: Connected", icon.Text)
        Assert.Equal(NetClientM.ConnectState.Registered, NetServerConnection.GetConnectionState())
        Assert.Equal(1, race.SignedIn)

        ' The same item disconnects on the second click. The test waits for both the Tag and the
        ' tooltip, and then for the server's count to fall back to 0.
        rsItem.PerformClick()
        Wait.Until(Function() CStr(rsItem.Tag) = "Not Connected" AndAlso icon.Text.EndsWith("Not Connected"))
        Wait.Until(Function() race.SignedIn = 0)
        GuiUser.CloseMain(main)
    End Sub

    <Fact>
    Public Sub ChatShowsBuddiesPresenceTypingAndMessages()
        ConnectGui()
        ' A second client in this process, so the chat has a buddy other than the GUI's own user.
        Dim bob As New NetClientM
        ' OnChatMessage may be raised off the test's thread, so messages to Bob are handed over
        ' through a concurrent queue.
        Dim toBob As New Concurrent.ConcurrentQueue(Of NetClientM.ChatMessageM)
        AddHandler bob.OnChatMessage, Sub(m) toBob.Enqueue(m)
        Assert.True(bob.Connect("127.0.0.1", race.Port.ToString()))
        bob.Register(0, 8, "Bob Sculler")
        ' Two signed in means the GUI user and Bob, and Bob's server id can be looked up only
        ' after that.
        Wait.Until(Function() race.SignedIn = 2)
        Dim bobID As Integer = server.Sessions.Rowers.First(Function(r) r.Rower.Name = "Bob Sculler").Rower.Id

        ' The tray's Chat item
        NetServerConnection.DisplayForm(Nothing)
        ' The form is looked up among the open forms, since the tray's Chat item opens it without
        ' handing it back.
        Dim chat As frmChat = Nothing
        Wait.Until(Function()
                       chat = Application.OpenForms.OfType(Of frmChat)().FirstOrDefault(Function(f) f.Visible)
                       Return chat IsNot Nothing
                   End Function)
        Dim tree As TreeView = CType(chat.Controls.Find("trvComputers", True)(0), TreeView)
        ' Buddy nodes are keyed "U" plus the rower's id. Each lookup runs through chat.Invoke so
        ' the tree is read on the form's own thread, and it is looked up afresh on every call
        ' because the node can be replaced.
        Dim bobNode As Func(Of TreeNode) = Function() CType(chat.Invoke(Function() tree.Nodes.Find("U" & bobID, True).FirstOrDefault()), TreeNode)

        Wait.Until(Function() bobNode() IsNot Nothing)
        Assert.Equal("Bob Sculler", bobNode().Text)

        bob.SetTyping(NetClientM.ChatTypingM.typingTyping)
        ' Typing shows image 2, and presence Away sets the tooltip to "Away"; the GUI updates them
        ' asynchronously, hence the waits.
        Wait.Until(Function() CInt(chat.Invoke(Function() bobNode().ImageIndex)) = 2)
        bob.SetPresence(NetClientM.ChatPresenceM.presenceAway)
        Wait.Until(Function() CStr(chat.Invoke(Function() bobNode().ToolTipText)) = "Away")

        ' Destination 0 is sent with Bob's name, which the dialog box then shows before the
        ' message text.
        bob.SendChat(New NetClientM.ChatMessageM With {.destination = 0, .userName = "Bob Sculler", .hostName = "Unknown", .message = "Ready to race?"})
        Dim dialog As TextBox = CType(chat.Controls.Find("txtDialog", True)(0), TextBox)
        Wait.Until(Function() CStr(chat.Invoke(Function() dialog.Text)).Contains("Bob Sculler says... " & vbCrLf & "Ready to race?"))

        ' Selecting Bob's node picks the recipient, so the selection, the text and the Send click
        ' run together in one Invoke on the form's thread.
        chat.Invoke(Sub()
                        tree.SelectedNode = bobNode()
                        CType(chat.Controls.Find("txtSendText", True)(0), TextBox).Text = "Yes, a 500"
                        CType(chat.Controls.Find("btnSend", True)(0), Button).PerformClick()
                    End Sub)
        Dim reply As NetClientM.ChatMessageM = Nothing
        ' The reply reaches Bob through his OnChatMessage handler and carries the GUI user's name
        ' as sender.
        Wait.Until(Function() toBob.TryDequeue(reply))
        Assert.Equal("Yes, a 500", reply.message)
        Assert.Equal("Ann Rower", reply.userName)

        ' Bob leaves before the form closes, so the chat is closed with no buddy left in the tree.
        bob.Disconnect()

        chat.Invoke(Sub() chat.Close())
    End Sub

    ''' <summary>A present buddy types and stops: the typing icon gives way to the present one.</summary>
    <Fact>
    Public Sub ChatClearsTheTypingIconOfAPresentBuddy()
        ConnectGui()
        Dim bob As New NetClientM
        Assert.True(bob.Connect("127.0.0.1", race.Port.ToString()))
        bob.Register(0, 8, "Bob Sculler")
        Wait.Until(Function() race.SignedIn = 2)
        Dim bobID As Integer = server.Sessions.Rowers.First(Function(r) r.Rower.Name = "Bob Sculler").Rower.Id

        NetServerConnection.DisplayForm(Nothing)
        Dim chat As frmChat = Nothing
        Wait.Until(Function()
                       chat = Application.OpenForms.OfType(Of frmChat)().FirstOrDefault(Function(f) f.Visible)
                       Return chat IsNot Nothing
                   End Function)
        Dim tree As TreeView = CType(chat.Controls.Find("trvComputers", True)(0), TreeView)
        Dim bobNode As Func(Of TreeNode) = Function() CType(chat.Invoke(Function() tree.Nodes.Find("U" & bobID, True).FirstOrDefault()), TreeNode)
        Wait.Until(Function() bobNode() IsNot Nothing)

        bob.SetTyping(NetClientM.ChatTypingM.typingTyping)
        Wait.Until(Function() CInt(chat.Invoke(Function() bobNode().ImageIndex)) = 2)
        ' Clearing the typing state of a buddy who is not away returns the node to image 1 with an
        ' empty tooltip.
        bob.SetTyping(NetClientM.ChatTypingM.typingCleared)
        Wait.Until(Function() CInt(chat.Invoke(Function() bobNode().ImageIndex)) = 1)
        Assert.Equal("", CStr(chat.Invoke(Function() bobNode().ToolTipText)))

        bob.Disconnect()
        chat.Invoke(Sub() chat.Close())
    End Sub

    <Fact>
    Public Sub QuickRaceChecksInCountsDownRacesAndShowsResults()
        ' The erg reads its strokes from the sample file next to the tests. Speed 1 holds until
        ' check-in, and is raised to 20 only for the race itself.
        Environment.SetEnvironmentVariable("RP_ERG_STROKES", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample_strokes.csv"))
        Environment.SetEnvironmentVariable("RP_ERG_SPEED", "1")
        ' The rower images of the race are drawn into the program's Media\hires folder.
        IO.Directory.CreateDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Media", "hires"))
        ' Ann's main window, connected and registered, before Bob comes in as the second boat.
        Dim main As frmMain = StartRower()
        ' Bob speaks the raw line protocol, so the test drives each of his race steps itself.
        Using bob As New OtherRower(race.Port, 8, "Bob Sculler")
            Dim states As New List(Of RaceClientM.RaceStateM)
            ' SessionStatus_Changed is a shared event, so the handler is removed at the end to
            ' keep it out of the other tests; every state it reports is kept in order.
            Dim onState As RaceServerConnection.SessionStatus_ChangedEventHandler = Sub(st) states.Add(st)
            AddHandler RaceServerConnection.SessionStatus_Changed, onState
            ' A quick row of 500 m makes the server create a session, and the display answers with
            ' the check-in form.
            GuiUser.QuickRow(main, "Lunch 500", 500)

            ' The display shows the check-in form for the session the server made
            Dim checkIn As frmCheckIn = CheckInForm.GetInstance()
            Wait.Until(Function() checkIn.Visible)
            ' The race is rowed twenty times as fast
            Environment.SetEnvironmentVariable("RP_ERG_SPEED", "20")
            ' The quick row made the only session on the server, so Single finds its id.
            Dim sessionID As Integer = server.Sessions.Sessions.Single().Session.Id
            ' Bob enters after Ann, takes the lane the server assigns, then joins and marks
            ' himself ready.
            Dim bobLane As Integer = bob.EnterBoat(sessionID, "Bob Sculler")
            bob.Send("RACE.JOIN")
            bob.Send("RACE.READY")
            ' Lane labels are named "lblLaneText" plus the lane number, and Ann is in lane 1.
            Dim laneText As Func(Of Integer, String) = Function(lane) checkIn.Controls.Find("lblLaneText" & lane, True)(0).Text
            Wait.Until(Function() laneText(bobLane) = "Bob Sculler")
            Assert.Equal("Ann Rower", laneText(1))

            ' Ann starts the race: ready, prepare to start, start
            Dim button As Func(Of String, Button) = Function(name) CType(checkIn.Controls.Find(name, True)(0), Button)
            ' Ready enables Prepare to Start only once the server answers, so the test waits for
            ' that before clicking.
            button("btnReady").PerformClick()
            Wait.Until(Function() button("btnPrepareToStart").Enabled)
            button("btnPrepareToStart").PerformClick()
            Wait.Until(Function() RaceServerConnection.GetInstance().BoatsInPrepareToStartMode())
            ' Bob's line carries presence 2, his lane and BoatPresence_PrepareToStart. Ann's
            ' client leaves prepare-to-start mode only after Bob answers PREPARED.
            bob.WaitFor("RACE.PRESENCE", "2", bobLane.ToString(), "BoatPresence_PrepareToStart")
            bob.Send("RACE.PREPARED")
            Wait.Until(Function() Not RaceServerConnection.GetInstance().BoatsInPrepareToStartMode())
            ' Start brings the one-second countdown; the check-in form hides, and the server
            ' reports Racing.
            button("btnStart").PerformClick()
            bob.WaitFor("RACE.COUNTDOWN")
            Wait.Until(Function() Not checkIn.Visible)
            bob.WaitFor("RACE.STATE", "Racing")
            ' Bob's finish is at 140000 ms over 500 m, which the results show as 2:20.0.
            bob.Send("RACE.SPLIT", 60000, 240.5, 124.7, 26)
            bob.Send("RACE.FINISH", 140000, 500)

            ' Ann's erg rows the sample strokes to 500 m; the results follow
            Wait.Until(Function() checkIn.Visible AndAlso checkIn.Text = "Session Results", 60)
            Dim result As Func(Of Integer, Label) = Function(lane) CType(checkIn.Controls.Find("lblResultText" & lane, True)(0), Label)
            ' The result label ends with the place, so Bob's ending in "2" means the results have
            ' arrived.
            Wait.Until(Function() result(bobLane).Text.EndsWith("2"))
            ' The server orders its results by place; Ann's time under Bob's 140 s puts her first.
            Dim results As internetSessionResult() = server.Sessions.SessionResults("", sessionID)
            Assert.Equal({"Ann Rower", "Bob Sculler"}, results.Select(Function(r) r.RowerName).ToArray())
            Assert.True(results(0).Time < 140D AndAlso results(0).Distance >= 500D)
            ' Each one's time as rowed (to the tenth) and place, within the lane
            Dim annTime As TimeSpan = TimeSpan.FromSeconds(Math.Round(results(0).Time, 1))
            Assert.Equal(String.Format("{0}:{1:00}.{2}     1", annTime.Minutes, annTime.Seconds, annTime.Milliseconds \ 100), result(1).Text)
            Assert.Equal("2:20.0     2", result(bobLane).Text)
            ' The longest result text must still fit inside its panel.
            Assert.True(result(bobLane).Right <= result(bobLane).Parent.Width)

            ' Finish ends the race, and the session on the display goes back to Just Row
            Using answers As New DialogAnswerer("OK ")
                ' Close answers the finished dialog with "OK ". The session must reach Closed and
                ' Just Row must be running again before the answers are read.
                button("btnClose").PerformClick()
                Wait.Until(Function() states.LastOrDefault() = RaceClientM.RaceStateM.Closed AndAlso answers.Texts.Count = 1 AndAlso JustRowSession.GetInstance().SessionState = JustRowSession.State.Started)
                Assert.StartsWith("Internet Session Finished |", answers.Texts(0))
            End Using
            GuiUser.EndJustRow()
            ' Distinct keeps each state at its first appearance, so the list checks that every
            ' state was passed through, in this order, whatever repeats were reported.
            Assert.Equal({RaceClientM.RaceStateM.Waiting, RaceClientM.RaceStateM.ReadyToStart, RaceClientM.RaceStateM.Starting, RaceClientM.RaceStateM.Racing,
                          RaceClientM.RaceStateM.Finishing, RaceClientM.RaceStateM.Stopped, RaceClientM.RaceStateM.Closed}, states.Distinct().ToArray())
            RemoveHandler RaceServerConnection.SessionStatus_Changed, onState
        End Using
    End Sub

    <Fact>
    Public Sub WithdrawFromCheckInEndsTheSessionAndGoesBackToJustRow()
        ' The sample rower takes the first stroke 3 s into a Just Row
        Environment.SetEnvironmentVariable("RP_ERG_STROKES", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample_strokes.csv"))
        Environment.SetEnvironmentVariable("RP_ERG_SPEED", "1")
        ' Only Ann is in the session, so withdrawing at check-in ends it for her alone.
        Dim main As frmMain = StartRower()
        GuiUser.QuickRow(main, "Lunch 500", 500)
        Dim checkIn As frmCheckIn = CheckInForm.GetInstance()
        Wait.Until(Function() checkIn.Visible)
        Using answers As New DialogAnswerer("OK ")
            ' Withdraw brings up one dialog; the test waits for it and for Just Row to restart
            ' before checking the message.
            CType(checkIn.Controls.Find("btnWithdraw", True)(0), Button).PerformClick()
            Wait.Until(Function() answers.Texts.Count = 1 AndAlso JustRowSession.GetInstance().SessionState = JustRowSession.State.Started)
            Assert.StartsWith("Internet Session Stopped |", answers.Texts(0))
            Assert.Contains("Your Internet Session has been stopped.", answers.Texts(0))
        End Using
        Assert.False(checkIn.Visible)
        ' After withdrawal the toolbar's session setup and control centre items are enabled again.
        Assert.True(Field(Of ToolStripItem)(main, "tsbSessionSetup").Enabled AndAlso Field(Of ToolStripItem)(main, "tsbControlCenter").Enabled)
        ' The server keeps Ann's boat in the session, marked removedfromSession.
        Assert.Equal(boatState.removedfromSession, server.Sessions.Sessions.Single().Boats.Single().State)
        GuiUser.EndJustRow()
    End Sub

    <Fact>
    Public Sub TrayTellsWhyThereIsNoConnection()
        GuiUser.UiThread()
        Dim main As New frmMain
        GuiUser.HookTray(main)
        Dim icon As NotifyIcon = Field(Of NotifyIcon)(main, "nfiRS_Connection")
        ' Counts the LostConnection events, which are expected only when the server goes away and
        ' not when the client disconnects itself.
        Dim lost As Integer = 0
        Dim onLost As NetServerConnection.LostConnectionEventHandler = Sub() lost += 1
        AddHandler NetServerConnection.LostConnection, onLost

        ' The guest is no online rower
        GuiUser.SignIn(0, "", "")
        ' A guest with user id 0 connects but is not registered, which the tooltip shows as
        ' "Unregistered".
        NetServerConnection.Connect()
        Wait.Until(Function() icon.Text.EndsWith("Unregistered"))
        NetServerConnection.Disconnect()

        ' The server goes away under a signed-in user
        GuiUser.SignIn(7, "Ann", "Rower")
        ' Stopping the race server under a registered user makes the tooltip show "Lost
        ' Connection" and raises LostConnection exactly once.
        ConnectGui()
        race.Stop()
        Wait.Until(Function() icon.Text.EndsWith("Lost Connection") AndAlso lost = 1)

        ' No server to be reached
        NetServerConnection.Connect()
        ' With no server listening, Connect fails, the tooltip says "Unable to Connect", and the
        ' state stays Disconnected.
        Wait.Until(Function() icon.Text.EndsWith("Unable to Connect"))
        Assert.Equal(NetClientM.ConnectState.Disconnected, NetServerConnection.GetConnectionState())
        RemoveHandler NetServerConnection.LostConnection, onLost
        GuiUser.CloseMain(main)
    End Sub

    <Fact>
    Public Sub RefusedQuickRowOrEntryIsReported()
        ConnectGui()
        ' Both error handlers append here, so the list records which refusals came and in what
        ' order.
        Dim failures As New List(Of String)
        Dim onQuickError As NetServerConnection.QuickRace_Created_ErrorEventHandler = Sub() failures.Add("quick row")
        Dim onEntryError As NetServerConnection.LocalErg_LaneAssignment_ErrorEventHandler = Sub() failures.Add("entry")
        Dim lanes As Collection = Nothing
        ' The lanes collection is 1-based, as a VB Collection is; it is set when an entry
        ' succeeds.
        Dim onLanes As NetServerConnection.LocalErg_LanesAssignedEventHandler = Sub(s, c) lanes = c
        AddHandler NetServerConnection.QuickRace_Created_Error, onQuickError
        AddHandler NetServerConnection.LocalErg_LaneAssignment_Error, onEntryError
        AddHandler NetServerConnection.LocalErg_LanesAssigned, onLanes
        Using bob As New OtherRower(race.Port, 8, "Bob Sculler")
            ' Two "OK" answers, one for each refusal dialog, and their texts are kept in the same
            ' order.
            Using answers As New DialogAnswerer("OK", "OK")
                ' A quick row of 0 m is refused, which raises QuickRace_Created_Error.
                NetServerConnection.GetInstance().CreateQuickRace("No distance", 0)
                Wait.Until(Function() failures.Count = 1)

                ' Bob creates the session, so Ann enters a session that is not her own;
                ' QUICKSESSION's first field "0" is waited for before the session is read from the
                ' store.
                bob.Send("QUICK", "Bob's 500", 500, "0")
                bob.WaitFor("QUICKSESSION", "0")
                Dim session As InternetSession = server.Sessions.SessionGet("", server.Sessions.Sessions.Single().Session.Id, "", 0)
                ' Ann's first entry gets lane 1.
                NetServerConnection.EnterBoats(session, False)
                Wait.Until(Function() lanes IsNot Nothing)
                Assert.Equal(1, CType(lanes(1), LocalErgLaneAssignment).LaneNo)
                ' A second entry of the same user into the same session is refused, and the
                ' refusal leaves no lane assignment behind.
                NetServerConnection.EnterBoats(session, False)
                Wait.Until(Function() failures.Count = 2)

                Assert.Equal({"quick row", "entry"}, failures.ToArray())
                Assert.Contains("The distance must be more than 0 m", answers.Texts(0))
                Assert.Contains("has a boat in this session already", answers.Texts(1))
                Assert.Equal(0, NetServerConnection.LocalErgLaneAssignments.Count)
            End Using
        End Using
        ' These events are shared, so the handlers are removed to keep them from firing in later
        ' tests.
        RemoveHandler NetServerConnection.QuickRace_Created_Error, onQuickError
        RemoveHandler NetServerConnection.LocalErg_LaneAssignment_Error, onEntryError
        RemoveHandler NetServerConnection.LocalErg_LanesAssigned, onLanes
    End Sub

    ''' <summary>
    ''' The program as its start leaves it for a rower of its own database: the main window with its
    ''' display going, the display mediator, the session, and the rower signed in to the race server.
    ''' </summary>
    Private Function StartRower() As frmMain
        ' Ann is created first, then the globals are set before the main window is made, and the
        ' window is connected last.
        GuiUser.NewRower("Ann", "Rower")
        SetGlobal("frmDisplayMediator", DisplayMediatorM.Instance())
        SetGlobal("clsSession", New clsSessionA)
        Dim main As frmMain = GuiUser.MainWindow()
        ConnectGui()
        Return main
    End Function

    ''' <summary>What the tray's Connect item does, to the end: the user is signed in.</summary>
    Private Sub ConnectGui()
        ' Connect returns before the server has answered, so the wait for Registered makes the
        ' connection complete before the caller goes on.
        GuiUser.UiThread()
        NetServerConnection.Connect()
        Wait.Until(Function() NetServerConnection.GetConnectionState() = NetClientM.ConnectState.Registered)
    End Sub
End Class
