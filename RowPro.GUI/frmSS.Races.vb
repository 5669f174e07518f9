' Drives the online-race and venue-race parts of the session setup form: it runs network callbacks
' on the UI thread, reacts to connection states, polls and shows the online session list, switches
' between session-list and quick-race panels, and builds venue races from the erg layout.
' SelectRaceType starts the flow; for scheduled internet rows EstablishingInternetConnection
' connects or registers, netClient state events reach ProcessConnection, and a Connected state
' starts RetrieveInternetSessions and the poll timer, whose results come back through
' NetServerConnection_SessionList_Retreived. The fields blnLoading, blnFirstNetPass and
' lvExistingSessionList are shared across these calls to allow one outstanding request, force a
' full rebuild, and hold the last list shown for comparison. For venue races, LoadErgAssignments
' fills the erg list, LoadErgCrew limits crew sizes to the erg count, and GetQuickVenueRace turns
' the controls into objVenueRace for saving or running.
#Region " Imports "

Imports System.Runtime.InteropServices
Imports RowPro.Controls.MLControls
Imports RowPro.Controls
Imports RowPro.Database
Imports RowPro.DK
Imports RowPro.RK
Imports RowPro.BaseObjects
Imports RowPro.Objects
Imports Messaging = RowPro.RK.MLMessaging
Imports Rowpro.Realtime.Interop
Imports com_solvonixwww

#End Region

