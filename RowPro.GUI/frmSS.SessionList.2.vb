' Drives the session-setup screen. Each time the form becomes visible it prepares the prompt form,
' loads users and set pieces, applies license limits, picks the set-piece session type and
' attaches the change handlers, which it detaches again when the form is hidden. Checking a
' session-type radio button calls SelectRow, which resets the shared clsSession state, enables
' panels and start options according to the button's Tag, and refills LsvSession through
' ShowListView. Selecting a list item runs ChangeSelectedIndex, which copies the item's ImageIndex
' into clsSession as a session ID and recomputes warm-up, splits and start type before refreshing
' the lane labels. blnLoading is raised while the list is being rebuilt.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Rowpro.DB

Partial Public Class frmSS
    Inherits System.Windows.Forms.Form

#Region "Form"

    ''' <summary>
    ''' Handlers are added only while visible and removed when hidden, so repeated show/hide cycles
    ''' never stack duplicate subscriptions. Because they are added after setup, setting
    ''' nudNumSplits.Value and calling ChangeUser here do not fire those handlers.
    ''' </summary>
    Private Sub frmSS_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' frmPrompt is created once and reloaded on later showings instead of being rebuilt.
            If IsNothing(frmPrompt) Then
                frmPrompt = New frmPrompt
            Else
                frmPrompt.ReLoad()
            End If

            Cursor.Current = Cursors.WaitCursor
            btnTest.Visible = False
            ' btnTest is hidden and btnInternet takes its slot, while btnPlayBack takes
            ' btnInternet's old slot. Once moved, the tops match, so the swap happens only on the
            ' first showing.
            If btnInternet.Top <> btnTest.Top Then
                btnPlayBack.Top = btnInternet.Top
                btnInternet.Top = btnTest.Top
            End If

            nudNumSplits.Value = 5

            ' Records the user active when the form opened, which frmSS_Closed compares against
            ' the final selection.
            intCurrentUser = clsUser.UserID
            clsUser.LoadUserList(comWhoAreYou)
            ChangeUser()

            ' The set-piece dataset is fetched only when absent or empty, so later showings reuse
            ' the cached tables.
            If IsNothing(dstSetPiece) OrElse dstSetPiece.Tables.Count = 0 Then dstSetPiece = db.GetDataSet(dstSetPiece, db.sqlGetSetPiece)
            If Not IsNothing(comTTSelection) Then
                comTTSelection.DataSource = dstSetPiece.Tables(0)
                comTTSelection.DisplayMember = "Name"
                comTTSelection.ValueMember = "Duration"
            End If

            tipSessionSetup.SetToolTip(nudNumSplits, "Minimum split size is 100m or 20s.")
            tipSessionSetup.SetToolTip(lblSplit, "Minimum split size is 100m or 20s.")
            tipSessionSetup.SetToolTip(lblSplitValue, "Minimum split size is 100m or 20s.")
            tipSessionSetup.SetToolTip(pnlSplit, "Minimum split size is 100m or 20s.")

            btnSetPiece.Checked = True

            LsvSession.Items(0).Selected = True
            btnWorkout.Checked = True
            RefreshField(True)
            ' Setting btnSetPiece.Checked raises CheckedChanged only if the value actually
            ' changed. This call reapplies the set-piece state after the field reset without
            ' refilling the list.
            SelectRow(btnSetPiece, False)
            Select Case LicenseInfo.GetLicenseType
                ' These license types lock the user to the current profile.
                Case LicenseInfo.LicenseType.NewLocked, LicenseInfo.LicenseType.ReducedFunctionality
                    btnNewUser.Enabled = False
                    comWhoAreYou.Enabled = False
            End Select

            blnCanAddToLog = LicenseInfo.CanAddToLog
            frmPrompt.CanAddToLog = blnCanAddToLog

            AddHandler comWhoAreYou.SelectedIndexChanged, AddressOf NewUserSelected
            AddHandler nudNumSplits.ValueChanged, AddressOf nudNumSplits_Changed
            AddHandler nudNumSplits.Leave, AddressOf nudNumSplits_Changed
            AddHandler pnlSplit.EnabledChanged, AddressOf nudNumSplits_Changed
            AddHandler nudWarmUp.ValueChanged, AddressOf nudWarmUp_ValueChanged
            AddHandler nudWarmUp.Leave, AddressOf nudWarmUp_ValueChanged
            AddHandler nudWarmDn.ValueChanged, AddressOf nudWarmDn_ValueChanged
            AddHandler nudWarmDn.Leave, AddressOf nudWarmDn_ValueChanged

            Cursor.Current = Cursors.Default

        Else
            RemoveHandler comWhoAreYou.SelectedIndexChanged, AddressOf NewUserSelected
            RemoveHandler nudNumSplits.ValueChanged, AddressOf nudNumSplits_Changed
            RemoveHandler nudNumSplits.Leave, AddressOf nudNumSplits_Changed
            RemoveHandler pnlSplit.EnabledChanged, AddressOf nudNumSplits_Changed
            RemoveHandler nudWarmUp.ValueChanged, AddressOf nudWarmUp_ValueChanged
            RemoveHandler nudWarmUp.Leave, AddressOf nudWarmUp_ValueChanged
            RemoveHandler nudWarmDn.ValueChanged, AddressOf nudWarmDn_ValueChanged
            RemoveHandler nudWarmDn.Leave, AddressOf nudWarmDn_ValueChanged
        End If
    End Sub

    Private Sub frmSS_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        StopInternetTimer()
        Hide()
        Cursor.Current = Cursors.Default

        ' Both conditions are evaluated because And does not short-circuit. The just-row session
        ' is aborted only when the dialog was cancelled and the selected user differs from the one
        ' recorded on showing.
        If Not intCurrentUser = comWhoAreYou.SelectedValue And (DialogResult = DialogResult.Cancel) Then
            clsJustRowSession.RunNextJustRow = True
            clsJustRowSession.SuppressPrompt = True
            clsJustRowSession.AbortJustRow()
        End If

    End Sub

#End Region
#Region "Keys"

    ''' <summary>
    ''' F1 opens the session-setup help topic. No return value is assigned, so the function returns
    ''' False and every key is reported as not handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F1 Then LaunchContextHelp("SessionSetup")
    End Function

