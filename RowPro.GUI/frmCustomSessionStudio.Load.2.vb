' Loads one custom session into the form and switches the form between its basic, interval and
' progressive layouts. ShowDialog(SessionId) records the id, and the Load handler reads it to fill
' the shared dataset gvobjSessionDS, then copies its [Session], WorkLevel, SessionInterval and
' SessionWorkLevel rows into controls. Changing the session-type tab writes TypeId back, moves a
' shared set of controls onto the chosen tab page and repopulates the targets; the Load handler
' relies on that handler for part of its own setup. The flag gvboolReady gates
' TabSessionType_SelectedIndexChanged: it must be True to enter, and it stays False while the
' handler updates controls. GetProfile separately reads a session's interval levels and durations
' into a Profile table for a report object.
#Region " Imports "

Imports System.Data
Imports System.Data.OleDb
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports

#End Region

Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

#Region " Load / SessionType "

    ''' <summary>
    ''' Opens the studio on a given session. The id must be stored before the base ShowDialog runs,
    ''' because the Load event raised inside it reads gvintSessionId to fetch the data.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal SessionId As Integer) As System.Windows.Forms.DialogResult

        gvintSessionId = SessionId
        Return ShowDialog()

    End Function

    ''' <summary>
    ''' Fills gvobjSessionDS for the stored id first. Every later step indexes row 0 of [Session]
    ''' and SessionInterval and Tag-selected rows of WorkLevel, so those tables must hold those rows
    ''' or the indexing throws.
    ''' </summary>
    Private Sub frmSession_Load( _
       ByVal sender As Object, _
       ByVal e As System.EventArgs) _
       Handles MyBase.Load

        ' Get session dataset
        GetSessionDataSet(gvintSessionId)

        ' gvboolReady is set True before the tab index is assigned below, so the
        ' SelectedIndexChanged raised by that assignment passes the handler's guard and builds the
        ' tab's controls.
        With Me

            ' Fill work level drop down controls
            FillWorkLevelDropDowns()

            ' Deactivate TextChanged events
            gvboolReady = True

            ' Set measure
            .OptTime.Checked = (gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2)
            ' UnitId 2 selects time and any other unit value selects distance, so exactly one of
            ' the two options ends up checked.
            .OptDistance.Checked = Not .OptTime.Checked

            ' Enbable and set proper tab for creating session
            Select Case gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId")
                ' TypeId 0 and 1 map to their own tabs, and every other type (2, 3 or 4, the
                ' variants sorted out by the tab handler) shares tab 2. Assigning a different
                ' index raises SelectedIndexChanged, which runs the tab handler at this point.
                Case 0
                    .TabSessionType.SelectedIndex = 0
                Case 1
                    .TabSessionType.SelectedIndex = 1
                Case Else
                    .TabSessionType.SelectedIndex = 2
            End Select

            ' Session name
            .TxtName.Text = CStr(gvobjSessionDS.Tables("[Session]").Rows(0)("Name"))

            ' Set work levels range for different kinds of work
            .TxtLevel0.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel0.Tag)("Description"))
            ' Each level text box's Tag holds the WorkLevel row index it shows. The Object Tag is
            ' converted to that index implicitly, so a Tag that is not numeric or points past the
            ' last row fails here.
            .TxtLevel1.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel1.Tag)("Description"))
            .TxtLevel2.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel2.Tag)("Description"))
            .TxtLevel3.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel3.Tag)("Description"))
            .TxtLevel4.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel4.Tag)("Description"))
            .TxtLevel5.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel5.Tag)("Description"))
            .TxtLevel6.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel6.Tag)("Description"))
            .TxtLevel7.Text = CStr(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel7.Tag)("Description"))

            ' Changes the color of each work level label in each tab according the work level colors
            .LblLevel0.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel0.Tag)("Color")))
            ' Color holds a packed ARGB integer from the same Tag-selected row as the description
            ' above, so each label's color matches its text box.
            .LblLevel1.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel1.Tag)("Color")))
            .LblLevel2.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel2.Tag)("Color")))
            .LblLevel3.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel3.Tag)("Color")))
            .LblLevel4.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel4.Tag)("Color")))
            .LblLevel5.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel5.Tag)("Color")))
            .LblLevel6.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel6.Tag)("Color")))
            .LblLevel7.BackColor = Color.FromArgb(CInt(gvobjSessionDS.Tables("WorkLevel").Rows(.TxtLevel7.Tag)("Color")))

            ' A RecoveryLevel of 0 on the first interval means rest recovery, and any nonzero
            ' level selects easy recovery.
            OptRest.Checked = (gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel") = 0)
            OptEasy.Checked = Not OptRest.Checked
            .chkChallengeMode.Checked = CBool(gvobjSessionDS.Tables("[Session]").Rows(0)("ChallengeMode"))

            ' Set targets checks
            .ChkPace.Checked = CBool(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"))
            ' CBool treats a nonzero numeric value as True, but a DBNull in these flag columns
            ' would throw, so the session row needs them set.
            .ChkHR.Checked = CBool(gvobjSessionDS.Tables("[Session]").Rows(0)("HR"))
            .ChkSPM.Checked = CBool(gvobjSessionDS.Tables("[Session]").Rows(0)("SPM"))

            ' Calculate session distance and duration for basic sessions
            If .TabSessionType.SelectedIndex = 0 Then
                ' Setting SelectedIndex to the value it already has raises no
                ' SelectedIndexChanged, so a basic session on a tab control already at index 0
                ' would never be laid out. Calling the handler directly covers that case, and if
                ' the event did run, gvboolReady is True again and the handler simply runs a
                ' second time.
                TabSessionType_SelectedIndexChanged(sender, e)
            End If

            ' Set time as default distance type
            If .OptTime.Checked Then
                ' The time option's handler is called directly in case Checked already held True,
                ' since assigning an unchanged value raises no CheckedChanged.
                OptTime_CheckedChanged(sender, e)
            End If

        End With

    End Sub

#End Region


    ''' <summary>
    ''' F1 opens the context help topic for this form. The function returns no value, so it yields
    ''' False for every key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' If F1 (help)
        If keyData = Keys.F1 Then
            LaunchContextHelp("CustomRowStudio")
        End If
    End Function

#Region " Session Profile "
    ''' <summary>
    ''' Reads the Level and Duration of every SessionInterval row of one session into a Profile
    ''' table in gvobjSessionDS, then gives the whole dataset to the report object.
    ''' </summary>
    Private Sub GetProfile(ByVal SessionID As Integer)

        Dim rptSessProfile As New SessionProfile
        Dim crxSessProfile As New rptSessionProfile
        Dim dbConnection As OleDbConnection
        Dim dbAdapter As OleDbDataAdapter

        ' Open ROECSv1 database
        dbConnection = New OleDb.OleDbConnection(DBConnectionString)

        ' Create sql command for getting a session with provided id
        dbAdapter = New OleDbDataAdapter
        ' The command is created with empty text and its parameter is bound first, and the SQL is
        ' set inside the Try. OLE DB matches parameters by position, not name, so the single
        ' SessionId parameter fills the one placeholder.
        dbAdapter.SelectCommand = New OleDbCommand("", dbConnection)
        dbAdapter.SelectCommand.Parameters.Add("SessionId", OleDbType.Integer).Value = SessionID

        ' Open adapter
        dbConnection.Open()
        ' Fill reuses the connection opened above, and Finally disposes it even if Fill or
        ' SetDataSource throws. Because the query returns no key, a second Fill into the same
        ' dataset adds its rows to any Profile rows already there.
        Try

        ' Set sql command
        dbAdapter.SelectCommand.CommandText = _
            "SELECT [Level], Duration FROM SessionInterval WHERE SessionID = @SessionId"

        ' get session
        dbAdapter.Fill(gvobjSessionDS, "Profile")

        'Fill Dataset   
        crxSessProfile.SetDataSource(gvobjSessionDS)
        Finally
            dbConnection.Dispose()
        End Try

    End Sub
#End Region

    Private Sub UpdateProfile()

    End Sub

#Region " Simple Session "


#End Region

#Region " Check and Valid targets "

    ''' <summary>
    ''' Copies the HR, SPM and Pace targets into the simple target controls. The *9 controls take
    ''' the working-level row, and the *8 controls take row 0 of SessionWorkLevel.
    ''' </summary>
    Private Sub SetSimpleTargets()

        Dim intWorkLevel As Integer


        ' Set work level for targets
        If TabSessionType.SelectedIndex = 0 Then
            ' Tab 0 reads its targets from row 2 and any other tab from row 3. For example, a
            ' session on tab 1 shows row 3's HR in TxtHR9.
            intWorkLevel = 2
        Else
            intWorkLevel = 3
        End If

        ' Set target values
        SetCtrlValue(TxtHR9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intWorkLevel)("HR"))
        SetCtrlValue(TxtHR8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("HR"))
        SetCtrlValue(TxtSPM9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intWorkLevel)("SPM"))
        SetCtrlValue(TxtSPM8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("SPM"))
        ' Pace type 1 is routed through SetCtrlDate and every other pace type through
        ' SetCtrlValue. The progressive pace labels below follow the same rule.
        If gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") <> 1 Then
            SetCtrlValue(lblPace9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intWorkLevel)("Pace"))
            SetCtrlValue(lblPace8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
        Else
            SetCtrlDate(lblPace9, gvobjSessionDS.Tables("SessionWorkLevel").Rows(intWorkLevel)("Pace"))
            SetCtrlDate(lblPace8, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
        End If

    End Sub

#End Region

#Region " Basic and Progressive Session "

#Region "TabSessionType_SelectedIndexChanged"

    ''' <summary>
    ''' Rebuilds the chosen tab from gvobjSessionDS and writes the session type back into the
    ''' [Session] row. It runs both from the tab control and directly from the Load handler.
    ''' </summary>
    Private Sub TabSessionType_SelectedIndexChanged( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles TabSessionType.SelectedIndexChanged

        ' If controls are ready, i.e. no TextChanged events
        If Not gvboolReady Then Exit Sub
        ' Cleared for the whole rebuild so that any re-entry into this handler while controls are
        ' being changed exits at the guard. It is restored at the end.
        gvboolReady = False

        ' Check session type
        Select Case TabSessionType.SelectedIndex
            ' Tabs 0 and 1 store their own index as TypeId, so tab 0 saves type 0 and tab 1 saves
            ' type 1.
            Case 0, 1

                ' Set session type to basic
                gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") = TabSessionType.SelectedIndex
                ' A control has only one parent, so AddRange moves these shared controls off
                ' whichever tab held them onto the selected page. Layout is suspended while they
                ' move.
                TabSessionType.SuspendLayout()
                ' Add simple session controls to groupbox
                TabSessionType.TabPages(TabSessionType.SelectedIndex).Controls.AddRange(New System.Windows.Forms.Control() {Me.PanTargets, Me.LblDuration, Me.lblActiveX, Me.TxtActive, Me.NumericUpDown, Me.DateTimePicker, Me.PaceTimePicker})
                TabSessionType.ResumeLayout()

                ' data binding for check boxes
                BindControls(ChkHR, ChkHRTrgt, "Checked")
                ' The argument order here is the reverse of the progressive branch, so the session
                ' check boxes and the target check boxes swap places in the BindControls call
                ' between the two layouts.
                BindControls(ChkPace, ChkPaceTrgt, "Checked")
                BindControls(ChkSPM, ChkSPMTrgt, "Checked")

                ' Set duration, recovery and active time for interval
                If gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2 Then
                    ' UnitId 2, the time unit chosen in Load, shows the active duration through
                    ' SetCtrlDate, and distance units show it as a number.
                    SetCtrlDate(lblActiveX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration"))
                Else
                    SetCtrlValue(lblActiveX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration"))
                End If
                If TabSessionType.SelectedIndex = 1 Then
                    ' Rest recovery labels its duration in minutes, while easy recovery reuses the
                    ' active duration's unit label.
                    If gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel") = 0 Then
                        OptRest.Checked = True
                        OptEasy.Checked = False
                        LblRecoveryDuration.Text = "Minutes"
                    Else
                        LblRecoveryDuration.Text = LblDuration.Text
                        OptRest.Checked = False
                        OptEasy.Checked = True
                    End If
                    ' Interval sessions allow at most 20 repetitions, so a stored 25 is written
                    ' back to the row as 20 before it is shown.
                    If gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") > 20 Then gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = 20
                    TxtReps.Text = CStr(gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                    ' Recovery is shown as a time when the session is time-based or when recovery
                    ' is rest, so a distance session with rest still gets a time recovery.
                    If gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2 Or OptRest.Checked Then
                        SetCtrlDate(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryDuration"))
                    Else
                        SetCtrlValue(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryDuration"))
                    End If
                Else
                    ' Basic sessions raise Intervals to at least ActiveDuration \ 20 (integer
                    ' division). With ActiveDuration 2000 and Intervals 50 the floor is 100, so
                    ' Intervals becomes 100; with Intervals 150 it stays as it is.
                    If gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") < gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20 Then _
                                    gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20

                    ' Set number of repetitions
                    If gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId") = 2 Then
                        ' TxtSplits uses the time format for time sessions, as the active duration
                        ' does above.
                        SetCtrlDate(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                    Else
                        SetCtrlValue(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                    End If
                End If

                ' Check targets for session
                SetSimpleTargets()

                ' Check display mode
                OptMeter.Checked = (gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") = 1)
                ' PaceTYpeId 1, 2 and 3 select OptMeter, OptWatts and OptCals, and any other value
                ' leaves all three unchecked.
                OptWatts.Checked = (gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") = 2)
                OptCals.Checked = (gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") = 3)

            ' The progressive tab keeps a TypeId of 2 or above. A type below 2, left over from the
            ' basic or interval tab, becomes 3, which takes the Case Else layout below.
            Case 2

                ' Set varint type if current is progressive
                If gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") < 2 Then
                    gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") = 3
                End If

                ' Add progressive session controls to groupbox
                TabSessionType.SuspendLayout()
                ' CmbLevel moves along with the shared inputs only on this tab.
                TabSessionType.TabPages(TabSessionType.SelectedIndex).Controls.AddRange(New System.Windows.Forms.Control() {Me.NumericUpDown, Me.DateTimePicker, Me.PaceTimePicker, Me.CmbLevel})
                TabSessionType.ResumeLayout()

                BindControls(ChkHRTrgt, ChkHR, "Checked")
                BindControls(ChkPaceTrgt, ChkPace, "Checked")
                BindControls(ChkSPMTrgt, ChkSPM, "Checked")

                ' Set target values
                SetCtrlValue(TxtHR1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("HR"))
                ' This block reads SessionWorkLevel rows 0 through 7, one target row per level, so
                ' that table needs at least eight rows here.
                SetCtrlValue(TxtHR2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("HR"))
                SetCtrlValue(TxtHR3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("HR"))
                SetCtrlValue(TxtHR4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("HR"))
                SetCtrlValue(TxtHR5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("HR"))
                SetCtrlValue(TxtHR6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("HR"))
                SetCtrlValue(TxtHR7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("HR"))
                SetCtrlValue(TxtHR0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("HR"))

                SetCtrlValue(TxtSPM1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("SPM"))
                SetCtrlValue(TxtSPM2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("SPM"))
                SetCtrlValue(TxtSPM3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("SPM"))
                SetCtrlValue(TxtSPM4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("SPM"))
                SetCtrlValue(TxtSPM5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("SPM"))
                SetCtrlValue(TxtSPM6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("SPM"))
                SetCtrlValue(TxtSPM7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("SPM"))
                SetCtrlValue(TxtSPM0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("SPM"))

                ' The same type-1 rule as in SetSimpleTargets decides between time and numeric
                ' display for all eight pace labels.
                If gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") <> 1 Then
                    SetCtrlValue(lblPace1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("Pace"))
                    SetCtrlValue(lblPace2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("Pace"))
                    SetCtrlValue(lblPace3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("Pace"))
                    SetCtrlValue(lblPace4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("Pace"))
                    SetCtrlValue(lblPace5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("Pace"))
                    SetCtrlValue(lblPace6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("Pace"))
                    SetCtrlValue(lblPace7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("Pace"))
                    SetCtrlValue(lblPace0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
                Else
                    SetCtrlDate(lblPace1, gvobjSessionDS.Tables("SessionWorkLevel").Rows(1)("Pace"))
                    SetCtrlDate(lblPace2, gvobjSessionDS.Tables("SessionWorkLevel").Rows(2)("Pace"))
                    SetCtrlDate(lblPace3, gvobjSessionDS.Tables("SessionWorkLevel").Rows(3)("Pace"))
                    SetCtrlDate(lblPace4, gvobjSessionDS.Tables("SessionWorkLevel").Rows(4)("Pace"))
                    SetCtrlDate(lblPace5, gvobjSessionDS.Tables("SessionWorkLevel").Rows(5)("Pace"))
                    SetCtrlDate(lblPace6, gvobjSessionDS.Tables("SessionWorkLevel").Rows(6)("Pace"))
                    SetCtrlDate(lblPace7, gvobjSessionDS.Tables("SessionWorkLevel").Rows(7)("Pace"))
                    SetCtrlDate(lblPace0, gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
                End If

                OptMeter2.Checked = (gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") = 1)
                OptWatts2.Checked = (gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") = 2)
                OptCals2.Checked = (gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTYpeId") = 3)
                ' The TypeId, possibly rewritten above, picks the variant. Type 2 gives
                ' SetVarIntType(1) with SetRecoveryValues(7); type 4 gives SetVarIntType(3) with
                ' all levels, no recovery setup and hidden recovery labels; any other type,
                ' including the 3 set above, gives SetVarIntType(2) with SetRecoveryValues(5).
                Dim SessionTypeId As Object = gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId")

                Select Case SessionTypeId
                    Case 2

                        ' Set varint type
                        SetVarIntType(1, e)

                        ' Seup recovery values
                        SetRecoveryValues(7)

                        ' Set active level cmb data source
                        CmbLevel.DataSource = gvobjSessionDS.Tables("ActiveLevels")

                        ' Making the grid smaller to make room for the cmdMove command buttons
                        DGrIntervals.Size = New Size(LabIntervals.Size.Width, DGrIntervals.Size.Height)
                        ' The totals panel is kept the same width as the grid in every variant.
                        PanTotals.Size = New Size(DGrIntervals.Size.Width, PanTotals.Size.Height)

                        ' Show Recovery level labels
                        LblRecovery.Visible = True
                        LblRecTarget.Visible = True
                        LblActive.Size = New Size(60, 20)

                    Case 4

                        ' Set varint type
                        SetVarIntType(3, e)

                        ' Set active level cmb data source
                        CmbLevel.DataSource = gvobjSessionDS.Tables("AllLevels")

                        ' Make grid bigger to fit grid with no level column
                        DGrIntervals.Size = New Size(170, DGrIntervals.Size.Height)
                        ' Type 4 uses a fixed 170-pixel grid width instead of the LabIntervals
                        ' width used by the other variants.
                        PanTotals.Size = New Size(DGrIntervals.Size.Width, PanTotals.Size.Height)

                        ' Hide Recovery level labels
                        LblRecovery.Visible = False
                        LblRecTarget.Visible = False
                        LblActive.Size = New Size(63, 20)

                    Case Else

                        ' Set varint type
                        SetVarIntType(2, e)

                        ' Seup recovery values
                        SetRecoveryValues(5)

                        ' Set active level cmb data source
                        CmbLevel.DataSource = gvobjSessionDS.Tables("ActiveLevels")

                        ' Set work level controls
                        ' Making the grid smaller to make room for the cmdMove command buttons
                        DGrIntervals.Size = New Size(LabIntervals.Size.Width, DGrIntervals.Size.Height)
                        PanTotals.Size = New Size(DGrIntervals.Size.Width, PanTotals.Size.Height)

                        ' Show Recovery level labels
                        LblRecovery.Visible = True
                        LblRecTarget.Visible = True
                        LblActive.Size = New Size(60, 20)

                End Select

                ' Set maximum drop down item
                CmbLevel.MaxDropDownItems = CmbLevel.Items.Count

                ' Enable - disable grid command buttons
                GridButtonsEnable()

                ' Set defaults for interval arrays/tables and drafts/grid data sources
                SetupIntervals()

        End Select

        ' Readiness is restored only after every control has been set, and Interval_Changed then
        ' runs once for the rebuilt layout. In the progressive branch, MaxDropDownItems was set
        ' from the bound item count, and WinForms requires that value to be between 1 and 100, so
        ' an empty level table or one with more than 100 rows makes that step throw.
        gvboolReady = True
        Interval_Changed()

    End Sub

#End Region


#Region " Select name text "
    ''' <summary>
    ''' Selecting the whole name on focus lets typing replace it rather than insert into it.
    ''' </summary>
    Private Sub TxtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.GotFocus
        ' Select all text in the name text box
        TxtName.SelectAll()
    End Sub
#End Region


#End Region

End Class
