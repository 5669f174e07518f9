' Lets the user edit session values in place on the custom session form. One shared editor (a
' numeric up-down, a date-time picker, a pace-time picker or the level combo) is laid over the
' clicked label, text box or interval grid cell and loaded with a value clamped to that field's
' range. The target control is stored in gvobjCurrentNUDControl, gvobjCurrentDTPControl,
' gvobjCurrentPTPControl or gvobjCurrentControl. On Leave the editor writes its value back, either
' through SetValue or into the SessionInterval and DisplayInterval tables. Opening a numeric or
' pace editor first commits any edit still pending in that editor. Helpers move or copy interval
' rows, and option handlers turn radio choices into pace-type and variable-interval codes.
Imports RowPro.Controls
Imports System.Windows.Forms
Imports RowPro.DK.sessionTypes

Partial Public Class frmCustomSessionStudio
    Inherits Template
#Region "  Enumerations  "
    ''' <summary>
    ''' Each alias has the same number as its partner, so either name matches the same stored value:
    ''' FixedDistance and VariableIntervalEasy are both 3, and Just_Row_Intervals_Active and
    ''' FixedIntervalNone are both 12.
    ''' </summary>
    Public Enum Type
        Continuous = 0
        FixedInterval = 1
        VariableIntervalStop = 2
        VariableIntervalEasy = 3
        VariableIntervalNone = 4
        FixedIntervalNone = 12
        ' Names the load and save code (frmCustomSessionStudio.Load.vb, .Save.vb) uses for the same types.
        Just_Row = Continuous
        VariableInterval = VariableIntervalStop
        Just_Row_Intervals = FixedInterval
        FlexibleInterval = VariableIntervalNone
        Just_Row_Intervals_Active = FixedIntervalNone
        FixedDistance = VariableIntervalEasy
    End Enum
    ''' <summary>
    ''' Grid columns of the active and recovery durations, as SetSessionIntervalValue reads them.
    ''' </summary>
    Public Enum SessionVal
        Active = 2
        Recovery = 4
    End Enum
    ''' <summary>
    ''' Values 0 to 2 are equal by number to Type.Continuous, Type.FixedInterval and
    ''' Type.VariableIntervalStop.
    ''' </summary>
    Public Enum CustomType
        Continuous = 0
        FixedInterval = 1
        VariableInterval = 2
    End Enum
