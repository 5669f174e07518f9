' Hosts the in-place editing for the custom session form: one shared NumericUpDown,
' DateTimePicker, PaceTimePicker or CmbLevel is laid over the clicked label, text box or interval
' grid cell, limited to a range chosen from the session's options, and written back when it loses
' focus. Each Edit routine records its target in a form-level field (gvobjCurrentNUDControl,
' gvobjCurrentDTPControl, gvobjCurrentPTPControl), and the matching Leave routine reads that
' field, commits through SetValue or SetSessionIntervalValue, hides the editor and clears the
' field. Interval rows live twice, as stored values in the SessionInterval table and as shown text
' in DisplayInterval. The move, copy and set helpers keep the two tables row-aligned.
Imports rpTabControl.TabControlColor
Imports Rowpro.Formsupport
Imports Rowpro.ModuleCalcs
Imports System.Resources
Imports Rowpro.RIS
Imports System.Windows.Forms

Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Swaps the four interval columns between row RowIndex and row RowIndex + Offset of the named
    ''' table, using the four locals as temporaries, so an Offset of -1 or 1 moves an interval up or
    ''' down one place. Both indexes must be existing rows. Any other column of the two rows is left
    ''' where it was.
    ''' </summary>
    Private Sub MoveInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        Dim objSessionDT As DataTable = gvobjSessionDS.Tables.Item(Table)
        Dim varActiveLevel As Object = objSessionDT.Rows(RowIndex).Item("ActiveLevel")
        Dim varActiveDuration As Object = objSessionDT.Rows(RowIndex).Item("ActiveDuration")
        Dim varRecoveryLevel As Object = objSessionDT.Rows(RowIndex).Item("RecoveryLevel")
        Dim varRecoveryDuration As Object = objSessionDT.Rows(RowIndex).Item("RecoveryDuration")
        objSessionDT.Rows(RowIndex)("ActiveLevel") = _
            objSessionDT.Rows(RowIndex + Offset)("ActiveLevel")
        objSessionDT.Rows(RowIndex).Item("ActiveDuration") = _
            objSessionDT.Rows(RowIndex + Offset).Item("ActiveDuration")
        objSessionDT.Rows(RowIndex).Item("RecoveryLevel") = _
            objSessionDT.Rows(RowIndex + Offset).Item("RecoveryLevel")
        objSessionDT.Rows(RowIndex).Item("RecoveryDuration") = _
            objSessionDT.Rows(RowIndex + Offset).Item("RecoveryDuration")
        objSessionDT.Rows(RowIndex + Offset).Item("ActiveLevel") = varActiveLevel
        objSessionDT.Rows(RowIndex + Offset).Item("ActiveDuration") = varActiveDuration
        objSessionDT.Rows(RowIndex + Offset).Item("RecoveryLevel") = varRecoveryLevel
        objSessionDT.Rows(RowIndex + Offset).Item("RecoveryDuration") = varRecoveryDuration
    End Sub

    ''' <summary>
    ''' Overwrites the four interval columns of row RowIndex + Offset with those of row RowIndex.
    ''' The source row is unchanged.
    ''' </summary>
    Private Sub CopyInterval(ByVal Table As String, ByVal RowIndex As Integer, ByVal Offset As Integer)
        Dim objSessionDT As DataTable = gvobjSessionDS.Tables.Item(Table)
        objSessionDT.Rows(RowIndex + Offset).Item("ActiveLevel") = _
            objSessionDT.Rows(RowIndex).Item("ActiveLevel")
        objSessionDT.Rows(RowIndex + Offset).Item("ActiveDuration") = _
            objSessionDT.Rows(RowIndex).Item("ActiveDuration")
        objSessionDT.Rows(RowIndex + Offset).Item("RecoveryLevel") = _
            objSessionDT.Rows(RowIndex).Item("RecoveryLevel")
        objSessionDT.Rows(RowIndex + Offset).Item("RecoveryDuration") = _
            objSessionDT.Rows(RowIndex).Item("RecoveryDuration")
    End Sub

    ''' <summary>
    ''' Copies one row onto the next, row by row, in both tables, so every row from FromRowIndex to
    ''' the last ends up equal to FromRowIndex. With rows A,B,C,D,E and FromRowIndex 1, the table
    ''' becomes A,B,B,D,E, then A,B,B,B,E, then A,B,B,B,B. Nothing happens when FromRowIndex is
    ''' already the last row or beyond it. The row count is taken from SessionInterval only, so
    ''' DisplayInterval needs at least as many rows.
    ''' </summary>
    Private Sub CopyDownInterval(ByVal FromRowIndex As Integer)
        Do Until FromRowIndex >= gvobjSessionDS.Tables.Item("SessionInterval").Rows.Count - 1
            CopyInterval("SessionInterval", FromRowIndex, 1)
            CopyInterval("DisplayInterval", FromRowIndex, 1)
            FromRowIndex += 1
        Loop
    End Sub

    ''' <summary>
    ''' Reads the stored value, not the shown text, under the grid's current cell by turning the
    ''' column index into the column style's MappingName.
    ''' </summary>
    Private Function GetSessionIntervalValue() As Object
        Return gvobjSessionDS.Tables.Item("SessionInterval").Rows(DGrIntervals.CurrentCell.RowNumber) _
            (DGrIntervals.TableStyles(0).GridColumnStyles( _
            DGrIntervals.CurrentCell.ColumnNumber).MappingName)
    End Function

    ''' <summary>
    ''' Always reads through column style 3 on the current row, whatever column is selected.
    ''' </summary>
    Private Function GetSessionIntervalRecoveryValue() As Object
        Return gvobjSessionDS.Tables.Item("SessionInterval").Rows(DGrIntervals.CurrentCell.RowNumber) _
            (DGrIntervals.TableStyles(0).GridColumnStyles(3).MappingName)
    End Function

    ''' <summary>
    ''' Index is a "row,column" string, the same form the Leave routines build from the grid's
    ''' current cell. For "3,2", InStr finds the comma at 2, so the row is Mid("3,2",1,1) = 3 and
    ''' the column is Mid("3,2",3) = 2, which maps to ActiveDuration.
    ''' </summary>
    Private Sub SetSessionIntervalValue(ByVal Value As Integer, ByVal Index As String)
        Dim varColumnMapping As String
        Dim intRowNumber As Integer = CInt(Mid(Index, 1, InStr(Index, ",") - 1))
        Dim intColumnNumber As Integer = CInt(Mid(Index, InStr(Index, ",") + 1))
        ' A column number outside 1 to 4 leaves varColumnMapping unset, so neither case below
        ' matches, no table changes, and only Interval_Changed runs.
        Select Case intColumnNumber
            Case 1
                varColumnMapping = "ActiveLevel"
            Case 2
                varColumnMapping = "ActiveDuration"
            Case 3
                varColumnMapping = "RecoveryLevel"
            Case 4
                varColumnMapping = "RecoveryDuration"
        End Select
        Select Case varColumnMapping
            ' For level columns, Value is a list index. The stored table gets WorkLevelID(Value)
            ' and the display table gets WorkLevelName(Value) for the same index.
            Case "ActiveLevel", "RecoveryLevel"
                gvobjSessionDS.Tables.Item("SessionInterval").Rows(intRowNumber) _
                    (varColumnMapping) = WorkLevelID(Value)
                gvobjSessionDS.Tables.Item("DisplayInterval").Rows(intRowNumber) _
                    (varColumnMapping) = WorkLevelName(Value)
            Case "ActiveDuration", "RecoveryDuration"
                gvobjSessionDS.Tables.Item("SessionInterval").Rows(intRowNumber) _
                    (varColumnMapping) = Value
                ' Durations are stored raw. The display copy is formatted with
                ' MillisecondsToString when OptTime is checked or the value is zero, and shown as
                ' the plain number otherwise.
                If OptTime.Checked Or gvobjSessionDS.Tables.Item("SessionInterval").Rows _
                    (intRowNumber)(varColumnMapping) = 0 Then
                    gvobjSessionDS.Tables.Item("DisplayInterval").Rows(intRowNumber) _
                        (varColumnMapping) = formula.MillisecondsToString(Value, 0)
                Else
                    gvobjSessionDS.Tables.Item("DisplayInterval").Rows(intRowNumber) _
                        (varColumnMapping) = Value
                End If
        End Select
        ' Runs after every commit, including one that changed nothing.
        Interval_Changed()
    End Sub

    ''' <summary>
    ''' Opens the shared NumericUpDown over Ctrl with the given range and step. Nothing opens before
    ''' the form sets gvboolReady.
    ''' </summary>
    Private Sub EditNumber(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, _
                            Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If gvboolReady = False Then Exit Sub

        ' Commits and hides any NumericUpDown edit still open before the control is moved to a new
        ' target.
        LeaveNumericUpDown()

        SetLocationAndSize(NumericUpDown, Ctrl)

        ' Maximum and Minimum are set before Value because a NumericUpDown rejects a Value outside
        ' its current range.
        NumericUpDown.Maximum = Max
        NumericUpDown.Minimum = Min
        NumericUpDown.Increment = Increment
        ' Clamps the control's text into range. With text "60000" and Max 50000 the editor opens
        ' at 50000. Text that is not numeric makes CDbl throw.
        If CDbl(Ctrl.Text) < Min Then
            NumericUpDown.Value = NumericUpDown.Minimum
        ElseIf CDbl(Ctrl.Text) > Max Then
            NumericUpDown.Value = NumericUpDown.Maximum
        Else
            NumericUpDown.Value = CDec(Ctrl.Text)
        End If

        ' Remembered so LeaveNumericUpDown knows where to write the value back.
        gvobjCurrentNUDControl = Ctrl
        Ctrl.Invalidate()

        NumericUpDown.Visible = True
        NumericUpDown.BringToFront()
        NumericUpDown.Focus()
        NumericUpDown.Select()
    End Sub

    ''' <summary>
    ''' Places ShowCtrl over BaseCtrl in the coordinates of the selected tab page of TabSessionType,
    ''' by adding each parent's Location while walking up the parent chain. BaseCtrl must sit on the
    ''' selected page, or the walk never finds a parent with that page's name.
    ''' </summary>
    Private Sub SetLocationAndSize(ByRef ShowCtrl As Control, ByVal BaseCtrl As Control)
        Dim intLeft As Integer = 0
        Dim intTop As Integer = 0
        Dim objBase As Object = BaseCtrl
        Dim intGap As Integer = 0
        ' A label gets a 2-pixel margin, so the editor starts 2 left and 2 up and is 4 wider and 4
        ' taller. A label at (100,50), 60 by 20, inside a panel at (10,10) on the page gives an
        ' editor at (108,58), 64 by 24.
        If TypeOf BaseCtrl Is Label Then
            intGap = 2
        End If
        intLeft += BaseCtrl.Location.X - intGap
        intTop += BaseCtrl.Location.Y - intGap
        Do Until objBase.Parent.Name = TabSessionType.TabPages.Item(TabSessionType.SelectedIndex).Name
            intLeft += objBase.Parent.Location.X
            intTop += objBase.Parent.Location.Y
            objBase = objBase.Parent
        Loop
        ' For the grid, the current cell's bounds are added to the grid's position, and the size
        ' comes from that column's style width and the preferred row height.
        If BaseCtrl Is DGrIntervals Then
            ShowCtrl.Location = New Point( _
                intLeft + DGrIntervals.GetCurrentCellBounds.Left, _
                intTop + DGrIntervals.GetCurrentCellBounds.Top)
            ShowCtrl.Size = New Size( _
                DGrIntervals.TableStyles(0).GridColumnStyles(DGrIntervals.CurrentCell.ColumnNumber).Width, _
                DGrIntervals.PreferredRowHeight)
        Else
            ShowCtrl.Location = New Point(intLeft, intTop)
            ShowCtrl.Height = BaseCtrl.Height + 2 * intGap
            ShowCtrl.Width = BaseCtrl.Width + 2 * intGap
        End If
        ' Makes the combo's drop-down list exactly as wide as the cell it covers.
        If ShowCtrl Is CmbLevel Then
            CmbLevel.DropDownWidth = CmbLevel.Size.Width
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared DateTimePicker over Ctrl. Max and Min are converted with SecondstoDate, and
    ''' the control's Tag, not its Text, holds the current number that is clamped into that range.
    ''' </summary>
    Private Sub EditDateTime(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, _
                            Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        If gvboolReady = False Then Exit Sub

        SetLocationAndSize(DateTimePicker, Ctrl)

        DateTimePicker.MaxDate = formula.SecondstoDate(Max)
        DateTimePicker.MinDate = formula.SecondstoDate(Min)
        If Ctrl.Tag < Min Then
            DateTimePicker.Value = DateTimePicker.MinDate
        ElseIf Ctrl.Tag > Max Then
            DateTimePicker.Value = DateTimePicker.MaxDate
        Else
            ' In-range values are converted through the same SecondstoDate call as the limits, so
            ' DateTimePicker_Leave can turn the picked date back with DatetoSeconds.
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
    ''' Opens the PaceTimePicker over Ctrl, clamping the number held in Ctrl.Tag between Min and
    ''' Max. With the defaults the range is 60 to 480.
    ''' </summary>
    Private Sub EditPaceTime(ByVal Ctrl As Control, Optional ByVal Max As Decimal = 480, _
         Optional ByVal Min As Decimal = 60, Optional ByVal Increment As Integer = 1)
        ' Commits any pace edit still open before the readiness check, so a pending edit is saved
        ' even while the form is not ready.
        LeavePaceTimeTicker()

        If gvboolReady = False Then Exit Sub

        SetLocationAndSize(PaceTimePicker, Ctrl)

        PaceTimePicker.MaxTime = Max
        PaceTimePicker.MinTime = Min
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
    ''' Fields numbered 8 and 0 open the tolerance ranges, and fields numbered 1 to 7 and 9 open the
    ''' normal ones. lblPace8 and lblPace9 are wired to Click, not Enter.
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

    Private Sub lblPace8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace8.Click
        EditPaceTol(lblPace8)
    End Sub

    Private Sub lblPace9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace9.Click
        EditPace(lblPace9)
    End Sub

    ''' <summary>
    ''' With OptTime or OptRest checked, recovery opens the pace-time picker from 0 to 5400 (90 *
    ''' 60). Otherwise it opens the number editor from 100 to 20000 in steps of 250.
    ''' </summary>
    Private Sub EditRecovery(ByVal Ctrl As Control)
        If OptTime.Checked = True Or OptRest.Checked = True Then
            EditPaceTime(Ctrl, 90 * 60, 0)
        Else
            EditNumber(Ctrl, 20000, 100, 250)
        End If
    End Sub

    ''' <summary>
    ''' Without OptTime, the active value opens as a number from 100 to 50000 in steps of 500. With
    ''' OptTime it opens the pace-time picker from 20 to 13500 (225 * 60).
    ''' </summary>
    Private Sub EditActive(ByVal Ctrl As Control)
        If OptTime.Checked = False Then
            EditNumber(Ctrl, 50000, 100, 500)
        Else
            EditPaceTime(Ctrl, 225 * 60, 20)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the editor from PaceTypeId in the first row of the [Session] table. 1 opens the
    ''' pace-time picker from 0 to 480, 2 opens a number from 10 to 1620 (108 * 15) in steps of 10,
    ''' and 3 opens a number from 350 to 5874 in steps of 50. Any other id opens nothing.
    ''' </summary>
    Private Sub EditPace(ByVal Ctrl As Control, Optional ByVal Max As Integer = 5000, _
                            Optional ByVal Min As Integer = 0, Optional ByVal Increment As Integer = 500)
        Select Case gvobjSessionDS.Tables.Item("[Session]").Rows(0).Item("PaceTypeId")
            Case 1
                EditPaceTime(Ctrl, 60 * 8, 0)
            Case 2
                EditNumber(Ctrl, 108 * 15, 10, 10)
            Case 3
                EditNumber(Ctrl, 5874, 350, 50)
        End Select
    End Sub

    ''' <summary>
    ''' Tolerance version of EditPace, keyed on the same PaceTypeId. 1 gives 1 to 10 on the
    ''' pace-time picker, 2 gives 1 to 10 in steps of 1, and 3 gives 1 to 50 in steps of 5.
    ''' </summary>
    Private Sub EditPaceTol(ByVal Ctrl As Control)
        Select Case gvobjSessionDS.Tables.Item("[Session]").Rows(0).Item("PaceTypeId")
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

    Private Sub TxtReps_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtReps.Enter
        ' Handles the queued window messages before the editor is placed and focused.
        System.Windows.Forms.Application.DoEvents()
        EditNumber(TxtReps, 30, 1, 1)
    End Sub

    Private Sub lblActiveX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblActiveX.Click
        System.Windows.Forms.Application.DoEvents()
        EditActive(lblActiveX)
    End Sub

    Private Sub TxtSplits_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSplits.Enter
    End Sub

    Private Sub NumericUpDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown.Leave
        LeaveNumericUpDown()
    End Sub

    ''' <summary>
    ''' Commits the NumericUpDown unless focus is still on its target. For the grid this means the
    ''' same "row,col" cell stored in the editor's Tag, and for other controls it means the target
    ''' itself. In either case focus goes back to the editor and it stays open.
    ''' </summary>
    Private Sub LeaveNumericUpDown()
        If IsNothing(gvobjCurrentNUDControl) = False Then
            If gvobjCurrentControl Is DGrIntervals Then
                If DGrIntervals.ContainsFocus Then
                    If DGrIntervals.CurrentCell.RowNumber & "," & DGrIntervals.CurrentCell.ColumnNumber = _
                        NumericUpDown.Tag Then
                        NumericUpDown.Focus()
                        Exit Sub
                    End If
                End If
                ' Clearing the Tag afterwards stops a later Leave from matching the cell that was
                ' just committed.
                SetSessionIntervalValue(NumericUpDown.Value, NumericUpDown.Tag)
                NumericUpDown.Tag = ""
            Else
                If gvobjCurrentNUDControl.ContainsFocus Then
                    NumericUpDown.Focus()
                    Exit Sub
                End If
                ' Non-grid targets get the value as text and are also passed by control name to
                ' SetValue.
                gvobjCurrentNUDControl.Text = NumericUpDown.Value
                SetValue(gvobjCurrentNUDControl.Name, NumericUpDown.Value)
            End If
        End If
        ' Reached when there is no target or after a commit: the editor is hidden and the target
        ' field is cleared.
        NumericUpDown.Visible = False
        gvobjCurrentNUDControl = Nothing
    End Sub

    ''' <summary>
    ''' Same commit rule as LeaveNumericUpDown. It also raises LostFocus on the grid or target
    ''' before returning focus to the picker, and it converts the picked date back to a number with
    ''' DatetoSeconds.
    ''' </summary>
    Private Sub DateTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker.Leave
        If IsNothing(gvobjCurrentDTPControl) = False Then
            If gvobjCurrentDTPControl Is DGrIntervals Then
                If DGrIntervals.ContainsFocus Then
                    If DGrIntervals.CurrentCell.RowNumber & "," & DGrIntervals.CurrentCell.ColumnNumber = _
                        DateTimePicker.Tag Then
                        InvokeLostFocus(DGrIntervals, e)
                        DateTimePicker.Focus()
                        Exit Sub
                    End If
                End If
                SetSessionIntervalValue(formula.DatetoSeconds(DateTimePicker.Value), DateTimePicker.Tag)
                DateTimePicker.Tag = ""
            Else
                If gvobjCurrentDTPControl.ContainsFocus Then
                    InvokeLostFocus(gvobjCurrentDTPControl, e)
                    DateTimePicker.Focus()
                    Exit Sub
                End If
                ' The target shows the date formatted with the picker's CustomFormat and keeps the
                ' number in Tag, and SetValue receives that Tag.
                gvobjCurrentDTPControl.Text = Format(DateTimePicker.Value, DateTimePicker.CustomFormat)
                gvobjCurrentDTPControl.Tag = formula.DatetoSeconds(DateTimePicker.Value)
                SetValue(gvobjCurrentDTPControl.Name, gvobjCurrentDTPControl.Tag)
            End If
        End If
        DateTimePicker.Visible = False
        gvobjCurrentDTPControl = Nothing
    End Sub

    Private Sub PaceTimePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaceTimePicker.Leave
        LeavePaceTimeTicker()
    End Sub

    ''' <summary>
    ''' Unlike the other Leave routines, there is no focus check: any open pace edit is committed at
    ''' once, with Tag taking the number and Text taking the picker's text, before the picker is
    ''' hidden.
    ''' </summary>
    Private Sub LeavePaceTimeTicker()
        If IsNothing(gvobjCurrentPTPControl) = False Then
            gvobjCurrentPTPControl.Tag = PaceTimePicker.Time
            gvobjCurrentPTPControl.Text = PaceTimePicker.Text
            SetValue(gvobjCurrentPTPControl.Name, gvobjCurrentPTPControl.Tag)
        End If
        PaceTimePicker.Visible = False
        gvobjCurrentPTPControl = Nothing
    End Sub

    ''' <summary>
    ''' Commits the combo only when the grid is the current control. It passes SelectedIndex, which
    ''' SetSessionIntervalValue turns into a level id and a level name. Clearing gvobjCurrentControl
    ''' ends the grid edit.
    ''' </summary>
    Private Sub CmbLevel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbLevel.Leave
        If gvobjCurrentControl Is DGrIntervals Then
            If DGrIntervals.ContainsFocus Then
                If DGrIntervals.CurrentCell.RowNumber & "," & DGrIntervals.CurrentCell.ColumnNumber = _
                    CmbLevel.Tag Then
                    InvokeLostFocus(DGrIntervals, e)
                    CmbLevel.Focus()
                    Exit Sub
                End If
            End If
            SetSessionIntervalValue(CmbLevel.SelectedIndex, CmbLevel.Tag)
            CmbLevel.Tag = ""
        End If
        CmbLevel.Visible = False
        gvobjCurrentControl = Nothing
    End Sub

    ''' <summary>
    ''' OptMeter2, OptWatts2 and OptCals2 choose pace types 1, 2 and 3, the same as OptMeter,
    ''' OptWatts and OptCals below. Only the option turning on acts, so a switch calls SetPaceType
    ''' once.
    ''' </summary>
    Private Sub OptMeter2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptMeter2.CheckedChanged
        If OptMeter2.Checked Then SetPaceType(1)
    End Sub

    Private Sub OptWatts2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptWatts2.CheckedChanged
        If OptWatts2.Checked Then SetPaceType(2)
    End Sub

    Private Sub OptCals2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptCals2.CheckedChanged
        If OptCals2.Checked Then SetPaceType(3)
    End Sub

    Private Sub OptMeter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptMeter.CheckedChanged
        If OptMeter.Checked Then SetPaceType(1)
    End Sub

    Private Sub OptWatts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptWatts.CheckedChanged
        If OptWatts.Checked Then SetPaceType(2)
    End Sub

    Private Sub OptCals_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptCals.CheckedChanged
        If OptCals.Checked Then SetPaceType(3)
    End Sub

    ''' <summary>
    ''' Pace labels 1 to 7 use the normal pace ranges, and label 0 uses the tolerance ranges.
    ''' </summary>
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

    Private Sub lblPace0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPace0.Click
        EditPaceTol(lblPace0)
    End Sub

    ''' <summary>
    ''' Heart-rate fields 1 to 7 use 80 to 240, and field 0 uses the tolerance range.
    ''' </summary>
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

    ''' <summary>
    ''' Stroke fields 1 to 7 use 15 to 80, and field 0 uses the tolerance range.
    ''' </summary>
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
    ''' Heart rate: 80 to 240 in steps of 1.
    ''' </summary>
    Private Sub EditHeartRate(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 240, 80, 1)
    End Sub

    ''' <summary>
    ''' Strokes per minute: 15 to 80 in steps of 1.
    ''' </summary>
    Private Sub EditStrokePerMin(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 80, 15, 1)
    End Sub

    ''' <summary>
    ''' Heart-rate tolerance: 1 to 20.
    ''' </summary>
    Private Sub EditHeartRateTol(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 20, 1, 1)
    End Sub

    ''' <summary>
    ''' Stroke tolerance: 1 to 5.
    ''' </summary>
    Private Sub EditStrokePerMinTol(ByVal Ctrl As TextBox)
        EditNumber(Ctrl, 5, 1, 1)
    End Sub

#Region "NEW"
    ''' <summary>
    ''' Refreshes the grid's buttons after each click on the interval grid.
    ''' </summary>
    Private Sub DGrIntervals_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGrIntervals.Click
        GridButtonsEnable()
    End Sub

    ''' <summary>
    ''' Keeps the three options mutually exclusive and enables chkChallengeMode only for type 3,
    ''' clearing it for the others. Setting Checked on an option that is already checked raises no
    ''' CheckedChanged, so the handlers below do not loop. These UI updates run even before
    ''' gvboolReady is set.
    ''' </summary>
    Private Sub SetVarIntType(ByVal VarIntTypeId As Integer, ByVal e As System.EventArgs)
        OptClassic.Checked = (VarIntTypeId = 1)
        OptModern.Checked = (VarIntTypeId = 2)
        OptFreestyle.Checked = (VarIntTypeId = 3)
        chkChallengeMode.Enabled = (VarIntTypeId = 3)
        If (VarIntTypeId <> 3) Then
            chkChallengeMode.Checked = False
        End If
        If gvboolReady = False Then Exit Sub
        ' The stored TypeId is the option id plus one, so 1, 2 and 3 become 2, 3 and 4. The tab
        ' handler is then rerun so the form follows the new type.
        gvobjSessionDS.Tables.Item("[Session]").Rows(0).Item("TypeId") = VarIntTypeId + 1
        TabSessionType_SelectedIndexChanged(Me, e)
    End Sub

    Private Sub OptClassic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptClassic.CheckedChanged
        If OptClassic.Checked Then SetVarIntType(1, e)
    End Sub

    Private Sub OptModern_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptModern.CheckedChanged
        If OptModern.Checked Then SetVarIntType(2, e)
    End Sub

    Private Sub OptFreestyle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptFreestyle.CheckedChanged
        If OptFreestyle.Checked Then SetVarIntType(3, e)
    End Sub

    ''' <summary>
    ''' Each move to a new grid cell also runs Interval_Changed.
    ''' </summary>
    Private Sub DGrIntervals_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGrIntervals.CurrentCellChanged
        Interval_Changed()
    End Sub
#End Region

End Class
