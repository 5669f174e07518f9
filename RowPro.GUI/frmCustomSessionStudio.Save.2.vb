' Saves the custom session built on this form to the database, and keeps the form's controls in
' step with the shared session DataSet gvobjSessionDS. CreateSession reads the "[Session]",
' "SessionInterval" and "SessionWorkLevel" tables and writes matching Session, SessionInterval and
' SessionWorkLevel records through a single OleDb command. If the user already has a session with
' that name, it is replaced and the old id is reused. The other routines run as the user edits:
' they route a changed control value into the right table row by parsing the control's name,
' convert pace values when the pace unit changes, and show values while keeping the raw number in
' each control's Tag. The gvboolReady flag turns off the UI-driven updates until the form is
' ready.
Imports Rowpro.DAL
Imports System.Data.OleDb
Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

#Region " Global Variables "
#End Region

#Region " Create "

    ''' <summary>
    ''' Returns True once the session and all its child records are inserted. With no same-name
    ''' session the prompt is skipped and ContinueCreation stays Yes. The Try has no Catch, so a
    ''' database error reaches the caller after the Finally block disposes the command and
    ''' connection.
    ''' </summary>
    Private Function CreateSession(ByVal e As EventArgs) As Boolean

        Dim dsCust As DataSet
        Dim cn As OleDbConnection
        Dim com As OleDbCommand
        Dim rowCust As Integer
        Dim Duration As Integer
        Dim Last As Integer
        Dim Qty As Integer
        Dim RowCustInt As Integer
        Dim Level As Integer
        Dim ContinueCreation As Integer
        Dim intervals As Integer
        Dim rows As Integer

        dsCust = New DataSet
        cn = New OleDbConnection(DBConnectionString)
        ' This one command object is reused for every statement below. Only CommandText and
        ' Parameters change between executions, so each step clears or rebinds the parameters
        ' before it runs.
        com = New OleDbCommand(db.sqlDuplicateSessionCheck, cn)

        CreateSession = False
        ContinueCreation = MsgBoxResult.Yes

        Try
        cn.Open()

        'check to see if a session with the same name already exists for this athlete
        com.Parameters.Add("UserID", clsUser.UserID)
        com.Parameters.Add("Name", TxtName.Text)
        ' Gets the id of this user's session with the same name. If no row matches, ExecuteScalar
        ' returns Nothing, which converts to 0, so 0 means "no duplicate".
        rowCust = com.ExecuteScalar()
        com.Parameters.Clear()

        'if the session already exists, prompt the user if they wish to overwrite the 
        'custom session they created
        If rowCust <> 0 Then
            ContinueCreation = MsgBox("A Custom Session with name '" & TxtName.Text & "' " & _
             "is already being used! Do you wish to replace it?", MsgBoxStyle.YesNo, _
             "Overwrite")
        End If

        'determine the number of interverals, duration  and Work Levels to insert
        With gvobjSessionDS.Tables("[Session]")
            ' For each session type, sets the number of intervals to insert (RowCustInt), the
            ' total Duration stored on the Session record, and the range Level..Qty of
            ' SessionWorkLevel rows copied later.
            Select Case .Rows(0)("TypeId")

                Case 0 'interval

                    If OptTime.Checked Then  '(split = '22:00'
                        ' In time mode the box shows formatted text, and SetCtrlDate keeps the raw
                        ' number in Tag, so the raw Tag value is read here instead of Text.
                        RowCustInt = TxtSplits.Tag  '22,00
                    Else                         '121 (split = 121)
                        RowCustInt = CInt(TxtSplits.Text)
                    End If

                    Last = 1
                    Level = 2
                    Qty = 2
                    Duration = CalcDuration(1, "Active")

                Case 1 'reps
                    RowCustInt = CInt(TxtReps.Text)

                    Last = 1
                    Level = 3
                    Qty = 3
                    ' Every rep has the same active and recovery part. For example, 4 reps with
                    ' CalcDuration results of 60000 and 30000 give 4 × 90000 = 360000.
                    Duration = RowCustInt * (CalcDuration(1, "Active") + CalcDuration(1, "Recovery"))

                Case 2, 4 'free rate, random
                    RowCustInt = gvobjSessionDS.Tables("SessionInterval").Rows.Count

                    Last = 7
                    Level = 1
                    Qty = 7
                    Duration = CalcDuration(RowCustInt, "Active")

                Case 3 'continuous rest
                    RowCustInt = gvobjSessionDS.Tables("SessionInterval").Rows.Count

                    Last = 7
                    Level = 1
                    Qty = 7
                    Duration = CalcDuration(RowCustInt, "Active") + CalcDuration(RowCustInt, "Recovery")
            End Select

        End With

        'if the user elected not to over write the Custom Session, the createsession function ends
        If ContinueCreation = MsgBoxResult.Cancel Then

            CreateSession = True

        ElseIf ContinueCreation = MsgBoxResult.Yes Then

            'inserts a new record in Session
            'if there is a current session with same name, deletes and replaces with new CustSes using old ID
            If rowCust <> 0 Then
                'append rowCust (sessinoId) to both commands columns
                com.Parameters.Add("SessionId", rowCust)

                'delete prior session
                com.CommandText = db.sqlDeleteSessionIntervals
                com.ExecuteNonQuery()
                com.CommandText = db.sqlDeleteSessionWorkLevels
                com.ExecuteNonQuery()
                com.CommandText = db.sqlDeleteSession
                com.ExecuteNonQuery()

                com.Parameters.Clear()
            End If

            'insert the new session
            com.CommandText = db.sqlInsertSession
            com.Parameters.Add("UserId", clsUser.UserID)
            com.Parameters.Add("Name", TxtName.Text)
            com.Parameters.Add("TypeId", gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId"))
            com.Parameters.Add("Duration", Duration)
            com.Parameters.Add("UnitId", gvobjSessionDS.Tables("[Session]").Rows(0)("UnitId"))
            com.Parameters.Add("Pace", ChkPace.Checked)
            com.Parameters.Add("HR", ChkHR.Checked)
            com.Parameters.Add("SPM", ChkSPM.Checked)
            com.Parameters.Add("ChallengeMode", chkChallengeMode.Checked)
            com.Parameters.Add("PaceTypeId", gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId"))
            com.Parameters.Add("Intervals", RowCustInt)

            ' Only the affected-row count is returned here. The new session's id is fetched by the
            ' name lookup just below.
            rowCust = com.ExecuteNonQuery
            com.Parameters.Clear()

            'inserts a new record in SessionInterval
            com.CommandText = db.sqlDuplicateSessionCheck
            com.Parameters.Add("UserId", clsUser.UserID)
            com.Parameters.Add("Name", TxtName.Text)
            ' Looks up the name again to get the id of the row just inserted. Every
            ' SessionInterval and SessionWorkLevel insert is keyed to this id.
            rowCust = com.ExecuteScalar()
            com.Parameters.Clear()


            'determine the interval initial value and count value, then increase the number of 
            'intervals to be created
            If gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") = 0 Then
                ' An interval session stores its split count in the Session record's Intervals
                ' column but gets only one SessionInterval record, so the loop runs once.
                RowCustInt = 1
            End If

            com.CommandText = db.sqlInsertSessionInterval
            com.Parameters.Add("SessionId", rowCust)
            ' These parameters are created with a type but no value. The loop fills in their
            ' values before each ExecuteNonQuery.
            com.Parameters.Add("IntervalNo", OleDbType.Integer)
            com.Parameters.Add("IntervalType", OleDbType.Integer)
            com.Parameters.Add("Duration", OleDbType.Integer)
            com.Parameters.Add("Level", OleDbType.Integer)

            'create the new SessionInterval record,interval by interval
            For intervals = 1 To RowCustInt
                With com.Parameters
                    .Item("IntervalNo").Value = intervals
                    .Item("IntervalType").Value = 1

                    'determine the frist and last interval to insert
                    Select Case gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId")

                        Case 0 'interval
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration")
                            .Item("Level").Value = 2
                        Case 1 'reps
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration")
                            .Item("Level").Value = 3
                        Case 2 'free rate
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("ActiveDuration")
                            .Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("ActiveLevel")
                        Case 3 'continuous rest
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("ActiveDuration")
                            .Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("ActiveLevel")
                        Case 4 'random
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("ActiveDuration")
                            .Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("ActiveLevel")
                    End Select

                    com.ExecuteNonQuery()

                    ' Interval and random sessions match no case below, so they get no recovery
                    ' record.
                    .Item("IntervalType").Value = 0
                    'insert the recovery record
                    Select Case gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId")

                        Case 1 'reps
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryDuration")
                            .Item("Level").Value = gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel")
                            com.ExecuteNonQuery()

                        Case 2 'free rate
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("RecoveryDuration")
                            .Item("Level").Value = 0
                            com.ExecuteNonQuery()
                        Case 3 'continuous rest
                            .Item("Duration").Value = gvobjSessionDS.Tables("SessionInterval").Rows(intervals - 1)("RecoveryDuration")
                            .Item("Level").Value = 2
                            com.ExecuteNonQuery()

                    End Select
                End With
            Next intervals

            'creates a new SessionWorkLevel record,Work Level by Work Level

            com.Parameters.Clear()
            com.CommandText = db.sqlInsertSessionWorkLevel
            com.Parameters.Add("SessionId", rowCust)
            ' SessionWorkLevel row 0 holds the pace tolerance that SetPaceTolValue sets. It is
            ' saved under WorkLevelId -1, apart from the real levels.
            com.Parameters.Add("WorkLevelId", -1)
            com.Parameters.Add("Pace", gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("Pace"))
            com.Parameters.Add("HR", gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("HR"))
            com.Parameters.Add("SPM", gvobjSessionDS.Tables("SessionWorkLevel").Rows(0)("SPM"))
            com.ExecuteNonQuery()

            'Imports the new work level for reps recovery interval
            If gvobjSessionDS.Tables("[Session]").Rows(0)("TypeId") = 1 Then
                ' The reps recovery level index is used both as the WorkLevelId and as the row
                ' index into SessionWorkLevel. This assumes row n describes work level n, as the
                ' loop below also assumes.
                rows = gvobjSessionDS.Tables("SessionInterval").Rows(0)("RecoveryLevel")
                With com.Parameters
                    .Item("WorkLevelId").Value = rows
                    .Item("Pace").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(rows)("Pace")
                    .Item("HR").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(rows)("HR")
                    .Item("SPM").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(rows)("SPM")
                End With
                com.ExecuteNonQuery()
            End If

            ' Interval sessions copy only row 2 and reps only row 3. Free rate, random and
            ' continuous rest copy rows 1 to 7.
            For rows = Level To Qty
                With com.Parameters
                    .Item("WorkLevelId").Value = rows
                    .Item("Pace").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(rows)("Pace")
                    .Item("HR").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(rows)("HR")
                    .Item("SPM").Value = gvobjSessionDS.Tables("SessionWorkLevel").Rows(rows)("SPM")
                End With
                com.ExecuteNonQuery()
            Next rows
            cn.Close()
            cn.Dispose()

            CreateSession = True
        End If
        Finally
            ' This runs on success and on error, so the connection is released even if a statement
            ' throws partway through.
            com.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
        dsCust.Dispose()
    End Function

#End Region

#Region " General Interface Utilities "

#Region " Data Binding "

    ''' <summary>
    ''' Binds ToCtrl's property Member to the same property on FromCtrl, so ToCtrl shows FromCtrl's
    ''' value. Both controls lose any earlier bindings first, so repeated calls never stack up
    ''' bindings.
    ''' </summary>
    Private Sub BindControls(ByVal FromCtrl As Control, ByVal ToCtrl As Control, ByVal Member As String)
        FromCtrl.DataBindings.Clear()
        ToCtrl.DataBindings.Clear()

        ToCtrl.DataBindings.Add(Member, FromCtrl, Member)
    End Sub

#End Region

#Region " Pace Type / Value Change "

    ''' <summary>
    ''' Converts one pace control from FromPaceTypeId to ToPaceTypeId, updates its display, and
    ''' writes the converted value to the Pace column of the matching SessionWorkLevel row.
    ''' </summary>
    Private Sub SetPaceValue(ByVal PaceCtrl As Control, ByVal ToPaceTypeId As Integer, ByVal FromPaceTypeId As Integer)
        Dim intLevel As Integer
        Dim intValue As Integer

        ' The last digit of the control name, Mod 8, gives the SessionWorkLevel row: lblPace3
        ' gives 3, lblPace8 gives 0, and lblPace9 gives 2 for interval and 3 for reps. A name
        ' without a final digit makes CDbl throw.
        intLevel = CDbl(Mid(PaceCtrl.Name, Len(PaceCtrl.Name), 1)) Mod 8
        If Mid(PaceCtrl.Name, Len(PaceCtrl.Name), 1) = "9" Then
            intLevel = gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") + 2
        End If

        ' Pace type 1 is shown as formatted time, with the raw number only in Tag. Converting away
        ' from it therefore reads Tag, converting to it formats the result through SetCtrlDate,
        ' and any other change stays numeric.
        If FromPaceTypeId = 1 Then
            intValue = Pace.ConvertPace(PaceCtrl.Tag, ToPaceTypeId, FromPaceTypeId)
            SetCtrlValue(PaceCtrl, intValue)
        ElseIf ToPaceTypeId = 1 Then
            intValue = Pace.ConvertPace(PaceCtrl.Text, ToPaceTypeId, FromPaceTypeId)
            SetCtrlDate(PaceCtrl, intValue)
        Else
            intValue = Pace.ConvertPace(PaceCtrl.Text, ToPaceTypeId, FromPaceTypeId)
            SetCtrlValue(PaceCtrl, intValue)
        End If

        gvobjSessionDS.Tables("SessionWorkLevel").Rows(intLevel).Item("Pace") = intValue
    End Sub

    ''' <summary>
    ''' When the unit changes, the tolerance in SessionWorkLevel row 0 is reset to a fixed default
    ''' for the new unit (3, 5 or 10) rather than converted. An id outside 1–3 leaves both the row
    ''' and the control unchanged.
    ''' </summary>
    Private Sub SetPaceTolValue(ByVal PaceCtrl As Control, ByVal ToPaceTypeId As Integer)

        Select Case ToPaceTypeId
            Case 1
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(0).Item("Pace") = 3
                SetCtrlDate(PaceCtrl, 3)
            Case 2
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(0).Item("Pace") = 5
                SetCtrlValue(PaceCtrl, 5)
            Case 3
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(0).Item("Pace") = 10
                SetCtrlValue(PaceCtrl, 10)
        End Select
    End Sub

    ''' <summary>
    ''' Switches the session's pace unit. It syncs both sets of option buttons and labels, converts
    ''' the shown pace values, and records the new unit.
    ''' </summary>
    Private Sub SetPaceType(ByVal PaceTypeId As Integer)
        ' Until the form is ready, nothing changes, including the PaceTypeId stored in the
        ' DataSet.
        If gvboolReady = False Then Return

        Select Case PaceTypeId
            Case 1
                LabPace.Text = OptMeter.Text
            Case 2
                LabPace.Text = OptWatts.Text
            Case 3
                LabPace.Text = OptCals.Text
        End Select
        LabPace2.Text = LabPace.Text

        OptMeter.Checked = PaceTypeId = 1
        OptWatts.Checked = PaceTypeId = 2
        OptCals.Checked = PaceTypeId = 3

        OptMeter2.Checked = OptMeter.Checked
        OptWatts2.Checked = OptWatts.Checked
        OptCals2.Checked = OptCals.Checked

        ' The old unit is read before the write at the end of this method, because SetPaceValue
        ' needs it as the source unit.
        Dim intCurrentPaceTypeId As Integer = gvobjSessionDS.Tables("[Session]").Rows(0).Item("PaceTypeId")
        If intCurrentPaceTypeId <> PaceTypeId Then
            ' Interval and reps (TypeId 0 and 1) have one active pace, on lblPace9, plus the
            ' tolerance on lblPace8. The other types convert the seven level labels plus the
            ' tolerance on lblPace0. Both 8 and 0 map to row 0 by Mod 8.
            If gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") < 2 Then
                SetPaceValue(lblPace9, PaceTypeId, intCurrentPaceTypeId)
                SetPaceTolValue(lblPace8, PaceTypeId)
            Else
                SetPaceValue(lblPace1, PaceTypeId, intCurrentPaceTypeId)
                SetPaceValue(lblPace2, PaceTypeId, intCurrentPaceTypeId)
                SetPaceValue(lblPace3, PaceTypeId, intCurrentPaceTypeId)
                SetPaceValue(lblPace4, PaceTypeId, intCurrentPaceTypeId)
                SetPaceValue(lblPace5, PaceTypeId, intCurrentPaceTypeId)
                SetPaceValue(lblPace6, PaceTypeId, intCurrentPaceTypeId)
                SetPaceValue(lblPace7, PaceTypeId, intCurrentPaceTypeId)
                SetPaceTolValue(lblPace0, PaceTypeId)
            End If
        End If
        ' Written last, so each SetPaceValue call above converts from the old unit.
        gvobjSessionDS.Tables("[Session]").Rows(0)("PaceTypeId") = PaceTypeId

    End Sub

#End Region

#Region " ComboBoxes "

    ''' <summary>
    ''' The combo's Tag names the DataSet table it lists. Rows show Description and select by
    ''' WorkLevelId.
    ''' </summary>
    Private Sub FillWorkLevelCmb(ByVal Ctrl As ComboBox)
        Ctrl.DataSource = gvobjSessionDS.Tables(Ctrl.Tag)
        Ctrl.DisplayMember = "Description"
        Ctrl.ValueMember = "WorkLevelId"
    End Sub

    ''' <summary>
    ''' Selects the item whose first column equals Index. For example, if the rows' first-column
    ''' values are 0, 3, 5, then Index 5 selects position 2. The row position is used as the list
    ''' position, so the two must be in the same order.
    ''' </summary>
    Private Sub SetComboBoxSelection(ByVal Ctrl As ComboBox, ByVal Index As Integer)
        Dim RowIndex As Integer = 0

        For Each Row As DataRow In gvobjSessionDS.Tables(Ctrl.Tag).Rows
            If Row(0) = Index Then
                Ctrl.SelectedIndex = RowIndex
                Return
            End If

            RowIndex += 1
        Next

        ' No row matched, so any current selection is cleared.
        Ctrl.SelectedIndex = -1
    End Sub

#End Region

#Region " Value Assignments "

    ''' <summary>
    ''' Routes a value edited in a control into the DataSet, based on the control's name, with the
    ''' level taken from the name's last digit.
    ''' </summary>
    Private Sub SetValue(ByVal Ctrl As String, ByVal Value As Integer)
        If gvboolReady = False Then Return

        ' For example, "txtActive9" becomes "ACTIVE9" and "lblPace3" becomes "PACE3". A name
        ' ending in a non-digit, such as "txtActiveX", becomes "ACTIVEX", keeps its full text and
        ' gets Level 0, which is why the cases below also accept the X forms.
        Dim TempStr As Object = Replace(Replace(Ctrl.ToUpper, "TXT", ""), "LBL", "")
        Dim Level As Object = Mid(TempStr, TempStr.length, 1)
        If IsNumeric(Level) Then
            ' Digits 0–7 stay as they are and 8 becomes 0. Here 9 depends on the selected session
            ' tab (2 for tab 0, otherwise 3), whereas SetPaceValue uses the stored TypeId for the
            ' same case.
            Select Case CInt(Level)
                Case Is < 9
                    Level = Level Mod 8
                Case 9      'find out if we need to change the recovery values
                    If TabSessionType.SelectedIndex = 0 Then
                        Level = 2
                    Else
                        Level = 3
                    End If
            End Select

            TempStr = Mid(TempStr, 1, TempStr.length - 1)
        Else
            Level = 0
        End If

        Select Case TempStr
            Case "ACTIVE", "ACTIVEX"
                SetSessionIntervalValue(Value, Level & "," & 2)

                ' Keeps Intervals between ActiveDuration \ 20 and ActiveDuration. For example,
                ' with ActiveDuration 1200 the range is 60 to 1200, so 30 is raised to 60 and 1500
                ' is lowered to 1200.
                If gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") < gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20 Then
                    gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") \ 20
                ElseIf gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") > gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration") Then
                    gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals") = gvobjSessionDS.Tables("SessionInterval").Rows(0)("ActiveDuration")
                End If

                ' The clamped splits value is shown as time or as a plain number, matching the
                ' measure the user has selected.
                If OptTime.Checked Then
                    SetCtrlDate(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                Else
                    SetCtrlValue(TxtSplits, gvobjSessionDS.Tables("[Session]").Rows(0)("Intervals"))
                End If
            Case "RECOVERY", "RECOVERYX"
                SetSessionIntervalValue(Value, Level & "," & 4)
            Case "PACE"
                ' Pace, HR and SPM are written straight to the SessionWorkLevel row picked by the
                ' parsed level.
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(CInt(Level)).Item("Pace") = Value
            Case "HR"
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(CInt(Level)).Item("HR") = Value
            Case "SPM"
                gvobjSessionDS.Tables("SessionWorkLevel").Rows(CInt(Level)).Item("SPM") = Value
            Case Else
                ' A name that matches no known field is treated as a change to the interval
                ' settings.
                Interval_Changed()
        End Select
    End Sub

    ''' <summary>
    ''' Shows a millisecond count as formatted text and keeps the raw number in Tag, where
    ''' CreateSession and SetPaceValue read it back.
    ''' </summary>
    Private Sub SetCtrlDate(ByVal Ctrl As System.Windows.Forms.Control, ByVal value As Integer)

        Ctrl.Text = formula.MillisecondsToString(value, 0)
        Ctrl.Tag = value

    End Sub

    ''' <summary>
    ''' Text and Tag both hold the number, so any reader of Tag gets the same value whichever setter
    ''' was used.
    ''' </summary>
    Private Sub SetCtrlValue(ByVal Ctrl As System.Windows.Forms.Control, ByVal value As Integer)
        Ctrl.Text = value
        Ctrl.Tag = value
    End Sub

#End Region

#Region " Level Appropriate Value Assignments "

    ''' <summary>
    ''' Sets the recovery work level of every interval to Level, and raises any active level below 3
    ''' up to 3. SessionInterval row i must line up with DisplayInterval row i, since both are
    ''' changed together.
    ''' </summary>
    Private Sub SetRecoveryValues(ByVal Level As Integer)
        Dim i As Integer
        Dim Row As DataRow
        Dim RowDisp As DataRow

        For i = 0 To gvobjSessionDS.Tables("SessionInterval").Rows.Count - 1
            Row = gvobjSessionDS.Tables("SessionInterval").Rows(i)
            RowDisp = gvobjSessionDS.Tables("DisplayInterval").Rows(i)

            'if the active level is lower than HMR raise it to HMR, converting the duration
            'of a time based level since more distance is covered over time than at the target pace
            If Row("ActiveLevel") < 3 Then
                ' Only a level-0 active part in distance mode has its duration rescaled. For
                ' example, a displayed 270 becomes CInt(270 / 0.27) = 1000.
                If Row("ActiveLevel") = 0 AndAlso Not OptTime.Checked Then
                    Row("ActiveDuration") = CInt(RowDisp("ActiveDuration") / 0.27)
                    RowDisp("ActiveDuration") = Row("ActiveDuration")
                End If

                Row("ActiveLevel") = 3
                RowDisp("ActiveLevel") = WorkLevelName(WorkLevelID(3))
            End If

            ' In distance mode a recovery duration is multiplied by 0.27 when moving to level 7
            ' and divided by 0.27 when moving off a level-0 recovery. For example, 1000 becomes
            ' 270, and 270 becomes 1000 again. The scaled value is shown as formatted time; the
            ' unscaled one is shown as a plain number.
            If Level = 7 AndAlso Not OptTime.Checked AndAlso Row("RecoveryLevel") <> 0 Then
                Row("RecoveryDuration") = CInt(Row("RecoveryDuration") * 0.27)
                RowDisp("RecoveryDuration") = formula.MillisecondsToString(Row("RecoveryDuration"), 0)
            ElseIf Level <> 7 AndAlso Not OptTime.Checked AndAlso Row("RecoveryLevel") = 0 Then
                Row("RecoveryDuration") = CInt(Row("RecoveryDuration") / 0.27)
                RowDisp("RecoveryDuration") = Row("RecoveryDuration")
            End If
            ' The table stores the level id and the display table stores the level name, both
            ' looked up from Level.
            Row("RecoveryLevel") = WorkLevelID(Level)
            RowDisp("RecoveryLevel") = WorkLevelName(Level)
        Next i
    End Sub

#End Region

#End Region

End Class
