' Backs the load and tab-switching side of a dialog that edits one stored session, all working on
' the shared dataset gvobjSessionDS. ShowDialog stores the session ID, and the Load handler then
' fetches the data, fills the radios, text boxes and level colours, and selects the tab that
' matches the session's TypeId. Selecting a tab runs TabSessionType_SelectedIndexChanged, which
' moves shared controls onto that page, rebinds checkboxes and copies targets and durations into
' the controls, with gvboolReady keeping it from running before the data exists or while it is
' already running. The recovery radio handlers are attached only after their initial values are
' set, and FormClosed removes them again.
Imports RowPro.DK


Partial Public Class frmCustomSessionStudio
    Inherits RowPro.Controls.Template

#Region "Declarations"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Stores the ID before the base ShowDialog runs because the Load handler, raised during that
    ''' call, reads gvintSessionId to fetch the data; setting it afterwards would load the wrong
    ''' session.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal SessionId As Integer) As System.Windows.Forms.DialogResult

        '-----------------------------------------------------------------------------
        ' Purpose:    Overloads Show method to accept Test ID
        '
        ' Accepts:    SessionId - ID of session to open
        '-----------------------------------------------------------------------------

        'Stash the ID
        gvintSessionId = SessionId

        'Launch the dialog
        Return ShowDialog()

    End Function

    ''' <summary>
    ''' Mirrors the AddHandler calls at the end of the Load handler, so each radio handler is
    ''' detached exactly as often as it was attached.
    ''' </summary>
    Private Sub frmCustomSessionStudio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Remove event handlers to fix known memory leak that causes MyBase (and children) to remain in memory
        RemoveHandler OptRest.CheckedChanged, AddressOf OptRest_CheckedChanged
        RemoveHandler OptEasy.CheckedChanged, AddressOf OptEasy_CheckedChanged
        RemoveHandler OptNone.CheckedChanged, AddressOf OptNone_CheckedChanged
    End Sub

    ''' <summary>
    ''' Order matters here: the dataset must be filled before gvboolReady is set, and gvboolReady
    ''' must be True before SelectedIndex is assigned, so that the tab handler, which exits while
    ''' the flag is False, actually fills the page.
    ''' </summary>
    Private Sub frmSession_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-----------------------------------------------------------------------------
        ' Purpose:    Load form data, size form controls
        '
        ' Accepts:    sender, e - standard VB params
        '-----------------------------------------------------------------------------

        'Fetch the data from the DB
        GetSessionDataSet(gvintSessionId)

        'Fill work level combos
        Me.FillWorkLevelDropDowns()

        'DB is ready
        gvboolReady = True

        'Set up radio options
        With Me
            ' UnitId 2 selects the time option and any other value selects distance; the same test
            ' on UnitId picks date-style or numeric display throughout this file.
            .OptTime.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2
            .OptDistance.Checked = Not .OptTime.Checked

            'Set Tab to appropriate Type
            Select Case CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"))
                ' Setting SelectedIndex raises TabSessionType_SelectedIndexChanged only when the
                ' index actually changes, so choosing tab 1 or 2 fills the page here, while tab 0
                ' is handled by the explicit call further down.
                Case Type.Continuous
                    .TabSessionType.SelectedIndex = 0
                Case Type.FixedInterval, Type.FixedIntervalNone
                    .TabSessionType.SelectedIndex = 1
                Case Else
                    .TabSessionType.SelectedIndex = 2

            End Select

            ' Each TxtLevelN.Tag holds the row index into the WorkLevel table, so the same Tag
            ' selects both the description here and the colour for the matching label below.
            .TxtName.Text = gvobjSessionDS.Tables("[Session]").Rows(0)("Name")

            'Level names
            .TxtLevel0.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel0.Tag)("Description")
            .TxtLevel1.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel1.Tag)("Description")
            .TxtLevel2.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel2.Tag)("Description")
            .TxtLevel3.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel3.Tag)("Description")
            .TxtLevel4.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel4.Tag)("Description")
            .TxtLevel5.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel5.Tag)("Description")
            .TxtLevel6.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel6.Tag)("Description")
            .TxtLevel7.Text = gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel7.Tag)("Description")

            'Level backcolors
            .LblLevel0.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel0.Tag)("Color"))
            ' The stored Color value is passed to Color.FromArgb as a single packed ARGB integer.
            .LblLevel1.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel1.Tag)("Color"))
            .LblLevel2.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel2.Tag)("Color"))
            .LblLevel3.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel3.Tag)("Color"))
            .LblLevel4.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel4.Tag)("Color"))
            .LblLevel5.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel5.Tag)("Color"))
            .LblLevel6.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel6.Tag)("Color"))
            .LblLevel7.BackColor = System.Drawing.Color.FromArgb(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel7.Tag)("Color"))

            'Fixed interval types
            If CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId")) = Type.FixedIntervalNone Then

                ' Show Flexible Interval Options
                TxtRecovery.Visible = False
                ' The recovery handlers are not attached yet, so these Checked assignments set the
                ' radios without calling SetFixedIntType.
                lblRecoveryX.Visible = False
                LblRecoveryDuration.Text = ""
                OptRest.Checked = False
                OptEasy.Checked = False
                OptNone.Checked = True

                ' Show challenge mode for Flexible interval sessions
                chkChallengeModeFI.Enabled = True
                ' Challenge mode for this tab is enabled and loaded from the session only in this
                ' branch; in the other branch it is cleared and keeps whatever Enabled state it
                ' already had.
                chkChallengeModeFI.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("ChallengeMode")

            Else

                ' Show Fixed Interval and Variable Interval Options
                TxtRecovery.Visible = True
                lblRecoveryX.Visible = True
                ' RecoveryLevel 0 in the first SessionInterval row means rest, so the rest option
                ' is checked and any other level checks easy.
                OptRest.Checked = gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel") = 0
                OptEasy.Checked = Not OptRest.Checked
                OptNone.Checked = False

                ' Clear Flexible interval challenge mode for other sessions
                chkChallengeModeFI.Checked = False

            End If

            'Set intPreviousFixedIntTypeId for future comparison
            If OptRest.Checked Then
                ' The code 1 matches the value OptRest passes to SetFixedIntType. Any other state,
                ' including OptNone being checked, records 2.
                intPreviousFixedIntTypeId = 1
            Else
                intPreviousFixedIntTypeId = 2
            End If

            'Handler moved here so that value of intPreviousFixedIntTypeId is saved
            AddHandler OptRest.CheckedChanged, AddressOf OptRest_CheckedChanged
            ' Attaching the handlers here, after the radios and intPreviousFixedIntTypeId are set,
            ' keeps the initial assignments above from triggering a type change against an unset
            ' previous value.
            AddHandler OptEasy.CheckedChanged, AddressOf OptEasy_CheckedChanged
            AddHandler OptNone.CheckedChanged, AddressOf OptNone_CheckedChanged

            ' Challenge mode for Simple Sessions
            .chkChallengeMode.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("ChallengeMode")

            'Default entry mode
            .ChkPace.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("Pace")
            ' Pace, HR and SPM checkboxes come straight from the Session row's columns of the same
            ' names; the tab handler then binds these to the target checkboxes.
            .ChkHR.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("HR")
            .ChkSPM.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("SPM")

            'Default update
            If .TabSessionType.SelectedIndex = 0 Then
                ' Covers the tab-0 case: assigning SelectedIndex 0 to a tab control already on
                ' page 0 raises no change event, so the page is filled by calling the handler
                ' directly with Load's own arguments.
                TabSessionType_SelectedIndexChanged(sender, e)
            End If
            If .OptTime.Checked Then
                ' Called directly so the time-unit display is applied on load. Setting Checked to
                ' True above does not reach this handler when the radio was already checked.
                OptTime_CheckedChanged(sender, e)
            End If
        End With

    End Sub

    Private Sub frmCustomSessionStudio_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        '-----------------------------------------------------------------------------
        ' Purpose:    Display context-sensitive help information
        '
        ' Accepts:    sender , hlpevent - standard vb params
        '-----------------------------------------------------------------------------

        LaunchContextHelp("Custom_Row_Studio")

    End Sub

    ''' <summary>
    ''' Fills a Profile table in the shared dataset with the level and duration of every
    ''' SessionInterval row for the given session, then hands the whole dataset to a new report
    ''' instance as its data source.
    ''' </summary>
    Private Sub GetProfile(ByVal SessionID As Integer)

        '-----------------------------------------------------------------------------
        ' Purpose:    Retrieve profile from database
        '
        ' Accepts:    SessionID
        '-----------------------------------------------------------------------------

        Dim objReport As SessionProfile = New SessionProfile
        Dim objRP As rptSessionProfile = New rptSessionProfile
        Dim objConn As New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
        Dim objRSPD As RowPro.OleDb.OleDbDataAdapter

        'Add command to data adapter
        objRSPD = New RowPro.OleDb.OleDbDataAdapter
        ' The command starts with empty text; the parameter is added now and the SQL is assigned
        ' after the connection opens, and the adapter uses both when Fill runs.
        objRSPD.SelectCommand = New RowPro.OleDb.OleDbCommand("", objConn)

        'Add parameters to command
        objRSPD.SelectCommand.Parameters.Add("SessionId", RowPro.OleDb.OleDbType.Integer).Value = SessionID

        Try
            'Open connection
            objConn.Open()

            'Get the profile
            objRSPD.SelectCommand.CommandText = "SELECT [Level], Duration FROM SessionInterval WHERE SessionID = @SessionId"
            ' Fill adds a Profile table to gvobjSessionDS if none exists and loads the result rows
            ' into it.
            objRSPD.Fill(gvobjSessionDS, "Profile")

            'Pass report report source
            objRP.SetDataSource(gvobjSessionDS)
        Finally
            ' Finally disposes the connection whether or not the query or report binding threw, so
            ' an exception still propagates to the caller but the connection is released.
            objConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the easy and rest target values from SessionWorkLevel into the controls numbered 9
    ''' and 8. Row 0 always feeds the 8 controls, and the row for the 9 controls depends on the
    ''' current tab.
    ''' </summary>
    Private Sub SetSimpleTargets()

        '-----------------------------------------------------------------------------
        ' Purpose:    Sets easy and rest HR SPM for simple sessions
        '-----------------------------------------------------------------------------

        Dim intEZ As Integer

        'Determine correct index
        If Me.TabSessionType.SelectedIndex = 0 Then
            ' Tab 0 reads the 9-series targets from SessionWorkLevel row 2 and every other tab
            ' reads row 3. For example, a session shown on tab 1 reads HR, SPM and pace from row
            ' 3.
            intEZ = 2
        Else
            intEZ = 3
        End If

        Me.SetCtrlValue(TxtHR9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intEZ)("HR"))
        Me.SetCtrlValue(TxtHR8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("HR"))
        Me.SetCtrlValue(TxtSPM9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intEZ)("SPM"))
        Me.SetCtrlValue(TxtSPM8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("SPM"))

        'Set the pace - boxes for meters, maskboxes for time
        If gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") <> 1 Then
            ' Any PaceTypeId other than 1, such as 2 or 3, shows pace through SetCtrlValue;
            ' PaceTypeId 1 goes through SetCtrlDate instead.
            Me.SetCtrlValue(lblPace9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intEZ)("Pace"))
            Me.SetCtrlValue(lblPace8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
        Else
            Me.SetCtrlDate(lblPace9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intEZ)("Pace"))
            Me.SetCtrlDate(lblPace8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
        End If
    End Sub

    ''' <summary>
    ''' Reconfigures the selected page from the dataset and also writes some defaults back into it
    ''' (TypeId, Intervals). It ends by calling Interval_Changed to refresh totals.
    ''' </summary>
    Private Sub TabSessionType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabSessionType.SelectedIndexChanged

        '-----------------------------------------------------------------------------
        ' Purpose:    Sets stuff according to which tab page is selected
        '
        ' Accepts:    TabSessionType
        '-----------------------------------------------------------------------------

        'Exit if DB not ready
        If Not gvboolReady Then Exit Sub

        ' Clearing the flag makes any nested call to this handler, raised by the control changes
        ' below, exit at once; it is set True again before the totals are updated.
        gvboolReady = False

        Select Case Me.TabSessionType.SelectedIndex
            ' Tabs 0 and 1 share the simple layout; tab 1 adds recovery settings and tab 0 adds
            ' splits.
            Case 0, 1
                'Set Session Type
                If gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") = 0 Then
                    ' A TypeId of 0 is replaced by the tab index, so a zero-typed session shown on
                    ' tab 1 is stored with TypeId 1. Any non-zero TypeId is left unchanged.
                    gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") = Me.TabSessionType.SelectedIndex
                End If

                'Add controls specific to simple type to tab page
                Me.TabSessionType.SuspendLayout()
                ' These controls are shared between pages. Adding a control to another page's
                ' Controls collection removes it from its old parent, so they follow whichever tab
                ' is selected.
                Me.TabSessionType.TabPages(Me.TabSessionType.SelectedIndex).Controls.AddRange(New Control() {Me.PanTargets, Me.LblDuration, Me.lblActiveX, Me.TxtActive, Me.NumericUpDown, Me.DateTimePicker, Me.PaceTimePicker})
                ' Suspending layout around the move avoids relaying out the tab for each control
                ' added.
                Me.TabSessionType.ResumeLayout()

                'Set control bindings
                Me.BindControls(ChkHR, ChkHRTrgt, "Checked")

                ' The arguments are in the opposite order from the tab-2 branch, where the target
                ' checkboxes are passed first.
                Me.BindControls(ChkPace, ChkPaceTrgt, "Checked")
                Me.BindControls(ChkSPM, ChkSPMTrgt, "Checked")

                'The duration
                If gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2 Then
                    ' UnitId 2 (time) shows the active duration through SetCtrlDate; any other
                    ' unit shows it as a plain value.
                    Me.SetCtrlDate(lblActiveX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration"))
                Else
                    Me.SetCtrlValue(lblActiveX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration"))
                End If

                'Extra stuff for variable interval type
                If Me.TabSessionType.SelectedIndex = 1 Then

                    'Set Recovery
                    Me.TxtRecovery.Visible = True
                    Me.lblRecoveryX.Visible = True

                    ' RecoveryLevel 0 means rest, which always shows its duration in minutes; an
                    ' easy recovery takes the same unit label as the active duration.
                    If gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel") = 0 Then
                        Me.OptRest.Checked = True
                        Me.OptEasy.Checked = False

                        'Set the duration unit in code, since units are optional for rest
                        Me.LblRecoveryDuration.Text = "Minutes"
                    Else
                        Me.LblRecoveryDuration.Text = Me.LblDuration.Text
                        Me.OptRest.Checked = False
                        Me.OptEasy.Checked = True
                    End If
                    ' The interval count is capped at 30 and the cap is written back into the
                    ' dataset, so a stored 45 becomes 30 both on screen and in the row.
                    If gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") > 30 Then gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = 30

                    Me.TxtReps.Text = gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals")

                    'The recovery duration - do not adjust rest duration, beyonf 59:59
                    If gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2 Or Me.OptRest.Checked Then
                        ' Rest recovery always goes through SetCtrlDate, even for distance
                        ' sessions, so its duration is shown as time rather than in the session's
                        ' distance unit.
                        Me.SetCtrlDate(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryDuration"))
                    Else
                        Me.SetCtrlValue(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryDuration"))
                    End If
                Else

                    'Set the splits
                    If gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") < gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20 Then
                        ' The split count is raised to at least ActiveDuration \ 20 with integer
                        ' division. For example, ActiveDuration 2010 with Intervals 50 gives 2010
                        ' \ 20 = 100, so Intervals becomes 100. A count already at or above that
                        ' value is kept.
                        gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20
                    End If

                    If gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2 Then
                        Me.SetCtrlDate(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                    Else
                        ' For time sessions the same Intervals value is shown through SetCtrlDate,
                        ' and for distance sessions as a plain value.
                        Me.SetCtrlValue(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                    End If
                End If

                'Load simple targets into boxes
                Me.SetSimpleTargets()

                'Set pace unit types
                OptMeter.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = 1
                ' PaceTypeId 1, 2 and 3 check meter, watts and calories; any other value leaves
                ' all three unchecked.
                OptWatts.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = 2
                OptCals.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = 3

            ' The custom tab. It moves the level combo and shared pickers here, fills targets for
            ' all eight work levels and sets up the interval grid according to TypeId.
            Case 2

                'Set Session Type
                If CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId")) < 2 Then
                    ' A TypeId below 2 cannot be shown on this tab as it stands, so it is turned
                    ' into VariableIntervalEasy, which the inner Select then treats with the
                    ' default branch.
                    gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") = Type.VariableIntervalEasy
                End If

                'Add controls specific to custom type to tab page
                Me.TabSessionType.SuspendLayout()
                ' The target panel is not moved here, since this tab uses its own numbered target
                ' boxes.
                Me.TabSessionType.TabPages(Me.TabSessionType.SelectedIndex).Controls.AddRange(New Control() {Me.NumericUpDown, Me.DateTimePicker, Me.PaceTimePicker, Me.CmbLevel})
                Me.TabSessionType.ResumeLayout()

                'Set control bindings
                Me.BindControls(ChkHRTrgt, ChkHR, "Checked")
                Me.BindControls(ChkPaceTrgt, ChkPace, "Checked")
                Me.BindControls(ChkSPMTrgt, ChkSPM, "Checked")

                'Set targets
                Me.SetCtrlValue(TxtHR1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("HR"))
                ' SessionWorkLevel rows 1 to 7 feed the controls with the same number and row 0
                ' feeds the 0 controls, matching the TxtLevel and LblLevel rows set up in Load.
                Me.SetCtrlValue(TxtHR2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("HR"))
                Me.SetCtrlValue(TxtHR3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("HR"))
                Me.SetCtrlValue(TxtHR4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("HR"))
                Me.SetCtrlValue(TxtHR5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("HR"))
                Me.SetCtrlValue(TxtHR6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("HR"))
                Me.SetCtrlValue(TxtHR7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("HR"))
                Me.SetCtrlValue(TxtHR0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("HR"))

                Me.SetCtrlValue(TxtSPM1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("SPM"))
                Me.SetCtrlValue(TxtSPM2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("SPM"))
                Me.SetCtrlValue(TxtSPM3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("SPM"))
                Me.SetCtrlValue(TxtSPM4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("SPM"))
                Me.SetCtrlValue(TxtSPM5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("SPM"))
                Me.SetCtrlValue(TxtSPM6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("SPM"))
                Me.SetCtrlValue(TxtSPM7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("SPM"))
                Me.SetCtrlValue(TxtSPM0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("SPM"))

                'Set the pace - boxes for meters, maskboxes for time
                If gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") <> 1 Then
                    ' Pace display follows the same rule as SetSimpleTargets: PaceTypeId 1 goes
                    ' through SetCtrlDate, and every other value through SetCtrlValue.
                    Me.SetCtrlValue(lblPace1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("Pace"))
                    Me.SetCtrlValue(lblPace2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("Pace"))
                    Me.SetCtrlValue(lblPace3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("Pace"))
                    Me.SetCtrlValue(lblPace4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("Pace"))
                    Me.SetCtrlValue(lblPace5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("Pace"))
                    Me.SetCtrlValue(lblPace6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("Pace"))
                    Me.SetCtrlValue(lblPace7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("Pace"))
                    Me.SetCtrlValue(lblPace0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
                Else
                    Me.SetCtrlDate(lblPace1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("Pace"))
                    Me.SetCtrlDate(lblPace2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("Pace"))
                    Me.SetCtrlDate(lblPace3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("Pace"))
                    Me.SetCtrlDate(lblPace4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("Pace"))
                    Me.SetCtrlDate(lblPace5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("Pace"))
                    Me.SetCtrlDate(lblPace6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("Pace"))
                    Me.SetCtrlDate(lblPace7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("Pace"))
                    Me.SetCtrlDate(lblPace0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
                End If

                'Set pace unit types
                OptMeter2.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = 1
                OptWatts2.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = 2
                OptCals2.Checked = gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = 3

                Select Case CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"))
                    ' Each branch passes its own code to SetVarIntType: 1 here, 3 for flexible and
                    ' 2 for the default branch. The flexible branch calls SetRecoveryValues not at
                    ' all, while the others pass 7 or 5.
                    Case Type.VariableInterval
                        'Set recovery type
                        Me.SetVarIntType(1, e)
                        ' Takes e from this handler's own caller, which during Load is the Load
                        ' event's arguments.
                        Me.SetRecoveryValues(7)

                        'Populate level combo
                        Me.CmbLevel.DataSource = gvobjSessionDS.Tables("ActiveLevels")

                        'Resize grid and panel
                        Me.DGrIntervals.Size = New System.Drawing.Size(Me.LabIntervals.Size.Width, Me.DGrIntervals.Size.Height)
                        ' The totals panel width is copied from the grid after the grid is
                        ' resized, so the two stay aligned in every branch.
                        Me.PanTotals.Size = New System.Drawing.Size(Me.DGrIntervals.Size.Width, Me.PanTotals.Size.Height)

                        'Display recovery columns
                        Me.LblRecovery.Visible = True
                        Me.LblRecTarget.Visible = True

                        'Size active column
                        Me.LblActive.Size = New System.Drawing.Size(60, 20)

                    Case Type.FlexibleInterval
                        'Set recovery type
                        Me.SetVarIntType(3, e)

                        'Populate level combo
                        Me.CmbLevel.DataSource = gvobjSessionDS.Tables("AllLevels")

                        'Resize grid and panel
                        Me.DGrIntervals.Size = New System.Drawing.Size(170, Me.DGrIntervals.Size.Height)
                        ' Flexible intervals use a fixed 170-wide grid with no recovery columns,
                        ' and the level combo lists AllLevels instead of ActiveLevels.
                        Me.PanTotals.Size = New System.Drawing.Size(Me.DGrIntervals.Size.Width, Me.PanTotals.Size.Height)

                        'Don't display recovery columns
                        Me.LblRecovery.Visible = False
                        Me.LblRecTarget.Visible = False

                        'Size active column
                        Me.LblActive.Size = New System.Drawing.Size(63, 20)

                    Case Else 'VariableIntervalEasy
                        'Set recovery type
                        Me.SetVarIntType(2, e)
                        Me.SetRecoveryValues(5)

                        'Populate level combo
                        Me.CmbLevel.DataSource = gvobjSessionDS.Tables("ActiveLevels")

                        'Resize grid and panel
                        Me.DGrIntervals.Size = New System.Drawing.Size(Me.LabIntervals.Size.Width, Me.DGrIntervals.Size.Height)
                        ' Same layout as VariableInterval; only the recovery code and the
                        ' SetRecoveryValues argument differ.
                        Me.PanTotals.Size = New System.Drawing.Size(Me.DGrIntervals.Size.Width, Me.PanTotals.Size.Height)

                        'Display recovery columns
                        Me.LblRecovery.Visible = True
                        Me.LblRecTarget.Visible = True

                        'Size active column
                        Me.LblActive.Size = New System.Drawing.Size(60, 20)
                End Select

                'Set the combo max items to match the number of items
                Me.CmbLevel.MaxDropDownItems = Me.CmbLevel.Items.Count

                'Enable proper buttons
                Me.GridButtonsEnable()

                'Fill groupboxes by interval type
                Me.SetupIntervals()
        End Select

        ' Restored here rather than at the start of each branch, so the flag is set again even
        ' when SelectedIndex matches no case, and Interval_Changed always runs after it.
        gvboolReady = True

        'Update totals
        Me.Interval_Changed()

    End Sub

    ''' <summary>
    ''' Selecting the whole name on focus lets typing replace it outright.
    ''' </summary>
    Private Sub TxtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.GotFocus

        '-----------------------------------------------------------------------------
        ' Purpose:    Select all text when entered
        '
        ' Accepts:    TxtName
        '-----------------------------------------------------------------------------

        Me.TxtName.SelectAll()

    End Sub

    ''' <summary>
    ''' Acts only when this option becomes checked and ignores the uncheck event. Switching between
    ''' the recovery options therefore calls SetFixedIntType once, with the code of the option just
    ''' chosen.
    ''' </summary>
    Private Sub OptRest_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        '-----------------------------------------------------------------------------
        ' Purpose:    Toggle recovery between easy efforts and rest depending on checked status
        '
        ' Accepts:    OptRest
        '-----------------------------------------------------------------------------

        If Me.OptRest.Checked = True Then
            ' Code 1 is rest, matching the value stored in intPreviousFixedIntTypeId during Load.
            Me.SetFixedIntType(1, e)
        End If

    End Sub

    Private Sub OptEasy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        '-----------------------------------------------------------------------------
        ' Purpose:    Toggle recovery between easy efforts and rest depending on checked status
        '
        ' Accepts:    OptEasy
        '-----------------------------------------------------------------------------

        If Me.OptEasy.Checked = True Then
            ' Code 2 is easy, the same value Load records in intPreviousFixedIntTypeId when rest
            ' is not checked.
            Me.SetFixedIntType(2, e)
        End If
    End Sub

    Private Sub OptNone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        '-----------------------------------------------------------------------------
        ' Purpose:    Toggle recovery between easy efforts and rest depending on checked status
        '
        ' Accepts:    OptNone
        '-----------------------------------------------------------------------------

        If Me.OptNone.Checked = True Then
            ' Code 3 is the no-recovery choice, which Load selects only for FixedIntervalNone
            ' sessions.
            Me.SetFixedIntType(3, e)
        End If
    End Sub

#End Region

End Class
