' Lets the user pick a rowing session from one of three sources (set pieces, the current training
' plan, or custom sessions) and turns the chosen row into a PM3SmartCardWorkout. The ShowDialog
' overload keeps the caller's workout, shows the form, and returns the newly built workout only
' when the dialog closes with OK. The option-button handlers call ShowListView, which fills
' LsvSession from the database and records the source in objSessionType. btnOK_Click then reads
' that source and the selected row's key to build the workout. Custom and training-plan rows are
' expanded by loading their details into the shared gvobjSessionDS, which GetPace also reads.
Imports RowPro.OleDb
Imports RowPro.Database.clsDatabase

Public Class frmWorkoutSelector

    ''' <summary>
    ''' Created once per form instance and filled in by btnOK_Click; it is the object the ShowDialog
    ''' overload returns on OK.
    ''' </summary>
    Private objNewPM3SmartCardWorkout As PM3SmartCardWorkout = New PM3SmartCardWorkout
    ''' <summary>
    ''' The caller's workout; only its UniqueID is copied into the new workout, and btnOK_Click then
    ''' replaces this reference with the new one.
    ''' </summary>
    Private objPM3SmartCardWorkout As PM3SmartCardWorkout
    ''' <summary>
    ''' Set by ShowListView to the category now listed, so btnOK_Click knows how to interpret the
    ''' selected row's columns and key.
    ''' </summary>
    Private objSessionType As SessionOrigin
    ''' <summary>
    ''' Key of the last selected row, read back from its ImageIndex in btnOK_Click.
    ''' </summary>
    Private intSessionID As Integer
    Private strSessionDescription As String
    ''' <summary>
    ''' Shared by the two data-set loaders and GetPace; each loader assigns the result of
    ''' db.GetDataSet back to it, and btnOK_Click reads its tables by name.
    ''' </summary>
    Private gvobjSessionDS As DataSet = New DataSet

#Region "Procedures"
    ''' <summary>
    ''' This class assigns the description only empty strings, on each reload and when a list comes
    ''' back empty.
    ''' </summary>
    Public ReadOnly Property SessionDescription() As String
        Get
            Return strSessionDescription
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base ShowDialog for callers passing a workout. The base call blocks until the
    ''' form closes, so btnOK_Click has already built the workout when the result is tested; any
    ''' result other than OK returns Nothing.
    ''' </summary>
    Overloads Function ShowDialog(ByVal PM3SmartCardWorkout As PM3SmartCardWorkout) As PM3SmartCardWorkout
        objPM3SmartCardWorkout = PM3SmartCardWorkout
        If ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return objNewPM3SmartCardWorkout
        Else
            Return Nothing
        End If
    End Function

    Private Sub frmWorkoutSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Checking the set-piece option raises its CheckedChanged event, which fills the list, so
        ' the form opens showing set pieces.
        btnSetPiece.Checked = True
    End Sub

    ''' <summary>
    ''' Reloads LsvSession for one category. Text columns come from the query, and the second
    ''' ListViewItem constructor argument (the image index) carries the row's key, which btnOK_Click
    ''' later reads back from ImageIndex.
    ''' </summary>
    Private Sub ShowListView(ByVal SessionType As SessionOrigin)
        Dim itmX As ListViewItem

        strSessionDescription = ""
        objSessionType = SessionType
        LsvSession.Items.Clear()

        Dim objConnection As New OleDbConnection(db.DBConnectionString)
        Dim objCommand As New OleDbCommand("", objConnection)
        ' One positional UserId parameter serves whichever of the three queries is assigned below.
        objCommand.Parameters.Add("UserId", clsUser.UserID)

        ' Columns 2 to 5 start hidden and each case widens only those it displays; hidden columns
        ' still carry values that btnOK_Click reads, for set pieces UnitID in column 4 and Length
        ' in column 5.
        LsvSession.Columns(2).Width = 0
        LsvSession.Columns(3).Width = 0
        LsvSession.Columns(4).Width = 0
        LsvSession.Columns(5).Width = 0

        Try
        Select Case SessionType
            Case SessionOrigin.SetPiece

                LsvSession.Columns(0).Width = 380
                LsvSession.Columns(1).Width = 0

                objCommand.CommandText = db.sqlGetSetPiece
                objConnection.Open()
                Dim oDataReader As OleDbDataReader = objCommand.ExecuteReader
                While oDataReader.Read
                    ' Each field must be non-null, since converting DBNull to String throws, and
                    ' SessionId must parse as an integer to become the image index.
                    itmX = New ListViewItem(New String() {CType(oDataReader.Item("Name"), String), CType(oDataReader.Item("UserName"), String), CType(oDataReader.Item("Type"), String), CType(oDataReader.Item("Duration"), String), CType(oDataReader.Item("UnitID"), String), CType(oDataReader.Item("Length"), String)}, CInt(oDataReader.Item("SessionId").ToString))
                    LsvSession.Items.AddRange(New ListViewItem() {itmX})
                End While

                ' Selecting the first row lets OK work without a click; an empty list leaves
                ' nothing selected, so OK keeps the dialog open.
                If LsvSession.Items.Count > 0 Then
                    LsvSession.Items(0).Selected = True
                Else
                    strSessionDescription = ""
                End If

            Case SessionOrigin.TrainingPlan

                LsvSession.Columns(0).Width = 85
                LsvSession.Columns(1).Width = 95
                LsvSession.Columns(2).Width = 50
                LsvSession.Columns(3).Width = 100
                LsvSession.Columns(4).Width = 48

                objCommand.CommandText = db.sqlGetAllCurrentPlanSessions
                objConnection.Open()
                Dim oDataReader As OleDbDataReader
                Dim mypar As typParameters()
                mypar = CType(db.AddParameterToArray(mypar, "UserID", clsUser.UserID, 0), typParameters())
                ' Plan sessions are listed only when the current-valid-plan query returns a
                ' nonzero integer; otherwise the list stays empty even though the connection is
                ' already open.
                If db.GetInteger(db.sqlGetCurrentValidPlan, mypar) <> 0 Then
                    oDataReader = objCommand.ExecuteReader
                    While oDataReader.Read
                        ' The fifth column shows the Optional value when RowID is null; otherwise
                        ' it is blank for a TrainingPlanSessionID of "0" and "Done" for any other.
                        ' IIf evaluates both branches, so Optional and the ID are read for every
                        ' row.
                        itmX = New ListViewItem(New String() {CType(oDataReader.Item("SessionDate"), String), CType(oDataReader.Item("Duration"), String), CType(oDataReader.Item("TrainingType"), String), CType(oDataReader.Item("RowDescription"), String), CType(IIf(IsDBNull(oDataReader.Item("RowID")), oDataReader.Item("Optional"), IIf(oDataReader.Item("TrainingPlanSessionID") = "0", "", "Done")), String)}, CInt(oDataReader.Item("TrainingPlanSessionID").ToString))
                        LsvSession.Items.AddRange(New ListViewItem() {itmX})
                    End While

                    If LsvSession.Items.Count > 0 Then
                        LsvSession.Items(0).Selected = True
                    Else
                        strSessionDescription = ""
                    End If
                End If

            Case SessionOrigin.Custom

                LsvSession.Columns(0).Width = 242
                LsvSession.Columns(1).Width = 121

                objCommand.CommandText = db.sqlGetCustom
                objConnection.Open()
                Dim oDataReader As OleDbDataReader = objCommand.ExecuteReader
                Dim intRestCount As Integer
                Dim objRestCountConnect As OleDbConnection
                Dim objRestCountCmd As OleDbCommand
                ' A separate connection is opened for each row's rest count because the main
                ' connection is occupied by the open reader.
                While oDataReader.Read
                    objRestCountConnect = New OleDbConnection(db.DBConnectionString)
                    objRestCountCmd = New OleDbCommand(db.sqlGetCustomRestCount, objRestCountConnect)
                    objRestCountConnect.Open()
                    objRestCountCmd.Parameters.Clear()
                    objRestCountCmd.Parameters.Add("SessionID", OleDbType.Integer).Value = oDataReader.Item("SessionId")
                    intRestCount = CInt(objRestCountCmd.ExecuteScalar)
                    objRestCountConnect.Close()
                    objRestCountCmd.Dispose()
                    ' Column 4 holds HasTargets combined with whether the rest-count query
                    ' returned zero, and column 5 the session type; both columns stay hidden.
                    itmX = New ListViewItem(New String() {CType(oDataReader.Item("Name"), String), CType(oDataReader.Item("UserName"), String), CType(oDataReader.Item("Type"), String), CType(oDataReader.Item("Duration"), String), CType(oDataReader.Item("HasTargets") And (intRestCount = 0), String), CType(oDataReader.Item("SessionTypeID"), String)}, CInt(oDataReader.Item("SessionId").ToString))
                    LsvSession.Items.AddRange(New ListViewItem() {itmX})
                End While

                If LsvSession.Items.Count > 0 Then
                    LsvSession.Items(0).Selected = True
                Else
                    strSessionDescription = ""
                End If

        End Select

        Finally
        ' Runs even when a query or conversion throws, so the main connection is closed whichever
        ' case ran.
        objConnection.Close()
        objConnection.Dispose()
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Each handler reloads on every CheckedChanged without testing Checked; whichever runs last
    ''' decides the list contents and objSessionType.
    ''' </summary>
    Private Sub btnSetPiece_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetPiece.CheckedChanged
        ShowListView(SessionOrigin.SetPiece)
    End Sub

    Private Sub btnTrainingPlan_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTrainingPlan.CheckedChanged
        ShowListView(SessionOrigin.TrainingPlan)
    End Sub

    Private Sub btnCustom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustom.CheckedChanged
        ShowListView(SessionOrigin.Custom)
    End Sub

    ''' <summary>
    ''' Click runs before ShowDialog returns, because btnOK also carries DialogResult.OK. With no
    ''' selected row the dialog stays open and no workout is returned.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Setting None cancels the close that the button's own DialogResult would otherwise cause.
        If LsvSession.SelectedItems.Count = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If

        Dim itmX As ListViewItem
        ' With more than one selected row, each pass overwrites the same workout, so the last
        ' selected row decides the result.
        For Each itmX In LsvSession.SelectedItems
            ' ShowListView stored the key in the image index: SessionId for set pieces and custom
            ' sessions, TrainingPlanSessionID for plan sessions.
            intSessionID = itmX.ImageIndex
            objNewPM3SmartCardWorkout.UniqueID = objPM3SmartCardWorkout.UniqueID

            Select Case objSessionType
                Case SessionOrigin.SetPiece

                    ' Set pieces need no lookup: the hidden UnitID and Length columns give the
                    ' interval type and size, and a distance unit selects fixed-distance splits,
                    ' anything else fixed-time splits.
                    objNewPM3SmartCardWorkout.IntervalType = CInt(itmX.SubItems(4).Text)
                    objNewPM3SmartCardWorkout.WorkoutType = CInt(IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits))
                    objNewPM3SmartCardWorkout.IntervalSize = CInt(itmX.SubItems(5).Text)
                    objNewPM3SmartCardWorkout.SplitSize = 400
                    objNewPM3SmartCardWorkout.NumIntervals = 0
                    objNewPM3SmartCardWorkout.IntervalRestTime = 0
                    objNewPM3SmartCardWorkout.PaceTime = 0

                Case SessionOrigin.TrainingPlan

                    GetTrainingPlanDataSet(itmX.ImageIndex)
                    ' Zero repetitions means one continuous piece. EventTypeID 2 selects time and
                    ' multiplies Duration by 60, so a Duration of 20 gives an IntervalSize of
                    ' 1200; other types use Duration unchanged.
                    If CInt(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalReps")) = 0 Then
                        objNewPM3SmartCardWorkout.IntervalType = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, SplitType.Time, SplitType.Distance))
                        objNewPM3SmartCardWorkout.WorkoutType = CInt(IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits))
                        objNewPM3SmartCardWorkout.IntervalSize = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("Duration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("Duration")))
                        objNewPM3SmartCardWorkout.SplitSize = 400
                        objNewPM3SmartCardWorkout.NumIntervals = 0
                        objNewPM3SmartCardWorkout.IntervalRestTime = 0
                        objNewPM3SmartCardWorkout.PaceTime = 0
                    Else
                        ' Repetitions become alternating rest and work entries in
                        ' VariableIntervals. The first work interval is carried in the workout's
                        ' own IntervalSize, so the list starts with a rest, and the final rest is
                        ' sized so the whole session adds up to Duration.
                        Dim intSessionDuration As Integer
                        Dim intSessionCounter As Integer = 0
                        objNewPM3SmartCardWorkout.IntervalType = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, SplitType.Time, SplitType.Distance))
                        objNewPM3SmartCardWorkout.WorkoutType = WorkoutType.VariableInterval
                        objNewPM3SmartCardWorkout.NumIntervals = CInt(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalReps")) * 2
                        objNewPM3SmartCardWorkout.IntervalRestTime = 0
                        ' Example with EventTypeID 2, IntervalReps 3, IntervalDuration 4,
                        ' IntervalRest 2, Duration 30: pass 1 sets IntervalSize 240 and adds rest
                        ' 0 of 120 (total 360); pass 2 adds work 1 of 240 and rest 2 of 120 (total
                        ' 720); pass 3 adds work 3 of 240 (total 960) and rest 4 of 1800 - 960 =
                        ' 840. NumIntervals is 6 while the list holds 5 entries.
                        For intD As Integer = 1 To CInt(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalReps"))
                            Dim objWorkoutVariable As New PM3SmartCardWorkoutVariable
                            Dim objRest As New PM3SmartCardWorkoutVariable
                            If intSessionCounter = 0 Then
                                objRest.IntervalNo = intSessionCounter
                                objNewPM3SmartCardWorkout.IntervalSize = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalDuration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalDuration")))
                                objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                objRest.IntervalSize = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalRest") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalRest")))
                                objRest.IntervalRestTime = 0
                                objRest.PaceTime = 0
                                intSessionDuration += objNewPM3SmartCardWorkout.IntervalSize + objRest.IntervalSize
                                objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                            Else
                                objWorkoutVariable.IntervalNo = intSessionCounter
                                objWorkoutVariable.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                objWorkoutVariable.IntervalSize = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalDuration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalDuration")))
                                objWorkoutVariable.IntervalRestTime = 0
                                objWorkoutVariable.PaceTime = 0
                                intSessionDuration += objWorkoutVariable.IntervalSize
                                objNewPM3SmartCardWorkout.VariableIntervals.Add(objWorkoutVariable)
                                intSessionCounter += 1
                                objRest.IntervalNo = intSessionCounter
                                objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                ' On the last repetition the rest takes whatever remains of
                                ' Duration, so it is not added to the running total.
                                If intD = CInt(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalReps")) Then
                                    objRest.IntervalSize = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("Duration") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("Duration"))) - intSessionDuration
                                Else
                                    objRest.IntervalSize = CInt(IIf(gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("EventTypeID") = 2, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalRest") * 60, gvobjSessionDS.Tables("TrainingPlanSession").Rows(0)("IntervalRest")))
                                    intSessionDuration += objRest.IntervalSize
                                End If
                                objRest.IntervalRestTime = 0
                                objRest.PaceTime = 0
                                objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                            End If
                            ' After the first pass the counter advances twice per repetition, once
                            ' inside and once here, which keeps IntervalNo consecutive across work
                            ' and rest entries: 0, 1, 2, 3, 4 in the example above.
                            intSessionCounter += 1
                        Next intD
                    End If
                Case SessionOrigin.Custom

                    ' Loads the session row, its interval rows and work levels into
                    ' gvobjSessionDS; the cases below read the first [Session] row and iterate
                    ' over the SessionInterval rows.
                    GetCustomSessionDataSet(itmX.ImageIndex)

                    Select Case CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeID"), conSessionType)

                        Case conSessionType.Continuous

                            ' UnitID 2 selects time splits and other units select distance;
                            ' Duration is used unscaled here, unlike the training-plan path.
                            objNewPM3SmartCardWorkout.IntervalType = CInt(IIf(gvobjSessionDS.Tables("[Session]").Rows(0)("UnitID") = 2, SplitType.Time, SplitType.Distance))
                            objNewPM3SmartCardWorkout.WorkoutType = CInt(IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits))
                            objNewPM3SmartCardWorkout.IntervalSize = CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("Duration"))
                            objNewPM3SmartCardWorkout.SplitSize = 400
                            objNewPM3SmartCardWorkout.NumIntervals = 0
                            objNewPM3SmartCardWorkout.IntervalRestTime = 0

                            ' When Pace is on, each interval row overwrites PaceTime, so the last
                            ' row's active level sets the pace.
                            For Each objDataRow As DataRow In gvobjSessionDS.Tables("SessionInterval").Rows
                                If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                    objNewPM3SmartCardWorkout.PaceTime = GetPace(CInt(objDataRow("ActiveLevel")))
                                End If
                            Next

                        Case conSessionType.FixedIntervals

                            objNewPM3SmartCardWorkout.IntervalType = CInt(IIf(gvobjSessionDS.Tables("[Session]").Rows(0)("UnitID") = 2, SplitType.Time, SplitType.Distance))
                            objNewPM3SmartCardWorkout.SplitSize = 0

                            For Each objDataRow As DataRow In gvobjSessionDS.Tables("SessionInterval").Rows
                                If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                    objNewPM3SmartCardWorkout.PaceTime = GetPace(CInt(objDataRow("ActiveLevel")))
                                End If
                            Next

                            ' A first interval row with RecoveryLevel 0 makes a uniform fixed
                            ' interval built from that row alone. Its rest time is
                            ' RecoveryDuration divided by 5 and rounded by CInt, so 60 gives 12
                            ' and 63 gives 13.
                            If gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel") = 0 Then
                                objNewPM3SmartCardWorkout.WorkoutType = CInt(IIf(objNewPM3SmartCardWorkout.IntervalType = SplitType.Distance, WorkoutType.FixedDistanceInterval, WorkoutType.FixedTimeInterval))
                                objNewPM3SmartCardWorkout.NumIntervals = CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                                objNewPM3SmartCardWorkout.IntervalSize = CInt(gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration"))
                                objNewPM3SmartCardWorkout.IntervalRestTime = CInt(gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryDuration") / 5)
                            Else
                                ' Otherwise each row gives a work entry and a rest entry with
                                ' their own paces. As in the training-plan path, the first row's
                                ' work goes into the workout's IntervalSize and only its rest goes
                                ' into the list, so Intervals 4 gives NumIntervals 8 and, with
                                ' four rows, seven list entries.
                                Dim intSessionCounter As Integer = 0
                                objNewPM3SmartCardWorkout.WorkoutType = WorkoutType.VariableInterval
                                objNewPM3SmartCardWorkout.NumIntervals = CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals")) * 2
                                objNewPM3SmartCardWorkout.IntervalRestTime = 0
                                For Each objDataRow As DataRow In gvobjSessionDS.Tables("SessionInterval").Rows
                                    Dim objWorkoutVariable As New PM3SmartCardWorkoutVariable
                                    Dim objRest As New PM3SmartCardWorkoutVariable
                                    If intSessionCounter = 0 Then
                                        objRest.IntervalNo = intSessionCounter
                                        objNewPM3SmartCardWorkout.IntervalSize = CInt(objDataRow("ActiveDuration"))
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = CInt(objDataRow("RecoveryDuration"))
                                        objRest.IntervalRestTime = 0
                                        If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                            objRest.PaceTime = GetPace(CInt(objDataRow("RecoveryLevel")))
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    Else
                                        objWorkoutVariable.IntervalNo = intSessionCounter
                                        objWorkoutVariable.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objWorkoutVariable.IntervalSize = CInt(objDataRow("ActiveDuration"))
                                        objWorkoutVariable.IntervalRestTime = 0
                                        If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                            objWorkoutVariable.PaceTime = GetPace(CInt(objDataRow("ActiveLevel")))
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objWorkoutVariable)
                                        intSessionCounter += 1
                                        objRest.IntervalNo = intSessionCounter
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = CInt(objDataRow("RecoveryDuration"))
                                        objRest.IntervalRestTime = 0
                                        If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                            objRest.PaceTime = GetPace(CInt(objDataRow("RecoveryLevel")))
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    End If
                                    intSessionCounter += 1
                                Next
                            End If

                        ' These three types share one loop. Modern expands each row into work and
                        ' rest entries like the variable path above. Classic and Freestyle keep
                        ' one entry per row, with its rest folded into IntervalRestTime as
                        ' RecoveryDuration divided by 5 and a null duration treated as 0.
                        Case conSessionType.Classic, conSessionType.Modern, conSessionType.Freestyle

                            objNewPM3SmartCardWorkout.IntervalType = CInt(IIf(gvobjSessionDS.Tables("[Session]").Rows(0)("UnitID") = 2, SplitType.Time, SplitType.Distance))
                            objNewPM3SmartCardWorkout.SplitSize = 0

                            For Each objDataRow As DataRow In gvobjSessionDS.Tables("SessionInterval").Rows
                                If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                    objNewPM3SmartCardWorkout.PaceTime = GetPace(CInt(objDataRow("ActiveLevel")))
                                End If
                            Next

                            objNewPM3SmartCardWorkout.WorkoutType = WorkoutType.VariableInterval
                            ' Modern counts work and rest separately, so 5 intervals give
                            ' NumIntervals 10; Classic and Freestyle give 5.
                            objNewPM3SmartCardWorkout.NumIntervals = CInt(gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals")) * _
                                        IIf(CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeID"), conSessionType) = conSessionType.Modern, 2, 1)
                            Dim intSessionCounter As Integer = 0
                            For Each objDataRow As DataRow In gvobjSessionDS.Tables("SessionInterval").Rows
                                Dim objWorkoutVariable As New PM3SmartCardWorkoutVariable
                                Dim objRest As New PM3SmartCardWorkoutVariable
                                If intSessionCounter = 0 Then
                                    ' The first row's work size goes onto the workout itself.
                                    ' Modern adds that row's rest as list entry 0, while the other
                                    ' types put it on the workout's IntervalRestTime.
                                    objNewPM3SmartCardWorkout.IntervalSize = CInt(objDataRow("ActiveDuration"))
                                    If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeID"), conSessionType) = conSessionType.Modern Then
                                        objNewPM3SmartCardWorkout.IntervalRestTime = 0
                                        objRest.IntervalNo = intSessionCounter
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = CInt(objDataRow("RecoveryDuration"))
                                        objRest.IntervalRestTime = 0
                                        If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                            objRest.PaceTime = GetPace(CInt(objDataRow("RecoveryLevel")))
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    Else
                                        If objDataRow("RecoveryDuration") Is DBNull.Value Then
                                            objNewPM3SmartCardWorkout.IntervalRestTime = 0
                                        Else
                                            objNewPM3SmartCardWorkout.IntervalRestTime = CInt(objDataRow("RecoveryDuration") / 5)
                                        End If
                                    End If
                                Else
                                    objWorkoutVariable.IntervalNo = intSessionCounter
                                    objWorkoutVariable.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                    objWorkoutVariable.IntervalSize = CInt(objDataRow("ActiveDuration"))
                                    If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                        objWorkoutVariable.PaceTime = GetPace(CInt(objDataRow("ActiveLevel")))
                                    End If
                                    If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeID"), conSessionType) = conSessionType.Modern Then
                                        objWorkoutVariable.IntervalRestTime = 0
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objWorkoutVariable)
                                        intSessionCounter += 1
                                        objRest.IntervalNo = intSessionCounter
                                        objRest.IntervalType = objNewPM3SmartCardWorkout.IntervalType
                                        objRest.IntervalSize = CInt(objDataRow("RecoveryDuration"))
                                        objRest.IntervalRestTime = 0
                                        If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("Pace"), Boolean) = True Then
                                            objRest.PaceTime = GetPace(CInt(objDataRow("RecoveryLevel")))
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objRest)
                                    Else
                                        If objDataRow("RecoveryDuration") Is DBNull.Value Then
                                            objWorkoutVariable.IntervalRestTime = 0
                                        Else
                                            objWorkoutVariable.IntervalRestTime = CInt(objDataRow("RecoveryDuration") / 5)
                                        End If
                                        objNewPM3SmartCardWorkout.VariableIntervals.Add(objWorkoutVariable)
                                    End If
                                End If
                                intSessionCounter += 1
                            Next

                    End Select

            End Select
        Next
        ' Replaces the caller's reference with the built workout, the same object the ShowDialog
        ' overload returns.
        objPM3SmartCardWorkout = objNewPM3SmartCardWorkout

    End Sub

    ''' <summary>
    ''' Finds the SessionWorkLevel row whose WorkLevelId matches and returns its Pace times 10, so a
    ''' Pace of 1.5 gives 15; an unmatched level gives 0. On Error Resume Next makes a failing
    ''' comparison or conversion continue with the next statement instead of throwing.
    ''' </summary>
    Private Function GetPace(ByVal ActiveLevel As Integer) As Integer

        On Error Resume Next

        Dim objDataRow As DataRow
        For Each objDataRow In gvobjSessionDS.Tables("SessionWorkLevel").Rows
            If ActiveLevel = objDataRow("WorkLevelId") Then
                GetPace = CInt(objDataRow("Pace") * 10)
                Exit Function
            End If
        Next

        GetPace = 0

    End Function

    ''' <summary>
    ''' Fills gvobjSessionDS with the custom session's details. Each GetDataSet call receives the
    ''' current data set and its result replaces it, so the calls run in this order.
    ''' </summary>
    Private Sub GetCustomSessionDataSet(ByVal SessionId As Integer)

        ' A key of 0 is looked up as session 1.
        If SessionId = 0 Then SessionId = 1

        Dim mypar As typParameters()
        mypar = CType(db.AddParameterToArray(mypar, "SessionId", SessionId, 3), typParameters())
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSession, mypar)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionIntervals, mypar)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionWorkLevels, mypar)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetSessionTypes, New typParameters() {})
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetPaceTypes, New typParameters() {})
        ' Clears the first parameter slot before the user parameter is added for the work-levels
        ' query.
        System.Array.Clear(mypar, 0, 1)
        mypar = CType(db.AddParameterToArray(mypar, "UserId", clsUser.UserID, 3), typParameters())
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetWorkLevels, mypar)

    End Sub

    ''' <summary>
    ''' Loads the chosen plan session for btnOK_Click, which reads the first row of the
    ''' TrainingPlanSession table for IntervalReps, EventTypeID, Duration, IntervalDuration and
    ''' IntervalRest.
    ''' </summary>
    Private Sub GetTrainingPlanDataSet(ByVal TrainingPlanSessionId As Integer)

        Dim mypar As typParameters()
        mypar = CType(db.AddParameterToArray(mypar, "TrainingPlanSessionID", TrainingPlanSessionId, 3), typParameters())
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, "Select * FROM TrainingPlanSession WHERE TrainingPlanSessionID = @TrainingPlanSession", mypar)

    End Sub


End Class