#End Region
#Region "Session Subs"

    ''' <summary>
    ''' With Reset the field is cleared before Check runs. The labels of the four lane controls then
    ''' show lanes 1 to 4 of the field.
    ''' </summary>
    Private Sub RefreshField(Optional ByVal Reset As Boolean = False)

        If Reset = True Then clsSession.Field.Reset()
        clsSession.Field.Check()
        uclLane1.lblRower.Text = clsSession.Field.GetLane(1).ShortDescription
        uclLane2.lblRower.Text = clsSession.Field.GetLane(2).ShortDescription
        uclLane3.lblRower.Text = clsSession.Field.GetLane(3).ShortDescription
        uclLane4.lblRower.Text = clsSession.Field.GetLane(4).ShortDescription
    End Sub

#End Region
#Region "SessionType Selection"

    ''' <summary>
    ''' Shared by all six session-type buttons. Unchecking a button also raises CheckedChanged, so
    ''' only the newly checked one acts. The late-bound sender.Checked depends on Option Strict Off.
    ''' </summary>
    Private Sub btnSessionType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPiece.CheckedChanged, btnTrainingPlan.CheckedChanged, btnCustom.CheckedChanged, btnTest.CheckedChanged, btnPlayBack.CheckedChanged, btnInternet.CheckedChanged
        If sender.Checked Then
            objSelectedRadioButton = sender
            SelectRow(sender, True)
        End If
    End Sub

    ''' <summary>
    ''' After a lane edit this reapplies the current session type's settings, leaving the list
    ''' contents untouched.
    ''' </summary>
    Private Sub uclLane_Lane_Changed() Handles uclLane1.Lane_Changed, uclLane2.Lane_Changed, uclLane3.Lane_Changed, uclLane4.Lane_Changed
        Dim objButton As RadioButton

        If btnSetPiece.Checked Then
            objButton = btnSetPiece
        ElseIf btnTrainingPlan.Checked Then
            objButton = btnTrainingPlan
        ElseIf btnCustom.Checked Then
            objButton = btnCustom
        ElseIf btnInternet.Checked Then
            objButton = btnInternet
        ElseIf btnTest.Checked Then
            objButton = btnTest
        ElseIf btnPlayBack.Checked Then
            objButton = btnPlayBack
        End If
        SelectRow(objButton, False)
    End Sub

    ''' <summary>
    ''' Resets shared session state, then configures panels, start options and optionally the list
    ''' for the origin in objButton.Tag. A playback field overrides the button choice.
    ''' </summary>
    Public Sub SelectRow(ByVal objButton As RadioButton, ByVal RedrawLists As Boolean)
        Dim objOther As Control

        ' Only radio buttons placed directly on the form are reached. Ones nested inside panels
        ' keep their colour.
        For Each objOther In Me.Controls
            If TypeOf objOther Is RadioButton Then
                objOther.BackColor = Me.BackColor
            End If
        Next

        blnLoading = True
        StopInternetTimer()
        uclRaceClock.StopClock()
        clsSession.Field.AllowPaceSetter = False

        ' The button's Tag holds its conSessionOrigin value. Any previously chosen training-plan
        ' session is cleared.
        clsSession.SessionOrigin = objButton.Tag
        clsSession.TrainingPlanSessionID = 0      'Reset Training Plan index
        clsSession.IncludesStops = False

        blnLoading = False
        pnlTrainingAlert.Visible = False
        btnCustomSessionStudio.Visible = False
        btnQuickRace.Enabled = False
        SelectRaceType(RaceType.Scheduled)
        nudWarmUp.Minimum = 0
        nudWarmDn.Minimum = 0

        ' Playback forces origin 8 and type 6, disables warm-up and splits, and fills the list
        ' with the set-piece query, which ShowListView shares between Playback and SetPiece.
        If clsSession.Field.PlaybackSession Then
            clsSession.SessionOrigin = 8
            clsSession.SessionType = 6
            btnRow.Enabled = False
            pnlGraphic.Enabled = True
            pnlStartType.Enabled = False
            btnNewUser.Enabled = True
            btnCancel.Enabled = True
            pnlWarmUpDn.Enabled = False
            If RedrawLists Then ShowListView(conSessionOrigin.Playback)
            SetWarmUpDown()
            SetSplits()
            clsSession.Field.AllowPaceSetter = False
            pnlWarmUpDn.Enabled = False
            pnlSplit.Enabled = False
            SetStart(2)
        Else
            Select Case objButton.Tag
                Case conSessionOrigin.SetPiece
                    clsSession.SessionType = 6
                    pnlGraphic.Enabled = True
                    pnlStartType.Enabled = True
                    btnNewUser.Enabled = True
                    btnCancel.Enabled = True
                    pnlWarmUpDn.Enabled = True
                    pnlSplit.Enabled = True
                    SetStart(2)
                    clsSession.Field.AllowPaceSetter = False
                    If RedrawLists Then ShowListView(conSessionOrigin.SetPiece)
                Case conSessionOrigin.TrainingPlan
                    SetStart(1)
                    clsSession.EventType = conEventType.None
                    SetSplits()
                    pnlWarmUpDn.Enabled = True
                    pnlSplit.Enabled = False
                    If RedrawLists Then
                        ' Without a signed-in user (UserID 0) there is no training plan to show,
                        ' so the list is emptied.
                        If clsSession.UserID = 0 Then
                            LsvSession.Items.Clear()
                        Else
                            blnLoading = True
                            ShowListView(conSessionOrigin.TrainingPlan)
                            blnLoading = False
                        End If
                    End If
                    clsSession.Field.AllowPaceSetter = False
                Case conSessionOrigin.Custom
                    pnlWarmUpDn.Enabled = True
                    pnlSplit.Enabled = True
                    If clsSession.CanRace Then
                        SetStart(2)
                    Else
                        SetStart(1)
                    End If
                    If RedrawLists Then ShowListView(conSessionOrigin.Custom)
                    btnCustomSessionStudio.Visible = True
                    ' The studio button is enabled only when UserID is non-zero.
                    btnCustomSessionStudio.Enabled = IIf(clsSession.UserID = 0, False, True)
                Case conSessionOrigin.Test
                    pnlWarmUpDn.Enabled = True
                    pnlSplit.Enabled = False
                    SetStart(1)
                    If RedrawLists Then ShowListView(conSessionOrigin.Test)
                ' The Internet origin receives only the common resets made above.
                Case conSessionOrigin.Internet
            End Select
        End If
        ' The list gets selection and focus last, after all panels are configured.
        SelectionAlert()
        LsvSession.Select()
        LsvSession.Focus()
    End Sub

