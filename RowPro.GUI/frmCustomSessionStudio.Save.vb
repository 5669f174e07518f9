' Saves a custom session held in the in-memory dataset gvobjSessionDS to the database through
' OleDb, and keeps the form's controls and that dataset in step while the user edits. The dataset
' tables used are [Session], SessionInterval, SessionWorkLevel and DisplayInterval. Edits flow in
' through SetValue, which turns a control name into a table column and row, and through
' SetPaceType, which converts stored pace values when the unit changes. SetCtrlDate and
' SetCtrlValue show values while keeping the raw integer in Tag. CreateSession then reads the
' dataset and writes the session, interval and work-level rows over one open connection. Nothing
' in SetValue or SetPaceType runs until gvboolReady is True.
Imports System.ComponentModel
Imports RowPro.OleDb
Imports RowPro.Database
Imports RowPro.HelperTools.DataTableOmatic
Imports InRow

Partial Public Class frmCustomSessionStudio
    Inherits RowPro.Controls.Template



#Region "Members"

    ' Computational

#End Region

#Region "Subs"

    ''' <summary>
    ''' Returns True only when the save block ran to its end, and False when the user declines to
    ''' overwrite an existing name. Steps run in order: look up the name, optionally prompt, derive
    ''' Interval and SessionTime from the type, delete old rows, insert the session, re-read its id,
    ''' then insert interval and work-level rows.
    ''' </summary>
    Private Function CreateSession(ByVal e As EventArgs) As Boolean
        Dim i, SessionId, SessionTime, Interval, Inter1Lev, Inter2Lev, Level, Levels As Integer
        Dim Overwrite As String
        Dim cmdOle As OleDbCommand
        Dim conDWH As OleDbConnection
        Dim ds As New Data.DataSet()
        conDWH = New OleDbConnection(db.DBConnectionString)
        ' One command object serves every statement below, with its CommandText and parameters
        ' swapped between steps.
        cmdOle = New OleDbCommand(db.sqlDuplicateSessionCheck, conDWH)


        CreateSession = False
        ' Starting at "Yes" means a name not yet in use is saved without any prompt.
        Overwrite = "Yes"

        conDWH.Open()
        Try

        '---------------------------------------------------------------
        '   Check if session name is already being used
        '---------------------------------------------------------------
        cmdOle.Parameters.Add("UserID", clsUser.UserID)
        ' OleDbCommand binds parameters by position, not by name, so the order of Add calls must
        ' match the placeholders in the SQL text.
        cmdOle.Parameters.Add("Name", TxtName.Text)

        ' With no matching row ExecuteScalar returns Nothing, which converts to 0 here, so 0 means
        ' the name is free for this user.
        SessionId = cmdOle.ExecuteScalar()
        cmdOle.Parameters.Clear()

        If Not SessionId = 0 Then
            ' Any answer other than "Yes" skips the whole save block below, leaving the result
            ' False.
            Overwrite = Messaging.MessageBox(ml_string(952, "Overwrite"), String.Format(ml_string(1266, "A Custom Session with name '{0}' is already being used! Do you wish to replace it?"), TxtName.Text), Messaging.MessageBoxStyle.YesNo)
        End If

        '---------------------------------------------------------------
        '   Determine basic session structure
        '---------------------------------------------------------------
        Select Case CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"), Type)

            ' Interval is reused per type: the split value for Just_Row, the rep count for rep
            ' types, and the SessionInterval row count for list types. Inter1Lev to Inter2Lev
            ' picks the SessionWorkLevel rows saved later.
            Case Type.Just_Row
                '---------------------------------------------------------------
                '   Just Row (Total time = distance, no recovery levels)
                '---------------------------------------------------------------
                If OptTime.Checked Then
                    ' In time mode the box shows formatted text, so the raw number comes from Tag,
                    ' which SetCtrlDate sets.
                    Interval = TxtSplits.Tag
                Else
                    Interval = CInt(TxtSplits.Text)
                End If

                Levels = 1
                Inter1Lev = 2
                Inter2Lev = 2
                SessionTime = CalcDuration(1, "Active")

            Case Type.Just_Row_Intervals
                '---------------------------------------------------------------
                '   Just Row Intervals (Total time = (active + recovery) * Reps, active and recovery levels)
                '---------------------------------------------------------------
                Interval = CInt(TxtReps.Text)

                Levels = 1
                Inter1Lev = 3
                Inter2Lev = 3
                ' For example, 4 reps with CalcDuration results of 60000 and 30000 give 4 × 90000
                ' = 360000.
                SessionTime = Interval * (CalcDuration(1, "Active") + CalcDuration(1, "Recovery"))

            Case Type.Just_Row_Intervals_Active
                '---------------------------------------------------------------
                '   Just Row Intervals - Active Only (Total time = distance * reps, active levels only)
                '---------------------------------------------------------------
                Interval = CInt(TxtReps.Text)

                Levels = 1
                Inter1Lev = 3
                Inter2Lev = 3
                SessionTime = Interval * CalcDuration(1, "Active")

            Case Type.VariableInterval, Type.FlexibleInterval
                '---------------------------------------------------------------
                '   Variable Intervals / Variable Intervals No Recovery (Total time = interval list)
                '---------------------------------------------------------------
                Interval = gvobjSessionDS.Tables("SessionInterval").Rows.Count

                Levels = 7
                Inter1Lev = 1
                ' Levels 1 through 7 are saved as work-level rows for these list types.
                Inter2Lev = 7
                SessionTime = CalcDuration(Interval, "Active")

            Case Type.FixedDistance
                '---------------------------------------------------------------
                '   Fixed Distance (Total time = distance, with recovery levels)
                '---------------------------------------------------------------
                Interval = gvobjSessionDS.Tables("SessionInterval").Rows.Count

                Levels = 7
                Inter1Lev = 1
                Inter2Lev = 7

                SessionTime = CalcDuration(Interval, "Active") + CalcDuration(Interval, "Recovery")

        End Select

        If Overwrite = "Yes" Then
            '---------------------------------------------------------------
            '   Overwrite existing Custom Session
            '---------------------------------------------------------------
            If Not SessionId = 0 Then
                ' One SessionId parameter serves all three deletes. The session row is removed
                ' last, after the rows keyed by its id.
                cmdOle.Parameters.Add("SessionId", SessionId)
                cmdOle.CommandText = db.sqlDeleteSessionIntervals
                cmdOle.ExecuteNonQuery()

                cmdOle.CommandText = db.sqlDeleteSessionWorkLevels
                cmdOle.ExecuteNonQuery()

                cmdOle.CommandText = db.sqlDeleteSession
                cmdOle.ExecuteNonQuery()

                cmdOle.Parameters.Clear()
            End If


            '---------------------------------------------------------------
            '   Update Session table
            '---------------------------------------------------------------
            cmdOle.CommandText = db.sqlInsertSession
            ' Add order must match the placeholders in db.sqlInsertSession.
            cmdOle.Parameters.Add("UserId", clsUser.UserID)
            cmdOle.Parameters.Add("Name", TxtName.Text)
            cmdOle.Parameters.Add("TypeId", gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"))
            cmdOle.Parameters.Add("Duration", SessionTime)
            cmdOle.Parameters.Add("UnitId", gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId"))
            cmdOle.Parameters.Add("Pace", ChkPace.Checked)
            cmdOle.Parameters.Add("HR", ChkHR.Checked)
            cmdOle.Parameters.Add("SPM", ChkSPM.Checked)

            'NEW OCT09 CHALLENGE MODE
            Select Case CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"), Type)
                ' FixedIntervalNone takes its challenge flag from a different checkbox.
                Case Type.FixedIntervalNone
                    ' Fixed interval none doesn't have Fixed Interval option
                    cmdOle.Parameters.Add("ChallengeMode", chkChallengeModeFI.Checked)
                Case Else
                    cmdOle.Parameters.Add("ChallengeMode", chkChallengeMode.Checked)
            End Select


            cmdOle.Parameters.Add("PaceTypeId", gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId"))
            ' For Just_Row this is the split value, not a count of interval rows.
            cmdOle.Parameters.Add("Intervals", Interval)

            ' ExecuteNonQuery gives an affected-row count, not the new id, so the id is looked up
            ' again by user and name below.
            SessionId = cmdOle.ExecuteNonQuery()
            cmdOle.Parameters.Clear()

            '---------------------------------------------------------------
            '   Add session intervals
            '---------------------------------------------------------------
            cmdOle.CommandText = db.sqlDuplicateSessionCheck
            cmdOle.Parameters.Add("UserId", clsUser.UserID)
            cmdOle.Parameters.Add("Name", TxtName.Text)

            ' This is the id the database gave the new session, used as SessionId for every
            ' interval and work-level row.
            SessionId = cmdOle.ExecuteScalar()
            cmdOle.Parameters.Clear()

            ' Just_Row stores one interval row, so Interval, which held the split value for the
            ' Intervals column, is reset to 1.
            If CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"), Type) = Type.Just_Row Then Interval = 1
            cmdOle.CommandText = db.sqlInsertSessionInterval
            ' These parameters are created once with their types, and only their values change per
            ' row.
            cmdOle.Parameters.Add("SessionId", SessionId)
            cmdOle.Parameters.Add("IntervalNo", OleDbType.Integer)
            cmdOle.Parameters.Add("IntervalType", OleDbType.Integer)
            cmdOle.Parameters.Add("Duration", OleDbType.Integer)
            cmdOle.Parameters.Add("Level", OleDbType.Integer)

            ' Each pass writes an active row and, for some types, a recovery row with the same
            ' IntervalNo. For example, Just_Row_Intervals with 5 reps writes 10 rows, all copied
            ' from SessionInterval row 0.
            For i = 1 To Interval

                cmdOle.Parameters.Item("IntervalNo").Value = i
                cmdOle.Parameters.Item("IntervalType").Value = 1 ' Active

                Select Case CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"), Type)

                    Case Type.Just_Row
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration")
                        cmdOle.Parameters.Item("Level").Value = 2

                    Case Type.Just_Row_Intervals, Type.Just_Row_Intervals_Active
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration")
                        cmdOle.Parameters.Item("Level").Value = 3

                    Case Type.VariableInterval
                        ' The loop counts from 1 while DataTable rows start at 0, hence i - 1.
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("ActiveDuration")
                        cmdOle.Parameters.Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("ActiveLevel")

                    Case Type.FixedDistance
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("ActiveDuration")
                        cmdOle.Parameters.Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("ActiveLevel")


                    Case Type.FlexibleInterval
                        'NEW OCT09 CHALLENGE MODE
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("ActiveDuration")
                        cmdOle.Parameters.Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("ActiveLevel")

                End Select
                cmdOle.ExecuteNonQuery()


                ' Recovery rows are written only for Just_Row_Intervals, VariableInterval and
                ' FixedDistance. IntervalType is set back to Active at the top of each pass.
                cmdOle.Parameters.Item("IntervalType").Value = 0 ' Recovery

                ' Recovery levels differ by type: row 0's RecoveryLevel for Just_Row_Intervals, 0
                ' for VariableInterval, and 2 for FixedDistance.
                Select Case CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"), Type)

                    Case Type.Just_Row_Intervals
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryDuration")
                        cmdOle.Parameters.Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel")
                        cmdOle.ExecuteNonQuery()

                    Case Type.VariableInterval
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("RecoveryDuration")
                        cmdOle.Parameters.Item("Level").Value = 0
                        cmdOle.ExecuteNonQuery()

                    Case Type.FixedDistance
                        cmdOle.Parameters.Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(i - 1)("RecoveryDuration")
                        cmdOle.Parameters.Item("Level").Value = 2
                        cmdOle.ExecuteNonQuery()

                End Select
            Next


            '---------------------------------------------------------------
            '   Add work levels
            '---------------------------------------------------------------
            cmdOle.Parameters.Clear()
            ' The interval parameters were cleared just above, so a fresh positional set is built
            ' for work levels.
            cmdOle.CommandText = db.sqlInsertSessionWorkLevel
            cmdOle.Parameters.Add("SessionId", SessionId)
            ' The first work-level row uses id -1 and SessionWorkLevel row 0, the row
            ' SetPaceTolValue writes.
            cmdOle.Parameters.Add("WorkLevelId", -1)
            cmdOle.Parameters.Add("Pace", gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
            cmdOle.Parameters.Add("HR", gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("HR"))
            cmdOle.Parameters.Add("SPM", gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("SPM"))
            cmdOle.ExecuteNonQuery()

            'NEW OCT09 CHALLENGE MODE
            Select Case CType(gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"), Type)
                Case Type.FixedInterval, Type.FixedIntervalNone
                    ' The first interval's RecoveryLevel is used directly as a SessionWorkLevel
                    ' row index.
                    Level = gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel")
                    cmdOle.Parameters.Item("WorkLevelId").Value = Level
                    cmdOle.Parameters.Item("Pace").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(Level)("Pace")
                    cmdOle.Parameters.Item("HR").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(Level)("HR")
                    cmdOle.Parameters.Item("SPM").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(Level)("SPM")
                    cmdOle.ExecuteNonQuery()

            End Select

            ' WorkLevelId equals the row index, so SessionWorkLevel needs at least Inter2Lev + 1
            ' rows. Just_Row saves only level 2, the rep types only level 3, and the list types 1
            ' to 7.
            For Level = Inter1Lev To Inter2Lev
                cmdOle.Parameters.Item("WorkLevelId").Value = Level
                cmdOle.Parameters.Item("Pace").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(Level)("Pace")
                cmdOle.Parameters.Item("HR").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(Level)("HR")
                cmdOle.Parameters.Item("SPM").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(Level)("SPM")
                cmdOle.ExecuteNonQuery()
            Next

            ' Reached only when every statement succeeded. The Finally block disposes the
            ' connection again on every path.
            conDWH.Close()
            conDWH.Dispose()
            CreateSession = True
        End If
        Finally
            ' This runs even when a command throws, and the exception still reaches the caller.
            conDWH.Dispose()
        End Try
        ds.Dispose()
    End Function

    ''' <summary>
    ''' Leaves FromCtrl with no bindings and ToCtrl with a single binding from its Member property
    ''' to FromCtrl's property of the same name, so ToCtrl follows FromCtrl.
    ''' </summary>
    Private Sub BindControls(ByVal FromCtrl As Control, ByVal ToCtrl As Control, ByVal Member As String)
        FromCtrl.DataBindings.Clear()
        ToCtrl.DataBindings.Clear()

        ToCtrl.DataBindings.Add(Member, FromCtrl, Member)
    End Sub

    ''' <summary>
    ''' Converts one pace control from FromPaceTypeId to ToPaceTypeId with Me.Pace.ConvertPace,
    ''' refreshes the control, and stores the result as Pace in the mapped SessionWorkLevel row.
    ''' SetPaceType passes the dataset's type before replacing it.
    ''' </summary>
    Private Sub SetPaceValue(ByVal PaceCtrl As Control, ByVal ToPaceTypeId As Integer, ByVal FromPaceTypeId As Integer)
        Dim i As Integer, Pace As Integer
        ' The last character of the control name, Mod 8, picks the SessionWorkLevel row. For
        ' example, lblPace0 maps to row 0 and lblPace3 to row 3. lblPace9 maps to row 2 on the
        ' first tab and to row 3 on the other tabs, as in SetValue.
        i = CInt(Mid(PaceCtrl.Name, Len(PaceCtrl.Name), 1) Mod 8)
        If Mid(PaceCtrl.Name, Len(PaceCtrl.Name), 1) = "9" Then i = IIf(TabSessionType.SelectedIndex = 0, 2, 3)

        ' Type 1 values are shown as formatted time, so the raw number is read from Tag. Other
        ' types hold a plain number in Text.
        If FromPaceTypeId = 1 Then  ' Convert from Meters to current pace type
            Pace = CInt(Me.Pace.ConvertPace(PaceCtrl.Tag, ToPaceTypeId, FromPaceTypeId))
            SetCtrlValue(PaceCtrl, Pace)
        Else ' Convert from current pace to Meters
            If ToPaceTypeId = 1 Then
                Pace = CInt(Me.Pace.ConvertPace(PaceCtrl.Text, ToPaceTypeId, FromPaceTypeId))
                ' A result in type 1 is shown as time through SetCtrlDate, which keeps the raw
                ' value in Tag for a later conversion back.
                SetCtrlDate(PaceCtrl, Pace)
            Else
                Pace = CInt(Me.Pace.ConvertPace(PaceCtrl.Text, ToPaceTypeId, FromPaceTypeId))
                SetCtrlValue(PaceCtrl, Pace)
            End If
        End If

        gvobjSessionDS.Tables("SessionWorkLevel").Rows(i)("Pace") = Pace
    End Sub

    ''' <summary>
    ''' Resets rather than converts: it writes a fixed default for the new type into
    ''' SessionWorkLevel row 0 and the control. Ids other than 1 to 3 change nothing. CreateSession
    ''' saves row 0 with WorkLevelId -1.
    ''' </summary>
    Private Sub SetPaceTolValue(ByVal PaceCtrl As Control, ByVal ToPaceTypeId As Integer)
        Select Case ToPaceTypeId
            Case 1
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace") = 3
                SetCtrlDate(PaceCtrl, 3)
            Case 2
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace") = 5
                SetCtrlValue(PaceCtrl, 5)
            Case 3
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace") = 10
                SetCtrlValue(PaceCtrl, 10)
        End Select
    End Sub

    Private Sub SetPaceType(ByVal PaceTypeId As Integer)
        If gvboolReady = False Then Return

        ' Set default text before we update the wording dynamically
        Select Case PaceTypeId
            Case 1 : LabPace.Text = OptMeter.Text
            Case 2 : LabPace.Text = OptWatts.Text
            Case 3 : LabPace.Text = OptCals.Text
        End Select
        ' The second label and option set mirror the first so both tabs show the same choice.
        LabPace2.Text = LabPace.Text

        OptMeter.Checked = PaceTypeId = 1
        OptWatts.Checked = PaceTypeId = 2
        OptCals.Checked = PaceTypeId = 3

        OptMeter2.Checked = OptMeter.Checked
        OptWatts2.Checked = OptWatts.Checked
        OptCals2.Checked = OptCals.Checked

        '  Only convert values if pace selected is different from current pace
        Dim OriginalPaceTypeId As Integer = gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId")

        ' Passing the current type only refreshes labels and options. The new id is written after
        ' the conversions, which need the old one as their source.
        If Not OriginalPaceTypeId = PaceTypeId Then

            ' Types below 2 have one pace control, lblPace9 (row 2 on the first tab, else row 3),
            ' plus lblPace8, which maps by Mod 8 to row 0. Other types convert rows 1 to 7 and
            ' reset row 0 through lblPace0.
            If gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") < 2 Then
                SetPaceValue(lblPace9, PaceTypeId, OriginalPaceTypeId)
                SetPaceTolValue(lblPace8, PaceTypeId)
            Else
                SetPaceValue(lblPace1, PaceTypeId, OriginalPaceTypeId)
                SetPaceValue(lblPace2, PaceTypeId, OriginalPaceTypeId)
                SetPaceValue(lblPace3, PaceTypeId, OriginalPaceTypeId)
                SetPaceValue(lblPace4, PaceTypeId, OriginalPaceTypeId)
                SetPaceValue(lblPace5, PaceTypeId, OriginalPaceTypeId)
                SetPaceValue(lblPace6, PaceTypeId, OriginalPaceTypeId)
                SetPaceValue(lblPace7, PaceTypeId, OriginalPaceTypeId)
                SetPaceTolValue(lblPace0, PaceTypeId)
            End If
        End If

        ' Set new pace type ID.
        gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = PaceTypeId
    End Sub

    Private Sub FillWorkLevelCmb(ByVal Ctrl As ComboBox)

        ' Ctrl.Tag holds the name of a dataset table whose rows become the items.
        Ctrl.DataSource = gvobjSessionDS.Tables(Ctrl.Tag)
        Ctrl.DisplayMember = "Description"
        Ctrl.ValueMember = "WorkLevelId"
    End Sub

    ''' <summary>
    ''' Selects the position of the first row whose first column equals Index, or clears the
    ''' selection with -1. For example, first-column values 1, 3 and 5 with Index 5 give
    ''' SelectedIndex 2. This relies on the combo listing that table's rows in table order, as
    ''' FillWorkLevelCmb sets up.
    ''' </summary>
    Private Sub SetComboBoxSelection(ByVal Ctrl As ComboBox, ByVal Index As Integer)
        Dim i As Integer = 0
        For Each dr As DataRow In gvobjSessionDS.Tables(Ctrl.Tag).Rows
            If dr(0) = Index Then
                Ctrl.SelectedIndex = i
                Return
            End If
            i += 1
        Next dr
        Ctrl.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Writes a value into the dataset cell named by a control's name. For example, "txtPace3"
    ''' writes SessionWorkLevel row 3 Pace, and "lblHR8" writes row 0 HR.
    ''' </summary>
    Private Sub SetValue(ByVal Ctrl As String, ByVal Value As Integer)
        Dim member, index

        If gvboolReady = False Then Return
        ' After upper-casing, every "TXT" and "LBL" anywhere in the name is removed, so
        ' "txtActiveX" becomes "ACTIVEX".
        member = Replace(Replace(Ctrl.ToUpper(), "TXT", ""), "LBL", "")

        index = Mid(member, member.length, 1)
        If IsNumeric(index) Then

            Select Case CInt(index)
                Case Is < 9
                    ' Digits 0 to 7 stay as they are and 8 maps to row 0. Digit 9 depends on the
                    ' tab, matching SetPaceValue.
                    index = index Mod 8
                Case 9
                    If TabSessionType.SelectedIndex = 0 Then
                        index = 2
                    Else
                        index = 3
                    End If
            End Select
            ' The trailing digit is dropped so "PACE3" matches "PACE". A non-digit ending is kept
            ' with index 0, which is why "ACTIVEX" and "RECOVERYX" are listed cases.
            member = Mid(member, 1, (member.length - 1))
        Else
            index = 0
        End If

        'NEW OCT09 CHALLENGE
        Select Case member
            Case "ACTIVE", "ACTIVEX"
                SetSessionIntervalValue(Value, index & "," & SessionVal.Active)
                ' Intervals is clamped between ActiveDuration \ 20 (integer division) and
                ' ActiveDuration itself, both from row 0. With ActiveDuration 1000, a value of 30
                ' becomes 50, 1200 becomes 1000, and 400 stays.
                If gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") < gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20 Then
                    gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20
                ElseIf gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") > gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") Then
                    gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration")
                End If
                ' Time mode shows formatted text, which is why CreateSession reads TxtSplits.Tag
                ' in that mode.
                If OptTime.Checked Then
                    SetCtrlDate(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                Else
                    SetCtrlValue(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                End If

            Case "RECOVERY", "RECOVERYX"
                SetSessionIntervalValue(Value, index & "," & SessionVal.Recovery)

            Case "PACE"
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(index)("Pace") = Value
            Case "HR"
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(index)("HR") = Value
            Case "SPM"
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(index)("SPM") = Value
            Case Else
                ' Any other member name falls through to Interval_Changed.
                Interval_Changed()
        End Select
    End Sub

    Private Sub SetCtrlDate(ByVal Ctrl As Control, ByVal value As Integer)
        ' Text gets the formatted string while Tag keeps the raw integer, so readers can recover
        ' the exact value.
        Ctrl.Text = formula.MillisecondsToString(value, 0)
        Ctrl.Tag = value
    End Sub

    Private Sub SetCtrlValue(ByVal Ctrl As Control, ByVal value As Integer)
        ' Text and Tag both hold the same plain number.
        Ctrl.Text = value
        Ctrl.Tag = value
    End Sub

    ''' <summary>
    ''' Applies one recovery work level to every interval row, updating SessionInterval and
    ''' DisplayInterval row i together. It also raises any active level below 3 to 3.
    ''' </summary>
    Private Sub SetRecoveryValues(ByVal Level As Integer)
        Dim i As Integer
        Dim drDisplay As DataRow
        Dim drInterval As DataRow

        For i = 0 To gvobjSessionDS.Tables("SessionInterval").Rows.Count - 1
            drInterval = gvobjSessionDS.Tables("SessionInterval").Rows(i)
            ' DisplayInterval must have at least as many rows as SessionInterval, in the same
            ' order.
            drDisplay = gvobjSessionDS.Tables("DisplayInterval").Rows(i)

            ' Restet rows with active level to default
            If drInterval("ActiveLevel") < 3 Then
                ' In distance mode, a row with active level 0 takes its duration from the display
                ' row divided by 0.27. For example, 270 becomes 1000, and the display then shows
                ' that number.
                If drInterval("ActiveLevel") = 0 AndAlso OptTime.Checked = False Then
                    drInterval("ActiveDuration") = CInt(drDisplay("ActiveDuration") / 0.27)
                    drDisplay("ActiveDuration") = drInterval("ActiveDuration")
                End If
                drInterval("ActiveLevel") = 3
                drDisplay("ActiveLevel") = WorkLevelName(WorkLevelID(3))
            End If

            ' NEW OCT09 CHALLENGE MODE
            If Level = 7 AndAlso OptTime.Checked = False AndAlso drInterval("RecoveryLevel") <> 0 Then
                drInterval("RecoveryDuration") = CInt(drInterval("RecoveryDuration") * 0.27)
                drDisplay("RecoveryDuration") = formula.MillisecondsToString(drInterval("RecoveryDuration"), 0)
            ElseIf Level <> 7 AndAlso OptTime.Checked = False AndAlso drInterval("RecoveryLevel") = 0 Then
                drInterval("RecoveryDuration") = CInt(drInterval("RecoveryDuration") / 0.27)
                drDisplay("RecoveryDuration") = drInterval("RecoveryDuration")
            End If
            ' SessionInterval stores the id from WorkLevelID, while DisplayInterval stores the
            ' level's name.
            drInterval("RecoveryLevel") = WorkLevelID(Level)
            drDisplay("RecoveryLevel") = WorkLevelName(Level)
        Next

    End Sub
#End Region

End Class
