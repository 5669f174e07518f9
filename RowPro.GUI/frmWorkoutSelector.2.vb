' Lets the user pick a rowing session from one of three sources (set pieces, the current training
' plan or custom sessions) and turns the chosen one into a PM3SmartCardWorkout. The Checked
' handlers call ShowListView, which fills LsvSession from the database, records the source in
' objSessionType and stores each row's ID in the item's image index. When OK is pressed,
' btnOK_Click reads that ID and, for plan and custom sessions, first loads the detail rows into
' the shared gvobjSessionDS through GetTrainingPlanDataSet or GetCustomSessionDataSet. It then
' fills objNewPM3SmartCardWorkout, using GetPace for pace targets. The ShowDialog overload takes
' the workout whose UniqueID is carried over and returns the filled workout only when the dialog
' ends with OK.
Imports System.Data.OleDb
Imports Rowpro.GUI.modInit

Public Class frmWorkoutSelector
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Created once with the form and filled in btnOK_Click; ShowDialog returns this same object
    ''' when the dialog closes with OK.
    ''' </summary>
    Private objNewPM3SmartCardWorkout As New PM3SmartCardWorkout
    ''' <summary>
    ''' The workout passed to ShowDialog. btnOK_Click copies its UniqueID into the new workout, then
    ''' points this field at the new one.
    ''' </summary>
    Private objPM3SmartCardWorkout As PM3SmartCardWorkout

    ''' <summary>
    ''' Source of the rows now in LsvSession, set by ShowListView. btnOK_Click branches on it to
    ''' know what the hidden sub-item columns and the image index hold, so the list must be loaded
    ''' before OK is handled.
    ''' </summary>
    Private objSessionType As modInit.conSessionOrigin
    ''' <summary>
    ''' Session ID of the selected row, taken from its ImageIndex in btnOK_Click.
    ''' </summary>
    Private intSessionID As Integer
    Private strSessionDescription As String
    ''' <summary>
    ''' Shared by the two loaders, btnOK_Click and GetPace. The loaders put their tables into it by
    ''' name, and the conversion code and GetPace read those tables back; session-level values
    ''' always come from row 0.
    ''' </summary>
    Private gvobjSessionDS As New DataSet

    ''' <summary>
    ''' ShowListView resets the underlying value to an empty string whenever the list is reloaded.
    ''' </summary>
    Public ReadOnly Property SessionDescription() As String
        Get
            SessionDescription = strSessionDescription
        End Get
    End Property

    ''' <summary>
    ''' Gives the form a typed ShowDialog. It keeps the incoming workout for its UniqueID, runs the
    ''' modal dialog, and returns the converted workout on OK or Nothing on any other result, so
    ''' callers test the return value for Nothing rather than checking a DialogResult.
    ''' </summary>
    Public Function ShowDialog(ByVal PM3SmartCardWorkout As PM3SmartCardWorkout) As PM3SmartCardWorkout

        objPM3SmartCardWorkout = PM3SmartCardWorkout

        If MyBase.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowDialog = objNewPM3SmartCardWorkout
        Else
            ShowDialog = Nothing
        End If
    End Function

    Private Sub frmWorkoutSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Checking the set-piece option raises its CheckedChanged handler, which does the first
        ' list load, so set pieces are the default view.
        btnSetPiece.Checked = True

    End Sub

    ''' <summary>
    ''' Rebuilds the session list for one source. Each source fills its own set of sub-item columns,
    ''' and the column widths decide which of them are visible. Columns hidden at width 0 still hold
    ''' data that btnOK_Click reads back. The row's key goes into the ListViewItem's image index,
    ''' which is the only place the row keeps its ID. After loading, the first row is selected if
    ''' there is one.
    ''' </summary>
    Private Sub ShowListView(ByVal SessionType As modInit.conSessionOrigin)

        Dim lvItem As ListViewItem
        Dim objDBConn As OleDbConnection
        Dim objDBCmd As OleDbCommand

        ' Clearing state first means that a source with no rows leaves an empty list and an empty
        ' description.
        strSessionDescription = ""
        objSessionType = SessionType
        LsvSession.Items.Clear()

        objDBConn = New OleDbConnection(modInit.DBConnectionString)

        ' One command serves whichever query the chosen source needs. The UserId parameter is
        ' added up front and is the same for all three queries.
        objDBCmd = New OleDbCommand("", objDBConn)
        objDBCmd.Parameters.Add("UserId", modInit.clsUser.UserID)
        ' Hide the extra columns by default; each source below widens only the columns it
        ' displays.
        LsvSession.Columns(2).Width = 0
        LsvSession.Columns(3).Width = 0
        LsvSession.Columns(4).Width = 0
        LsvSession.Columns(5).Width = 0

        Select Case SessionType

            Case conSessionOrigin.SetPiece

                ' Set pieces show only the name column. UserName through Length stay hidden but
                ' are stored in sub-items 1 to 5.
                LsvSession.Columns(0).Width = 380
                LsvSession.Columns(1).Width = 0

                objDBCmd.CommandText = db.sqlGetSetPiece
                objDBConn.Open()
                Dim dr As OleDbDataReader = objDBCmd.ExecuteReader
                While dr.Read()

                    Dim AItem(5) As String
                    AItem(0) = dr.Item("Name")
                    AItem(1) = dr.Item("UserName")
                    AItem(2) = dr.Item("Type")
                    AItem(3) = dr.Item("Duration")
                    ' UnitID and Length go into sub-items 4 and 5, which btnOK_Click turns into
                    ' the workout's interval type and interval size.
                    AItem(4) = dr.Item("UnitID")
                    AItem(5) = dr.Item("Length")

                    ' The second argument is the image index, used here to carry the SessionId;
                    ' btnOK_Click reads it back through ImageIndex.
                    lvItem = New ListViewItem(AItem, CInt(dr.Item("SessionId")))
                    LsvSession.Items.AddRange(New ListViewItem() {lvItem})

                End While

                If LsvSession.Items.Count > 0 Then
                    ' Selecting the first row gives the user a default choice, so OK works without
                    ' an explicit click.
                    LsvSession.Items.Item(0).Selected = True
                Else
                    strSessionDescription = ""
                End If

            Case conSessionOrigin.TrainingPlan

                Dim PlanDr As OleDbDataReader

                ' Plan sessions show five columns: date, duration, training type, description and
                ' status.
                LsvSession.Columns(0).Width = 85
                LsvSession.Columns(1).Width = 95
                LsvSession.Columns(2).Width = 50
                LsvSession.Columns(3).Width = 100
                LsvSession.Columns(4).Width = 48

                ' The plan query runs only after db.GetInteger reports a current valid plan for
                ' this user. A result of zero leaves the list empty.
                objDBCmd.CommandText = db.sqlGetAllCurrentPlanSessions
                objDBConn.Open()

                Dim varUserId() As modInit.typParameters
                varUserId = db.AddParameterToArray(varUserId, "UserID", clsUser.UserID, OleDbType.Empty)
                If db.GetInteger(db.sqlGetCurrentValidPlan, varUserId) Then
                    PlanDr = objDBCmd.ExecuteReader

                    While PlanDr.Read()

                        Dim AItem(4) As String
                        AItem(0) = CStr(PlanDr.Item("SessionDate"))
                        AItem(1) = CStr(PlanDr.Item("Duration"))
                        AItem(2) = CStr(PlanDr.Item("TrainingType"))
                        AItem(3) = PlanDr("RowDescription")
                        ' Status column: when RowID is null, the Optional value is shown.
                        ' Otherwise a TrainingPlanSessionID of 0 gives an empty cell and any other
                        ' ID gives Done. IIf evaluates both branches before choosing, so every
                        ' field it names is read for every row.
                        AItem(4) = CStr(IIf(IsDBNull(PlanDr("RowID")), PlanDr("Optional"), IIf(PlanDr.Item("TrainingPlanSessionID") = "0", "", "Done")))

                        ' The plan session ID is carried in the image index, as SessionId is for
                        ' the other sources; GetTrainingPlanDataSet later reloads the row by this
                        ' ID.
                        lvItem = New ListViewItem(AItem, CInt(PlanDr.Item("TrainingPlanSessionID")))
                        LsvSession.Items.AddRange(New ListViewItem() {lvItem})

                    End While

                    If LsvSession.Items.Count > 0 Then
                        LsvSession.Items.Item(0).Selected = True
                    Else
                        strSessionDescription = ""
                    End If
                End If

            Case conSessionOrigin.Custom

                Dim intActualRestcount As Integer
                Dim DBConn As OleDbConnection
                Dim DBCmd As OleDbCommand

                ' Custom sessions show name and user name. Sub-items 2 to 5 hold type, duration, a
                ' target flag and the session type ID, all hidden.
                LsvSession.Columns(0).Width = 242
                LsvSession.Columns(1).Width = 121

                objDBCmd.CommandText = db.sqlGetCustom
                objDBConn.Open()

                Dim dr As OleDbDataReader = objDBCmd.ExecuteReader
                ' Each row runs its own rest-count query on a separate connection, because the
                ' outer connection is busy serving the open reader until it is closed.
                While dr.Read()

                    DBConn = New OleDbConnection(modInit.DBConnectionString)
                    DBCmd = New OleDbCommand(db.sqlGetCustomRestCount, DBConn)

                    DBConn.Open()
                    DBCmd.Parameters.Clear()
                    DBCmd.Parameters.Add("SessionID", OleDbType.Integer).Value = dr.Item("SessionId")
                    ' ExecuteScalar returns the count as an object, which is converted here to an
                    ' Integer for the flag below.
                    intActualRestcount = DBCmd.ExecuteScalar
                    DBConn.Close()

                    DBCmd.Dispose()

                    Dim AItem(5) As String
                    AItem(0) = dr.Item("Name")
                    AItem(1) = dr.Item("UserName")
                    AItem(2) = dr.Item("Type")
                    AItem(3) = dr.Item("Duration")
                    ' The flag is true only when the session has targets and its rest count is
                    ' zero. CBool turns any nonzero count into True, so Not makes the second
                    ' operand False; for example, HasTargets True with 2 rests gives False.
                    AItem(4) = dr.Item("HasTargets") And Not CBool(intActualRestcount)
                    AItem(5) = dr.Item("SessionTypeID")

                    lvItem = New ListViewItem(AItem, CInt(dr.Item("SessionId")))
                    LsvSession.Items.AddRange(New ListViewItem() {lvItem})
                End While

                If LsvSession.Items.Count > 0 Then
                    LsvSession.Items.Item(0).Selected = True
                Else
                    strSessionDescription = ""
                End If
        End Select

        ' Close and release the connection shared by all three branches.
        objDBConn.Close()
        objDBConn.Dispose()

    End Sub

    ''' <summary>
    ''' Runs whenever this option's checked state changes, whether it is set or cleared, and reloads
    ''' the list and objSessionType for set pieces.
    ''' </summary>
    Private Sub btnSetPiece_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPiece.CheckedChanged
        ShowListView(modInit.conSessionOrigin.SetPiece)
    End Sub

    Private Sub btnTrainingPlan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrainingPlan.CheckedChanged
        ShowListView(modInit.conSessionOrigin.TrainingPlan)
    End Sub

    Private Sub btnCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustom.CheckedChanged
        ShowListView(modInit.conSessionOrigin.Custom)
    End Sub

    ''' <summary>
    ''' Converts the selected row into objNewPM3SmartCardWorkout according to objSessionType. Set
    ''' pieces are built from the row's hidden sub-items alone. Plan and custom sessions first load
    ''' their detail rows into gvobjSessionDS and are built from those. Single pieces become
    ''' fixed-split workouts; interval sessions become either fixed intervals or a list of
    ''' VariableIntervals entries.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If LsvSession.SelectedItems.Count = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If

        Dim objItem As ListViewItem
        ' MultiSelect is False, so there is at most one item. With none selected, the dialog
        ' stays open and no workout is returned.
        For Each objItem In LsvSession.SelectedItems

            intSessionID = objItem.ImageIndex
            ' Carry the UniqueID across so the returned workout keeps the identity of the one
            ' passed to ShowDialog.
            objNewPM3SmartCardWorkout.UniqueID = objPM3SmartCardWorkout.UniqueID

            Select Case objSessionType

                Case conSessionOrigin.SetPiece

                    ' Sub-items 4 and 5 are the hidden UnitID and Length columns filled by
                    ' ShowListView. UnitID is used directly as the SplitType; distance gives
                    ' fixed-distance splits and any other unit gives fixed-time splits.
                    objNewPM3SmartCardWorkout.IntervalType = CInt(objItem.SubItems(4).Text)
                    objNewPM3SmartCardWorkout.WorkoutType = IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits)
                    objNewPM3SmartCardWorkout.IntervalSize = CInt(objItem.SubItems(5).Text)
                    ' A single continuous piece: split size 400, no intervals, no rest and no pace
                    ' target.
                    objNewPM3SmartCardWorkout.SplitSize = 400
                    objNewPM3SmartCardWorkout.NumIntervals = 0
                    objNewPM3SmartCardWorkout.IntervalRestTime = 0
                    objNewPM3SmartCardWorkout.PaceTime = 0

                Case conSessionOrigin.TrainingPlan

                    Dim I As Integer
                    Dim intIntervalCount As Integer
                    Dim intTotalDuration As Integer

                    Dim newInterval As PM3SmartCardWorkoutVariable
                    Dim newRest As PM3SmartCardWorkoutVariable
                    ' Loads the TrainingPlanSession row for this plan session ID; everything below
                    ' reads row 0 of that table.
                    GetTrainingPlanDataSet(objItem.ImageIndex)

                    ' Zero repetitions means one continuous piece. An EventTypeID of 2 is treated
                    ' as time, and its Duration is multiplied by 60, so a Duration of 20 becomes
                    ' an IntervalSize of 1200. Any other event type uses Duration unchanged as a
                    ' distance.
                    If CInt(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalReps")) = 0 Then
                        objNewPM3SmartCardWorkout.IntervalType = IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, SplitType.Time, SplitType.Distance)
                        objNewPM3SmartCardWorkout.WorkoutType = IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits)
                        objNewPM3SmartCardWorkout.IntervalSize = IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("Duration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("Duration"))
                        objNewPM3SmartCardWorkout.SplitSize = 400
                        objNewPM3SmartCardWorkout.NumIntervals = 0
                        objNewPM3SmartCardWorkout.IntervalRestTime = 0
                        objNewPM3SmartCardWorkout.PaceTime = 0
                    Else
                        ' With repetitions, the workout becomes a variable-interval list. The
                        ' first work interval is held in the workout's own IntervalSize, so the
                        ' first pass adds only a rest entry. Each later pass adds a work entry
                        ' followed by a rest entry. NumIntervals is set to twice the repetitions.
                        intIntervalCount = 0
                        objNewPM3SmartCardWorkout.IntervalType = IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, SplitType.Time, SplitType.Distance)
                        objNewPM3SmartCardWorkout.WorkoutType = WorkoutType.VariableInterval
                        objNewPM3SmartCardWorkout.NumIntervals = CInt(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalReps")) * 2
                        objNewPM3SmartCardWorkout.IntervalRestTime = 0
                        ' Worked example with a time event, IntervalReps 3, IntervalDuration 5,
                        ' IntervalRest 2 and Duration 30. Pass 1 sets IntervalSize to 300 and adds
                        ' rest 0 of 120, for a total of 420. Pass 2 adds work 1 of 300 and rest 2
                        ' of 120, for a total of 840. Pass 3 adds work 3 of 300, for a total of
                        ' 1140, and the final rest 4 gets 1800 minus 1140, which is 660.
                        For I = 1 To gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalReps")
                            newInterval = New PM3SmartCardWorkoutVariable
                            newRest = New PM3SmartCardWorkoutVariable
                            ' intIntervalCount numbers the entries: 0 for the first rest, then
                            ' alternating work and rest numbers. It is stepped once inside the
                            ' work branch and once at the end of every pass.
                            If intIntervalCount = 0 Then
                                newRest.IntervalNo = intIntervalCount
                                objNewPM3SmartCardWorkout.IntervalSize = IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalDuration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalDuration"))
                                newRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                newRest.IntervalSize = IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalRest") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalRest"))
                                newRest.IntervalRestTime = 0
                                newRest.PaceTime = 0

                                intTotalDuration += objNewPM3SmartCardWorkout.IntervalSize + newRest.IntervalSize
                                objNewPM3SmartCardWorkout.VariableIntervals.Add(newRest)
                            Else
                                newInterval.IntervalNo = intIntervalCount
                                newInterval.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                newInterval.IntervalSize = IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalDuration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalDuration"))
                                newInterval.IntervalRestTime = 0
                                newInterval.PaceTime = 0

                                intTotalDuration += newInterval.IntervalSize
                                objNewPM3SmartCardWorkout.VariableIntervals.Add(newInterval)
                                intIntervalCount += 1
                                newRest.IntervalNo = intIntervalCount
                                newRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                ' The last rest takes whatever time remains of the session's
                                ' Duration, so the entries add up to the full session length.
                                ' Earlier rests use IntervalRest and are added to the running
                                ' total.
                                If I = CInt(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalReps")) Then
                                    newRest.IntervalSize = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("Duration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("Duration"))) - intTotalDuration
                                Else
                                    newRest.IntervalSize = IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalRest") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0).Item("IntervalRest"))
                                    intTotalDuration += newRest.IntervalSize
                                End If
                                newRest.IntervalRestTime = 0
                                newRest.PaceTime = 0
                                objNewPM3SmartCardWorkout.VariableIntervals.Add(newRest)
                            End If
                            intIntervalCount += 1
                        Next
                    End If

                ' Custom sessions load the Session, SessionInterval and work-level tables, then
                ' branch on the session's TypeID.
                Case conSessionOrigin.Custom

                    Dim objWorkoutVariable As PM3SmartCardWorkoutVariable
                    Dim objRest As PM3SmartCardWorkoutVariable
                    Dim intIntervalCount As Integer
                    Dim ObjDR As DataRow
                    Dim SessionType As conSessionType

                    ' A session ID of 0 is replaced by 1 inside GetCustomSessionDataSet.
                    GetCustomSessionDataSet(objItem.ImageIndex)

                    ' TypeID is converted to conSessionType. A TypeID that matches none of the
                    ' cases below changes nothing beyond the UniqueID.
                    SessionType = gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeID")

                    Select Case SessionType

                        Case Is = conSessionType.Continuous

                            ' A UnitID of 2 maps to time splits and any other unit maps to
                            ' distance. The continuous piece uses the session Duration as its
                            ' size, with split size 400.
                            objNewPM3SmartCardWorkout.IntervalType = IIf(gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitID") = 2, SplitType.Time, SplitType.Distance)
                            objNewPM3SmartCardWorkout.WorkoutType = IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits)
                            objNewPM3SmartCardWorkout.IntervalSize = gvobjSessionDS.Tables("[Session]").Rows(0).Item("Duration")
                            objNewPM3SmartCardWorkout.SplitSize = 400
                            objNewPM3SmartCardWorkout.NumIntervals = 0
                            objNewPM3SmartCardWorkout.IntervalRestTime = 0

                            For Each ObjDR In gvobjSessionDS.Tables("SessionInterval").Rows
                                'Session has rows in sessionInterval, although it is Continuous. 
                                'The pace of the last row is the one that is kept.
                                If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                    objNewPM3SmartCardWorkout.PaceTime = GetPace(ObjDR.Item("ActiveLevel"))
                                End If
                            Next

                        ' Fixed-interval sessions take their pace from the last SessionInterval
                        ' row when Pace is set. The first row's RecoveryLevel then chooses between
                        ' a fixed-interval workout and a variable list.
                        Case Is = conSessionType.FixedIntervals

                            objNewPM3SmartCardWorkout.IntervalType = IIf(gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitID") = 2, SplitType.Time, SplitType.Distance)
                            objNewPM3SmartCardWorkout.SplitSize = 0

                            For Each ObjDR In gvobjSessionDS.Tables("SessionInterval").Rows
                                If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                    objNewPM3SmartCardWorkout.PaceTime = GetPace(ObjDR.Item("ActiveLevel"))
                                End If
                            Next

                            If gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryLevel") = 0 Then

                                'If recovery is done on slider the recovery is structural and can be done using the variable interval (recovery phases).
                                'This is done in case the recoverylevel = 0.

                                objNewPM3SmartCardWorkout.WorkoutType = IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceInterval, WorkoutType.FixedTimeInterval)
                                objNewPM3SmartCardWorkout.NumIntervals = gvobjSessionDS.Tables("[Session]").Rows(0).Item("Intervals")
                                objNewPM3SmartCardWorkout.IntervalSize = gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("ActiveDuration")
                                ' RecoveryDuration is divided by 5 to give IntervalRestTime, so a
                                ' RecoveryDuration of 60 gives 12. The interval count comes from
                                ' the Intervals field and the work size from the first
                                ' SessionInterval row.
                                objNewPM3SmartCardWorkout.IntervalRestTime = gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") / 5
                            Else

                                'If some recovery is done free, it should be defined using the pauses in an interval 
                                'or in a fixed recovery of interval duration / level 1, 2 or 3.

                                intIntervalCount = 0
                                ' Same layout as the training-plan case. The first row sets the
                                ' workout's IntervalSize and adds only its rest entry; each later
                                ' row adds a work entry and then a rest entry. When Pace is set,
                                ' rests take their pace from RecoveryLevel and work entries from
                                ' ActiveLevel. For n rows this adds 2n - 1 entries, while
                                ' NumIntervals is twice the Intervals field.
                                objNewPM3SmartCardWorkout.WorkoutType = WorkoutType.VariableInterval
                                objNewPM3SmartCardWorkout.NumIntervals = CInt(gvobjSessionDS.Tables("[Session]").Rows(0).Item("Intervals")) * 2
                                objNewPM3SmartCardWorkout.IntervalRestTime = 0

                                For Each ObjDR In gvobjSessionDS.Tables("SessionInterval").Rows
                                    objWorkoutVariable = New PM3SmartCardWorkoutVariable
                                    objRest = New PM3SmartCardWorkoutVariable
                                    If intIntervalCount = 0 Then
                                        objRest.IntervalNo = intIntervalCount
                                        objNewPM3SmartCardWorkout.IntervalSize = ObjDR.Item("ActiveDuration")
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = ObjDR.Item("RecoveryDuration")
                                        objRest.IntervalRestTime = 0
                                        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                            objRest.PaceTime = GetPace(ObjDR.Item("RecoveryLevel"))
                                        End If

                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    Else
                                        objWorkoutVariable.IntervalNo = intIntervalCount
                                        objWorkoutVariable.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objWorkoutVariable.IntervalSize = ObjDR.Item("ActiveDuration")
                                        objWorkoutVariable.IntervalRestTime = 0
                                        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                            objWorkoutVariable.PaceTime = GetPace(ObjDR.Item("ActiveLevel"))
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objWorkoutVariable)
                                        intIntervalCount += 1
                                        objRest.IntervalNo = intIntervalCount
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = ObjDR.Item("RecoveryDuration")
                                        objRest.IntervalRestTime = 0
                                        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                            objRest.PaceTime = GetPace(ObjDR.Item("RecoveryLevel"))
                                        End If

                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    End If
                                    intIntervalCount += 1
                                Next
                            End If

                        ' Classic, Modern and Freestyle sessions all become variable-interval
                        ' workouts. Only Modern pairs each work entry with a separate rest entry,
                        ' which is why NumIntervals is doubled for it. The other two types attach
                        ' the rest to the work entry itself as IntervalRestTime.
                        Case conSessionType.Classic, conSessionType.Modern, conSessionType.Freestyle

                            objNewPM3SmartCardWorkout.IntervalType = IIf(gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitID") = 2, SplitType.Time, SplitType.Distance)
                            objNewPM3SmartCardWorkout.SplitSize = 0

                            For Each ObjDR In gvobjSessionDS.Tables("SessionInterval").Rows
                                If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                    objNewPM3SmartCardWorkout.PaceTime = GetPace(ObjDR.Item("ActiveLevel"))
                                End If
                            Next

                            objNewPM3SmartCardWorkout.WorkoutType = WorkoutType.VariableInterval
                            objNewPM3SmartCardWorkout.NumIntervals = CInt(gvobjSessionDS.Tables("[Session]").Rows(0).Item("Intervals")) * IIf(SessionType = conSessionType.Modern, 2, 1)
                            intIntervalCount = 0

                            For Each ObjDR In gvobjSessionDS.Tables("SessionInterval").Rows
                                objWorkoutVariable = New PM3SmartCardWorkoutVariable
                                objRest = New PM3SmartCardWorkoutVariable
                                ' The first row supplies the workout's own IntervalSize. For
                                ' Modern, its rest becomes entry 0 of VariableIntervals. Otherwise
                                ' the row's recovery becomes the workout's IntervalRestTime: a
                                ' null RecoveryDuration gives 0, and any other value is divided by
                                ' 5.
                                If intIntervalCount = 0 Then
                                    objNewPM3SmartCardWorkout.IntervalSize = ObjDR.Item("ActiveDuration")
                                    If SessionType = conSessionType.Modern Then
                                        objNewPM3SmartCardWorkout.IntervalRestTime = 0

                                        objRest.IntervalNo = intIntervalCount
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = ObjDR.Item("RecoveryDuration")
                                        objRest.IntervalRestTime = 0

                                        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                            objRest.PaceTime = GetPace(ObjDR.Item("RecoveryLevel"))
                                        End If

                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    Else
                                        If ObjDR.Item("RecoveryDuration") Is System.DBNull.Value Then
                                            objNewPM3SmartCardWorkout.IntervalRestTime = 0
                                        Else
                                            objNewPM3SmartCardWorkout.IntervalRestTime = ObjDR.Item("RecoveryDuration") / 5
                                        End If
                                    End If
                                Else
                                    ' Later rows add a work entry, paced from ActiveLevel. Modern
                                    ' then adds a rest entry numbered one higher, with
                                    ' RecoveryDuration as its size. The other types store the
                                    ' recovery in the work entry's IntervalRestTime, divided by 5,
                                    ' or 0 when it is null.
                                    objWorkoutVariable.IntervalNo = intIntervalCount
                                    objWorkoutVariable.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                    objWorkoutVariable.IntervalSize = ObjDR.Item("ActiveDuration")

                                    If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                        objWorkoutVariable.PaceTime = GetPace(ObjDR.Item("ActiveLevel"))
                                    End If

                                    If SessionType = conSessionType.Modern Then
                                        objWorkoutVariable.IntervalRestTime = 0
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objWorkoutVariable)
                                        intIntervalCount += 1
                                        objRest.IntervalNo = intIntervalCount
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = ObjDR.Item("RecoveryDuration")
                                        objRest.IntervalRestTime = 0
                                        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("Pace") Then
                                            objRest.PaceTime = GetPace(ObjDR.Item("RecoveryLevel"))
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    Else
                                        If ObjDR.Item("RecoveryDuration") Is System.DBNull.Value Then
                                            objWorkoutVariable.IntervalRestTime = 0
                                        Else
                                            objWorkoutVariable.IntervalRestTime = ObjDR.Item("RecoveryDuration") / 5
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objWorkoutVariable)
                                    End If
                                End If
                                ' For Modern, the counter advances twice per later row, which
                                ' keeps work and rest numbers alternating. For the other types it
                                ' advances once, so entry numbers match row positions.
                                intIntervalCount += 1
                            Next

                    End Select

            End Select
        Next

        ' Point the stored input reference at the new workout; ShowDialog returns
        ' objNewPM3SmartCardWorkout in either case.
        objPM3SmartCardWorkout = objNewPM3SmartCardWorkout

    End Sub

    ''' <summary>
    ''' Looks up a work level in the SessionWorkLevel table loaded by GetCustomSessionDataSet and
    ''' returns its Pace times 10, so a Pace of 12 gives 120. A level with no matching WorkLevelId
    ''' returns 0. Under On Error Resume Next, errors raised during the lookup do not reach the
    ''' caller.
    ''' </summary>
    Private Function GetPace(ByVal ActiveLevel As Integer) As Integer
        On Error Resume Next

        Dim sessionworklevel As DataRow
        For Each sessionworklevel In gvobjSessionDS.Tables("SessionWorkLevel").Rows()
            If ActiveLevel = sessionworklevel.Item("WorkLevelId") Then
                GetPace = sessionworklevel.Item("Pace") * 10
                Exit Function
            End If
        Next
        GetPace = 0
    End Function

    ''' <summary>
    ''' Loads everything the custom conversion reads into gvobjSessionDS: the session, its intervals
    ''' and work levels, the session and pace types, and the user's work levels. Each db.GetDataSet
    ''' call receives the current dataset, and its result replaces the field. btnOK_Click later
    ''' reads the [Session], SessionInterval and SessionWorkLevel tables from that one dataset by
    ''' name.
    ''' </summary>
    Private Sub GetCustomSessionDataSet(ByVal SessionId As Integer)

        ' ID 0 maps to session 1 before any query runs.
        If SessionId = 0 Then SessionId = 1

        Dim varSessionId() As modInit.typParameters

        varSessionId = db.AddParameterToArray(varSessionId, "SessionId", SessionId, OleDbType.Integer)

        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSession, varSessionId)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionIntervals, varSessionId)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionWorkLevels, varSessionId)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetSessionTypes, New modInit.typParameters() {})
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetPaceTypes, New modInit.typParameters() {})

        'Delete the value from varSessionId
        Array.Clear(varSessionId, 0, 1)
        ' The same parameter array is reused for the user-scoped work-level query, which now
        ' carries UserId.
        varSessionId = db.AddParameterToArray(varSessionId, "UserId", clsUser.UserID, OleDbType.Integer)

        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetWorkLevels, varSessionId)

    End Sub

    ''' <summary>
    ''' Loads the TrainingPlanSession row for the given ID into gvobjSessionDS; the training-plan
    ''' branch of btnOK_Click reads only row 0 of that table.
    ''' </summary>
    Private Sub GetTrainingPlanDataSet(ByVal TrainingPlanSessionId As Integer)
        Dim varTrainingPlanSession() As modInit.typParameters
        varTrainingPlanSession = db.AddParameterToArray(varTrainingPlanSession, "TrainingPlanSessionID", TrainingPlanSessionId, OleDbType.Integer)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, "Select * FROM TrainingPlanSession WHERE TrainingPlanSessionID = @TrainingPlanSession", varTrainingPlanSession)

    End Sub
End Class