#End Region
#Region "Splits Change"

    Private Sub nudDistanceSplit_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        clsSession.ValidateSplit(sender.Value)
        clsUser.SessionDefaults.SplitDistance = sender.Value
    End Sub

    ''' <summary>
    ''' The picker holds a date value, so it is converted to seconds for ValidateSplit. It is
    ''' converted back into the control's date form before being saved as the user's default split
    ''' time.
    ''' </summary>
    Private Sub nudTimeSplit_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intSplitTime As Integer
        intSplitTime = formula.DatetoSeconds(sender.Value)
        clsSession.ValidateSplit(intSplitTime)
        sender.Value = formula.SecondstoDate(intSplitTime)
        clsUser.SessionDefaults.SplitTime = sender.Value
    End Sub

#End Region
#Region "ShowListView"

    ''' <summary>
    ''' Rebuilds LsvSession for one origin, setting column layout and query per origin. Training
    ''' plans come from dstTrainingPlan instead of the database.
    ''' </summary>
    Private Sub ShowListView(ByVal SessionType As conSessionOrigin)
        blnLoading = True
        LsvSession.Items.Clear()

        Dim Cn As New System.Data.OleDb.OleDbConnection(DBConnectionString)
        Dim Cs As New System.Data.OleDb.OleDbCommand("", Cn)

        ' OleDb binds parameters by position, so order matters. The Test case clears this one and
        ' supplies Age then Gender instead. The TrainingPlan case sets no CommandText because the
        ' command is never executed.
        Cs.Parameters.Add("UserId", clsSession.UserID)
        LsvSession.SmallImageList = Nothing
        ' Columns 2 to 5 are hidden by default, and only the training-plan layout widens them.
        LsvSession.Columns(2).Width = 0
        LsvSession.Columns(3).Width = 0
        LsvSession.Columns(4).Width = 0
        LsvSession.Columns(5).Width = 0

        Select Case SessionType
            Case conSessionOrigin.SetPiece, conSessionOrigin.Playback
                LsvSession.Columns(0).Width = 360
                LsvSession.Columns(1).Width = 0
                Select Case LicenseInfo.GetLicenseType
                    Case LicenseInfo.LicenseType.NewLocked, LicenseInfo.LicenseType.ReducedFunctionality
                        Cs.CommandText = db.sqlGetSetPieceRFM
                    Case Else
                        Cs.CommandText = db.sqlGetSetPiece
                End Select

            Case conSessionOrigin.TrainingPlan
                LsvSession.Columns(0).Width = 43
                LsvSession.Columns(0).TextAlign = HorizontalAlignment.Right
                LsvSession.Columns(1).Width = 48
                LsvSession.Columns(1).TextAlign = HorizontalAlignment.Center
                LsvSession.Columns(2).Width = 80
                LsvSession.Columns(2).TextAlign = HorizontalAlignment.Right
                LsvSession.Columns(3).Width = 43
                LsvSession.Columns(3).TextAlign = HorizontalAlignment.Right
                LsvSession.Columns(4).Width = 114
                LsvSession.Columns(5).Width = 51

            Case conSessionOrigin.Custom
                LsvSession.Columns(0).Width = 255
                LsvSession.Columns(1).Width = 105
                Cs.CommandText = db.sqlGetCustom

            Case conSessionOrigin.Test
                LsvSession.Columns(0).Width = 360
                LsvSession.Columns(1).Width = 0
                Cs.Parameters.Clear()
                Cs.Parameters.Add("Age", OleDb.OleDbType.Integer).Value = formula.GetAge(clsUser.Birthday)
                Cs.Parameters.Add("Gender", OleDb.OleDbType.Char).Value = clsUser.Gender
                Cs.CommandText = db.sqlGetTest

        End Select

        Dim I As Integer
        If SessionType = conSessionOrigin.TrainingPlan Then

            For I = 0 To dstTrainingPlan.Tables("Result").Rows.Count - 1
                Dim strTrainingPlanSession(5) As String

                strTrainingPlanSession(0) = I - 3
                strTrainingPlanSession(1) = dstTrainingPlan.Tables("Result").Rows(I).Item("SessionDate")
                strTrainingPlanSession(2) = dstTrainingPlan.Tables("Result").Rows(I).Item("Duration")
                strTrainingPlanSession(3) = dstTrainingPlan.Tables("Result").Rows(I).Item("TrainingType")
                strTrainingPlanSession(4) = dstTrainingPlan.Tables("Result").Rows(I).Item("RowDescription")
                ' IIf evaluates every argument. When RowID is null the Optional value is shown.
                ' Otherwise the status is empty if TrainingPlanSessionID is "0", or "Done" if it
                ' is not.
                strTrainingPlanSession(5) = IIf(IsDBNull(dstTrainingPlan.Tables("Result").Rows(I).Item("RowID")), dstTrainingPlan.Tables("Result").Rows(I).Item("Optional"), IIf(dstTrainingPlan.Tables("Result").Rows(I).Item("TrainingPlanSessionID") = "0", "", "Done"))

                ' The image-index slot carries TrainingPlanSessionID, which ChangeSelectedIndex
                ' matches against dstTrainingPlan rows.
                Dim lviTrainingPlanSession As New ListViewItem(strTrainingPlanSession, dstTrainingPlan.Tables("Result").Rows(I).Item("TrainingPlanSessionID"))
                LsvSession.Items.AddRange(New ListViewItem() {lviTrainingPlanSession})
            Next

            If LsvSession.Items.Count > 3 Then LsvSession.Items.Item(3).Selected = True

        ElseIf SessionType = conSessionOrigin.Custom Then
            Dim Cr As System.Data.OleDb.OleDbDataReader

            Cn.Open()
            Cr = Cs.ExecuteReader
            Do While Cr.Read
                ' Rests are counted on a second connection because the open reader still occupies
                ' Cn.
                Dim Ct As New System.Data.OleDb.OleDbConnection(DBConnectionString)
                Dim Csr As New System.Data.OleDb.OleDbCommand(db.sqlGetCustomRestCount, Ct)
                Dim intSessionRestCount As Integer

                Ct.Open()
                Csr.Parameters.Clear()
                Csr.Parameters.Add("SessionID", OleDb.OleDbType.Integer).Value = Cr!SessionId
                intSessionRestCount = Csr.ExecuteScalar
                Ct.Close()
                Csr.Dispose()

                Dim strCustomSession(5) As String
                strCustomSession(0) = Cr!Name
                strCustomSession(1) = Cr!UserName
                strCustomSession(2) = Cr!Type
                strCustomSession(3) = Cr!Duration
                ' Columns 4 and 5 are stored as "True"/"False" text. Column 4 is HasTargets with
                ' no rests, and column 5 is any rest. ChangeSelectedIndex converts them back into
                ' AllowPaceSetter and IncludesStops. For example, HasTargets true with 2 rests
                ' gives "False" and "True".
                strCustomSession(4) = Cr!HasTargets And Not CBool(intSessionRestCount)
                strCustomSession(5) = CBool(intSessionRestCount)

                ' The image-index slot carries SessionId, which becomes clsSession.SessionID on
                ' selection.
                Dim lviCustomSession As New ListViewItem(strCustomSession, Cr!SessionId)
                LsvSession.Items.AddRange(New ListViewItem() {lviCustomSession})
            Loop
            If LsvSession.Items.Count > 0 Then
                LsvSession.Items(0).Selected = True
                ' btnRow is enabled only here, when the custom list has at least one session.
                btnRow.Enabled = True
            End If
        Else
            Dim Cr As System.Data.OleDb.OleDbDataReader

            Cn.Open()
            Cr = Cs.ExecuteReader
            Do While Cr.Read
                Dim strPiece(3) As String
                strPiece(0) = Cr!Name
                strPiece(1) = Cr!UserName
                strPiece(2) = Cr!Type
                strPiece(3) = Cr!Duration
                Dim lviPiece As New ListViewItem(strPiece, Cr!SessionId)
                LsvSession.Items.AddRange(New ListViewItem() {lviPiece})
            Loop
            If LsvSession.Items.Count > 0 Then LsvSession.Items(0).Selected = True
        End If

        ' For training plans Cn was never opened, so closing it has nothing to end.
        Cn.Close()
        Cn.Dispose()

        LsvSession.BringToFront()
        LsvSession.Visible = True
        blnLoading = False
    End Sub

#End Region
#Region "Selection"

    ''' <summary>
    ''' SessionOrigin codes follow the inline comments: 1 set piece, 8 playback, 3 custom, 2
    ''' training plan, 10 internet, 4 test. IDs are zeroed for each selected item, so with several
    ''' selected the last one wins.
    ''' </summary>
    Private Sub ChangeSelectedIndex()
        Dim I As Integer
        If LsvSession.SelectedItems.Count > 0 Then
            Cursor.Current = Cursors.WaitCursor
            For Each lviSession As ListViewItem In LsvSession.SelectedItems
                clsSession.SessionID = 0
                clsSession.TrainingPlanSessionID = 0
                Select Case clsSession.SessionOrigin
                    Case 1     'SetPiece
                        clsSession.SessionID = lviSession.ImageIndex
                        clsSession.GetEventType()
                        clsSession.GetDuration()
                        SetWarmUpDown()
                        SetSplits()
                        clsSession.Format = lviSession.Text

                    Case 8  'PlayBack
                        clsSession.SessionID = lviSession.ImageIndex
                        clsSession.GetEventType()
                        clsSession.GetDuration()
                        SetWarmUpDown()
                        SetSplits()
                        clsSession.Format = lviSession.Text

                    Case 3 'Custom
                        clsSession.SessionID = lviSession.ImageIndex
                        clsSession.GetSessionType()
                        clsSession.GetEventType()
                        clsSession.GetDuration()
                        SetWarmUpDown()
                        ' These late-bound assignments turn the "True"/"False" text from
                        ' ShowListView back into Booleans.
                        clsSession.Field.AllowPaceSetter = lviSession.SubItems(4).Text
                        clsSession.IncludesStops = lviSession.SubItems(5).Text

                        ' The split panel is enabled only when IntervalType returns 1, and
                        ' SetSplits runs afterwards with that state.
                        If clsSession.IntervalType() = 1 Then
                            pnlSplit.Enabled = True
                        Else
                            pnlSplit.Enabled = False
                        End If

                        SetSplits()
                        If clsSession.CanRace Then
                            SetStart(2)
                        Else
                            SetStart(1)
                        End If
                        clsSession.Format = lviSession.Text
                    Case 2 'Training Plan
                        ' The row whose TrainingPlanSessionID equals the item's image index is
                        ' checked, and its row number is kept in intSelectedIndex.
                        For I = 0 To dstTrainingPlan.Tables("Result").Rows.Count - 1
                            If lviSession.ImageIndex = dstTrainingPlan.Tables("Result").Rows(I).Item("TrainingPlanSessionID") Then
                                CheckTrainingPlanSession(I)
                                intSelectedIndex = I
                            End If
                        Next
                    Case 10  'Internet
                        intSelectedNetSession = lviSession.SubItems(3).Text
                        clsSession.Format = lviSession.SubItems(1).Text
                    Case 4    'Test
                        clsSession.SessionID = lviSession.ImageIndex
                        ' Session IDs 14 and 15 get session type 5, and every other test gets 7.
                        If (clsSession.SessionID = 14) Or (clsSession.SessionID = 15) Then
                            clsSession.SessionType = 5
                        Else
                            clsSession.SessionType = 7
                        End If
                        clsSession.GetEventType()
                        clsSession.GetDuration()
                        SetWarmUpDown()
                        SetSplits()
                        SetStart(1)
                End Select
            Next
            ' Runs once after all selected items are handled, without resetting the field.
            RefreshField()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub LsvSession_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LsvSession.SelectedIndexChanged
        ChangeSelectedIndex()
    End Sub