Partial Public Class frmSS
    Inherits RowPro.Controls.Template

    ''' <summary>
    ''' Has the same signature as the method below, so the method can pass itself to Invoke; the
    ''' other callback delegates in this file follow the same pattern.
    ''' </summary>
    Private Delegate Sub NetServerConnection_QuickRace_ErrorCallback()
    ''' <summary>
    ''' May be called from a network thread; when InvokeRequired is True it re-enters itself through
    ''' Invoke so the loading form is hidden, the main session disposed and the form closed on the
    ''' UI thread.
    ''' </summary>
    Public Sub NetServerConnection_QuickRace_Error()
        If Me.InvokeRequired = True Then
            Dim CallBack As New NetServerConnection_QuickRace_ErrorCallback(AddressOf NetServerConnection_QuickRace_Error)
            Invoke(CallBack)
        Else
            frmLoading.HideForm()
            DisposeSession(objMainSession)
            Me.CloseSS()
        End If
    End Sub

    Private Delegate Sub NetServerConnection_RunQuickRace_SessionCallback(ByVal RaceSession As InternetSession)
    ''' <summary>
    ''' Enters the boats into the given race session on the UI thread; if EnterBoats throws, the
    ''' loading form is hidden, the race connection withdrawn and the form closed.
    ''' </summary>
    Public Sub NetServerConnection_RunQuickRace_Session(ByVal RaceSession As InternetSession)
        If Me.InvokeRequired = True Then
            Dim CallBack As New NetServerConnection_RunQuickRace_SessionCallback(AddressOf NetServerConnection_RunQuickRace_Session)
            Invoke(CallBack, New Object() {RaceSession})
            ' Without this exit the body would run a second time on the calling thread once the
            ' marshalled call returned.
            Exit Sub
        End If
        Try
            NetServerConnection.EnterBoats(RaceSession, True)
        Catch ex As Exception
            frmLoading.HideForm()
            RaceServerConnection.Withdraw()
            Me.CloseSS()
        End Try

    End Sub

#Region " Local Erg Race objects for laneAssignment "
    Private Delegate Sub NetServerConnection_LocalErg_LaneAssignment_ErrorCallback()
    Public Sub NetServerConnection_LocalErg_LaneAssignment_Error()
        If Me.InvokeRequired = True Then
            Dim CallBack As New NetServerConnection_LocalErg_LaneAssignment_ErrorCallback(AddressOf NetServerConnection_LocalErg_LaneAssignment_Error)
            Invoke(CallBack)
        Else
            frmLoading.HideForm()
            Me.CloseSS()
        End If
    End Sub

#End Region

#Region " Start RowPro Server and OpenSS "

    Private Delegate Sub NetServerConnection_LocalErg_LanesAssignedCallback(ByVal RaceSession As InternetSession, ByVal LocalErgLaneAssignment As Collection)
    ''' <summary>
    ''' Hands the session and the local erg lane assignment to RunRace_Session; any exception
    ''' withdraws from the race, hides the loading form, reports the error and closes the form.
    ''' </summary>
    Public Sub NetServerConnection_LocalErg_LanesAssigned(ByVal RaceSession As InternetSession, ByVal LocalErgLaneAssignment As Collection)
        If Me.InvokeRequired = True Then
            Dim CallBack As New NetServerConnection_LocalErg_LanesAssignedCallback(AddressOf NetServerConnection_LocalErg_LanesAssigned)
            Invoke(CallBack, New Object() {RaceSession, LocalErgLaneAssignment})
            Exit Sub
        End If
        Try
            RunRace_Session(RaceSession, LocalErgLaneAssignment)
        Catch ex As Exception
            RaceServerConnection.Withdraw()
            frmLoading.HideForm()
            DisplayError("RunInternetRow", ex, False)

            Me.CloseSS()
        End Try

    End Sub

#End Region


#Region " RowPro Server Connection "

    ''' <summary>
    ''' Shown in place of lsvSession when there is status text to display; ShowMessage and
    ''' ShowSessionList swap the two.
    ''' </summary>
    Private WithEvents ctlAlertMessage As ctlInternetConnectionLabel

    ''' <summary>
    ''' Does nothing but clear blnLoading unless the Internet button is checked, the race type is
    ''' Scheduled and the poll timer is running. The list is rebuilt only when there is no cached
    ''' list, the count differs, or any Id differs at the same index, or on a forced first pass;
    ''' e.g. cached Ids {5,7} against new {5,8} rebuilds, while {5,7} again leaves the list and its
    ''' selection as they are.
    ''' </summary>
    Public Sub NetServerConnection_SessionList_Retreived(ByVal SessionList As InternetSession())
        If Me.InvokeRequired = True Then
            Dim CallBack As New NetServerConnection_SessionList_RetreivedCallback(AddressOf NetServerConnection_SessionList_Retreived)
            Invoke(CallBack, New Object() {SessionList})
            Exit Sub
        End If
        If (ubtnInternet.Checked = True) And (clsSession.SessionRaceType = clsSessionA.RaceType.Scheduled) And (tmrInternet.Enabled = True) Then
            Dim Refreshing As Boolean = False

            Dim item As New InternetSession
            If IsNothing(lvExistingSessionList) Then
                Refreshing = True
            Else
                ' Comparing lengths first keeps the index loop below within both arrays.
                If lvExistingSessionList.Length <> SessionList.Length Then Refreshing = True
                If Refreshing = False Then
                    For i As Integer = 0 To lvExistingSessionList.Length - 1
                        If lvExistingSessionList(i).Id <> SessionList(i).Id Then
                            Refreshing = True
                        End If
                    Next
                End If
            End If

            ' blnFirstNetPass forces the rebuild even when the server list is unchanged, as after
            ' SelectRaceType or the refresh button.
            If Refreshing = True Or blnFirstNetPass = True Then
                lsvSession.Items.Clear()
                lsvSession.SmallImageList = imgListIcons
                ' Each row holds name, shown duration and scheduled time in UTC as "HH:mm GMT",
                ' followed by Id, unit and raw value in the columns that RetrieveInternetSessions
                ' sets to zero width; the image index comes from item.Type.
                For Each item In SessionList
                    Dim lstTempItem As ListViewItem
                    ' Durations in ms are formatted by clsFormula.MillisecondsToString; any other
                    ' unit is shown as the raw value with an "m" suffix.
                    If item.Duration.unit = UnitType.ms Then
                        Dim clsCalc As New clsFormula
                        lstTempItem = New ListViewItem(New String() {item.Name, clsCalc.MillisecondsToString(item.Duration.value, 0), Format(item.Scheduled.ToUniversalTime, "HH:mm") & " GMT", item.Id, item.Duration.unit, item.Duration.value}, item.Type)
                    Else
                        lstTempItem = New ListViewItem(New String() {item.Name, item.Duration.value & "m", Format(item.Scheduled.ToUniversalTime, "HH:mm") & " GMT", item.Id, item.Duration.unit, item.Duration.value}, item.Type)
                    End If
                    ' Reselects the session the user had chosen, matched by Id, so a rebuild does
                    ' not lose the selection.
                    If intSelectedNetSession = item.Id Then lstTempItem.Selected = True
                    lsvSession.Items.AddRange(New ListViewItem() {lstTempItem})
                Next

                ' An empty result swaps in a message and clears the cache, so the next non-empty
                ' result always counts as a change.
                If lsvSession.Items.Count = 0 Then
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1938, "No Online Sessions are currently available for this user."), "", ""))
                    lvExistingSessionList = Nothing
                Else
                    ' If the remembered Id is no longer present, the first row is selected so Row
                    ' always has a target.
                    If lsvSession.SelectedItems.Count = 0 Then lsvSession.Items.Item(0).Selected = True
                    ShowSessionList()
                    lvExistingSessionList = SessionList
                End If
                blnFirstNetPass = False
            End If
            ShowLight(picStatus, 0)
            ubtnQuickRace.Enabled = True
            ' Cleared in both branches so RetrieveInternetSessions will issue the next request.
            blnLoading = False
        Else
            blnLoading = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the list and disables Row, since with a message shown there is no session to start.
    ''' </summary>
    Private Sub ShowMessage(ByVal ConnectionMessage As ConnectionMessage)
        lsvSession.Visible = False
        ctlAlertMessage.ConnectionMessage = ConnectionMessage
        ctlAlertMessage.Refresh()
        ctlAlertMessage.BringToFront()
        ctlAlertMessage.Refresh()
        ctlAlertMessage.Visible = True
        ubtnRow.Enabled = False
    End Sub

    ''' <summary>
    ''' Reverses ShowMessage, re-enables Row and gives the list keyboard focus.
    ''' </summary>
    Private Sub ShowSessionList()
        ctlAlertMessage.Visible = False
        lsvSession.BringToFront()
        lsvSession.Visible = True
        ubtnRow.Enabled = True
        lsvSession.Select()
        lsvSession.Focus()
        lsvSession.Refresh()
    End Sub

    ''' <summary>
    ''' Shows the status image at the given index of imlConnectionStatus; this file uses 0 after a
    ''' successful list or connection, 1 while a request starts and 2 while connecting or after an
    ''' error.
    ''' </summary>
    Private Sub ShowLight(ByVal PictureBox As PictureBox, ByVal ImageIndex As Integer)
        PictureBox.Visible = True
        PictureBox.Image = imlConnectionStatus.Images(ImageIndex)
        PictureBox.Refresh()
    End Sub

    ''' <summary>
    ''' Stops polling and clears the cached list so the next result rebuilds. UserID 0 stops here
    ''' with the guest message, and only Scheduled race types go on to connect. The current state
    ''' picks the step: not connected calls Connect, Loading clears blnLoading then calls Connect,
    ''' unregistered or wrong password calls Register, and any other state goes straight to
    ''' ProcessConnection.
    ''' </summary>
    Private Sub EstablishingInternetConnection()
        StopInternetTimer()
        lvExistingSessionList = Nothing

        ubtnQuickRace.Enabled = False
        ShowLight(picStatus, 1)
        If clsUser.UserID = 0 Then
            ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1299, "You can not use Guest User to row Online.") & vbCrLf & ml_string(1298, "Please select another user and try again."), "", ""))
            Exit Sub
        End If

        If clsSession.SessionRaceType = clsSessionA.RaceType.Scheduled Then


            ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, String.Format(ml_string(1935, "Please Wait: retrieving {0}Online sessions..."), vbCrLf), "", ""))
            ubtnQuickRace.Enabled = False
            ShowLight(picStatus, 2)
            Dim State As NetClientM.ConnectState = NetServerConnection.GetConnectionState()
            Select Case State
                Case NetClientM.ConnectState.ConnectState_NotConnected
                    NetServerConnection.Connect()
                Case NetClientM.ConnectState.ConnectState_Loading
                    blnLoading = False
                    NetServerConnection.Connect()
                Case NetClientM.ConnectState.ConnectState_UserNotRegistered, NetClientM.ConnectState.ConnectState_WrongPassword 'Wrong password more safe if user change password using another app
                    NetServerConnection.Register()
                Case Else
                    ProcessConnection(State)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Usable only asks for server time; Connected also sets the light, enables chat and, if still
    ''' in scheduled internet mode, fetches the list and starts polling. The error states disable
    ''' Quick Race, show a message and set light 2, with chat left enabled only for a wrong
    ''' password. Loading, Registered, Wait and ServerFull change nothing and wait for a later
    ''' state; exceptions are caught and ignored.
    ''' </summary>
    Private Sub ProcessConnection(ByVal Status As NetClientM.ConnectState)
        Try

            Select Case Status
                Case NetClientM.ConnectState.ConnectState_Usable
                    NetServerConnection.GetServerTime()
                Case NetClientM.ConnectState.ConnectState_Connected
                    NetServerConnection.GetServerTime()
                    ShowLight(picStatus, 0)
                    ubtnChat.Enabled = True
                    If (ubtnInternet.Checked = True) And (clsSession.SessionRaceType = clsSessionA.RaceType.Scheduled) Then
                        RetrieveInternetSessions()
                        StartInternetTimer()
                    End If
                Case NetClientM.ConnectState.ConnectState_UserNotRegistered
                    ubtnQuickRace.Enabled = False
                    ubtnChat.Enabled = False
                    ShowLight(picStatus, 2)
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, ml_string(1896, "You are not a registered Online Rowing User.  Please go to the Oarbits section of the RowPro Control Center and register yourself for Online Rowing."), "", ""))
                    Exit Sub
                Case NetClientM.ConnectState.ConnectState_ServerNotAvailable
                    ubtnQuickRace.Enabled = False
                    ubtnChat.Enabled = False
                    ShowLight(picStatus, 2)
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, String.Format(ml_string(1936, "RowPro is unable to Connect to the Online Rowing Server.{0}Please try again."), vbCrLf), "", ""))
                    Exit Sub
                Case NetClientM.ConnectState.ConnectState_Loading
                Case NetClientM.ConnectState.ConnectState_Registered, NetClientM.ConnectState.ConnectState_Wait
                Case NetClientM.ConnectState.ConnectState_ServerFull
                Case NetClientM.ConnectState.ConnectState_WrongPassword
                    ubtnQuickRace.Enabled = False
                    ubtnChat.Enabled = True
                    ShowLight(picStatus, 2)
                    ShowMessage(New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, String.Format(ml_string(1937, "There was a problem processing this request.{0}Please try again."), vbCrLf), "", ""))
                    Exit Sub

            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Every connection state event from netClient goes through the same handling as an initial
    ''' state check.
    ''' </summary>
    Private Sub NetServerConnection_Status_Changed(ByVal Status As NetClientM.ConnectState) Handles netClient.OnConnectState
        ProcessConnection(Status)
    End Sub

#End Region

#Region " RowPro Internet Session List View "

    ''' <summary>
    ''' Checking Enabled makes repeated starts harmless; StopInternetTimer also hides the status
    ''' picture.
    ''' </summary>
    Private Sub StartInternetTimer()
        If tmrInternet.Enabled = False Then
            tmrInternet.Enabled = True
            tmrInternet.Start()
        End If
    End Sub

    Private Sub StopInternetTimer()
        If tmrInternet.Enabled = True Then
            tmrInternet.Stop()
            tmrInternet.Enabled = False
            picStatus.Visible = False
            picStatus.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' blnLoading allows one outstanding list request; it is set here and cleared when the list
    ''' callback arrives. If the request throws, EstablishingInternetConnection stops the timer and
    ''' checks the connection again.
    ''' </summary>
    Private Sub RetrieveInternetSessions()
        If blnLoading = False Then
            Try
                blnLoading = True
                ShowLight(picStatus, 1)
                lsvSession.Columns(0).Text = "Name"
                lsvSession.Columns(0).Width = 190
                lsvSession.Columns(1).Text = "Duration"
                lsvSession.Columns(1).Width = 70
                lsvSession.Columns(2).Text = "GMT"
                lsvSession.Columns(2).Width = 100
                ' Zero width hides the Id, unit and value columns that the list callback fills.
                lsvSession.Columns(3).Width = 0
                lsvSession.Columns(4).Width = 0
                lsvSession.Columns(5).Width = 0
                If blnFirstNetPass Then
                    lsvSession.Items.Clear()
                    lsvSession.SmallImageList = imgListIcons
                End If
                NetServerConnection.GetSessionList()
            Catch ex As Exception
                EstablishingInternetConnection()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Polls only while the timer is flagged enabled, matching the flag that StopInternetTimer
    ''' clears.
    ''' </summary>
    Private Sub tmrInternet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInternet.Tick
        If tmrInternet.Enabled = True Then
            RetrieveInternetSessions()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Re-running SelectRaceType for a scheduled internet row sets blnFirstNetPass and reconnects,
    ''' so refresh always rebuilds the list.
    ''' </summary>
    Private Sub UclInternetRefresh_InternetRefresh_Click() Handles UclInternetRefresh.InternetRefresh_Click
        SelectRaceType()
    End Sub

    ''' <summary>
    ''' Sets up the panels for the session origin and race type. Internet Quick stops the clock and
    ''' polling, shows the quick-race panel and makes the session a Distance event of nudDuration.
    ''' Internet Scheduled forces a list rebuild and reconnects. Venue Quick builds objVenueRace
    ''' from the venue controls and copies its duration and event type into the session. Venue
    ''' Scheduled lists saved venue races. Any other origin hides the internet controls.
    ''' </summary>
    Private Sub SelectRaceType()
        Select Case clsSession.Origin
            Case SessionOrigin.Internet
                pnlStartType.Enabled = False
                pnlWarmUpDn.Enabled = False
                pnlSplit.Enabled = True
                pnlLanes.Enabled = False

                ' Both internet branches make Split the only enabled setting panel; start type,
                ' warm-up and lanes stay disabled.
                If clsSession.SessionRaceType = clsSessionA.RaceType.Quick Then
                    uclRaceClock.StopClock()
                    StopInternetTimer()
                    lsvSession.SendToBack()
                    lsvSession.Visible = False
                    UclInternetRefresh.Visible = False
                    picStatus.Visible = False

                    pnlQuickRace.BringToFront()
                    pnlQuickRace.Visible = True
                    pnlQuickRace.Refresh()
                    ubtnQuickRace.Text = ml_string(1939, "Return to Session List ")
                    ubtnRow.Enabled = True

                    clsSession.EventType = conEventType.Distance
                    clsSession.Duration = Convert.ToInt32(nudDuration.Value)
                    SetSplits(False)
                    txtRaceName.Focus()
                Else
                    blnFirstNetPass = True

                    EstablishingInternetConnection()
                    ubtnQuickRace.Text = ml_string(1940, "Create Quick Row ")
                    If ubtnQuickRace.Enabled = True Then
                        pnlQuickRace.SendToBack()
                        pnlQuickRace.Visible = False
                        picStatus.Visible = True
                        If lsvSession.Items.Count > 0 Then
                            lsvSession.BringToFront()
                            lsvSession.Visible = True
                            lsvSession.Refresh()
                        End If
                        ubtnQuickRace.Text = ml_string(1940, "Create Quick Row ")
                    End If
                    UclInternetRefresh.Visible = True
                End If
                ubtnQuickRace.Visible = True
                ubtnChat.Visible = True
                ubtnQuickRace.Refresh()
            Case SessionOrigin.Venue
                pnlStartType.Enabled = False
                pnlWarmUpDn.Enabled = False
                pnlSplit.Enabled = True
                pnlLanes.Enabled = False
                If clsSession.SessionRaceType = clsSessionA.RaceType.Quick Then
                    lsvSession.SendToBack()
                    lsvSession.Visible = False

                    pnlQuickVenue.BringToFront()
                    pnlQuickVenue.Visible = True
                    pnlQuickVenue.Refresh()
                    ubtnQuickRace.Text = ml_string(1939, "Return to Session List ")
                    ubtnQuickRace.BringToFront()
                    ubtnQuickRace.Refresh()
                    ubtnRow.Enabled = True

                    ubtnDeleteVenueRace.Visible = False
                    ubtnEditVenueRace.Visible = False

                    ' GetQuickVenueRace replaces objVenueRace from the current control values, so
                    ' the session takes whatever the venue panel shows at this point.
                    GetQuickVenueRace()
                    clsSession.Duration = objVenueRace.Duration
                    clsSession.EventType = objVenueRace.EventType
                    SetSplits(False)
                    txtVRName.Focus()
                Else
                    ubtnQuickRace.Text = ml_string(1941, "Create Venue Race ")
                    pnlQuickVenue.SendToBack()
                    pnlQuickVenue.Visible = False
                    picStatus.Visible = False

                    ShowListView(SessionOrigin.Venue)
                    lsvSession.BringToFront()
                    lsvSession.Visible = True
                    lsvSession.Refresh()
                    ' Row, Delete and Edit are usable only when at least one saved venue race is
                    ' listed.
                    ubtnRow.Enabled = (lsvSession.Items.Count > 0)
                    ubtnDeleteVenueRace.Visible = True
                    ubtnDeleteVenueRace.Enabled = (lsvSession.Items.Count > 0)
                    ubtnEditVenueRace.Visible = True
                    ubtnEditVenueRace.Enabled = (lsvSession.Items.Count > 0)
                    ChangeSelectedIndex()
                End If

                UclInternetRefresh.Visible = False
                ubtnQuickRace.Visible = True
                ubtnChat.Visible = False
                ubtnQuickRace.Refresh()
            Case Else
                If ubtnQuickRace.Visible = True Then
                    UclInternetRefresh.Visible = False
                    pnlQuickRace.Visible = False
                    ubtnQuickRace.Visible = False
                    ubtnChat.Visible = False
                    lsvSession.Visible = True
                    lsvSession.BringToFront()
                    lsvSession.Refresh()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Flips between Scheduled and Quick and redraws; the button text set in SelectRaceType
    ''' reflects the mode the click leads to.
    ''' </summary>
    Private Sub ubtnQuickRace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubtnQuickRace.Click
        If clsSession.SessionRaceType = clsSessionA.RaceType.Scheduled Then
            clsSession.SessionRaceType = clsSessionA.RaceType.Quick
        Else
            clsSession.SessionRaceType = clsSessionA.RaceType.Scheduled
        End If

        SelectRaceType()
    End Sub

    ''' <summary>
    ''' Switches to Quick before redrawing; SelectRaceType then rebuilds objVenueRace from the form
    ''' controls, so what OpenQuickVenueRace leaves in those controls is what objVenueRace ends up
    ''' holding.
    ''' </summary>
    Private Sub ubtnEditVenueRace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubtnEditVenueRace.Click
        clsSession.SessionRaceType = clsSessionA.RaceType.Quick
        OpenQuickVenueRace()
        SelectRaceType()
    End Sub

    ''' <summary>
    ''' The venue list is reloaded only when Delete reports success.
    ''' </summary>
    Private Sub ubtnDeleteVenueRace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubtnDeleteVenueRace.Click
        If objVenueRace.Delete = True Then
            ShowListView(SessionOrigin.Venue)
        End If
    End Sub

    Private Sub ubtnChat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubtnChat.Click
        NetServerConnection.DisplayForm(Nothing)
    End Sub

    ''' <summary>
    ''' True only for an internet Quick row whose name is blank after trimming, e.g. "   "; in every
    ''' other case the function keeps VB's default return value of False.
    ''' </summary>
    Private Function InvalidQuickRace() As Boolean
        If clsSession.Origin = SessionOrigin.Internet Then
            If clsSession.SessionRaceType = clsSessionA.RaceType.Quick Then
                If Trim(txtRaceName.Text) = "" Then
                    Messaging.MessageBox(ml_string(1942, "No Row Name"), ml_string(1943, "Please enter a name for your Quick Row."), Messaging.MessageBoxStyle.Exclamation)
                    InvalidQuickRace = True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Erg assignments are reloaded only when the floor-plan dialog returns OK; the dialog is
    ''' disposed in either case.
    ''' </summary>
    Private Sub btnErgAssignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErgAssignment.Click
        Dim frm As New frmErgFloorPlan
        If frm.ShowDialog() = DialogResult.OK Then
            LoadErgAssignments()
        End If
        frm.Dispose()
    End Sub

    Private Sub btnVRDuration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVRDuration.Click
        ' The button text "D" or "T" is the current mode; the click switches to the other one, and
        ' GetQuickVenueRace reads the same text.
        If CType(sender, Button).Text = "D" Then
            Call SetVREventType(conEventType.Time)
        Else
            Call SetVREventType(conEventType.Distance)
        End If
    End Sub
    ''' <summary>
    ''' Distance forces repeats to 1 and locks the repeat control; Time unlocks it. Each branch
    ''' shows the matching input and unit and sets the session event type.
    ''' </summary>
    Private Sub SetVREventType(ByVal EventType As conEventType)

        Select Case EventType
            Case conEventType.Distance
                nudVRRepeat.Value = 1
                nudVRRepeat.Enabled = False
                btnVRDuration.Text = "D"
                tipSessionSetup.SetToolTip(btnVRDuration, "Change the duration to Time.")
                lblVRDuration.Text = "Distance"
                lblVRDurationUnit.Text = "m"
                txtVRDurationTime.Visible = False
                nudVRDurationDistance.Visible = True
                nudVRDurationDistance.BringToFront()
                clsSession.EventType = conEventType.Distance
            Case conEventType.Time
                nudVRRepeat.Enabled = True
                btnVRDuration.Text = "T"
                tipSessionSetup.SetToolTip(btnVRDuration, "Change the duration to Distance.")
                lblVRDuration.Text = "Time"
                lblVRDurationUnit.Text = "s"
                nudVRDurationDistance.Visible = False
                txtVRDurationTime.Visible = True
                txtVRDurationTime.BringToFront()
                clsSession.EventType = conEventType.Time
        End Select

    End Sub

    ''' <summary>
    ''' Fills the erg-count combo with 1..Count and adds one list row per erg in the active layout.
    ''' The crew letter is Chr(64 + I), so erg 1 gives "Crew A" and erg 3 gives "Crew C". The theme
    ''' is "Theme I" when a VisualTheme row with that description exists, otherwise "Default".
    ''' </summary>
    Private Sub LoadErgAssignments()
        Dim Count As Integer = Config.ErgFloorPlan.Count(Config.ActiveRowerLayout)

        pnlCrewGraphic.Parent = lsvErgSetup
        comVRErgs.Items.Clear()
        lsvErgSetup.Items.Clear()

        If Count > 0 Then

            For I As Integer = 1 To Count
                comVRErgs.Items.Add(I)
            Next

            For I As Integer = 1 To Count
                Dim ThemeText As String = "Theme " & I
                Dim boatLetter As Char = Chr(64 + I)

                If db.GetTableCount("VisualTheme", "WHERE Description = '" & ThemeText & "'") = 0 Then
                    ThemeText = "Default"
                End If
                ' Columns are blank, erg number, crew, gender and theme; image index I - 1 matches
                ' the zero-based row index passed to DrawThemeTextBox.
                Dim item As New ListViewItem(New String() {"", I, "Crew " & boatLetter, "Male", ThemeText}, I - 1)
                lsvErgSetup.Items.Add(item)
                DrawThemeTextBox(I - 1, ThemeText, True)
            Next
            ' Inside the Count > 0 branch because GetItemRect(0) needs at least one row.
            pnlCrewGraphic.Location = New Point(1, lsvErgSetup.GetItemRect(0).Top)

        End If

        ' Selects the highest erg count by default; with no ergs the index becomes -1.
        comVRErgs.SelectedIndex = comVRErgs.Items.Count - 1
        LoadErgCrew()
    End Sub

    ''' <summary>
    ''' Offers a crew size only when the selected erg count is at least that size: with 5 ergs the
    ''' choices are 1x, 2x and 4x, and 8x is removed. 1x is kept at the top, and if nothing is
    ''' selected the first entry is chosen.
    ''' </summary>
    Private Sub LoadErgCrew()
        If comVRCrew.Items.Contains("1x") = False Then comVRCrew.Items.Insert(0, "1x")

        If comVRErgs.SelectedItem >= 2 Then
            If comVRCrew.Items.Contains("2x") = False Then comVRCrew.Items.Add("2x")
        Else
            If comVRCrew.Items.Contains("2x") = True Then comVRCrew.Items.Remove("2x")
        End If

        If comVRErgs.SelectedItem >= 4 Then
            If comVRCrew.Items.Contains("4x") = False Then comVRCrew.Items.Add("4x")
        Else
            If comVRCrew.Items.Contains("4x") = True Then comVRCrew.Items.Remove("4x")
        End If

        If comVRErgs.SelectedItem >= 8 Then
            If comVRCrew.Items.Contains("8x") = False Then comVRCrew.Items.Add("8x")
        Else
            If comVRCrew.Items.Contains("8x") = True Then comVRCrew.Items.Remove("8x")
        End If

        If comVRCrew.SelectedIndex = -1 Then comVRCrew.SelectedIndex = 0
    End Sub

    Private Sub lsvErgSetup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvErgSetup.MouseUp
        Dim ht As ListViewHitTestInfo = lsvErgSetup.HitTest(e.X, e.Y)

        ' Clicking empty space in the erg list closes the crew editor and moves focus to the race
        ' name.
        If ht.Location = ListViewHitTestLocations.None Then
            HideCrewEdit()
            txtVRName.Focus()
        End If
    End Sub

    Private Sub lsvErgSetup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvErgSetup.SelectedIndexChanged
        ShowCrewEdit()
    End Sub

    ''' <summary>
    ''' Closes the crew editor, checks the name, rebuilds objVenueRace, then looks up an existing
    ''' race with the same description through a parameter; 0 is treated as no match and saves a new
    ''' race. A match asks before overwriting, and Yes reuses the found ID so Save replaces that
    ''' race, while No returns without the saved message.
    ''' </summary>
    Private Sub btnSaveVenueRace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveVenueRace.Click
        HideCrewEdit()
        If txtVRName.Text = "" Then
            Messaging.MessageBox(ml_string(1922, "Race Name is Empty"), ml_string(1923, "You must enter a race name.  Please type one in and try again."), Messaging.MessageBoxStyle.Exclamation)
            txtVRName.Focus()
            Exit Sub
        End If

        ' Starts as Nothing; AddParameterToArray returns the array with the new parameter added.
        Dim DBParams() As clsDatabase.typParameters

        GetQuickVenueRace()

        DBParams = db.AddParameterToArray(DBParams, "@Description", objVenueRace.Description, 0)

        Dim intID As Integer = db.GetInteger("SELECT VenueRaceID FROM VenueRace WHERE Description = @Description", DBParams)

        If intID = 0 Then
            objVenueRace.Save()
        Else
            Dim strResult As String = Messaging.MessageBox(ml_string(952, "Overwrite"), String.Format(ml_string(1944, "A Venue Race with name '{0}' is already being used! Do you wish to replace it?"), objVenueRace.Description), Messaging.MessageBoxStyle.YesNo)
            If strResult = "Yes" Then
                objVenueRace.VenueRaceID = intID
                objVenueRace.Save()
            Else
                Exit Sub
            End If
        End If

        Messaging.MessageBox(ml_string(1945, "Venue Race Saved"), String.Format(ml_string(1946, "You have saved the Venue Race '{0}' and may use it at a later date."), objVenueRace.Description), Messaging.MessageBoxStyle.OKOnly)
    End Sub

    ''' <summary>
    ''' Always creates a new VenueRace and clears its boats before filling them. Duration comes from
    ''' the distance control in "D" mode or the time control in "T" mode. Only the first N rows are
    ''' used, N being the selected erg count, and consecutive rows are grouped into boats of
    ''' GetCrewSize ergs.
    ''' </summary>
    Private Sub GetQuickVenueRace()
        objVenueRace = New VenueRace

        objVenueRace.Description = txtVRName.Text
        If btnVRDuration.Text = "D" Then
            objVenueRace.Duration = Convert.ToInt32(nudVRDurationDistance.Value)
            objVenueRace.EventType = conEventType.Distance
        Else
            objVenueRace.Duration = Convert.ToInt32(txtVRDurationTime.Time)
            objVenueRace.EventType = conEventType.Time
        End If

        objVenueRace.NoErgs = CType(comVRErgs.SelectedItem, Integer)
        objVenueRace.Crew = CType(comVRCrew.SelectedItem, String)
        objVenueRace.Repeats = Convert.ToInt32(nudVRRepeat.Value)

        objVenueRace.Boats.Clear()

        Dim iCrew As Integer = 1
        Dim iErg As Integer = 1
        Dim iLoop As Integer = 1
        Dim objVBoat As VenueRaceBoat
        Dim objVErg As VenueRaceErg

        For Each lviErg As ListViewItem In lsvErgSetup.Items
            If iErg <= comVRErgs.SelectedItem.ToString Then
                Dim ThemeParams() As clsDatabase.typParameters = Nothing
                ThemeParams = db.AddParameterToArray(ThemeParams, "@Description", lviErg.SubItems(4).Text, 0)
                ' iLoop 1 starts a new boat named after that row's crew, using the first letter of
                ' its gender ("Male" gives "M") and its theme ID. For example, with 4 ergs and a
                ' crew size of 2, rows 1-2 become boat 1 and rows 3-4 become boat 2.
                If iLoop = 1 Then
                    objVBoat = New VenueRaceBoat(iCrew, lviErg.SubItems(2).Text, lviErg.SubItems(3).Text.Substring(0, 1), db.GetInteger("SELECT VisualThemeID FROM VisualTheme WHERE Description = @Description", ThemeParams))
                    objVErg = New VenueRaceErg(CInt(lviErg.SubItems(1).Text), lviErg.SubItems(2).Text, lviErg.SubItems(3).Text.Substring(0, 1), db.GetInteger("SELECT VisualThemeID FROM VisualTheme WHERE Description = @Description", ThemeParams))
                Else
                    objVErg = New VenueRaceErg(CInt(lviErg.SubItems(1).Text), lviErg.SubItems(2).Text, lviErg.SubItems(3).Text.Substring(0, 1), db.GetInteger("SELECT VisualThemeID FROM VisualTheme WHERE Description = @Description", ThemeParams))
                End If
                objVBoat.Ergs.Add(objVErg)
                iErg += 1
                iLoop += 1
                ' A boat is added to the race only once it holds a full crew, after which counting
                ' starts again for the next crew number.
                If iLoop > GetCrewSize() Then
                    objVenueRace.Boats.Add(objVBoat)
                    iLoop = 1
                    iCrew += 1
                End If
            End If
        Next
    End Sub
End Class