#End Region
    ''' <summary>
    ''' Swaps the two level and two duration columns between RowIndex and RowIndex + Offset in the
    ''' named table, and leaves any other columns alone. An Offset of -1 moves a row up and +1 moves
    ''' it down. Both rows must exist, or the Rows indexer throws.
    ''' </summary>
    Private Sub MoveInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        Dim objTemp As DataTable = gvobjSessionDS.Tables(Table)
        Dim vActiveLevel, vActiveMeasure As Object
        Dim vRecoveryLevel, vRecoveryMeasure As Object

        ' RowIndex's four values are saved before they are overwritten, so they can be written
        ' into the other row afterwards.
        vActiveLevel = objTemp.Rows(RowIndex).Item("ActiveLevel")
        vActiveMeasure = objTemp.Rows(RowIndex).Item("ActiveDuration")
        vRecoveryLevel = objTemp.Rows(RowIndex).Item("RecoveryLevel")
        vRecoveryMeasure = objTemp.Rows(RowIndex).Item("RecoveryDuration")

        objTemp.Rows(RowIndex).Item("ActiveLevel") = objTemp.Rows(RowIndex + Offset).Item("ActiveLevel")
        objTemp.Rows(RowIndex).Item("ActiveDuration") = objTemp.Rows(RowIndex + Offset).Item("ActiveDuration")
        objTemp.Rows(RowIndex).Item("RecoveryLevel") = objTemp.Rows(RowIndex + Offset).Item("RecoveryLevel")
        objTemp.Rows(RowIndex).Item("RecoveryDuration") = objTemp.Rows(RowIndex + Offset).Item("RecoveryDuration")

        objTemp.Rows(RowIndex + Offset).Item("ActiveLevel") = vActiveLevel
        objTemp.Rows(RowIndex + Offset).Item("ActiveDuration") = vActiveMeasure
        objTemp.Rows(RowIndex + Offset).Item("RecoveryLevel") = vRecoveryLevel
        objTemp.Rows(RowIndex + Offset).Item("RecoveryDuration") = vRecoveryMeasure

    End Sub
    ''' <summary>
    ''' Overwrites the four interval columns of row RowIndex + Offset with those of RowIndex. The
    ''' source row keeps its values, so the two rows end up as duplicates.
    ''' </summary>
    Private Sub CopyInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        Dim objTemp As DataTable = gvobjSessionDS.Tables(Table)

        objTemp.Rows(RowIndex + Offset).Item("ActiveLevel") = objTemp.Rows(RowIndex).Item("ActiveLevel")
        objTemp.Rows(RowIndex + Offset).Item("ActiveDuration") = objTemp.Rows(RowIndex).Item("ActiveDuration")
        objTemp.Rows(RowIndex + Offset).Item("RecoveryLevel") = objTemp.Rows(RowIndex).Item("RecoveryLevel")
        objTemp.Rows(RowIndex + Offset).Item("RecoveryDuration") = objTemp.Rows(RowIndex).Item("RecoveryDuration")
    End Sub
    ''' <summary>
    ''' Copies each row onto the next one, walking downward, so FromRowIndex's values spread to
    ''' every later row. Example: rows A, B, C, D with FromRowIndex 1 give row 2 = B, then row 3 =
    ''' B, so the result is A, B, B, B. Both tables are changed in step so the display matches the
    ''' stored data.
    ''' </summary>
    Private Sub CopyDownInterval(ByVal FromRowIndex As Integer)
        ' The bound comes only from SessionInterval's row count, so DisplayInterval needs at least
        ' as many rows.
        While FromRowIndex < (gvobjSessionDS.Tables("SessionInterval").Rows.Count - 1)
            CopyInterval("SessionInterval", FromRowIndex, 1)
            CopyInterval("DisplayInterval", FromRowIndex, 1)
            FromRowIndex += 1
        End While

    End Sub
    ''' <summary>
    ''' The grid column is turned into a table column by its style's MappingName, not by position.
    ''' The result is an untyped Object taken straight from the SessionInterval row under the
    ''' current cell.
    ''' </summary>
    Private Function GetSessionIntervalValue()
        Return gvobjSessionDS.Tables("SessionInterval").Rows(DGrIntervals.CurrentCell.RowNumber).Item _
                  (DGrIntervals.TableStyles(0).GridColumnStyles(DGrIntervals.CurrentCell.ColumnNumber).MappingName)
    End Function
    ''' <summary>
    ''' Always reads the column mapped by grid column style 3, on the current row, whatever column
    ''' is selected.
    ''' </summary>
    Private Function GetSessionIntervalRecoveryValue()
        Return gvobjSessionDS.Tables("SessionInterval").Rows(DGrIntervals.CurrentCell.RowNumber).Item _
                    (DGrIntervals.TableStyles(0).GridColumnStyles(3).MappingName)
    End Function
    ''' <summary>
    ''' Index is a "row,column" string, the same one the shared editors keep in their Tag. Level
    ''' columns receive a level chosen by index, and duration columns receive a raw number. Any
    ''' column other than 1 to 4 leaves ColumnName unset, so neither case matches, but
    ''' Interval_Changed still runs.
    ''' </summary>
    Private Sub SetSessionIntervalValue(ByVal Value As Integer, ByVal Index As String)
        Dim Row As Integer
        Dim Column As Integer
        Dim ColumnName As String
        ' Example: Index "2,4" gives Row = 2 from the text before the comma and Column = 4 from
        ' the text after it. The strings are converted implicitly to Integer.
        Row = Mid(Index, 1, InStr(Index, ",") - 1)
        Column = Mid(Index, InStr(Index, ",") + 1)

        Select Case Column
            Case 1
                ColumnName = "ActiveLevel"
            Case 2
                ColumnName = "ActiveDuration"
            Case 3
                ColumnName = "RecoveryLevel"
            Case 4
                ColumnName = "RecoveryDuration"
        End Select
        Select Case ColumnName
            Case "ActiveLevel", "RecoveryLevel"
                ' Value is a list index, usually CmbLevel.SelectedIndex. The data table keeps
                ' WorkLevelID(Value), while the display table shows WorkLevelName(Value).
                gvobjSessionDS.Tables("SessionInterval").Rows(Row).Item(ColumnName) = WorkLevelID(Value)
                gvobjSessionDS.Tables("DisplayInterval").Rows(Row).Item(ColumnName) = WorkLevelName(Value)
            Case "ActiveDuration", "RecoveryDuration"
                gvobjSessionDS.Tables("SessionInterval").Rows(Row).Item(ColumnName) = Value
                ' Or evaluates both sides. A duration is shown as time text when the time option
                ' is checked or the stored value is 0. Otherwise the raw number is shown: with
                ' time unchecked, 500 shows as 500, but 0 goes through MillisecondsToString.
                If (OptTime.Checked Or gvobjSessionDS.Tables("SessionInterval").Rows(Row).Item(ColumnName) = 0) Then
                    gvobjSessionDS.Tables("DisplayInterval").Rows(Row).Item(ColumnName) = _
                            formula.MillisecondsToString(Value, 0)
                Else
                    gvobjSessionDS.Tables("DisplayInterval").Rows(Row).Item(ColumnName) = Value
                End If

        End Select
        Interval_Changed()
    End Sub

    ''' <summary>
    ''' Returns early until the form is ready. It then commits any numeric edit still open, so that
    ''' edit is written to its own control before this one takes over.
    ''' </summary>
    Private Sub EditNumber(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If gvboolReady = False Then Return
        LeaveNumericUpDown()
        SetLocationAndSize(NumericUpDown, Ctrl)
        NumericUpDown.Maximum = Max
        NumericUpDown.Minimum = Min
        NumericUpDown.Increment = Increment
        ' NumericUpDown.Value throws if it is set outside Minimum..Maximum, so the text is clamped
        ' first. Example: EditHeartRate on "60" shows 80. CDbl throws on text that isn't numeric.
        If CDbl(Ctrl.Text) < Min Then
            NumericUpDown.Value = NumericUpDown.Minimum
        ElseIf CDbl(Ctrl.Text) > Max Then
            NumericUpDown.Value = NumericUpDown.Maximum
        Else
            NumericUpDown.Value = CDec(Ctrl.Text)
        End If
        ' LeaveNumericUpDown reads this field to know where the value goes.
        gvobjCurrentNUDControl = Ctrl
        Ctrl.Invalidate()
        NumericUpDown.Visible = True
        NumericUpDown.BringToFront()
        NumericUpDown.Focus()
        NumericUpDown.Select()

    End Sub
    ''' <summary>
    ''' Adds up the Location of BaseCtrl and each of its ancestors until it reaches the child of the
    ''' selected tab page. The editor therefore needs to sit in that tab page's coordinates, and
    ''' BaseCtrl must lie inside the selected page.
    ''' </summary>
    Private Sub SetLocationAndSize(ByRef ShowCtrl As Control, ByVal BaseCtrl As Control)
        Dim Left As Integer
        Dim Top As Integer
        Dim offSet As Integer
        Left = 0
        Top = 0
        Dim obj
        obj = BaseCtrl
        offSet = 0
        ' Labels get a 2-pixel border: the editor moves 2 pixels up and left and grows by 4.
        ' Example: a label at (10,20), 50x15, in a panel at (5,5) gives an editor at (13,23),
        ' 54x19.
        If TypeOf BaseCtrl Is Label Then
            offSet = 2
        End If
        Left += BaseCtrl.Location.X - offSet
        Top += BaseCtrl.Location.Y - offSet
        While obj.Parent.Name <> TabSessionType.TabPages(TabSessionType.SelectedIndex).Name
            Left += obj.Parent.Location.X
            Top += obj.Parent.Location.Y
            obj = obj.Parent
        End While
        ' For the grid, the editor covers only the current cell, using the cell's bounds, its
        ' column style width and the grid's preferred row height.
        If BaseCtrl Is DGrIntervals Then
            ShowCtrl.Location = New Point(Left + DGrIntervals.GetCurrentCellBounds.Left, Top + DGrIntervals.GetCurrentCellBounds.Top)
            ShowCtrl.Size = New Size(DGrIntervals.TableStyles(0).GridColumnStyles(DGrIntervals.CurrentCell.ColumnNumber).Width, DGrIntervals.PreferredRowHeight)
        Else
            ShowCtrl.Location = New Point(Left, Top)
            ShowCtrl.Height = BaseCtrl.Height + (2 * offSet)
            ShowCtrl.Width = BaseCtrl.Width + (2 * offSet)
        End If

        ' Keeps the drop-down list as wide as the resized combo.
        If ShowCtrl Is CmbLevel Then
            CmbLevel.DropDownWidth = CmbLevel.Size.Width
        End If
    End Sub
    ''' <summary>
    ''' Max and Min are seconds, turned into dates for the picker's range. Ctrl.Tag holds the
    ''' current seconds and is compared late-bound. Unlike EditNumber, this does not first commit a
    ''' pending edit.
    ''' </summary>
    Private Sub EditDateTime(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If gvboolReady = False Then Return

        SetLocationAndSize(DateTimePicker, Ctrl)

        DateTimePicker.MaxDate = formula.SecondstoDate(Max)
        DateTimePicker.MinDate = formula.SecondstoDate(Min)

        ' The value is clamped to the range, so an out-of-range Tag shows MinDate or MaxDate.
        If Ctrl.Tag < Min Then
            DateTimePicker.Value = DateTimePicker.MinDate
        ElseIf Ctrl.Tag > Max Then
            DateTimePicker.Value = DateTimePicker.MaxDate
        Else
            DateTimePicker.Value = formula.SecondstoDate(CInt(Ctrl.Tag))
        End If
        gvobjCurrentDTPControl = Ctrl
        Ctrl.Invalidate()
        DateTimePicker.Visible = True
        DateTimePicker.BringToFront()
        DateTimePicker.Focus()
        DateTimePicker.Select()

    End Sub
    ''' <summary>
    ''' The pending pace edit is committed before the ready check, so it is written back even while
    ''' the form is still loading.
    ''' </summary>
    Private Sub EditPaceTime(ByVal Ctrl As Control, Optional ByVal Max As Decimal = 480, Optional ByVal Min As Decimal = 60, Optional ByVal Increment As Integer = 1)
        LeavePaceTimeTicker()

        If gvboolReady = False Then Return

        SetLocationAndSize(PaceTimePicker, Ctrl)
        PaceTimePicker.MaxTime = Max
        PaceTimePicker.MinTime = Min
        ' Ctrl.Tag holds the numeric time. It is clamped into MinTime..MaxTime before it is
        ' assigned.
        If Ctrl.Tag < Min Then
            PaceTimePicker.Time = PaceTimePicker.MinTime
        ElseIf Ctrl.Tag > Max Then
            PaceTimePicker.Time = PaceTimePicker.MaxTime
        Else
            PaceTimePicker.Time = CDec(Ctrl.Tag)
        End If
        gvobjCurrentPTPControl = Ctrl
        Ctrl.Invalidate()
        PaceTimePicker.Visible = True
        PaceTimePicker.BringToFront()
        PaceTimePicker.Focus()
        PaceTimePicker.Select()
    End Sub

    ''' <summary>
    ''' Rows 8 and 0 of heart rate and stroke rate open the narrow tolerance editors; the other rows
    ''' open the full-range editors.
    ''' </summary>
    Private Sub TxtHR8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR8.Enter
        EditHeartRateTol(TxtHR8)
    End Sub

    Private Sub TxtSPM8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM8.Enter
        EditStrokePerMinTol(TxtSPM8)

    End Sub

    Private Sub TxtHR9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR9.Enter
        EditHeartRate(TxtHR9)
    End Sub

    Private Sub TxtSPM9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM9.Enter
        EditStrokePerMin(TxtSPM9)

    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on Click, like the other pace labels.
    ''' </summary>
    Private Sub lblPace8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace8.Click
        EditPaceTol(lblPace8)

    End Sub

    Private Sub lblPace9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace9.Click
        EditPace(lblPace9)

    End Sub
    ''' <summary>
    ''' With the time or rest option checked, recovery is edited as a pace time from 0 to 5400 in
    ''' steps of 1. Otherwise it is a number from 100 to 20000 in steps of 250.
    ''' </summary>
    Private Sub EditRecovery(ByVal Ctrl As Control)

        If OptTime.Checked Or OptRest.Checked Then
            EditPaceTime(Ctrl, 5400, 0, 1)
        Else
            EditNumber(Ctrl, 20000, 100, 250)
        End If
    End Sub
    ''' <summary>
    ''' Active is a number from 100 to 50000 in steps of 500 unless the time option is checked. In
    ''' that case it is a pace time from 20 to 13500.
    ''' </summary>
    Private Sub EditActive(ByVal Ctrl As Control)

        If Not OptTime.Checked Then
            EditNumber(Ctrl, 50000, 100, 500)
        Else
            EditPaceTime(Ctrl, 13500, 20)
        End If

    End Sub
    ''' <summary>
    ''' Reads PaceTypeId from the single [Session] row, using the same 1, 2 and 3 codes that the
    ''' Meter, Watts and Cals options pass to SetPaceType. Code 1 opens the pace picker from 0 to
    ''' 480. Code 2 opens a number from 10 to 1620 in steps of 10. Code 3 opens a number from 350 to
    ''' 5874 in steps of 50. Any other code opens nothing.
    ''' </summary>
    Private Sub EditPace(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        Dim PaceType As Object = gvobjSessionDS.Tables("[Session]").Rows(0).Item("PaceTypeId")
        Select Case PaceType
            Case 1
                EditPaceTime(Ctrl, 480, 0)
            Case 2
                EditNumber(Ctrl, 1620, 10, 10)
            Case 3
                EditNumber(Ctrl, 5874, 350, 50)
        End Select
    End Sub
    ''' <summary>
    ''' These are tolerance ranges on the same codes: a pace time from 1 to 10, a number from 1 to
    ''' 10, or a number from 1 to 50 in steps of 5.
    ''' </summary>
    Private Sub EditPaceTol(ByVal Ctrl As Control)
        Dim PaceType As Object = gvobjSessionDS.Tables("[Session]").Rows(0).Item("PaceTypeId")
        Select Case PaceType
            Case 1
                EditPaceTime(Ctrl, 10, 1)
            Case 2
                EditNumber(Ctrl, 10, 1, 1)
            Case 3
                EditNumber(Ctrl, 50, 1, 5)
        End Select

    End Sub

    Private Sub lblRecoveryX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRecoveryX.Click
        EditRecovery(lblRecoveryX)

    End Sub

#Region "    Edit Interval    "

    ''' <summary>
    ''' The shared editor opens once the click or key that entered the box is handled (opened
    ''' within the click, Mono leaves the mouse captured by this box).
    ''' </summary>
    Private Sub TxtReps_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtReps.Enter
        BeginInvoke(New MethodInvoker(Sub() EditNumber(TxtReps, 30, 1, 1)))
    End Sub


    Private Sub lblActiveX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblActiveX.Click
        ' Pending window messages run before the editor is placed and focused.
        Application.DoEvents()
        EditActive(lblActiveX)

    End Sub

    Private Sub TxtSplits_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSplits.Enter
    End Sub


    Private Sub NumericUpDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown.Leave
        LeaveNumericUpDown()
    End Sub
    ''' <summary>
    ''' Commits the numeric editor, unless focus is still on the cell or control being edited; in
    ''' that case focus returns to the editor and it stays open. With no target recorded, it only
    ''' hides the editor.
    ''' </summary>
    Private Sub LeaveNumericUpDown()
        If Not IsNothing(gvobjCurrentNUDControl) Then

            ' Grid mode is chosen by gvobjCurrentControl, not by the recorded numeric target.
            If gvobjCurrentControl Is DGrIntervals Then
                If DGrIntervals.ContainsFocus = True Then
                    ' The current cell builds the same "row,column" text that the editor's Tag
                    ' holds. Example: row 2, column 4 gives "2,4".
                    If DGrIntervals.CurrentCell.RowNumber & "," & DGrIntervals.CurrentCell.ColumnNumber = NumericUpDown.Tag Then
                        NumericUpDown.Focus()
                        Return
                    End If
                End If
                SetSessionIntervalValue(CInt(NumericUpDown.Value), CStr(NumericUpDown.Tag))

                ' Clearing the Tag stops a later Leave from writing the value to the same cell
                ' again.
                NumericUpDown.Tag = ""
            Else
                If gvobjCurrentNUDControl.ContainsFocus = True Then
                    NumericUpDown.Focus()
                    Return
                End If
                gvobjCurrentNUDControl.Text = CStr(NumericUpDown.Value)
                SetValue(gvobjCurrentNUDControl.Name, CInt(NumericUpDown.Value))
            End If
        End If

        ' Clearing the target makes the next call a plain hide.
        NumericUpDown.Visible = False
        gvobjCurrentNUDControl = Nothing
    End Sub
    ''' <summary>
    ''' Works the same way as LeaveNumericUpDown. LostFocus is raised on the grid or control before
    ''' focus returns to the picker. The value is stored as seconds, converted from the picker's
    ''' date.
    ''' </summary>
    Private Sub DateTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker.Leave
        If Not IsNothing(gvobjCurrentDTPControl) Then

            If gvobjCurrentDTPControl Is DGrIntervals Then
                If DGrIntervals.ContainsFocus = True Then
                    If DGrIntervals.CurrentCell.RowNumber & "," & DGrIntervals.CurrentCell.ColumnNumber = DateTimePicker.Tag Then
                        InvokeLostFocus(DGrIntervals, e)
                        DateTimePicker.Focus()
                        Return
                    End If
                End If
                SetSessionIntervalValue(formula.DatetoSeconds(DateTimePicker.Value), CStr(DateTimePicker.Tag))

                DateTimePicker.Tag = ""
            Else
                If gvobjCurrentDTPControl.ContainsFocus = True Then
                    InvokeLostFocus(gvobjCurrentDTPControl, e)
                    DateTimePicker.Focus()
                    Return
                End If
                ' The text uses the picker's custom format, while Tag keeps the seconds that
                ' SetValue and the next EditDateTime read.
                gvobjCurrentDTPControl.Text = Format(DateTimePicker.Value, DateTimePicker.CustomFormat)
                gvobjCurrentDTPControl.Tag = formula.DatetoSeconds(DateTimePicker.Value)
                SetValue(gvobjCurrentDTPControl.Name, CInt(gvobjCurrentDTPControl.Tag))
            End If
        End If

        DateTimePicker.Visible = False
        gvobjCurrentDTPControl = Nothing

    End Sub
    Private Sub PaceTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaceTimePicker.Leave
        LeavePaceTimeTicker()
    End Sub
    ''' <summary>
    ''' Always writes back and hides; there is no focus check.
    ''' </summary>
    Private Sub LeavePaceTimeTicker()
        If Not IsNothing(gvobjCurrentPTPControl) Then
            gvobjCurrentPTPControl.Tag = PaceTimePicker.Time

            gvobjCurrentPTPControl.Text = PaceTimePicker.Text
            ' CInt on a Decimal rounds half to even, so a Tag of 90.5 is saved as 90.
            SetValue(gvobjCurrentPTPControl.Name, CInt(gvobjCurrentPTPControl.Tag))
        End If
        PaceTimePicker.Visible = False
        gvobjCurrentPTPControl = Nothing
    End Sub

    ''' <summary>
    ''' Grid cells are committed through SetSessionIntervalValue with the selected index. For any
    ''' other target the combo is only hidden.
    ''' </summary>
    Private Sub CmbLevel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbLevel.Leave
        If gvobjCurrentControl Is DGrIntervals Then
            If DGrIntervals.ContainsFocus = True Then
                If DGrIntervals.CurrentCell.RowNumber & "," & DGrIntervals.CurrentCell.ColumnNumber = CmbLevel.Tag Then

                    InvokeLostFocus(DGrIntervals, e)
                    CmbLevel.Focus()
                    Return
                End If
            End If
            SetSessionIntervalValue(CmbLevel.SelectedIndex, CStr(CmbLevel.Tag))

            CmbLevel.Tag = ""
        End If

        CmbLevel.Visible = False
        ' gvobjCurrentControl is cleared even outside grid mode, so a later LeaveNumericUpDown no
        ' longer takes the grid path.
        gvobjCurrentControl = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Each handler acts only when its option becomes checked, so the unchecking event of the other
    ''' option does nothing. Both sets of options map Meter, Watts and Cals to 1, 2 and 3.
    ''' </summary>
    Private Sub OptMeter2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptMeter2.CheckedChanged
        If OptMeter2.Checked Then
            SetPaceType(1)
        End If
    End Sub

    Private Sub OptWatts2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptWatts2.CheckedChanged
        If OptWatts2.Checked Then
            SetPaceType(2)
        End If

    End Sub

    Private Sub OptCals2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptCals2.CheckedChanged
        If OptCals2.Checked Then
            SetPaceType(3)
        End If

    End Sub

    Private Sub OptMeter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptMeter.CheckedChanged
        If OptMeter.Checked Then
            SetPaceType(1)
        End If

    End Sub

    Private Sub OptWatts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptWatts.CheckedChanged
        If OptWatts.Checked Then
            SetPaceType(2)
        End If

    End Sub

    Private Sub OptCals_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptCals.CheckedChanged
        If OptCals.Checked Then
            SetPaceType(3)
        End If

    End Sub

    Private Sub lblPace7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace7.Click
        EditPace(lblPace7)

    End Sub

    Private Sub lblPace6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace6.Click
        EditPace(lblPace6)

    End Sub

    Private Sub lblPace5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace5.Click
        EditPace(lblPace5)

    End Sub

    Private Sub lblPace4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace4.Click
        EditPace(lblPace4)

    End Sub

    Private Sub lblPace3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace3.Click
        EditPace(lblPace3)

    End Sub

    Private Sub lblPace2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace2.Click
        EditPace(lblPace2)

    End Sub

    Private Sub lblPace1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace1.Click
        EditPace(lblPace1)

    End Sub

    ''' <summary>
    ''' Label 0, like label 8, edits a tolerance instead of a pace.
    ''' </summary>
    Private Sub lblPace0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace0.Click
        EditPaceTol(lblPace0)

    End Sub

    Private Sub TxtHR7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR7.Enter
        EditHeartRate(TxtHR7)

    End Sub
    Private Sub TxtHR6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR6.Enter
        EditHeartRate(TxtHR6)

    End Sub
    Private Sub TxtHR5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR5.Enter
        EditHeartRate(TxtHR5)

    End Sub
    Private Sub TxtHR4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR4.Enter
        EditHeartRate(TxtHR4)

    End Sub
    Private Sub TxtHR3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR3.Enter
        EditHeartRate(TxtHR3)

    End Sub
    Private Sub TxtHR2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR2.Enter
        EditHeartRate(TxtHR2)

    End Sub
    Private Sub TxtHR1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR1.Enter
        EditHeartRate(TxtHR1)

    End Sub
    Private Sub TxtHR0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHR0.Enter
        EditHeartRateTol(TxtHR0)

    End Sub
    Private Sub TxtSPM7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM7.Enter
        EditStrokePerMin(TxtSPM7)

    End Sub
    Private Sub TxtSPM6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM6.Enter
        EditStrokePerMin(TxtSPM6)

    End Sub
    Private Sub TxtSPM5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM5.Enter
        EditStrokePerMin(TxtSPM5)

    End Sub
    Private Sub TxtSPM4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM4.Enter
        EditStrokePerMin(TxtSPM4)

    End Sub
    Private Sub TxtSPM3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM3.Enter
        EditStrokePerMin(TxtSPM3)

    End Sub
    Private Sub TxtSPM2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM2.Enter
        EditStrokePerMin(TxtSPM2)

    End Sub
    Private Sub TxtSPM1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM1.Enter
        EditStrokePerMin(TxtSPM1)

    End Sub
    Private Sub TxtSPM0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSPM0.Enter
        EditStrokePerMinTol(TxtSPM0)

    End Sub

    ''' <summary>
    ''' Heart rate is 80 to 240 and stroke rate is 15 to 80, both in steps of 1.
    ''' </summary>
    Private Sub EditHeartRate(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 240, 80, 1)
    End Sub
    Private Sub EditStrokePerMin(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 80, 15, 1)
    End Sub
    ''' <summary>
    ''' Tolerances are 1 to 20 for heart rate and 1 to 5 for stroke rate.
    ''' </summary>
    Private Sub EditHeartRateTol(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 20, 1, 1)
    End Sub
    Private Sub EditStrokePerMinTol(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 5, 1, 1)
    End Sub

    Private Sub DGrIntervals_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGrIntervals.Click
        GridButtonsEnable()
    End Sub

    ''' <summary>
    ''' Syncs the three options with the id. Setting Checked only raises CheckedChanged when the
    ''' value changes, and the handlers act only on checking, so this does not loop.
    ''' </summary>
    Private Sub SetVarIntType(ByVal VarIntTypeId As Int32, ByVal e As System.EventArgs)
        OptClassic.Checked = (VarIntTypeId = 1)
        OptModern.Checked = (VarIntTypeId = 2)
        OptFreestyle.Checked = (VarIntTypeId = 3)
        ' Challenge mode is allowed only for id 3, and is cleared for any other id.
        chkChallengeMode.Enabled = (VarIntTypeId = 3)
        If VarIntTypeId <> 3 Then
            chkChallengeMode.Checked = False
        End If
        ' Before the form is ready, only the controls are updated.
        If gvboolReady = False Then
            Return
        End If
        ' The stored TypeId is one more than the id: Classic 1 becomes 2 and Freestyle 3 becomes
        ' 4. The tab handler then reruns for the new type.
        gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") = VarIntTypeId + 1
        TabSessionType_SelectedIndexChanged(Me, e)

    End Sub
    Private Sub OptClassic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptClassic.CheckedChanged
        If OptClassic.Checked Then
            SetVarIntType(1, e)
        End If

    End Sub

    Private Sub OptModern_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptModern.CheckedChanged
        If OptModern.Checked Then
            SetVarIntType(2, e)
        End If

    End Sub

    Private Sub OptFreestyle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptFreestyle.CheckedChanged
        If OptFreestyle.Checked Then
            SetVarIntType(3, e)
        End If

    End Sub

    ''' <summary>
    ''' The same refresh runs after every grid value commit.
    ''' </summary>
    Private Sub DGrIntervals_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGrIntervals.CurrentCellChanged
        Interval_Changed()

    End Sub

    ''' <summary>
    ''' Removes the combo's last item on each entry from the grid while Freestyle is checked and Tag
    ''' equals 0. Nothing here puts the item back.
    ''' </summary>
    Private Sub CmbLevel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbLevel.Enter
        If gvobjCurrentControl Is DGrIntervals AndAlso (CmbLevel.Tag = 0 And OptFreestyle.Checked) Then
            CmbLevel.Items.RemoveAt(CmbLevel.Items.Count - 1)

        End If
    End Sub

End Class
