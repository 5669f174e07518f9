' Runs a chat window through the shared Chat object: messages from the history or other stations
' go into the dialog box, and outgoing text is sent to each computer selected in the list.
' RefreshComputerList keeps that list and its state icons in step with a supplied ArrayList of
' ComputerData, using GetImageIndex to map each remote state to an icon. Keystrokes in the send
' box and the tmrIdle ticks together report this station's typing and idle states to Chat. Load
' resets the idle state and starts the timer, and Closing stops it.
Option Explicit On 
Public Class frmChat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 SendMessage, used here to post WM_VSCROLL with SB_BOTTOM so the dialog box scrolls to
    ''' its last line after new text arrives.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Const WM_VSCROLL = &H115
    Private Const SB_BOTTOM = 7
    ''' <summary>
    ''' Values line up with ImageIndex in the list view, so their order must match the order of the
    ''' icons.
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
    ''' Counts idle timer ticks since the last keystroke in the send box; keypresses and Load reset
    ''' it to zero.
    ''' </summary>
    Private intIdleCount As Integer
    Public Overloads Function ShowDialog(ByVal TextHistory As String)
        ' The history is loaded before the list of online computers is requested, and both happen
        ' before the modal dialog blocks.
        Me.Text = "RowPro Chat - " & Chat.Computer

        'handle chat history
        RecieveMessage(TextHistory)

        'get the users online
        Chat.SendRequestComputerList()
        MyBase.ShowDialog()
    End Function

    Private Sub frmChat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'setup tooltips
        ToolTip1.SetToolTip(Me.txtSendText, "You need to select recipients for your message!")
        ToolTip1.SetToolTip(Me.lsvComputers, "You need to select recipients for your message!")


        'set this machine to the correct idle state
        'incase previously disconnected in unidle state
        'and this is a reconnect
        Chat.SetIdleState(Realtime.Interop.RaceClientM.ERowIdleState.eIDLE_NONE)

        'start the idle timer
        tmrIdle.Enabled = True

        'initialize count
        intIdleCount = 0

        'set checkbox depending on chat state
        If Chat.GetLocalChatState = Realtime.Interop.RaceClientM.ERowChatState.eCHAT_NONE Then
            ' Setting Checked raises CheckedChanged when the value changes, so this can also push
            ' the same chat state back to Chat.
            Me.chkDoNotDisturb.Checked = True
        Else
            Me.chkDoNotDisturb.Checked = False
        End If

        CanSend()
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Me.Hide()
    End Sub

    Private Sub frmChat_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'they closed chat

        'kill the idle timer
        tmrIdle.Enabled = False
    End Sub

    Private Sub btnSelectUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnUnselectAll.Click
        Dim i As Integer
        Dim Select_Unselect As Boolean

        ' Late-bound lookup of the sender's Name; any button not named btnSelectAll clears the
        ' selection.
        If sender.name = "btnSelectAll" Then
            Select_Unselect = True
        Else
            Select_Unselect = False
        End If

        For i = 0 To Me.lsvComputers.Items.Count - 1
            Me.lsvComputers.Items(i).Selected = Select_Unselect
        Next
    End Sub

    ''' <summary>
    ''' Turns the "select recipients" tooltips on only while nothing is selected, then reports
    ''' whether the Send button is enabled.
    ''' </summary>
    Private Function CanSend() As Boolean
        'set the tooltips
        Me.ToolTip1.Active = (Me.lsvComputers.SelectedItems.Count = 0)

        CanSend = Me.btnSend.Enabled
    End Function

    Private Sub lsvComputers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvComputers.SelectedIndexChanged
        CanSend()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        SendMessages()
    End Sub


    Private Sub btnClearHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearHistory.Click
        'it may have been run from another station
        Chat.ClearChatHistory()
        txtDialog.Text = ""

    End Sub
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'they pressed a keyboard..
        If (CanSend AndAlso Asc(e.KeyChar) = Keys.Return) Then SendMessages()


    End Sub

    Private Sub SendMessages()
        ' With no recipient selected, a warning appears and nothing is sent; empty text with a
        ' selection does nothing.
        If Me.lsvComputers.SelectedItems.Count = 0 Then
            MsgBox("You have not selected a message recipient!", MsgBoxStyle.Exclamation, "No Recipient!")
        ElseIf txtSendText.Text <> "" Then
            Dim item As ListViewItem
            For Each item In Me.lsvComputers.SelectedItems
                ' One message is sent per selected computer, each with this station's name as
                ' sender.
                Chat.SendChatMessage(txtSendText.Text, Chat.Computer, item.Text)
            Next

            clsChat.RecieveMessage(Chat.Computer & ": " & txtSendText.Text, True)

            ' Clearing the typing state after sending tells the other stations this user stopped
            ' typing.
            Chat.SetTypeState(Realtime.Interop.RaceClientM.ERowTypeState.eTYPE_NONE)
            txtSendText.Text = ""
        End If
        txtSendText.Focus()
    End Sub

    Public Sub RecieveMessage(ByVal Message As String, Optional ByVal ResetText As Boolean = False)
        'this function is used to show local/remote messages
        'and to handle the chat history

        With Me.txtDialog
            .Focus()
            ' ResetText replaces the whole box, as used for the history, while the default appends
            ' a single message.
            If ResetText Then
                .Text = Message
            Else
                .AppendText(Message)
            End If

            'go to very bottom of string
            SendMessage(Me.txtDialog.Handle, WM_VSCROLL, SB_BOTTOM, 0)

        End With
        txtSendText.Focus()
    End Sub

    Private Function GetImageIndex(ByVal eRowState As Realtime.Interop.RaceClientM.ERowState) As IconState
        ' Racing takes priority over every other state. Then a disabled chat shows Disabled,
        ' typing shows Typing, and otherwise the idle state picks NotIdle or Idle. Example: race
        ' not active, chat active, type not active, idle eIDLE_NONE gives NotIdle, icon 2.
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

    Public Sub RefreshComputerList(ByVal Computers As ArrayList)
        'this will add/remove computers to the list

        'add
        Dim i As Integer
        For i = 0 To Computers.Count - 1
            Dim robjComputer As Realtime.Interop.RaceClientM.ComputerData = CType(Computers.Item(i), Realtime.Interop.RaceClientM.ComputerData)

            ' This station's own name is never added to the list.
            If robjComputer.name = Chat.Computer Then GoTo Next_i

            Dim blnFound As Boolean = False
            Dim blnNeedsRefresh As Boolean = False
            Dim intUpdateIndex As Integer
            Dim item As ListViewItem
            For Each item In lsvComputers.Items
                If item.Text = robjComputer.name Then
                    blnFound = True
                    ' The icon is rewritten only when the state maps to a different image. Because
                    ' the inner loop exits on the first match, a duplicate name in Computers
                    ' updates the same item and is not added twice.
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
        ' Runs backwards so RemoveAt does not shift items not yet checked. Example: list A,B and
        ' Computers A,C leave A, add C in the first pass, and remove B here.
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


        ' A single remaining computer is selected automatically so a message can be sent without
        ' picking it.
        If lsvComputers.Items.Count = 1 Then lsvComputers.Items.Item(0).Selected = True

        CanSend()
    End Sub

    Private Sub chkDoNotDisturb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotDisturb.CheckedChanged
        If Me.chkDoNotDisturb.Checked Then
            ' Do Not Disturb checked means the chat state is set to eCHAT_NONE, which
            ' GetImageIndex shows as Disabled on other stations.
            Chat.SetChatState(Realtime.Interop.RaceClientM.ERowChatState.eCHAT_NONE)
        Else
            Chat.SetChatState(Realtime.Interop.RaceClientM.ERowChatState.eCHAT_ACTIVE)
        End If
    End Sub

    Private Sub txtSendText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSendText.KeyPress
        'reset user idle
        intIdleCount = 0
        ' Restarts the timer in case it stopped after reaching the idle limit.
        tmrIdle.Start()
        Chat.SetIdleState(Realtime.Interop.RaceClientM.ERowIdleState.eIDLE_NONE)

        'reset typing
        Chat.SetTypeState(Realtime.Interop.RaceClientM.ERowTypeState.eTYPE_ACTIVE)
    End Sub

    Private Sub tmrIdle_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrIdle.Tick
        'this function is run each second
        'it analyzes the idle count
        intIdleCount = intIdleCount + 1
        ' After 6 ticks without a keypress the typing state is dropped. At 120 ticks the user is
        ' marked idle and the timer stops until the next keypress starts it again.
        If intIdleCount = 6 Then
            'it's been 6 seconds
            Chat.SetTypeState(Realtime.Interop.RaceClientM.ERowTypeState.eTYPE_NONE)
            Chat.SetIdleState(Realtime.Interop.RaceClientM.ERowIdleState.eIDLE_NONE)
        ElseIf intIdleCount = 120 Then
            Chat.SetIdleState(Realtime.Interop.RaceClientM.ERowIdleState.eIDLE)
            tmrIdle.Stop()
        End If

        ' Processes pending window messages on each tick.
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
