' Drives the session-setup form's lifecycle and its session-type selection. On load it restores or
' records the window geometry and subscribes once to server and display events, guarded by a flag
' that RemoveHandlers resets. Each time the form becomes visible it reloads users, set pieces,
' theme and erg assignments, picks a default session type, and only then attaches the control
' event handlers; hiding the form detaches them again. SelectRow is the central step: it resets
' shared session state and then sets panels, start type and list contents from the chosen radio
' button's Tag, or from a playback field. Split inputs are validated when they lose focus and
' stored as user defaults.
Imports System.Threading.Thread
Imports InRow.clsGeneric
Imports System.Drawing.Printing
Imports RowPro.DK
Imports Rowpro.Realtime.Interop

Partial Public Class frmSS
Inherits RowPro.Controls.Template



    ''' <summary>
    ''' Only written from outside; frmSS_Closed reads blnAbortRow to decide whether to abort the
    ''' current just-row, then clears it so the request applies to one close only.
    ''' </summary>
    WriteOnly Property AbortRow() As Boolean
        Set(ByVal value As Boolean)
            blnAbortRow = value
        End Set
    End Property



    Private Sub frmSS_Load(ByVal _
        sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ' Not binds tighter than And, so this reads (X <= 0) And (screen height > 600). For
        ' example, at X = 0 on a 768-pixel-high screen the form takes the geometry the Else branch
        ' records; at X = 120 it records its current geometry instead.
        If Not Me.Location.X > 0 And Screen.PrimaryScreen.Bounds.Height > 600 Then
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.ClientSize = objClientSize
            Me.Location = pntStartPosition


        Else
            pntStartPosition = Me.Location
            objClientSize = Me.ClientSize
        End If

        ' The Venue button is hidden before version 2.2, and Demo is moved into its slot so the
        ' button row has no gap.
        ubtnVenue.Visible = AvailableFromVersion("2.2")

        If Not AvailableFromVersion("2.2") Then ubtnDemo.Location = ubtnVenue.Location

        CreateHandlers()

    End Sub

    ''' <summary>
    ''' The flag makes this idempotent, so a repeated call cannot subscribe twice and run each
    ''' server event's handler twice. RemoveHandlers sets the flag back to True so a later call can
    ''' subscribe again.
    ''' </summary>
    Private Sub CreateHandlers()
        If blnCreateHandlers Then
            AddHandler NetServerConnection.SessionList_Retreived, AddressOf Me.NetServerConnection_SessionList_Retreived
            AddHandler NetServerConnection.QuickRace_Created, AddressOf Me.NetServerConnection_RunQuickRace_Session
            AddHandler NetServerConnection.QuickRace_Created_Error, AddressOf Me.NetServerConnection_QuickRace_Error
            AddHandler NetServerConnection.LocalErg_LanesAssigned, AddressOf Me.NetServerConnection_LocalErg_LanesAssigned
            AddHandler NetServerConnection.LocalErg_LaneAssignment_Error, AddressOf Me.NetServerConnection_LocalErg_LaneAssignment_Error
            AddHandler NetServerConnection.CheckInForm_Closed, AddressOf Me.NetServerConnection_CheckInForm_Closed
            AddHandler NetServerConnection.OnServerTime, AddressOf Me.NetServerConnection_OnServerTime
            AddHandler frmDisplayMediator.OnShowStartForm, AddressOf Me.DisplayMediator_OnShowStartForm
            blnCreateHandlers = False
        End If
    End Sub

    Private Sub RemoveHandlers()
        If Not blnCreateHandlers Then
            RemoveHandler NetServerConnection.SessionList_Retreived, AddressOf Me.NetServerConnection_SessionList_Retreived
            RemoveHandler NetServerConnection.QuickRace_Created, AddressOf Me.NetServerConnection_RunQuickRace_Session
            RemoveHandler NetServerConnection.QuickRace_Created_Error, AddressOf Me.NetServerConnection_QuickRace_Error
            RemoveHandler NetServerConnection.LocalErg_LanesAssigned, AddressOf Me.NetServerConnection_LocalErg_LanesAssigned
            RemoveHandler NetServerConnection.LocalErg_LaneAssignment_Error, AddressOf Me.NetServerConnection_LocalErg_LaneAssignment_Error
            RemoveHandler NetServerConnection.CheckInForm_Closed, AddressOf Me.NetServerConnection_CheckInForm_Closed
            RemoveHandler NetServerConnection.OnServerTime, AddressOf Me.NetServerConnection_OnServerTime
            RemoveHandler frmDisplayMediator.OnShowStartForm, AddressOf Me.DisplayMediator_OnShowStartForm
            blnCreateHandlers = True
        End If
    End Sub

    ''' <summary>
    ''' The try block covers both calls, so an exception from RunJustRow skips RemoveHandlers and is
    ''' discarded.
    ''' </summary>
    Private Sub CloseSS()
        Try
            JustRowSession.GetInstance().RunJustRow()
            RemoveHandlers()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Control handlers are attached only at the end of the visible branch, so the programmatic
    ''' changes made during setup (split count, user list, SelectRow, list selection) do not trigger
    ''' them. The hidden branch removes the same set, so each showing leaves exactly one
    ''' subscription per event.
    ''' </summary>
    Private Sub frmSS_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' The prompt form is created on the first showing and reused afterwards through
            ' ReLoad.
            If IsNothing(frmPrompt) Then
                frmPrompt = New frmPrompt
            Else
                frmPrompt.ReLoad()
            End If

            Cursor.Current = Cursors.WaitCursor
            ' The split count resets to 5 on every showing; nudNumSplits_Changed is not yet
            ' attached, so it does not run here.
            nudNumSplits.Value = 5

            ' Records the user active at showing time; frmSS_Closed compares it with the combo's
            ' selection to detect a user change.
            intCurrentUser = clsUser.UserID
            clsUser.LoadUserList(comCurrentUser)
            ChangeUser()

            ' Set pieces are fetched only when the dataset is missing or has no tables, so later
            ' showings reuse the cached data.
            If IsNothing(dstSetPiece) OrElse dstSetPiece.Tables.Count = 0 Then
                dstSetPiece = db.GetDataSet(dstSetPiece, db.sqlGetSetPiece)
            End If

            ' Each set-piece entry displays its Name, while SelectedValue gives its Duration.
            If Not IsNothing(comTTSelection) Then
                comTTSelection.DataSource = dstSetPiece.Tables(0)
                comTTSelection.DisplayMember = "Name"
                comTTSelection.ValueMember = "Duration"
            End If

            comVRErgTheme.LoadData("Default")

            LoadErgAssignments()

            tipSessionSetup.SetToolTip(nudNumSplits, ml_string(1323, "Minimum split size is 100m or 20s."))
            tipSessionSetup.SetToolTip(lblSplit, ml_string(1323, "Minimum split size is 100m or 20s."))
            tipSessionSetup.SetToolTip(lblSplitValue, ml_string(1323, "Minimum split size is 100m or 20s."))
            tipSessionSetup.SetToolTip(pnlSplit, ml_string(1323, "Minimum split size is 100m or 20s."))
            blnUseBroadcastCameraWork = Config.UseBroadcastCamerawork
            chkUseBroadcastCameraWork.Checked = blnUseBroadcastCameraWork

            Dim colAssignments As New ArrayList
            colAssignments = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)

            ' Set Piece is selected first so session state is in a known configuration before the
            ' mode-specific branch below.
            ubtnSetPiece.Checked = True
            SelectRow(ubtnSetPiece, True)

            If Config.StartUpMode = frmMain.ErgMode.SingleErg.ToString Then

                ' The field gets the live rower first, so SelectRow does not take an empty field
                ' for a playback.
                RefreshField(True)
                ubtnSetPiece.Checked = True
                SelectRow(ubtnSetPiece, True)

                LsvSession.Items(0).Selected = True

                ' In single-erg mode the session starts with the Workout start type.
                ubtnWorkout.Checked = True
                ChangeSelectedIndex()

            Else
                ' In other modes Venue is the default; Row is enabled only when at least one
                ' session is listed, and the first one is then preselected.
                ubtnVenue.Checked = True ' Visible from version 2.2
                SelectRow(ubtnVenue, True)

                ubtnRow.Enabled = (LsvSession.Items.Count > 0)

                If LsvSession.Items.Count > 0 Then
                    LsvSession.Items(0).Selected = True
                End If

                RefreshField(True)
                ChangeSelectedIndex()

                SetSplits(False)



            End If

            ' A NewLocked licence fixes the current user: both the user button and the user combo
            ' are disabled.
            Select Case RowProLicense.GetInstance().LicenseType

                Case RowProLicense.LicenseTypeOf.NewLocked
                    btnUsers.Enabled = False
                    comCurrentUser.Enabled = False
            End Select

            ' When the log limit has been reached, the message appears on every showing, and the
            ' same flag is passed to the prompt form.
            blnCanAddToLog = RowProLicense.GetInstance().CanAddToLog
            If Not blnCanAddToLog Then Messaging.MessageBox(ml_string(1919, "Please Purchase RowPro!"), ml_string(1920, "You have reached the maximum number of rows allowed to be saved to your log.  Visit www.solvonix.com to purchase a copy of RowPro to remove this limit.  You may still row with RowPro by clicking OK to continue."), Messaging.MessageBoxStyle.Information)
            frmPrompt.CanAddToLog = blnCanAddToLog

            ' All seven session-type buttons share one handler; it reacts both to the button being
            ' checked and to the one being unchecked.
            AddHandler ubtnSetPiece.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            AddHandler ubtnTrainingPlan.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            AddHandler ubtnCustom.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            AddHandler ubtnTest.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            AddHandler ubtnVenue.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            AddHandler ubtnDemo.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            AddHandler ubtnInternet.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged

            AddHandler LsvSession.SelectedIndexChanged, AddressOf Me.LsvSession_SelectedIndexChanged
            AddHandler comCurrentUser.SelectedIndexChanged, AddressOf Me.NewUserSelected
            ' Splits are recalculated when the value changes, when the field loses focus, and when
            ' SelectRow enables or disables the split panel.
            AddHandler nudNumSplits.ValueChanged, AddressOf Me.nudNumSplits_Changed
            AddHandler nudNumSplits.Leave, AddressOf Me.nudNumSplits_Changed
            AddHandler pnlSplit.EnabledChanged, AddressOf Me.nudNumSplits_Changed
            AddHandler nudVRDurationDistance.ValueChanged, AddressOf Me.nudVRDuration_ValueChanged
            AddHandler nudWarmUp.ValueChanged, AddressOf Me.nudWarmUp_ValueChanged
            AddHandler nudWarmUp.Leave, AddressOf Me.nudWarmUp_ValueChanged
            AddHandler nudWarmDn.ValueChanged, AddressOf Me.nudWarmDn_ValueChanged
            AddHandler nudWarmDn.Leave, AddressOf Me.nudWarmDn_ValueChanged

            AddHandler chkUseBroadcastCameraWork.CheckedChanged, AddressOf Me.chkUseBroadcastCameraWork_CheckedChanged

            Cursor.Current = Cursors.Default

        Else
            ' Mirrors the additions in the visible branch; without this, showing the form again
            ' would stack a second subscription on each event.
            RemoveHandler ubtnSetPiece.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            RemoveHandler ubtnTrainingPlan.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            RemoveHandler ubtnCustom.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            RemoveHandler ubtnTest.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            RemoveHandler ubtnVenue.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            RemoveHandler ubtnDemo.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged
            RemoveHandler ubtnInternet.CheckedChanged, AddressOf Me.btnSessionType_CheckedChanged

            RemoveHandler LsvSession.SelectedIndexChanged, AddressOf Me.LsvSession_SelectedIndexChanged
            RemoveHandler comCurrentUser.SelectedIndexChanged, AddressOf Me.NewUserSelected
            RemoveHandler nudNumSplits.ValueChanged, AddressOf Me.nudNumSplits_Changed
            RemoveHandler nudNumSplits.Leave, AddressOf Me.nudNumSplits_Changed
            RemoveHandler pnlSplit.EnabledChanged, AddressOf Me.nudNumSplits_Changed
            RemoveHandler nudVRDurationDistance.ValueChanged, AddressOf Me.nudVRDuration_ValueChanged
            RemoveHandler nudWarmUp.ValueChanged, AddressOf Me.nudWarmUp_ValueChanged
            RemoveHandler nudWarmUp.Leave, AddressOf Me.nudWarmUp_ValueChanged
            RemoveHandler nudWarmDn.ValueChanged, AddressOf Me.nudWarmDn_ValueChanged
            RemoveHandler nudWarmDn.Leave, AddressOf Me.nudWarmDn_ValueChanged


            RemoveHandler chkUseBroadcastCameraWork.CheckedChanged, AddressOf Me.chkUseBroadcastCameraWork_CheckedChanged
        End If
    End Sub

    ''' <summary>
    ''' After a cancelled close, a user change (for example opened as user 3 and switched to 5) or
    ''' an abort request aborts the current just-row, with the next one queued and its prompt
    ''' suppressed.
    ''' </summary>
    Private Sub frmSS_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        StopInternetTimer()
        Cursor.Current = Cursors.Default
        If (intCurrentUser <> comCurrentUser.SelectedValue Or blnAbortRow) And Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
            JustRowSession.GetInstance().RunNextJustRow = True
            JustRowSession.GetInstance().SuppressPrompt = True
            JustRowSession.GetInstance().AbortJustRow()
        End If
        blnAbortRow = False
    End Sub

    Private Sub frmSS_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        LaunchContextHelp("Session_Setup")
    End Sub

    ''' <summary>
    ''' Reset rebuilds the field before Check runs. The four lane controls then show the short
    ''' descriptions of lanes 1 to 4, which are numbered from 1.
    ''' </summary>
    Private Sub RefreshField(Optional ByVal Reset As Boolean = False)


        If Reset Then
            clsSession.Field.ResetMe()
        End If

        clsSession.Field.Check()

        uclLane1.lblRower.Text = clsSession.Field.GetLane(1).ShortDescription
        uclLane2.lblRower.Text = clsSession.Field.GetLane(2).ShortDescription
        uclLane3.lblRower.Text = clsSession.Field.GetLane(3).ShortDescription
        uclLane4.lblRower.Text = clsSession.Field.GetLane(4).ShortDescription


    End Sub


    ''' <summary>
    ''' sender is late-bound, so Checked and Name are resolved at run time. Only the newly checked
    ''' button runs SelectRow; when Demo or Venue is the one being unchecked, the field is reset so
    ''' the lanes those modes set up are discarded.
    ''' </summary>
    Private Sub btnSessionType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If sender.Checked Then
            objSelectedRadioButton = CType(sender, RadioButton)
            SelectRow(sender, True)

        ElseIf sender.Name = "ubtnDemo" Or sender.Name = "ubtnVenue" Then
            RefreshField(True)

        End If


    End Sub

    ''' <summary>
    ''' Re-applies the current session type after a lane edit without redrawing the lists, so the
    ''' list selection survives. SelectRow reads objButton.Tag, so one of the seven buttons must be
    ''' checked here.
    ''' </summary>
    Private Sub uclLane_Lane_Changed() Handles uclLane3.Lane_Changed, uclLane4.Lane_Changed, uclLane1.Lane_Changed, uclLane2.Lane_Changed

        Dim objButton As RadioButton

        If ubtnSetPiece.Checked Then
            objButton = ubtnSetPiece
        ElseIf ubtnTrainingPlan.Checked Then
            objButton = ubtnTrainingPlan
        ElseIf ubtnCustom.Checked Then
            objButton = ubtnCustom
        ElseIf ubtnInternet.Checked Then
            objButton = ubtnInternet
        ElseIf ubtnVenue.Checked Then
            objButton = ubtnVenue
        ElseIf ubtnTest.Checked Then
            objButton = ubtnTest
        ElseIf ubtnDemo.Checked Then
            objButton = ubtnDemo
        End If

        SelectRow(objButton, False)


    End Sub

    ''' <summary>
    ''' Resets per-session state (pace setter, training-plan ID, stops, race type) and hides
    ''' controls specific to one mode, then configures the form for the button's origin. With
    ''' RedrawLists False, list contents and the start type are left alone, except in Demo, which
    ''' always sets the Workout start type.
    ''' </summary>
    Public Sub SelectRow(ByVal objButton As RadioButton, ByVal RedrawLists As Boolean)

        blnLoading = True
        StopInternetTimer()
        uclRaceClock.StopClock()


        clsSession.Field.AllowPaceSetter = False
        ' The button's Tag must hold a SessionOrigin value; the Select Case below branches on that
        ' same Tag.
        clsSession.Origin = CType(objButton.Tag, SessionOrigin)
        clsSession.TrainingPlanSessionID = 0
        clsSession.IncludesStops = False

        blnLoading = False
        Column2.Text = ml_string(225, "Owner")

        ctlAlertMessage.Visible = False
        ubtnCustomSessionStudio.Visible = False
        chkShowAllCustom.Visible = False
        chkUseBroadcastCameraWork.Enabled = True

        ubtnDeleteVenueRace.Visible = False
        ubtnEditVenueRace.Visible = False

        pnlQuickVenue.Visible = False
        ' The race type returns to Scheduled before SelectRaceType, so any choice made under the
        ' previous mode is discarded.
        clsSession.SessionRaceType = clsSessionA.RaceType.Scheduled

        Me.SelectRaceType()
        nudWarmUp.Minimum = 0
        nudWarmDn.Minimum = 0

        ' A playback field overrides the chosen button: origin becomes Playback whatever the Tag,
        ' Row is disabled, and only the lanes stay editable.
        If clsSession.Field.PlaybackSession Then
            clsSession.Origin = SessionOrigin.Playback
            clsSession.SessionType = conSessionType.Continuous
            ubtnRow.Enabled = False
            pnlLanes.Enabled = True
            pnlStartType.Enabled = False
            btnUsers.Enabled = True
            ubtnCancel.Enabled = True

            pnlWarmUpDn.Enabled = False
            If RedrawLists Then
                ShowListView(SessionOrigin.Playback)
            End If

            SetWarmUpDown()
            SetSplits(False)
            clsSession.Field.AllowPaceSetter = False
            pnlWarmUpDn.Enabled = False
            pnlSplit.Enabled = False


            If RedrawLists Then
                SetStart(clsSessionA.conStartType.Choice)
            End If

        Else

            Select Case objButton.Tag

                Case SessionOrigin.SetPiece

                    clsSession.SessionType = conSessionType.Continuous

                    pnlLanes.Enabled = True
                    pnlStartType.Enabled = True
                    btnUsers.Enabled = True
                    ubtnCancel.Enabled = True


                    pnlWarmUpDn.Enabled = True
                    pnlSplit.Enabled = True


                    If RedrawLists Then
                        SetStart(clsSessionA.conStartType.Choice)
                    End If

                    clsSession.Field.AllowPaceSetter = False
                    If RedrawLists Then
                        ShowListView(SessionOrigin.SetPiece)
                    End If

                ' Training plans use the Workout start type and fixed splits. With no user (UserID
                ' 0) the list is cleared instead of filled, and the fill runs with blnLoading set
                ' to True.
                Case SessionOrigin.TrainingPlan

                    If RedrawLists Then

                        SetStart(clsSessionA.conStartType.Workout)
                    End If


                    clsSession.EventType = conEventType.None
                    SetSplits(False)
                    pnlWarmUpDn.Enabled = True

                    pnlSplit.Enabled = False

                    If RedrawLists Then
                        If clsSession.UserID = 0 Then
                            LsvSession.Items.Clear()

                        Else
                            blnLoading = True
                            ShowListView(SessionOrigin.TrainingPlan)
                            blnLoading = False
                        End If


                    End If

                    clsSession.Field.AllowPaceSetter = False


                ' Custom sessions use the Choice start type when the session can race, and Workout
                ' otherwise.
                Case SessionOrigin.Custom


                    pnlWarmUpDn.Enabled = True
                    pnlSplit.Enabled = True

                    If clsSession.CanRace Then
                        If RedrawLists Then
                            SetStart(clsSessionA.conStartType.Choice)
                        End If

                    Else
                        If RedrawLists Then
                            SetStart(clsSessionA.conStartType.Workout)
                        End If

                    End If
                    chkShowAllCustom.Visible = True
                    If RedrawLists Then
                        ShowListView(SessionOrigin.Custom)
                    End If
                    ubtnCustomSessionStudio.Visible = True
                    ' The session studio can be opened only when a user is set.
                    ubtnCustomSessionStudio.Enabled = IIf(clsSession.UserID = 0, False, True)

                ' ResetDemo fills the field, and RefreshField(False) then shows it without a reset
                ' that would clear it. Lanes and start type are locked and warm-ups are fixed.
                Case SessionOrigin.Demo
                    clsSession.Origin = SessionOrigin.Demo
                    clsSession.SessionType = conSessionType.Continuous
                    clsSession.Field.ResetDemo()
                    RefreshField(False)
                    ubtnRow.Enabled = True
                    pnlLanes.Enabled = False
                    pnlStartType.Enabled = False
                    btnUsers.Enabled = True
                    ubtnCancel.Enabled = True
                    SetWarmUpDown()
                    SetSplits(False)
                    pnlWarmUpDn.Enabled = False

                    pnlSplit.Enabled = False
                    SetStart(clsSessionA.conStartType.Workout)

                ' Tests keep warm-up settings editable but not splits, and always use the Workout
                ' start type.
                Case SessionOrigin.Test


                    pnlWarmUpDn.Enabled = True
                    pnlSplit.Enabled = False

                    If RedrawLists Then
                        SetStart(clsSessionA.conStartType.Workout)
                    End If

                    If RedrawLists Then
                        ShowListView(SessionOrigin.Test)
                    End If


                ' Internet sessions have no warm-up or warm-down, and broadcast camera work is
                ' unavailable. The list is not redrawn here.
                Case SessionOrigin.Internet

                    clsSession.WarmUp = 0
                    clsSession.WarmDown = 0
                    chkUseBroadcastCameraWork.Enabled = False

                ' Venue sessions also have no warm-up or warm-down. Origin, session type and event
                ' type are set after the list is redrawn, so these values stand whatever
                ' ShowListView changed.
                Case SessionOrigin.Venue
                    clsSession.WarmUp = 0
                    clsSession.WarmDown = 0

                    ubtnQuickRace.Enabled = True
                    If RedrawLists Then
                        ShowListView(SessionOrigin.Venue)
                    End If

                    clsSession.Origin = SessionOrigin.Venue
                    clsSession.SessionType = conSessionType.Continuous
                    clsSession.EventType = conEventType.None
                    chkUseBroadcastCameraWork.Enabled = False

            End Select

        End If


        ' Runs for every origin, including playback, and then gives focus to the session list.
        SelectionAlert()

        LsvSession.Select()
        LsvSession.Focus()
    End Sub

    ''' <summary>
    ''' The control is reloaded from intDistence after ValidateSplit, so any change ValidateSplit
    ''' makes to the value appears both in the field and in the saved default. The tooltip gives the
    ''' minimum as 100m.
    ''' </summary>
    Private Sub nudDistanceSplit_Leave(ByVal sender As Object, ByVal e As EventArgs)

        Dim intDistence As Integer = CInt(sender.Value)
        clsSession.ValidateSplit(intDistence)
        sender.Value = intDistence
        clsUser.SessionDefaults.SplitDistance = CInt(sender.Value)

    End Sub

    ''' <summary>
    ''' The time split is kept as a date value. It is converted to seconds for validation (minimum
    ''' 20s, according to the tooltip) and converted back before being shown and saved.
    ''' </summary>
    Private Sub nudTimeSplit_Leave(ByVal sender As Object, ByVal e As EventArgs)

        Dim intTime As Integer = formula.DatetoSeconds(CDate(sender.Value))
        clsSession.ValidateSplit(intTime)
        sender.Value = formula.SecondstoDate(intTime)
        clsUser.SessionDefaults.SplitTime = CDate(sender.Value)


    End Sub

End Class
