' Drives the check-in, start and results window for an online or virtual rowing session. It
' subscribes to race-server and net-server events, lays out one row of controls per lane, and
' keeps those rows, the start controls and an info panel in step with session, host and
' boat-presence updates. A ShowDialog overload stores the race type, phase and lane count, then
' SetupForm attaches handlers, builds the lanes and, for some phases, asks the race server for
' session info. Event handlers move onto the UI thread before touching controls, and they share
' the lane labels, whose Tag holds the boat ID that later lookups match on. Start, Withdraw,
' Close, a lost connection and a remote finish all end in HideForm and usually EndSession, whose
' flags stop handlers being attached twice and stop teardown running twice.
Imports Rowpro.Realtime.Interop
Imports Rowpro.Realtime.Interop.RaceClientM
Imports Rowpro.Realtime.Interop.NetClientM
Imports com_solvonixwww

Partial Public Class frmCheckIn
    Inherits RowPro.Controls.Template

    ''' <summary>
    ''' Selects which header, picture and text ChangeInfoType puts in the info panel; the same value
    ''' gives different text when objFormStatus is FalseStart.
    ''' </summary>
    Private Enum InfoType
        Participant = 0
        PrepareToStart = 1
        Start = 2
        FalseStartRestart = 3
        Result = 4
    End Enum

    ''' <summary>
    ''' Phase the window is opened in; SetupForm reads it to pick the layout and start-form context,
    ''' and a FalseStarted race status switches it to FalseStart while the form is open.
    ''' </summary>
    Public Enum FormStatus
        Start = 0
        FalseStart = 1
        Results = 2
    End Enum

    ''' <summary>
    ''' Kind of session; InternetRace gets the chat box, Ready buttons and info panel, while the
    ''' other two get a narrower layout without them.
    ''' </summary>
    Public Enum RaceType
        InternetRace = 0
        VirtualRace = 1
        RaceStart = 2
    End Enum

    Dim Flash = 1
    Dim NotReady = 1

    ''' <summary>
    ''' Cleared and refilled by BuildLanes, with one entry per CreateLane call.
    ''' </summary>
    Dim arrLanes As New ArrayList

    Dim intSessionID As Integer

    Dim intNoLanes As Integer
    Dim objSessionInfo As InternetSession
    Dim intSessionEntryID As Integer
    Dim objRaceType As RaceType
    Dim objFormStatus As FormStatus

    ''' <summary>
    ''' Extra width in pixels: 0 normally and 100 in Results mode. It is added to the form, the lane
    ''' panels and the right-hand panels to make room for each lane's result label.
    ''' </summary>
    Dim intResultsOffset As Integer = 0
    ''' <summary>
    ''' Guard flags so SetupForm adds each group of handlers at most once, and HideForm or
    ''' EndSession remove them only if they were added. The chat flag is set once and nothing in
    ''' this class clears it, so the chat handler stays attached after the first Internet-race
    ''' setup.
    ''' </summary>
    Dim blnEventsExist As Boolean = False
    Dim blnSessionStateEventExists As Boolean = False
    Dim blnChatEventExists As Boolean = False
    ''' <summary>
    ''' Context passed to RaceServerConnection.Initialise and checked in SessionInfo_Changed, where
    ''' boat graphics are only reconciled in the Start context.
    ''' </summary>
    Dim enumContext As RaceClientM.StartFormContext

    ''' <summary>
    ''' Animation frame counter for tmrImage_Tick, cycling from 1 to 8.
    ''' </summary>
    Dim intTimerCount As Integer = 1
    ''' <summary>
    ''' Ticks of tmrIdle since the last key press in the chat box; reaching 2 ends the typing
    ''' notice.
    ''' </summary>
    Dim intIdleCount As Integer
    Dim blnTyping As Boolean = False
    ''' <summary>
    ''' Set by EndSession so that teardown runs once; SetupForm clears it for the next showing.
    ''' </summary>
    Dim blnSessionEnded As Boolean = False

    ''' <summary>
    ''' Base width of the lane tab before the Results offset is added.
    ''' </summary>
    Const conTabLanesWidth As Integer = 369
    ''' <summary>
    ''' Count left on a delayed start, decremented once per tmrStartDelay tick.
    ''' </summary>
    Dim intDelayCountdown As Integer

    ''' <summary>
    ''' Opens the window for an Internet session with a fixed 16 lanes. It shows the form
    ''' non-modally, owned by MainForm, and returns at once, so race progress arrives later through
    ''' the event handlers. GetServerTime is called after SetupForm has attached OnServerTime, whose
    ''' handler starts the GMT clock from the reply.
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal Session As InternetSession, ByRef SessionGraphic As SessionGraphicM, ByVal FormStatus As FormStatus, ByRef owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult

        'Stop the login from showing
        frmLoading.HideForm()

        ' Set before SetupForm, because the session-info refresh that SetupForm can request adds
        ' and removes boats through RaceServerConnection.GetInstance().SessionGraphic.
        RaceServerConnection.GetInstance().SessionGraphic = SessionGraphic

        intSessionID = Session.Id
        objRaceType = RaceType.InternetRace
        objFormStatus = FormStatus
        intNoLanes = 16

        SetupForm()

        Me.Show(MainForm)

        'Get the time zone
        NetServerConnection.GetServerTime()

        ' Timers
        tmrImage.Start()

        txtChatText.Focus()

    End Function

    ''' <summary>
    ''' Opens the window for virtual races and race starts, where the caller gives the lane count.
    ''' For a VirtualRace the count is rounded up to the 8, 12 or 16 lane layouts and capped at 16:
    ''' 5 gives 8, 10 gives 12 and 20 gives 16. Other race types keep the count as given, and
    ''' BuildLanes later creates exactly that many rows.
    ''' </summary>
    Public Shadows Function ShowDialog(ByRef SessionGraphic As SessionGraphicM, ByVal NoLanes As Integer, ByVal FormStatus As FormStatus, ByVal RaceType As RaceType, ByRef owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult

        'Stop the login from showing
        frmLoading.HideForm()

        RaceServerConnection.GetInstance().SessionGraphic = SessionGraphic

        objRaceType = RaceType
        objFormStatus = FormStatus
        Select Case RaceType
            Case RaceType.VirtualRace
                If NoLanes <= 8 Then
                    intNoLanes = 8
                ElseIf NoLanes > 8 And NoLanes <= 12 Then
                    intNoLanes = 12
                ElseIf NoLanes > 12 And NoLanes <= 16 Then
                    intNoLanes = 16
                Else
                    intNoLanes = 16
                End If
            Case Else
                intNoLanes = NoLanes
        End Select


        SetupForm()

        Me.Show(MainForm)

        ' Timers
        tmrImage.Start()

    End Function


    ''' <summary>
    ''' Handles a dropped server link: it tells the user, marks chat presence offline, reports a
    ''' withdrawal and tears the session down the same way the Withdraw button does.
    ''' </summary>
    Private Sub NetServerConnection_LostConnection()

        'If the internet connection is dropped
        Messaging.MessageBox(MLString.ml_string(2002, "Connection Lost"), MLString.ml_string(2003, "RowPro has withdrawn you from the Online Rowing session because your connection to the Online Rowing Server was lost."), Messaging.MessageBoxStyle.Exclamation)

        'Tell CC and Website 
        NetServerConnection.SetPresence(ChatPresenceM.ChatOffline)
        NetServerConnection.Close_CheckInForm(NetServerConnection.CheckInResult.Withdraw)

        EndSession()

    End Sub

    ''' <summary>
    ''' Starts the GMT clock control from the server time requested in the Internet-race ShowDialog.
    ''' </summary>
    Private Sub NetServerConnection_OnServerTime(ByVal Result As Integer, ByRef Time As Date)

        uclGMT.StartClock(Time)

    End Sub

    ''' <summary>
    ''' Sends the typed text as the local user's own message; Sendmsg ignores an empty box.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click


        'Send the message 
        Sendmsg(clsUser.Fullname, "Unknown", txtChatText.Text, True)

    End Sub

    ''' <summary>
    ''' Tears the session down once. It hides the form (which drops the main handlers), drops the
    ''' session-info and status handlers, stops the image timer and finalises the race connection.
    ''' Only in Results mode does it also end the race-server session and re-enable the main form's
    ''' non-rowing buttons; chat on the main form is re-enabled in every case. A second call does
    ''' nothing until SetupForm runs again.
    ''' </summary>
    Private Sub EndSession()

        ' to stop 
        If blnSessionEnded = False Then
            HideForm()

            If blnSessionStateEventExists Then

                RemoveHandler RaceServerConnection.SessionInfo_Changed, AddressOf RaceServerConnection_SessionInfo_Changed
                RemoveHandler RaceServerConnection.SessionStatus_Changed, AddressOf RaceServerConnection_SessionStatus_Changed
                blnSessionStateEventExists = False

            End If

            ' Stop everything
            tmrImage.Enabled = False
            tmrImage.Stop()

            RaceServerConnection.GetInstance.Finalise()

            If objFormStatus = FormStatus.Results Then
                RaceServerConnection.GetInstance.EndSession()

                My.Forms.frmMain.EnableNonRowingButtons(True)

            End If

            ' Enable the mainform web functions
            My.Forms.frmMain.EnableChat(True)

            blnSessionEnded = True
        End If

    End Sub


    ''' <summary>
    ''' Hides the form and detaches the countdown, hide-start, boat-presence, host-state,
    ''' server-time and lost-connection handlers. The session-info and status handlers stay
    ''' attached, so lane rows keep updating until EndSession removes them. It is called from
    ''' EndSession and also after a start, when the form is hidden but the session continues.
    ''' </summary>
    Private Sub HideForm()

        MainForm.EnableNonRowingButtons(True)


        ' Hide the form
        Me.Hide()
        Me.Refresh()

        If blnEventsExist Then

            RemoveHandler RaceServerConnection.StartCountdown_Clicked, AddressOf RaceServerConnection_StartCountdown
            RemoveHandler frmDisplayMediator.OnHideStartForm, AddressOf DisplayMediator_OnHideStartForm

            RemoveHandler RaceServerConnection.BoatPresence_Changed, AddressOf RaceServerConnection_BoatPresence_Changed
            RemoveHandler RaceServerConnection.HostState_Changed, AddressOf RaceServerConnection_HostState_Changed

            RemoveHandler NetServerConnection.OnServerTime, AddressOf NetServerConnection_OnServerTime


            RemoveHandler NetServerConnection.LostConnection, AddressOf NetServerConnection_LostConnection

            blnEventsExist = False

        End If

        ' Give the form focus again
        MainForm.Activate()

    End Sub

    ''' <summary>
    ''' Start, Prepare to Start and the start delay box are enabled only for the client the race
    ''' server marks as starter, and disabled for everyone else.
    ''' </summary>
    Public Sub EnableStart()

        btnPrepareToStart.Enabled = RaceServerConnection.GetInstance().Starter
        btnStart.Enabled = RaceServerConnection.GetInstance().Starter
        nudStartDelay.Enabled = RaceServerConnection.GetInstance().Starter

    End Sub
    ''' <summary>
    ''' With Enable true, exactly one of Ready and Not Ready is enabled, the opposite of the
    ''' connection's current Ready flag; with Enable false both are off. If reading the flag throws,
    ''' the buttons fall back to Ready on and Not Ready off. The Invalidate calls in Finally repaint
    ''' both buttons whichever branch ran.
    ''' </summary>
    Public Sub EnableReadyButtons(ByVal Enable As Boolean)

        Try
            If Enable Then
                If RaceServerConnection.GetInstance().Ready Then
                    btnReady.Enabled = False
                    btnNotReady.Enabled = True

                Else
                    btnReady.Enabled = True
                    btnNotReady.Enabled = False
                End If
            Else
                'Disable
                btnReady.Enabled = False
                btnNotReady.Enabled = False
            End If
        Catch ex As Exception
            btnReady.Enabled = True
            btnNotReady.Enabled = False
        Finally
            btnReady.Invalidate()
            btnNotReady.Invalidate()
        End Try

    End Sub

    ''' <summary>
    ''' Chat from the net server may arrive on another thread, and Invoke re-enters this method
    ''' synchronously on the UI thread. There the message is appended as someone else's message, so
    ''' it is not sent back out.
    ''' </summary>
    Public Delegate Sub NetServerConnection_OnSessionChatCallback(ByVal User As String, ByVal Host As String, ByVal Message As String)
    Public Sub NetServerConnection_OnSessionChat(ByVal User As String, ByVal Host As String, ByVal Message As String)
        If Me.InvokeRequired Then
            Dim d As New NetServerConnection_OnSessionChatCallback(AddressOf NetServerConnection_OnSessionChat)
            Me.Invoke(d, New Object() {User, Host, Message})
        Else

            Sendmsg(User, Host, Message, False)
        End If
    End Sub


    ''' <summary>
    ''' Appends a chat line to the transcript. When MyMessage is True it first sends the text to the
    ''' session and clears the input box. An empty message does nothing, so pressing Enter in an
    ''' empty box neither sends nor adds a line. Outgoing messages are always sent under
    ''' clsUser.Fullname with host "Unknown", whatever User and Host hold.
    ''' </summary>
    Public Function Sendmsg(ByVal User As String, ByVal Host As String, ByVal Message As String, ByVal MyMessage As Boolean)

        If Message.Length <> 0 Then


            ' If we are sending the message, then we need to send it to the race server
            If MyMessage = True Then

                ' Send the message out 

                NetServerConnection.SessionChat(clsUser.Fullname, "Unknown", Message)


                ' Clear the Message
                txtChatText.Text = ""

            End If

            ' Add the message
            With txtChatMessages
                ' Each message adds two lines: the sender followed by the localised " says... "
                ' text, then the message. For example, sender X and message "hi" give "X says... "
                ' and then "hi".
                .Text = .Text & User & MLString.ml_string(1843, " says... ") & vbNewLine & Message & vbNewLine
            End With

            ' Scrolls both the hosting panel and, through WM_VSCROLL with SB_BOTTOM, the text box
            ' itself, so the newest line is visible whichever of the two is scrolling.
            pnlChatMessages.VerticalScroll.Value = pnlChatMessages.VerticalScroll.Maximum

            ' Keeps the caret in the input box for the next message.
            txtChatText.Focus()

            SendControlMessage(txtChatMessages.Handle, WM_VSCROLL, SB_BOTTOM, 0)

        End If

    End Function

    ''' <summary>
    ''' Enter sends the message and is marked handled. Every key resets the idle count. The first
    ''' key after a quiet spell starts tmrIdle and tells the race server this user is typing, and
    ''' tmrIdle_Tick later reports that typing has stopped.
    ''' </summary>
    Private Sub txtChatText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChatText.KeyDown

        If e.KeyCode = Keys.Enter Then
            Sendmsg(clsUser.Fullname, "Unknown", txtChatText.Text, True)
            e.Handled = True
        End If

        intIdleCount = 0

        If blnTyping = False Then
            tmrIdle.Start()

            RaceServerConnection.GetInstance().Typing()
            blnTyping = True
        End If

    End Sub

    ''' <summary>
    ''' After two ticks with no key press, the race server is told typing has stopped, the timer
    ''' stops, and the next key press starts a new typing notice. Load also enables this timer, so
    ''' with no typing at all it reports NotTyping once, on its second tick, and then stops.
    ''' </summary>
    Private Sub tmrIdle_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrIdle.Tick


        intIdleCount += 1

        If intIdleCount = 2 Then

            RaceServerConnection.GetInstance().NotTyping()
            tmrIdle.Stop()

            blnTyping = False
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Pulls focus back to the chat input each time focus leaves it.
    ''' </summary>
    Private Sub txtChatText_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChatText.Leave
        txtChatText.Focus()
    End Sub

    ''' <summary>
    ''' Prepares the form for the phase and race type stored by ShowDialog, in a fixed order.
    ''' Handlers are attached first, then texts and sizes are reset to their Start defaults and the
    ''' phase overrides them. Next the race connection is initialised with the chosen context and
    ''' the per-race-type layout builds the lane rows. Only after that is session info requested,
    ''' because SessionInfo_Changed looks up lane labels by name and takes the first match, so the
    ''' rows must already exist.
    ''' </summary>
    Private Sub SetupForm()

        If blnEventsExist = False Then
            AddHandler RaceServerConnection.StartCountdown_Clicked, AddressOf RaceServerConnection_StartCountdown
            AddHandler frmDisplayMediator.OnHideStartForm, AddressOf DisplayMediator_OnHideStartForm

            AddHandler RaceServerConnection.BoatPresence_Changed, AddressOf RaceServerConnection_BoatPresence_Changed
            AddHandler RaceServerConnection.HostState_Changed, AddressOf RaceServerConnection_HostState_Changed

            AddHandler NetServerConnection.OnServerTime, AddressOf NetServerConnection_OnServerTime
            AddHandler NetServerConnection.LostConnection, AddressOf NetServerConnection_LostConnection
            blnEventsExist = True
        End If

        If blnSessionStateEventExists = False Then

            AddHandler RaceServerConnection.SessionInfo_Changed, AddressOf RaceServerConnection_SessionInfo_Changed

            AddHandler RaceServerConnection.SessionStatus_Changed, AddressOf RaceServerConnection_SessionStatus_Changed

            blnSessionStateEventExists = True
        End If

        ' Let everyone else know that you are here
        NetServerConnection.SetPresence(ChatPresenceM.ChatCheckingIn)

        ' Chat presence is set to checking in on every setup, and Results mode overwrites it with
        ' ChatResults below. The local owner ID lets AddNewBoat tell the user's own boats from
        ' other participants' boats.
        clsSession.BoatDisplayList.LocalBoatOwnerID = RaceServerConnection.GetLocalBoatOwnerID


        ' Reset before the phase Select so that a Start showing after a Results showing does not
        ' keep the 100-pixel widening; tabQuickChat and pnlInfoType are likewise put back to 397
        ' before the offset is added.
        intResultsOffset = 0
        Me.Text = MLString.ml_string(1377, "Check-In and Start")
        tslblStatus.Text = MLString.ml_string(1844, "Checking In")
        btnClose.Text = MLString.ml_string(35, "Close")
        tabLanes.Width = conTabLanesWidth
        tabQuickChat.Left = 397
        pnlInfoType.Left = 397

        Me.ShowInTaskbar = False
        Me.MinimizeBox = False

        ' The start delay begins at the user's saved Internet start delay, which
        ' tmrStartDelay_Tick counts down by one per tick.
        nudStartDelay.Value = clsUser.InternetStartDelay

        Select Case objFormStatus

            Case FormStatus.Start

                txtChatMessages.Text = ""
                enumContext = RaceClientM.StartFormContext.Start
                btnWithdraw.Enabled = True
                EnableReadyButtons(True)

            Case FormStatus.FalseStart

                enumContext = RaceClientM.StartFormContext.FalseStart
                'Enable corrct buttons
                EnableReadyButtons(True)
                tslblStatus.Text = MLString.ml_string(1845, "False Start")

            ' Results mode widens every lane by intResultsOffset for the result labels and turns
            ' Close into Finish. It also lets the form be minimised and shown in the taskbar, and
            ' locks the main form's non-rowing buttons until EndSession re-enables them.
            Case FormStatus.Results

                txtChatMessages.Text = ""
                NetServerConnection.SetPresence(ChatPresenceM.ChatResults)

                enumContext = RaceClientM.StartFormContext.Results
                intResultsOffset = 100
                ChangeInfoType(InfoType.Result)
                btnClose.Text = MLString.ml_string(1037, "Finish")
                Me.Text = MLString.ml_string(1846, "Session Results")
                tslblStatus.Text = ""
                Me.ShowInTaskbar = True
                Me.MinimizeBox = True


                'Turn off all non rowing buttons
                My.Forms.frmMain.EnableNonRowingButtons(False)

            ' Any other value falls back to the Start context.
            Case Else

                enumContext = RaceClientM.StartFormContext.Start

        End Select

        ' A height of 41 is only the empty tab, and BuildLanes sets the real height later. With
        ' the offset the tab is 369 + 100 = 469 pixels wide in Results mode. Every size change
        ' runs tabLanes_SizeChanged, which moves the bottom buttons.
        tabLanes.Size = New Size(tabLanes.Width + intResultsOffset, 41)
        RaceServerConnection.GetInstance().Initialise(enumContext)

        ' Cleared here so that the next EndSession call performs teardown again.
        blnSessionEnded = False

        ' Prepare to Start is offered only in the Start phase and never for a RaceStart session.
        ' Start, the delay box and Withdraw are hidden in Results, where Close, labelled Finish,
        ' replaces them.
        If objRaceType = RaceType.RaceStart Then
            btnPrepareToStart.Visible = False
        Else
            If objFormStatus = FormStatus.Start Then
                btnPrepareToStart.Visible = True
            Else
                btnPrepareToStart.Visible = False
            End If
        End If

        btnStart.Visible = (objFormStatus <> FormStatus.Results)
        nudStartDelay.Visible = (objFormStatus <> FormStatus.Results)

        btnWithdraw.Visible = (objFormStatus <> FormStatus.Results)
        btnClose.Visible = (objFormStatus = FormStatus.Results)
        btnReady.Location = New Point(278, 454)

        tabQuickChat.Left = tabQuickChat.Left + intResultsOffset
        pnlInfoType.Left = pnlInfoType.Left + intResultsOffset

        ' Lays out the form for each race type. Internet races get the chat box, info panel and
        ' Ready buttons and a form 748 pixels wide (848 in Results). Their start controls stay
        ' disabled until a host-state update names this client the starter.
        Select Case objRaceType

            Case RaceType.InternetRace
                ' The chat handler is added on the first Internet-race setup only and stays
                ' attached afterwards.
                If blnChatEventExists = False Then
                    AddHandler NetServerConnection.OnSessionChat, AddressOf NetServerConnection_OnSessionChat
                    blnChatEventExists = True
                End If

                btnNotReady.Visible = (objFormStatus <> FormStatus.Results)
                btnReady.Visible = (objFormStatus <> FormStatus.Results)
                pnlInfoType.Visible = True
                tabQuickChat.Visible = True
                tslblRaceInfo.Visible = True


                btnClose.Location = New Point(630 + intResultsOffset, 454)
                btnStart.Location = New Point(554, 445)
                btnStart.Enabled = False
                btnPrepareToStart.Location = New Point(554, 445)
                btnPrepareToStart.Enabled = False
                nudStartDelay.Location = New Point(684, 453)
                nudStartDelay.Enabled = False
                Me.Size = New Size(748 + intResultsOffset, 548)


                ' Row height depends on the lane count: 12 lanes use 36 and 16 lanes use 24, which
                ' both give 432 pixels of rows. Any other count uses 48, so 8 lanes give 384. For
                ' 16 lanes the tab becomes 41 + 384 = 425 pixels high.
                Select Case intNoLanes

                    Case 12
                        BuildLanes(36, False)

                    Case 16
                        BuildLanes(24, False)

                    Case Else
                        BuildLanes(48, False)

                End Select


            ' Virtual races show no chat, info panel or Ready controls. They use a form 398 pixels
            ' wide with 24-pixel rows, Start begins disabled, and the delay box is hidden.
            Case RaceType.VirtualRace

                'Made invisible or enabled false for clarity
                btnNotReady.Visible = False
                btnReady.Visible = False
                pnlInfoType.Visible = False
                tabQuickChat.Visible = False
                tslblRaceInfo.Visible = False
                tslblStartTime.Text = MLString.ml_string(1847, "Start: Now")

                btnClose.Location = New Point(278 + intResultsOffset, 454)
                btnStart.Location = New Point(220, 445)
                btnPrepareToStart.Location = New Point(220, 445)
                btnReady.Location = New Point(115, 300)
                btnStart.Enabled = False
                nudStartDelay.Location = New Point(332, 453)
                nudStartDelay.Visible = False
                Me.Size = New Size(398 + intResultsOffset, 548)
                BuildLanes(24, True)

            ' RaceStart sessions also drop the chat and info controls. Start is enabled straight
            ' away in the Start phase and the delay box stays enabled, so the user who opened the
            ' form can start without waiting for a host-state update.
            Case RaceType.RaceStart


                'Made invisible or enabled false for clarity
                btnNotReady.Visible = False
                btnReady.Visible = False
                pnlInfoType.Visible = False
                tabQuickChat.Visible = False
                tslblRaceInfo.Visible = False
                tslblStartTime.Text = MLString.ml_string(1847, "Start: Now")

                btnClose.Location = New Point(278 + intResultsOffset, 454)
                btnStart.Location = New Point(144, 445)
                btnReady.Location = New Point(115, 454)
                btnStart.Enabled = (objFormStatus = FormStatus.Start)
                nudStartDelay.Location = New Point(332, 453)
                nudStartDelay.Enabled = True
                Me.Size = New Size(398 + intResultsOffset, 548)
                BuildLanes(24, True)

        End Select

        ' Start showings get no request here, so their lane rows stay empty until the server next
        ' raises SessionInfo_Changed.
        Select Case objFormStatus

            Case FormStatus.FalseStart

                ' Force a GetSessionInfo Event to refresh the form display
                RaceServerConnection.GetInstance().GetSessionInfo()

            Case FormStatus.Results

                ' Force a GetSessionInfo Event to refresh the form display
                RaceServerConnection.GetInstance().GetSessionInfo()

                tslblStartTime.Text = MLString.ml_string(1386, "Finished")

        End Select

        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Rebuilds the lane rows from scratch. The list and the tab page's controls are cleared, rows
    ''' 1 to intNoLanes are created, and the tab height is set to 41 plus one row height per lane.
    ''' Setting the height raises tabLanes_SizeChanged, which resizes the form.
    ''' </summary>
    Private Sub BuildLanes(ByVal Height As Integer, ByVal ShrinkForm As Boolean)

        'Remove cols
        arrLanes.Clear()
        tbpLanes.Controls.Clear()

        For i As Integer = 1 To intNoLanes
            arrLanes.Add(CreateLane(i, Height))
        Next

        tabLanes.Height = 41 + (intNoLanes * Height)

    End Sub
    ''' <summary>
    ''' Creates one lane row, with the lane number as a suffix on each control name, and adds it
    ''' straight to tbpLanes. Other methods find these controls by name with Controls.Find, so the
    ''' name prefixes here must stay in step with those lookups. Rows step down by LaneHeight - 1,
    ''' so neighbouring rows overlap by one pixel: at height 24, lane 1 sits at y 15, lane 2 at 38
    ''' and lane 3 at 61.
    ''' </summary>
    Private Function CreateLane(ByVal LaneNo As Integer, ByVal LaneHeight As Integer) As Panel

        Dim pnlLane As New Panel
        pnlLane.Name = "pnlLane" & LaneNo
        pnlLane.Size = New Size(332 + intResultsOffset, LaneHeight)
        pnlLane.Location = New Point(12, 15 + (LaneNo - 1) * (LaneHeight - 1))

        Dim picFlag As New PictureBox
        picFlag.Name = "picFlag" & LaneNo
        picFlag.Size = New Size(30, 15)
        picFlag.Location = New Point(0, 5)
        picFlag.SizeMode = PictureBoxSizeMode.StretchImage
        pnlLane.Controls.Add(picFlag)

        Dim lblLaneNo As New Label
        lblLaneNo.Name = "lblLaneNo" & LaneNo
        lblLaneNo.Size = New Size(66, 20)
        lblLaneNo.Location = New Point(38, 2)
        lblLaneNo.Text = MLString.ml_string(1038, "Lane ") & LaneNo
        pnlLane.Controls.Add(lblLaneNo)

        Dim lblStatus As New Label
        lblStatus.Name = "lblStatus" & LaneNo
        lblStatus.Size = New Size(16, 16)
        lblStatus.Location = New Point(105, 4)
        pnlLane.Controls.Add(lblStatus)

        Dim lblLaneText As New Label
        lblLaneText.Name = "lblLaneText" & LaneNo
        lblLaneText.Size = New Size(196, 20)
        lblLaneText.Location = New Point(133, 2)
        pnlLane.Controls.Add(lblLaneText)

        ' Only Results showings get a result label, so every lookup of "lblResultText" sits behind
        ' the same phase check, as in SessionInfo_Changed and UpdateBoatPresenceDisplay.
        If objFormStatus = FormStatus.Results Then

            'Results display

            Dim lblResultText As New Label
            lblResultText.Name = "lblResultText" & LaneNo
            lblResultText.TextAlign = ContentAlignment.BottomRight
            ' The result label starts at 133 + 196 + 8 = 337 and ends at the lane's right edge,
            ' 332 + 100 = 432, so the place number at its right end is not cut off.
            lblResultText.Size = New Size(intResultsOffset - 5, 18)
            lblResultText.Location = New Point(lblLaneText.Left + lblLaneText.Width + 8, 2)
            pnlLane.Controls.Add(lblResultText)

        End If

        tbpLanes.Controls.Add(pnlLane)

    End Function
    ''' <summary>
    ''' Keeps the bottom buttons below the lane tab. The form is 111 pixels taller than the tab's
    ''' bottom edge, and each button sits a fixed distance above the form's bottom. With the tab at
    ''' top 10 and 425 high, the form becomes 546 high and Start sits at 443.
    ''' </summary>
    Private Sub tabLanes_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabLanes.SizeChanged

        Me.Height = tabLanes.Top + tabLanes.Height + 111

        btnStart.Top = Me.Height - 103
        btnPrepareToStart.Top = Me.Height - 103
        nudStartDelay.Top = Me.Height - 95
        btnWithdraw.Top = Me.Height - 94
        btnClose.Top = Me.Height - 94
        btnNotReady.Top = Me.Height - 94
        btnReady.Top = Me.Height - 94

    End Sub

    ''' <summary>
    ''' Reports the withdrawal and offline presence before EndSession, which then releases the race
    ''' connection.
    ''' </summary>
    Private Sub btnWithdraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithdraw.Click

        'Tell CC and Website 
        NetServerConnection.SetPresence(ChatPresenceM.ChatOffline)
        NetServerConnection.Close_CheckInForm(NetServerConnection.CheckInResult.Withdraw)

        EndSession()

    End Sub

    ''' <summary>
    ''' Tells the race server this user is not ready and flips the pair so only Ready can be
    ''' clicked; EnableReadyButtons applies the same pairing from the server's Ready flag.
    ''' </summary>
    Private Sub btnNotReady_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotReady.Click
        RaceServerConnection.GetInstance().SetNotReady()

        'Disable
        btnNotReady.Enabled = False
        btnReady.Enabled = True
    End Sub

    Private Sub btnReady_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReady.Click

        RaceServerConnection.GetInstance().SetReady()

        btnNotReady.Enabled = True
        btnReady.Enabled = False

    End Sub

    ''' <summary>
    ''' Starts the race, optionally after a delay. If any boat is still in prepare-to-start mode the
    ''' starter must confirm, and a "No" answer leaves everything unchanged. The starter is then
    ''' marked ready. With a positive, enabled delay the countdown passes to tmrStartDelay.
    ''' Otherwise the countdown starts at once, the check-in is closed with RunRace and the form is
    ''' hidden while the session goes on.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' Confirm with the user
        If RaceServerConnection.GetInstance().BoatsInPrepareToStartMode Then
            If Messaging.MessageBox("Not All Participants through Prepare To Start", "One or more participants have not come through Prepare To Start and will be left out of this session if you start now.  Do you still want to proceed?", Messaging.MessageBoxStyle.YesNo) = "No" Then
                Exit Sub
            End If
        End If
        ' Do the start 
        tslblStatus.Text = MLString.ml_string(1848, "Countdown Started")

        ' Disable the Ready buttons
        RaceServerConnection.GetInstance().SetReady()
        btnNotReady.Enabled = True
        btnReady.Enabled = False

        ' Set the counter if there is a value
        If nudStartDelay.Enabled = True AndAlso nudStartDelay.Value > 0 Then
            ' Prepare to Start is switched off for the length of the delay.
            btnPrepareToStart.Enabled = False
            intDelayCountdown = nudStartDelay.Value
            ' And fire up the timer
            tmrStartDelay.Enabled = True
        Else
            ' just go for it
            RaceServerConnection.GetInstance().StartCountdown()
            NetServerConnection.Close_CheckInForm(NetServerConnection.CheckInResult.RunRace)

            ' Disable the form - it will be shut when the race is set to finish
            HideForm()
        End If


    End Sub

    ''' <summary>
    ''' Shows the remaining count, then decrements it. On the tick where the count is already 0, it
    ''' starts the race exactly as btnStart_Click does without a delay. A delay of 3 shows 3, 2, 1
    ''' and 0 on four ticks and starts on the fourth.
    ''' </summary>
    Private Sub tmrStartDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartDelay.Tick
        ' Tick down counter
        nudStartDelay.Value = intDelayCountdown
        nudStartDelay.Refresh()

        ' If the counter reaches 0 trigger the start
        If intDelayCountdown = 0 Then
            tmrStartDelay.Enabled = False
            ' Do the start
            RaceServerConnection.GetInstance().StartCountdown()
            NetServerConnection.Close_CheckInForm(NetServerConnection.CheckInResult.RunRace)

            ' Disable the form - it will be shut when the race is set to finish
            HideForm()

        Else
            intDelayCountdown = intDelayCountdown - 1
        End If

    End Sub
    ''' <summary>
    ''' Moves everyone towards the start. The info panel switches to the starter's Start text,
    ''' Prepare to Start is disabled so it can be clicked only once, both Ready buttons go off, and
    ''' the race server is told to prepare.
    ''' </summary>
    Private Sub btnPrepareToStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrepareToStart.Click

        ChangeInfoType(InfoType.Start)

        tslblStatus.Text = MLString.ml_string(1414, "Prepare to Start")

        btnPrepareToStart.Enabled = False
        ' Buttons off
        EnableReadyButtons(False)
        RaceServerConnection.GetInstance().PrepareToStart()

    End Sub

    ''' <summary>
    ''' Close acts as Finish in Results mode. It reports Finish, clears both chat boxes and ends the
    ''' session, which in Results mode also ends the race-server session.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        NetServerConnection.Close_CheckInForm(NetServerConnection.CheckInResult.Finish)
        txtChatText.Text = ""
        txtChatMessages.Text = ""

        EndSession()

    End Sub


    Public Delegate Sub RaceServerConnection_StartCountDownCallback()
    ''' <summary>
    ''' Marshals the StartCountdown_Clicked event onto the UI thread through Invoke.
    ''' </summary>
    Public Sub RaceServerConnection_StartCountdown()

        If Me.InvokeRequired Then

            Dim d As New RaceServerConnection_StartCountDownCallback(AddressOf RaceServerConnection_StartCountdown)
            Me.Invoke(d)

        End If
    End Sub


    ''' <summary>
    ''' Raised by the display mediator. A Finish context reports Finish, re-enables the main form's
    ''' non-rowing buttons and hides the form, leaving the session handlers attached; any other
    ''' context changes nothing.
    ''' </summary>
    Private Sub DisplayMediator_OnHideStartForm(ByVal context As RaceClientM.StartFormContext)

        ' Move form out of use
        If context = StartFormContext.Finish Then

            NetServerConnection.Close_CheckInForm(NetServerConnection.CheckInResult.Finish)

            My.Forms.frmMain.EnableNonRowingButtons(True)
            HideForm()


        ElseIf context = StartFormContext.ExitRace Then

        End If


    End Sub
    Public Delegate Sub RaceServerConnection_Checked_InCallback(ByVal SessionEntryID As Integer, ByVal Session As InternetSession)
    ''' <summary>
    ''' Records the check-in confirmation on the UI thread: the entry ID is stored, the local owner
    ''' ID that AddNewBoat compares against is refreshed, and the status bar shows Checked In.
    ''' </summary>
    Public Sub RaceServerConnection_Checked_In(ByVal SessionEntryID As Integer, ByVal Session As InternetSession)

        If Me.InvokeRequired Then

            Dim d As New RaceServerConnection_Checked_InCallback(AddressOf RaceServerConnection_Checked_In)
            Me.Invoke(d, New Object() {SessionEntryID, Session})


        Else

            intSessionEntryID = SessionEntryID
            clsSession.BoatDisplayList.LocalBoatOwnerID = RaceServerConnection.GetLocalBoatOwnerID
            tslblStatus.Text = MLString.ml_string(1393, "Checked In")

        End If

    End Sub
    Private Sub frmCheckIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrIdle.Enabled = True
    End Sub
    Private Sub frmCheckIn_Closing(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closing
        tmrIdle.Enabled = False
    End Sub

    Public Delegate Sub RaceServerConnection_BoatPresence_ChangedCallback(ByVal boatPresence As BoatPresenceM)
    ''' <summary>
    ''' Applies one boat's presence change. The shared display list is updated first, because
    ''' UpdateBoatPresenceDisplay reads the presence back from that list rather than from the
    ''' argument. Any exception is caught and dropped, so a failed update leaves the lane as it was
    ''' and does not reach the connection that raised the event.
    ''' </summary>
    Public Sub RaceServerConnection_BoatPresence_Changed(ByVal boatPresence As BoatPresenceM)

        Dim d As RaceServerConnection_BoatPresence_ChangedCallback
        If Me.InvokeRequired Then
            d = New RaceServerConnection_BoatPresence_ChangedCallback(AddressOf RaceServerConnection_BoatPresence_Changed)
            Me.Invoke(d, New Object() {boatPresence})

        Else
            Try

                ' Update our local list of Presence
                clsSession.BoatDisplayList.UpdatePresence(boatPresence)

                ' Update the tabLanes with the new update
                UpdateBoatPresenceDisplay(boatPresence.boatID)

            Catch ex As Exception
                Dim strDummy As String
                strDummy = ex.Message
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Finds the lane whose status label Tag holds this boat ID and refreshes its icon, scanning
    ''' from the last lane down to lane 1. Outside Results mode it stops at the first match. In
    ''' Results mode it also writes the result label of that lane and stops there. A boat with no
    ''' display info, no presence or no tagged lane leaves every label unchanged.
    ''' </summary>
    Private Sub UpdateBoatPresenceDisplay(ByVal BoatID As Integer)

        Dim ctlControl As Control
        Dim info As BoatDisplayInfo

        Dim intLane As Integer = intNoLanes

        info = clsSession.BoatDisplayList.GetBoatDisplayInfo(BoatID)
        If info Is Nothing Then Exit Sub 'if we're not racing with this boat, exit
        If info.Presence Is Nothing Then Exit Sub


        While intLane > 0
            ' Update the display
            For Each ctlControl In tbpLanes.Controls.Find("lblStatus" & intLane, True)

                ' SessionInfo_Changed sets these Tags to the boat ID and sets them to an empty
                ' string for empty lanes, so comparing against the ID's text picks out this boat's
                ' lane.
                If CType(ctlControl, Label).Tag = info.BoatID.ToString Then

                    RaceServerConnection.GetInstance().UpdateBoatPresenceIcon(CType(ctlControl, Label), tipCheckIn, info.Presence.presenceState)

                    ' Outside Results mode there is no Results Text to update
                    If objFormStatus <> FormStatus.Results Then
                        Exit While
                    End If

                    Exit For    ' end this loop because we've done what we want to

                End If
            Next

            If objFormStatus = FormStatus.Results Then


                For Each ctlControl In tbpLanes.Controls.Find("lblResultText" & intLane, True)

                    If CType(ctlControl, Label).Tag = info.BoatID.ToString Then

                        ' A positive place means the boat has a result. Distance events show the
                        ' finishing time and the place; Time events show the distance rounded down
                        ' and the place, separated by five spaces. For example, 2013.7 in third
                        ' place shows "2013     3". A zero time or distance leaves the label
                        ' unchanged.
                        If info.Presence.result.place > 0 Then

                            Select Case clsSession.EventType

                                Case conEventType.Distance
                                    If info.Presence.result.time > 0 Then

                                        ctlControl.Text = formula.MillisecondsToString(info.Presence.result.time, 1) & "     " & info.Presence.result.place

                                    End If

                                Case conEventType.Time
                                    If info.Presence.result.distance > 0 Then

                                        ctlControl.Text = CInt(Math.Floor(info.Presence.result.distance)) & "     " & info.Presence.result.place

                                    End If

                            End Select

                        Else
                            'Display ether DNF is they have though they've finished or nothing otherwise.
                            Select Case info.Presence.presenceState

                                Case BoatPresenceState.Stalled, BoatPresenceState.Offline
                                    ctlControl.Text = "DNF"

                                Case Else
                                    ctlControl.Text = ""


                            End Select
                        End If

                        Exit While    ' the boat's result has been shown

                    End If

                Next

            End If

            ' Lanes are scanned from intNoLanes down to 1, and reaching 0 without a match ends the
            ' loop.
            intLane = intLane - 1

        End While

    End Sub

    Public Delegate Sub RaceServerConnection_HostState_ChangedCallback(ByVal hostState As HostStateM)
    ''' <summary>
    ''' Host-state updates re-enable the Ready pair and refresh the info panel and start controls
    ''' for the current phase. In Start, a starter sees the Prepare to Start text while that button
    ''' is visible and the Start text otherwise. In Start and FalseStart, an unknown starter state
    ''' shows the participant text, and EnableStart then gives the start controls only to the
    ''' starter. Results shows the results text, and exceptions are caught and dropped.
    ''' </summary>
    Public Sub RaceServerConnection_HostState_Changed(ByVal hostState As HostStateM)

        Dim d As RaceServerConnection_HostState_ChangedCallback
        If Me.InvokeRequired Then
            d = New RaceServerConnection_HostState_ChangedCallback(AddressOf RaceServerConnection_HostState_Changed)
            Me.Invoke(d, New Object() {hostState})

        Else
            Try
                EnableReadyButtons(True)
                Select Case objFormStatus

                    Case FormStatus.Results

                        ChangeInfoType(InfoType.Result)

                    Case FormStatus.Start

                        Select Case hostState.starterState

                            Case HostStarterStateM.StarterUnknown
                                ' This should equate to a forced refresh of the starter state
                                ChangeInfoType(InfoType.Participant)

                            Case HostStarterStateM.IsStarter
                                ' Is ready
                                If btnPrepareToStart.Visible = True Then
                                    ChangeInfoType(InfoType.PrepareToStart)
                                Else
                                    'Go straight to start state 
                                    EnableReadyButtons(True)
                                    ChangeInfoType(InfoType.Start)
                                End If
                        End Select

                        EnableStart()

                    Case FormStatus.FalseStart

                        Select Case hostState.starterState

                            Case HostStarterStateM.StarterUnknown
                                ' This should equate to a forced refresh of the starter state
                                ChangeInfoType(InfoType.Participant)

                            Case HostStarterStateM.IsStarter
                                ' Is ready
                                EnableReadyButtons(True)
                                ChangeInfoType(InfoType.Start)

                        End Select
                        EnableStart()

                End Select

            Catch ex As Exception
                Dim strDummy As String
                strDummy = ex.Message
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Animates each boat's status icon on an eight-tick cycle. Two-picture states swap at ticks 1
    ''' and 5, so each picture shows for four ticks, while prepare-to-start has eight pictures, one
    ''' per tick. Other states are redrawn by the race connection once per cycle, at tick 1. Each
    ''' lookup takes the first control named for the boat's lane, so every boat in the display list
    ''' needs a lane row.
    ''' </summary>
    Private Sub tmrImage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrImage.Tick

        For Each boat As BoatDisplayInfo In clsSession.BoatDisplayList.GetList

            If Not boat.Presence Is Nothing Then

                Select Case boat.Presence.presenceState

                    Case BoatPresenceState.Open

                        If intTimerCount = 1 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_notready1
                        ElseIf intTimerCount = 5 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_notready2
                        End If


                    Case BoatPresenceState.Starting

                        If intTimerCount = 1 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_moving1
                        ElseIf intTimerCount = 5 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_moving2
                        End If

                    Case BoatPresenceState.Stopping

                        If intTimerCount = 1 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_moving1
                        ElseIf intTimerCount = 5 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_moving2
                        End If

                    Case BoatPresenceState.Rowing

                        If intTimerCount = 1 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_rowing1
                        ElseIf intTimerCount = 5 Then
                            CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_rowing2
                        End If

                    Case BoatPresenceState.PrepToStart

                        Select Case intTimerCount
                            Case 1
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart1
                            Case 2
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart2
                            Case 3
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart3
                            Case 4
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart4
                            Case 5
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart5
                            Case 6
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart6
                            Case 7
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart7
                            Case 8
                                CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label).Image = My.Resources.internet_preparetostart8
                        End Select

                    Case Else

                        If intTimerCount = 1 Then
                            RaceServerConnection.GetInstance().UpdateBoatPresenceIcon(CType(tbpLanes.Controls.Find("lblStatus" & boat.Lane, True)(0), Label), tipCheckIn, boat.Presence.presenceState)
                        End If

                End Select
            End If

            ' DoEvents lets queued window messages run between boats, and those can include other
            ' handlers of this form.
            Application.DoEvents()

        Next

        ' Wraps 8 back to 1, so the count goes 7, 8, 1.
        If intTimerCount = 8 Then
            intTimerCount = 1
        Else
            intTimerCount = intTimerCount + 1
        End If

    End Sub

    Public Delegate Sub RaceServerConnection_SessionInfo_ChangedCallback(ByVal SessionInfo As InternetSession)
    ''' <summary>
    ''' Applies a full session snapshot on the UI thread. It stores the snapshot, enables the Ready
    ''' pair if both buttons were off, fills in the status-bar name, description, duration and start
    ''' time, and updates the shared boat list. It then rewrites every lane row from the highest
    ''' lane down. In the Start context of an Internet session it also reconciles the race graphic
    ''' with the snapshot, and lanes with no boat are blanked.
    ''' </summary>
    Public Sub RaceServerConnection_SessionInfo_Changed(ByVal SessionInfo As InternetSession)

        Dim d As RaceServerConnection_SessionInfo_ChangedCallback
        If Me.InvokeRequired Then
            d = New RaceServerConnection_SessionInfo_ChangedCallback(AddressOf RaceServerConnection_SessionInfo_Changed)
            Me.Invoke(d, New Object() {SessionInfo})

        Else

            Dim intLane As Integer
            Dim blnBoatClear As Boolean
            Dim InternetBoat As InternetBoat


            objSessionInfo = SessionInfo
            If Not (btnReady.Enabled Or btnNotReady.Enabled) Then
                EnableReadyButtons(True)
            End If

            tslblRaceName.Text = SessionInfo.Name
            tslblRaceInfo.Text = SessionInfo.Description

            ' Millisecond durations are shown as a time, and any other unit as the value followed
            ' by "m", so 2000 gives "2000m".
            If SessionInfo.Duration.unit = UnitType.msecs Then
                ' This is a shortcut for dirty data
                tslblRaceDuration.Text = formula.MillisecondsToString(SessionInfo.Duration.value, 0)
            Else
                tslblRaceDuration.Text = SessionInfo.Duration.value & "m"
            End If

            If objFormStatus = FormStatus.Results Then

                tslblStartTime.Text = MLString.ml_string(1386, "Finished")

            Else

                ' Instant sessions read "Start: Now". Scheduled ones show the start converted to
                ' UTC as HH:mm with " GMT", so a 19:30 local start one hour ahead of UTC reads
                ' "Start: 18:30 GMT".
                If SessionInfo.Type = com_solvonixwww.SessionType.Instant Then
                    tslblStartTime.Text = MLString.ml_string(1847, "Start: Now")

                Else
                    tslblStartTime.Text = MLString.ml_string(1849, "Start: ") & Format(SessionInfo.Scheduled.ToUniversalTime(), "HH:mm") & " GMT"

                End If

            End If

            ' The display list is updated from the snapshot before the boats array is reversed.
            clsSession.BoatDisplayList.UpdateList(intNoLanes, SessionInfo.boats)

            'Reverse the list of lanes - rowed backwards to optimise the timing
            Array.Reverse(SessionInfo.boats)

            ' Array.Reverse above works in place on SessionInfo.boats, so the caller's array is
            ' reversed too. Lanes are then visited from intNoLanes down to 1.
            For intLane = intNoLanes To 1 Step -1

                blnBoatClear = True

                ' Every boat is checked on every lane pass, so UpdateBoatPresenceDisplay runs once
                ' per boat per lane: 16 times per boat with 16 lanes.
                For Each InternetBoat In SessionInfo.boats
                    If intLane = InternetBoat.Lane Then

                        ' Reconciles the graphic with this lane. If the graphic's boat here has
                        ' the same ID and is really in the lane, a boat removed from the session
                        ' is taken out. If the ID matches but the boat is not in the lane, a boat
                        ' added to the session is drawn. If another boat holds the lane, that boat
                        ' is removed and this one is drawn if it was added to the session.
                        If clsSession.Origin = SessionOrigin.Internet And enumContext = RaceClientM.StartFormContext.Start Then

                            If InternetBoat.Id = RaceServerConnection.GetInstance().CurrentBoatInLane(intLane) Then

                                If RaceServerConnection.GetInstance().IsBoatInLane(InternetBoat.Id, intLane) Then

                                    'Still ok, and we have the right boat
                                    Select Case InternetBoat.State

                                        Case boatState.addedtoSession, boatState.removedfromRace

                                            ' Do nothing
                                        Case boatState.removedfromSession

                                            ' Remove the boat
                                            RemoveBoat(InternetBoat.Lane)

                                        Case Else

                                            'Do nothing
                                    End Select

                                Else

                                    Select Case InternetBoat.State
                                        Case boatState.removedfromRace
                                            'boat has been taken outside the race - do nothing.
                                        Case boatState.removedfromSession
                                            'boat has been taken outside the race - do nothing.
                                        Case boatState.addedtoSession

                                            'boat wasn't rowing in this lane 

                                            AddNewBoat(InternetBoat)

                                    End Select

                                End If
                            Else
                                ' Should be swapping boats

                                RemoveBoat(intLane)

                                Select Case InternetBoat.State
                                    Case boatState.addedtoSession

                                        ' Add new Boat
                                        AddNewBoat(InternetBoat)

                                End Select

                            End If
                        End If

                        ' The lane label shows the first rower's name, with the location in
                        ' brackets when one is given, such as "Name (Place)" or just "Name". The
                        ' status label Tag, and in Results the result label Tag, get the boat ID
                        ' that UpdateBoatPresenceDisplay matches on.
                        CType(tbpLanes.Controls.Find("lblLaneText" & intLane, True)(0), Label).Text = InternetBoat.rowers(0).Name & IIf(InternetBoat.rowers(0).Location = "", "", " (" & InternetBoat.rowers(0).Location & ")")
                        CType(tbpLanes.Controls.Find("lblStatus" & intLane, True)(0), Label).Tag = InternetBoat.Id
                        CType(tbpLanes.Controls.Find("picFlag" & intLane, True)(0), PictureBox).Text = InternetBoat.rowers(0).RowerVisual.oarEmblem
                        If objFormStatus = FormStatus.Results Then
                            If tbpLanes.Controls.Find("lblResultText" & intLane, True).Length > 0 Then CType(tbpLanes.Controls.Find("lblResultText" & intLane, True)(0), Label).Tag = InternetBoat.Id
                        End If
                        blnBoatClear = False

                    End If

                    ' Update the display
                    UpdateBoatPresenceDisplay(InternetBoat.Id)

                Next

                ' Empty lanes need to be visually cleared
                If blnBoatClear Then
                    CType(tbpLanes.Controls.Find("lblLaneText" & intLane, True)(0), Label).Text = ""
                    ' Clearing the Tag means a later presence update for a departed boat no longer
                    ' finds this lane. Outside Results, the graphic boat is also removed from the
                    ' lane.
                    CType(tbpLanes.Controls.Find("lblStatus" & intLane, True)(0), Label).Tag = ""
                    CType(tbpLanes.Controls.Find("lblStatus" & intLane, True)(0), Label).Image = Nothing

                    CType(tbpLanes.Controls.Find("picFlag" & intLane, True)(0), PictureBox).Text = ""
                    If objFormStatus = FormStatus.Results Then
                        CType(tbpLanes.Controls.Find("lblResultText" & intLane, True)(0), Label).Tag = ""
                        CType(tbpLanes.Controls.Find("lblResultText" & intLane, True)(0), Label).Text = ""
                    Else
                        'if boat has left then remove the boat image from the form.
                        If (clsSession.Origin = SessionOrigin.Venue) Or (clsSession.Origin = SessionOrigin.Internet) Then
                            RaceServerConnection.GetInstance.SessionGraphic.RemoveBoat(intLane)
                        End If
                    End If
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Draws a boat that has been added to the session. A boat owned by the local user adds one
    ''' graphic boat per local erg assignment, each in this boat's lane and tied to its ID through
    ''' ErgM, so with no assignments nothing is drawn. Any other boat is drawn as an internet peer,
    ''' built from its first rower's image, boat, oar emblem and data.
    ''' </summary>
    Private Sub AddNewBoat(ByVal Boat As InternetBoat)

        ' Check to see if the boat is owned by a local ERG assignment
        If Boat.OwnerUserId = clsSession.BoatDisplayList.LocalBoatOwnerID Then

            Dim lea As LocalErgLaneAssignment
            ' Load ALL the Local Rower's boats
            For Each lea In NetServerConnection.LocalErgLaneAssignments
                RaceServerConnection.GetInstance.SessionGraphic.AddBoat(Boat.Lane, clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(1, Boat.Lane, 0, ""), clsUser.Visual.GetOarImage(1, 0), 5, Boat.Lane, New ErgM(lea.ErgNo, Boat.Id), 0))
            Next

        Else

            Dim objInternetPeerStruct As New PeerM(Boat.Name, Boat.Id, Boat.rowers(0).Name)
            RaceServerConnection.GetInstance.SessionGraphic.AddBoat(Boat.Lane, clsSession.GetInternetRowerData(clsUser.Visual.GetInternetRowerImage(Boat.rowers(0)), clsUser.Visual.GetInternetBoatImage(Boat.rowers(0), Boat.Lane), clsUser.Visual.GetInternetOarImage(Boat.rowers(0).RowerVisual.oarEmblem), Boat.Lane, objInternetPeerStruct, Boat.rowers(0), Boat, 0))

        End If

    End Sub

    ''' <summary>
    ''' Removes the graphic boat in the given lane from the shared session graphic.
    ''' </summary>
    Private Sub RemoveBoat(ByVal Lane As Integer)

        RaceServerConnection.GetInstance.SessionGraphic.RemoveBoat(Lane)

    End Sub

    Public Delegate Sub RaceServerConnection_SessionStatus_ChangedCallback(ByVal raceState As RaceStateM)
    ''' <summary>
    ''' Reacts to race-state changes on the UI thread. ReadyToStart offers Prepare to Start to the
    ''' starter. Starting shows the prepare status, plays Prepare.wav, hides Prepare to Start and
    ''' enables Start for the starter. FalseStarted disables Start and switches the phase, Racing
    ''' flags the net connection, Finishing stops the clock and plays Row.wav, and Idle, Cancelled
    ''' or Closed set chat presence offline.
    ''' </summary>
    Public Sub RaceServerConnection_SessionStatus_Changed(ByVal raceState As RaceStateM)

        Dim d As RaceServerConnection_SessionStatus_ChangedCallback
        If Me.InvokeRequired Then
            d = New RaceServerConnection_SessionStatus_ChangedCallback(AddressOf RaceServerConnection_SessionStatus_Changed)
            Me.Invoke(d, New Object() {raceState})

        Else

            Select Case raceState

                Case RaceStateM.ReadyToStart
                    ' Disable the Ready Button
                    btnPrepareToStart.Enabled = RaceServerConnection.GetInstance().Starter

                Case RaceStateM.Starting

                    ' The starter may restart the session after a false start
                    If objFormStatus = FormStatus.FalseStart And RaceServerConnection.GetInstance.Starter Then
                        ChangeInfoType(InfoType.FalseStartRestart)
                    End If

                    tslblStatus.Text = MLString.ml_string(1423, "Prepare for Start")

                    ' Update the web status
                    NetServerConnection.SetPresence(ChatPresenceM.ChatPreparingForRace)

                    ' Play the race start sequence
                    PlayWav(dirMedia & "\Prepare.wav")

                    btnPrepareToStart.Visible = False

                    ' Buttons off
                    btnStart.Enabled = RaceServerConnection.GetInstance().Starter
                    btnStart.Refresh()


                Case RaceStateM.FalseStarted
                    ' Provide option to reset
                    btnStart.Enabled = False
                    ' From here on, HostState_Changed and ChangeInfoType follow their FalseStart
                    ' branches, and a later Starting state shows the restart text to the starter.
                    objFormStatus = FormStatus.FalseStart

                    ' Change the info box
                    ChangeInfoType(InfoType.Start)

                Case RaceStateM.Racing
                    ' Get all the other boats in the lane back.

                    NetServerConnection.GetInstance().Racing = True


                Case RaceStateM.Finishing

                    uclGMT.StopClock()
                    ' Do the Finished race thing
                    PlayWav(dirMedia & "\Row.wav")

                Case RaceStateM.Idle, RaceStateM.Cancelled, RaceStateM.Closed

                    NetServerConnection.SetPresence(ChatPresenceM.ChatOffline)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Fills the info panel. The header colour is reset to blue on each call and turns red only for
    ''' false-start warnings. In the FalseStart phase, Participant, PrepareToStart and Start all
    ''' show the stop sign, with a wait-for-reset text for the last two, while FalseStartRestart
    ''' shows the starter's restart prompt. Outside FalseStart each type has its own picture and
    ''' text. FalseStartRestart outside FalseStart, or Result inside it, leaves the previous picture
    ''' and text in place.
    ''' </summary>
    Private Sub ChangeInfoType(ByVal InfoType As InfoType)

        lblInfoHeader.ForeColor = Color.Blue

        If objFormStatus = FormStatus.FalseStart Then
            Select Case InfoType
                Case InfoType.Participant
                    lblInfoHeader.ForeColor = Color.Red
                    picInfoType.Image = My.Resources.internet_stopsign
                    lblInfoHeader.Text = MLString.ml_string(1426, "False Start!")
                    lblInfoText.Text = MLString.ml_string(1850, "Click the Ready button to indicate that you are ready to start again.")

                Case InfoType.PrepareToStart, InfoType.Start
                    lblInfoHeader.ForeColor = Color.Red
                    picInfoType.Image = My.Resources.internet_stopsign
                    lblInfoHeader.Text = MLString.ml_string(1426, "False Start!")
                    lblInfoText.Text = MLString.ml_string(1851, "There has been a False Start. Once the session has been reset, you can try again.")
                Case InfoType.FalseStartRestart
                    lblInfoHeader.ForeColor = Color.Blue
                    picInfoType.Image = My.Resources.internet_starter_green
                    lblInfoHeader.Text = MLString.ml_string(1420, "You are the Starter!")
                    lblInfoText.Text = MLString.ml_string(1852, "When all participants are ready, click Start!")

            End Select
        Else
            Select Case InfoType
                Case InfoType.Participant
                    picInfoType.Image = My.Resources.internet_web
                    lblInfoHeader.Text = MLString.ml_string(1417, "Wait for the Starter")
                    lblInfoText.Text = MLString.ml_string(1416, "When everyone is ready the starter will announce ""Prepare for Start"".  Meanwhile you may warm up, chat or wait.")

                Case InfoType.PrepareToStart
                    picInfoType.Image = My.Resources.internet_starter_green
                    lblInfoHeader.Text = MLString.ml_string(1420, "You are the Starter!")
                    lblInfoText.Text = MLString.ml_string(1853, "When all participants are checked in, click Prepare to Start!")

                Case InfoType.Start
                    picInfoType.Image = My.Resources.internet_starter_green
                    lblInfoHeader.Text = MLString.ml_string(1420, "You are the Starter!")
                    lblInfoText.Text = MLString.ml_string(1852, "When all participants are ready, click Start!")

                Case InfoType.Result
                    picInfoType.Image = My.Resources.internet_result
                    lblInfoHeader.Text = MLString.ml_string(509, "Results")
                    lblInfoText.Text = MLString.ml_string(1854, "You may wait until all participants have finished, or you can click Finish to end your session.")

            End Select
        End If

    End Sub


    ''' <summary>
    ''' Turns the button orange when it is enabled and back to the system control colour when it is
    ''' disabled, so its colour follows every Enabled change, including those made by the race-state
    ''' handlers.
    ''' </summary>
    Private Sub btnPrepareToStart_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrepareToStart.EnabledChanged

        If DirectCast(sender, Button).Enabled Then
            DirectCast(sender, Button).BackColor = Color.FromArgb(255, 128, 0)
        Else
            DirectCast(sender, Button).BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        End If
        DirectCast(sender, Button).Refresh()

    End Sub
    ''' <summary>
    ''' Turns the button green when it is enabled and back to the system control colour when it is
    ''' disabled, then repaints it straight away.
    ''' </summary>
    Private Sub btnStart_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.EnabledChanged

        If DirectCast(sender, Button).Enabled Then
            DirectCast(sender, Button).BackColor = Color.FromArgb(0, 192, 0)
        Else
            DirectCast(sender, Button).BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        DirectCast(sender, Button).Refresh()

    End Sub

End Class