#End Region
#Region "SetStart"

    ''' <summary>
    ''' Start type 1 allows workout only and forces it checked, 2 permits racing, and 3 forces
    ''' racing with workout disabled. Types 1 and 2 never re-enable btnWorkout. The time-trial
    ''' controls are hidden for every value.
    ''' </summary>
    Public Sub SetStart(ByVal intStartType As Integer)
        Select Case intStartType
            Case 1
                btnRace.Enabled = False
                btnWorkout.Checked = True
                pnlGraphic.Enabled = False
            Case 2
                btnRace.Enabled = True
                pnlGraphic.Enabled = True
            Case 3
                btnRace.Enabled = True
                btnRace.Checked = True
                btnWorkout.Enabled = False
                pnlGraphic.Enabled = True
        End Select
        lblTimeTrial.Visible = False
        comTTSelection.Visible = False
    End Sub

#End Region
#Region "Change User"

    ''' <summary>
    ''' Acts only when the combo's user differs from clsSession.UserID. The warm-up minimums are
    ''' cleared before SetWarmUpDown recalculates for the new user.
    ''' </summary>
    Private Sub ChangeUser()
        If clsSession.UserID <> comWhoAreYou.SelectedValue Then
            nudWarmUp.Minimum = 0
            nudWarmDn.Minimum = 0
            clsSession.UserID = comWhoAreYou.SelectedValue
            clsUser.SetCurrentUser(comWhoAreYou.SelectedValue)
            RefreshField(True)
            SetWarmUpDown()
            SetSplits()

            ' The training-plan dataset is loaded only for a positive UserID, matching
            ' ShowListView's use of dstTrainingPlan.
            If clsSession.UserID > 0 Then LoadTrainingPlanDataSet()
            Select Case clsSession.SessionOrigin()
                ' Only the user-dependent lists, training plan (2) and custom (3), are rebuilt.
                ' Internet (10) reruns the full row selection.
                Case 2, 3
                    blnLoading = False
                    If clsSession.SessionOrigin() = 2 AndAlso clsSession.UserID = 0 Then
                        LsvSession.Items.Clear()
                    Else
                        ShowListView(clsSession.SessionOrigin())
                    End If
                    SelectionAlert()
                Case 10
                    SelectRow(btnInternet, True)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Wraps ChangeUser with a wait cursor for combo selection changes.
    ''' </summary>
    Private Sub NewUserSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        ChangeUser()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
