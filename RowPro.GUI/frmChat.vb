''' <summary>
''' Runs a chat window that can be fed in two ways: by a NetServerConnection, with chat groups and
''' users shown in trvComputers, or by a chat object, with stations shown in lsvComputers. Server
''' events may arrive on other threads, so each handler re-invokes itself on the UI thread through
''' Invoke before it touches any control. Shown messages are appended to txtDialog and scrolled to
''' the bottom, and a 750 ms timer flashes the taskbar and beeps while the window is minimized,
''' hidden or unfocused; activating, clicking or restoring the window stops it. Keystrokes report a
''' typing state to the server, and tmrIdle clears it after two ticks without a key. The five server
''' handlers are attached in ShowDialog(ArrayList) and detached on FormClosed, and
''' blnChatEventsExist tracks which of the two has happened last.
''' </summary>
Public Class frmChat

    ''' <summary>
    ''' Set when the five server handlers are attached and cleared when they are detached, so a
    ''' second ShowDialog(ArrayList) before a close does not attach them again, which would run
    ''' every handler twice per event.
    ''' </summary>
    Private blnChatEventsExist As Boolean = False
    Private blnRowing As Boolean = False
    ''' <summary>
    ''' True from the first keystroke that reports typingTyping until the idle tick that reports
    ''' typingCleared; it keeps SetTyping from being sent on every keystroke.
    ''' </summary>
    Private blnTyping As Boolean = False

    ''' <summary>
    ''' Handlers are attached before the queued messages are replayed and the window is shown, so
    ''' group and user events that arrive while the dialog is open update the tree.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Messages As ArrayList)
        If (Not blnChatEventsExist) Then
            AddHandler NetServerConnection.OnChatGroupInfo, AddressOf NetServerConnection_OnChatGroupInfo
            AddHandler NetServerConnection.OnChatUserAdded, AddressOf NetServerConnection_OnChatUserAdded
            AddHandler NetServerConnection.OnChatUserRemoved, AddressOf NetServerConnection_OnChatUserRemoved
            AddHandler NetServerConnection.OnChatTyping, AddressOf NetServerConnection_OnChatTyping
            AddHandler NetServerConnection.OnChatPresence, AddressOf NetServerConnection_OnChatPresence
            blnChatEventsExist = True
        End If

        ' Each queued message is appended, scrolled into view and restarts the flash timer;
        ' blnBeep is cleared only by a timer tick, so a batch of messages gives one beep, not one
        ' per message.
        For Each Message As Realtime.Interop.NetClientM.ChatMessageM In Messages
            DisplayChat(Message.userName, Message.message)

            'Send the control message
            SendControlMessage(Me.txtDialog.Handle, WM_VSCROLL, SB_BOTTOM, 0)

            'flash the the display
            blnBeep = True
            tmrFlash.Start()
        Next

        ' The parameterless ShowDialog blocks here until the modal window is hidden or closed.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Detaching here pairs with the attach in ShowDialog(ArrayList), and resetting the flag lets
    ''' the next call attach the handlers again.
    ''' </summary>
    Private Sub frmChat_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'remove the event handlers so that windows doesn't take the performance hit of the form receiving messages when its hidden
        Try
            RemoveHandler NetServerConnection.OnChatGroupInfo, AddressOf NetServerConnection_OnChatGroupInfo
            RemoveHandler NetServerConnection.OnChatUserAdded, AddressOf NetServerConnection_OnChatUserAdded
            RemoveHandler NetServerConnection.OnChatUserRemoved, AddressOf NetServerConnection_OnChatUserRemoved
            RemoveHandler NetServerConnection.OnChatTyping, AddressOf NetServerConnection_OnChatTyping
            RemoveHandler NetServerConnection.OnChatPresence, AddressOf NetServerConnection_OnChatPresence
            blnChatEventsExist = False
        Catch ex As Exception
            'dont bother reporting this
        End Try
    End Sub

    Private Sub frmChat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each idle tick counts toward clearing the typing state; frmChat_Closing disables the
        ' timer again.
        Me.tmrIdle.Enabled = True

        CanSend()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' Hiding ends the modal display without disposing the form, so the transcript and tree
            ' are still there the next time it is shown.
            Me.Hide()
        Catch ex As Exception
            'dont bother reporting this
        End Try
    End Sub

    Private Sub frmChat_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Stopping the idle timer here means no further ticks run, so no typingCleared is sent
            ' after the window is closed.
            Me.tmrIdle.Enabled = False
        Catch ex As Exception
            'dont bother reporting this
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether sending is allowed by reading btnSend.Enabled; it changes no state.
    ''' </summary>
    Private Function CanSend() As Boolean
        Return Me.btnSend.Enabled
    End Function

    Private Sub lsvComputers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CanSend()

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        SendMessage()
    End Sub

    Private Sub btnClearHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearHistory.Click
        ' The connection's stored history is cleared first, then the local transcript, and focus
        ' goes back to the input box for the next message.
        NetServerConnection.GetInstance.ClearChatHistory()

        'Clear the ui
        Me.txtDialog.Text = ""
        Me.txtSendText.Focus()
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter sends only while btnSend is enabled; marking the key as handled keeps the Enter
        ' character from being processed further.
        If Me.CanSend AndAlso Asc(e.KeyChar) = Keys.Enter Then
            Me.SendMessage()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A recipient node must be selected, and empty text is ignored without a message. The message
    ''' is shown in the local transcript as soon as it is sent, and the input box is emptied and
    ''' refocused.
    ''' </summary>
    Private Sub SendMessage()
        If IsNothing(trvComputers.SelectedNode) Then
            Messaging.MessageBox(MLString.ml_string(991, "No Recipient!"), MLString.ml_string(990, "You have not selected a message recipient!"), Messaging.MessageBoxStyle.Exclamation)
        ElseIf Me.txtSendText.Text <> "" Then
            Dim groupID As Integer
            ' Mid is 1-based, so Mid(name, 2) drops the one-letter prefix: a node named "G12"
            ' gives 12 and "U7" gives 7, while a name with a non-numeric remainder sends to group
            ' 0.
            If IsNumeric(Mid(trvComputers.SelectedNode.Name, 2)) Then groupID = CInt(Mid(trvComputers.SelectedNode.Name, 2)) Else groupID = 0
            NetServerConnection.ChatMessage(clsUser.Fullname, "Unknown", groupID, Me.txtSendText.Text)
            DisplayChat(clsUser.Fullname, Me.txtSendText.Text)

            Me.txtSendText.Text = ""
        End If
        Me.txtSendText.Focus()
    End Sub

    Public Delegate Sub CloseChatCallback()
    ''' <summary>
    ''' Callable from any thread: off the UI thread it re-invokes itself through Invoke, and on the
    ''' UI thread it closes the form, which raises the Closing and FormClosed handlers. Exceptions
    ''' are swallowed, for example when the form is already disposed.
    ''' </summary>
    Public Sub CloseChat()
        Try
            If (Me.InvokeRequired) Then
                Dim d As New CloseChatCallback(AddressOf CloseChat)
                Me.Invoke(d)
            Else
                Me.Close()
            End If
        Catch ex As Exception
            'Hey, I tried
        End Try
    End Sub

    Public Delegate Sub RestoreChatCallback()
    ''' <summary>
    ''' Marshals itself to the UI thread like CloseChat; setting Normal raises Resize, which stops
    ''' the flash timer.
    ''' </summary>
    Public Sub RestoreChat()
        Try
            If (Me.InvokeRequired) Then
                Dim d As New RestoreChatCallback(AddressOf RestoreChat)
                Me.Invoke(d)
            Else
                Me.WindowState = FormWindowState.Normal
            End If
        Catch ex As Exception
            'Hey, I tried
        End Try
    End Sub

    Public Delegate Sub MessageRecievedCallback(ByVal Message As Realtime.Interop.NetClientM.ChatMessageM)
    ''' <summary>
    ''' A null message is ignored. Otherwise the text is appended and the flash timer restarts, but
    ''' only when the transcript does not already end with that text; the scroll to the bottom
    ''' happens either way.
    ''' </summary>
    Public Sub MessageRecieved(ByVal Message As Realtime.Interop.NetClientM.ChatMessageM)
        If (Me.InvokeRequired) Then
            Dim d As New MessageRecievedCallback(AddressOf MessageRecieved)
            Me.Invoke(d, New Object() {Message})
        ElseIf IsNothing(Message) Then
            'do nothing
        Else
            'dont' diplay the message if its already been displayed
            If Not Me.txtDialog.Text.EndsWith(Message.message) Then
                DisplayChat(Message.userName, Message.message)
                blnBeep = True
                tmrFlash.Start()
            End If

            'Send the control message
            SendControlMessage(Me.txtDialog.Handle, WM_VSCROLL, SB_BOTTOM, 0)
        End If

    End Sub


    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, which is why tmrFlash_Elapsed
    ''' marshals itself with Invoke; it keeps firing every 750 ms until Stop is called.
    ''' </summary>
    Public WithEvents tmrFlash As New Timers.Timer(750)
    ''' <summary>
    ''' Set whenever a message is shown and cleared at the end of every tick, so the first tick
    ''' after a message beeps and later ticks only flash.
    ''' </summary>
    Private blnBeep As Boolean = False
    Public Delegate Sub tmrFlash_ElapsedCallback(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
    Public Sub tmrFlash_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrFlash.Elapsed
        If (Me.InvokeRequired) Then
            Dim d As New tmrFlash_ElapsedCallback(AddressOf tmrFlash_Elapsed)
            Me.Invoke(d, New Object() {sender, e})
        Else
            'If the window is minimized, or closed, flash the task bar
            If Me.WindowState = FormWindowState.Minimized Or Not Me.Visible Or Not Me.ContainsFocus Then
                Dim FinfoFlash As New clsAPI.FLASHWINFO
                With FinfoFlash
                    .cbSize = 20
                    .hWnd = Me.Handle.ToInt32
                    .dwFlags = 3
                    ' uCount 1 with dwTimeout 750 asks FlashWindowEx for one flash per tick,
                    ' matching the timer's 750 ms interval.
                    .uCount = 1
                    .dwTimeout = 750
                End With
                clsAPI.FlashWindowEx(FinfoFlash)

                'Make a sound
                If blnBeep Then Beep()
            End If

            blnBeep = False
        End If
    End Sub


    Private Sub frmChat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Clicking the form counts as the user noticing the message, so flashing stops.
        tmrFlash.Stop()
    End Sub

    Private Sub frmChat_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Normal Then
            ' Restoring or maximizing from the taskbar stops flashing; a resize to Minimized
            ' leaves the timer running.
            tmrFlash.Stop()
        End If
    End Sub

    Private Sub frmChat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activation stops flashing; later messages restart the timer.
        tmrFlash.Stop()
    End Sub

    ''' <summary>
    ''' Reset to zero by every keystroke and increased by every tmrIdle tick; typing is cleared when
    ''' it reaches exactly 2, so after two ticks without a key.
    ''' </summary>
    Dim intIdleCount As Integer
    Private Sub txtSendText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSendText.KeyPress
        intIdleCount = 0

        ' Only the first keystroke of a burst starts tmrIdle and sends typingTyping; later keys
        ' only reset the idle count.
        If blnTyping = False Then
            tmrIdle.Start()
            NetServerConnection.SetTyping(Realtime.Interop.NetClientM.ChatTypingM.typingTyping)
            blnTyping = True
        End If

    End Sub

    Private Sub tmrIdle_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrIdle.Tick
        intIdleCount += 1

        ' While the connection reports Racing, the typing state is not cleared on this tick,
        ' whatever the count.
        If Not NetServerConnection.GetInstance.Racing Then
            If intIdleCount = 2 Then
                NetServerConnection.SetTyping(Realtime.Interop.NetClientM.ChatTypingM.typingCleared)
                blnTyping = False
                tmrIdle.Stop()
            End If
        End If
        Application.DoEvents()
    End Sub

    Private Sub frmChat_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each time the window becomes visible it asks the connection for chat group 0.
        If sender.Visible Then : NetServerConnection.ViewChatGroup(0) : Application.DoEvents() : End If
    End Sub

    Private Sub DisplayChat(ByVal UserName As String, ByVal Message As String)
        ' With the default format, user "Ann" and message "hi" give "Ann says... ", a line break,
        ' "hi" and another line break; {0} is the line break, {1} the user and {2} the text.
        Me.txtDialog.AppendText(String.Format(ml_string(2004, "{1} says... {0}{2}{0}"), vbCrLf, UserName, Message))
    End Sub

    Public Delegate Sub NetServerConnection_OnChatGroupInfoCallback(ByVal GroupID As Integer, ByVal GroupName As String, ByVal Users As ArrayList, ByVal Groups As ArrayList)
    ''' <summary>
    ''' Rebuilds the tree from scratch: any old nodes are cleared, one top node named "G" plus
    ''' GroupID is added with image 0 and selected, so SendMessage has a recipient by default. For
    ''' GroupID 3 and a user with ID 5, the tree becomes "G3" with one child "U5".
    ''' </summary>
    Public Sub NetServerConnection_OnChatGroupInfo(ByVal GroupID As Integer, ByVal GroupName As String, ByVal Users As ArrayList, ByVal Groups As ArrayList)
        If (Me.InvokeRequired) Then
            Dim d As New NetServerConnection_OnChatGroupInfoCallback(AddressOf NetServerConnection_OnChatGroupInfo)
            Me.Invoke(d, New Object() {GroupID, GroupName, Users, Groups})
        Else
            'if this is our first run, clear the tree
            If trvComputers.Nodes.Count > 0 Then trvComputers.Nodes.Clear()

            'Add the top level node
            Dim n As TreeNode = New TreeNode(GroupName)
            n.Name = "G" & GroupID
            n.ImageIndex = 0
            n.SelectedImageIndex = 0
            trvComputers.Nodes.Add(n)
            trvComputers.SelectedNode = trvComputers.Nodes(0)

            'Add each user
            Dim o As TreeNode
            ' Nodes.Find with True searches every level by Name; just after the clear, the only
            ' match is the node added above.
            For Each g As TreeNode In trvComputers.Nodes.Find("G" & GroupID, True)
                For Each ui As Realtime.Interop.NetClientM.ChatUserInfoM In Users
                    o = New TreeNode(ui.userName)
                    o.Name = "U" & ui.userID
                    ChangePresence(o, ui.presenceStatus)
                    g.Nodes.Add(o)
                Next
            Next

            trvComputers.Nodes(0).ExpandAll()
        End If
    End Sub

    Public Delegate Sub NetServerConnection_OnChatUserAddedCallback(ByVal UserInfo As Realtime.Interop.NetClientM.ChatUserInfoM)
    ''' <summary>
    ''' A user node named "U" plus the user ID is added under each group in UserInfo.chatGroups that
    ''' has a node in the tree, so one user can appear under several groups with the same node name,
    ''' and groups not in the tree are skipped.
    ''' </summary>
    Public Sub NetServerConnection_OnChatUserAdded(ByVal UserInfo As Realtime.Interop.NetClientM.ChatUserInfoM)
        If (Me.InvokeRequired) Then
            Dim d As New NetServerConnection_OnChatUserAddedCallback(AddressOf NetServerConnection_OnChatUserAdded)
            Me.Invoke(d, New Object() {UserInfo})
        Else
            Dim t As TreeNode
            For Each g As Integer In UserInfo.chatGroups
                For Each r As TreeNode In trvComputers.Nodes.Find("G" & g, True)
                    t = New TreeNode(UserInfo.userName)
                    t.Name = "U" & UserInfo.userID
                    ChangePresence(t, UserInfo.presenceStatus)
                    r.Nodes.Add(t)
                Next
            Next
        End If
    End Sub

    Public Delegate Sub NetServerConnection_OnChatUserRemovedCallback(ByVal UserID As Integer)
    Public Sub NetServerConnection_OnChatUserRemoved(ByVal UserID As Integer)
        If (Me.InvokeRequired) Then
            Dim d As New NetServerConnection_OnChatUserRemovedCallback(AddressOf NetServerConnection_OnChatUserRemoved)
            Me.Invoke(d, New Object() {UserID})
        Else
            ' Every node at any depth whose Name is "U" plus the user ID is passed to Remove on
            ' the top-level collection.
            For Each n As TreeNode In trvComputers.Nodes.Find("U" & UserID.ToString, True)
                trvComputers.Nodes.Remove(n)
            Next
        End If
    End Sub

    Public Delegate Sub NetServerConnection_OnChatTypingCallback(ByVal UserID As Integer, ByVal Typing As Realtime.Interop.NetClientM.ChatTypingM)
    ''' <summary>
    ''' typingTyping shows image 2 with a tooltip but leaves Tag alone, so Tag still holds the last
    ''' presence set by ChangePresence. typingCleared restores that presence when Tag is numeric,
    ''' and otherwise falls back to presencePresent. Other typing values change nothing.
    ''' </summary>
    Public Sub NetServerConnection_OnChatTyping(ByVal UserID As Integer, ByVal Typing As Realtime.Interop.NetClientM.ChatTypingM)
        If (Me.InvokeRequired) Then
            Dim d As New NetServerConnection_OnChatTypingCallback(AddressOf NetServerConnection_OnChatTyping)
            Me.Invoke(d, New Object() {UserID, Typing})
        Else
            For Each n As TreeNode In trvComputers.Nodes.Find("U" & UserID.ToString, True)
                Select Case Typing
                    Case Realtime.Interop.NetClientM.ChatTypingM.typingTyping
                        n.ImageIndex = 2
                        n.SelectedImageIndex = 2
                        n.ToolTipText = ml_string(1872, "Typing")
                    Case Realtime.Interop.NetClientM.ChatTypingM.typingCleared
                        If IsNumeric(n.Tag) Then
                            'Restore the user to their previous presence
                            ChangePresence(n, CType(n.Tag, Realtime.Interop.NetClientM.ChatPresenceM))
                        Else
                            'Just make the user present
                            ChangePresence(n, Realtime.Interop.NetClientM.ChatPresenceM.presencePresent)
                        End If
                End Select
            Next
        End If
    End Sub

    Public Delegate Sub NetServerConnection_OnChatPresenceCallback(ByVal UserID As Integer, ByVal Presence As Realtime.Interop.NetClientM.ChatPresenceM)
    ''' <summary>
    ''' The new presence is applied to every node with the user's name, so a user listed in several
    ''' groups changes in each of them.
    ''' </summary>
    Public Sub NetServerConnection_OnChatPresence(ByVal UserID As Integer, ByVal Presence As Realtime.Interop.NetClientM.ChatPresenceM)
        If (Me.InvokeRequired) Then
            Dim d As New NetServerConnection_OnChatPresenceCallback(AddressOf NetServerConnection_OnChatPresence)
            Me.Invoke(d, New Object() {UserID, Presence})
        Else
            For Each n As TreeNode In trvComputers.Nodes.Find("U" & UserID.ToString, True)
                ChangePresence(n, Presence)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Away and Busy share image 3, and Idle uses the Present image. presencePresent shows the
    ''' Present image with no tooltip, and any unlisted value keeps the current icon and tooltip.
    ''' </summary>
    Private Sub ChangePresence(ByRef Node As TreeNode, ByVal Presence As Realtime.Interop.NetClientM.ChatPresenceM)
        Select Case Presence
            Case Realtime.Interop.NetClientM.ChatPresenceM.presencePresent
                Node.ImageIndex = 1
                Node.SelectedImageIndex = 1
                Node.ToolTipText = ""
            Case Realtime.Interop.NetClientM.ChatPresenceM.presenceAway
                Node.ImageIndex = 3
                Node.SelectedImageIndex = 3
                Node.ToolTipText = ml_string(1873, "Away")
            Case Realtime.Interop.NetClientM.ChatPresenceM.presenceBusy
                Node.ImageIndex = 3
                Node.SelectedImageIndex = 3
                Node.ToolTipText = ml_string(1874, "Busy")
            Case Realtime.Interop.NetClientM.ChatPresenceM.presenceCheckedIn
                Node.ImageIndex = 5
                Node.SelectedImageIndex = 5
                Node.ToolTipText = ml_string(1875, "Checkd In")
            Case Realtime.Interop.NetClientM.ChatPresenceM.presenceIdle
                Node.ImageIndex = 1
                Node.SelectedImageIndex = 1
                Node.ToolTipText = ml_string(1876, "Idle")
            Case Realtime.Interop.NetClientM.ChatPresenceM.presenceRowing
                Node.ImageIndex = 6
                Node.SelectedImageIndex = 6
                Node.ToolTipText = ml_string(695, "Rowing")
            Case Realtime.Interop.NetClientM.ChatPresenceM.presenceFinished
                Node.ImageIndex = 7
                Node.SelectedImageIndex = 7
                Node.ToolTipText = ml_string(1386, "Finished")
        End Select

        ' Tag is written for every value, listed or not, so the typing handler can restore this
        ' presence once typing is cleared.
        Node.Tag = Presence
    End Sub


    ' The RaceClient chat (clsChat) opens the window with ShowDialog(TextHistory) and calls
    ' RecieveMessage and RefreshComputerList; the station list is kept in lsvComputers.
    Friend WithEvents lsvComputers As New System.Windows.Forms.ListView

    Public Overloads Function ShowDialog(ByVal TextHistory As String)
        ' Used by the station-list mode, which does not attach the server handlers; the title
        ' carries the local computer name from Chat.Computer.
        Me.Text = "RowPro Chat - " & Chat.Computer

        'handle chat history
        RecieveMessage(TextHistory)

        'get the users online
        Chat.SendRequestComputerList()
        MyBase.ShowDialog()
    End Function
    ''' <summary>
    ''' The values are used directly as ImageIndex of the lsvComputers items.
    ''' </summary>
    Private Enum IconState As Integer
        Racing = 0
        Typing = 1
        NotIdle = 2
        Idle = 3
        Disabled = 4
        NoState = 5
    End Enum

    ''' <summary>
    ''' ResetText True replaces the whole transcript, as for a full history, and False appends; no
    ''' line breaks are added, so the caller must supply them. Focus ends on the input box.
    ''' </summary>
    Public Sub RecieveMessage(ByVal Message As String, Optional ByVal ResetText As Boolean = False)
        'this function is used to show local/remote messages
        'and to handle the chat history

        With Me.txtDialog
            .Focus()
            If ResetText Then
                .Text = Message
            Else
                .AppendText(Message)
            End If

            'go to very bottom of string
            SendControlMessage(Me.txtDialog.Handle, WM_VSCROLL, SB_BOTTOM, 0)

        End With
        txtSendText.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in priority order: an active race wins over everything, then an inactive chat
    ''' gives Disabled, then typing beats idleness, and eIDLE_NONE gives NotIdle while any other
    ''' idle value gives Idle. For example, no active race, an active chat, no typing and a non-none
    ''' idle state give Idle (3).
    ''' </summary>
    Private Function GetImageIndex(ByVal eRowState As Realtime.Interop.RaceClientM.ERowState) As IconState
        Select Case eRowState.race
            Case Realtime.Interop.RaceClientM.ERowRaceState.eRACE_ACTIVE
                GetImageIndex = IconState.Racing
            Case Else
                Select Case eRowState.chat
                    Case Realtime.Interop.RaceClientM.ERowChatState.eCHAT_ACTIVE
                        Select Case eRowState.type
                            Case Realtime.Interop.RaceClientM.ERowTypeState.eTYPE_ACTIVE
                                GetImageIndex = IconState.Typing
                            Case Else
                                Select Case eRowState.idle
                                    Case Realtime.Interop.RaceClientM.ERowIdleState.eIDLE_NONE
                                        GetImageIndex = IconState.NotIdle
                                    Case Else
                                        GetImageIndex = IconState.Idle
                                End Select
                        End Select
                    Case Else
                        GetImageIndex = IconState.Disabled
                End Select
        End Select
    End Function

    ''' <summary>
    ''' The first pass adds new stations or updates their icons, and the second removes stations no
    ''' longer reported. Example: with items A and B and Computers holding the local station, B and
    ''' C, B's icon changes only if its state differs, C is added with its icon, A is removed, and
    ''' the local station is never listed.
    ''' </summary>
    Public Sub RefreshComputerList(ByVal Computers As ArrayList)
        'this will add/remove computers to the list

        'add
        Dim i As Integer
        For i = 0 To Computers.Count - 1
            Dim robjComputer As Realtime.Interop.RaceClientM.ComputerData = CType(Computers.Item(i), Realtime.Interop.RaceClientM.ComputerData)

            ' Jumping to Next_i skips the rest of the loop body for the local computer, acting as
            ' a continue.
            If robjComputer.name = Chat.Computer Then GoTo Next_i

            Dim blnFound As Boolean = False
            Dim blnNeedsRefresh As Boolean = False
            Dim intUpdateIndex As Integer
            Dim item As ListViewItem
            For Each item In lsvComputers.Items
                If item.Text = robjComputer.name Then
                    blnFound = True
                    ' The icon is rewritten only when the computed index differs from the current
                    ' one, and the search stops at the first item with that name.
                    If item.ImageIndex <> CInt(GetImageIndex(robjComputer.state)) Then
                        intUpdateIndex = item.Index
                        blnNeedsRefresh = True
                    End If
                    Exit For
                End If
            Next

            If blnFound Then
                If blnNeedsRefresh Then
                    lsvComputers.Items(intUpdateIndex).ImageIndex = CInt(GetImageIndex(robjComputer.state))
                End If
            Else
                lsvComputers.Items.Add(robjComputer.name, CInt(GetImageIndex(robjComputer.state)))
            End If
Next_i:
        Next

        'remove
        Dim robjItems As ListViewItem
        ' Walking backwards means RemoveAt shifts only items that have already been checked, so no
        ' index is skipped.
        For i = lsvComputers.Items.Count - 1 To 0 Step -1
            robjItems = lsvComputers.Items(i)

            Dim blnMissing As Boolean = True
            Dim robjComputers As Realtime.Interop.RaceClientM.ComputerData
            For Each robjComputers In Computers
                If robjComputers.name = robjItems.Text Then
                    blnMissing = False
                    Exit For
                End If
            Next

            If blnMissing Then lsvComputers.Items.RemoveAt(i)
        Next


        ' When exactly one station is left it is selected automatically.
        If lsvComputers.Items.Count = 1 Then lsvComputers.Items.Item(0).Selected = True

        CanSend()
    End Sub

End Class
