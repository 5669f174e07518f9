' Backs the interval editor of the custom session form, keeping two parallel tables in the shared
' session DataSet in step: SessionInterval holds the raw numeric values, and DisplayInterval holds
' the same rows as text for the grid. GetSessionDataSet loads the tables and builds the derived
' level and display tables, and SetupIntervals then binds the grid to DisplayInterval. Add,
' remove, move and fill actions edit both tables at the same row index and renumber column 0. Each
' edit calls Interval_Changed to refresh the totals. Handlers check gvboolReady first, so they do
' nothing while FillWorkLevelDropDowns clears that flag during a refill.
Imports System.Data.OleDb
Imports Rowpro.classSession
Imports System.Math

Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

    Private Sub OptRest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        OptRest.CheckedChanged

        ' Rest sets the first interval's recovery level to 0, and any other choice sets it to 2.
        If Not gvboolReady Then Exit Sub
        If OptRest.Checked Then
            LblRecoveryDuration.Text = "Minutes"

            gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryLevel") = 0
        Else
            LblRecoveryDuration.Text = LblDuration.Text
            gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryLevel") = 2
        End If

        ' In distance mode the first row's recovery duration is rescaled. Switching to rest
        ' multiplies it by 0.27, so 1000 becomes 270, and switching back divides, so 270 becomes
        ' 1000. CInt rounds both results to whole numbers.
        If OptTime.Checked = False Then
            If OptRest.Checked Then
                gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") = _
                    CInt(gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") * (0.27))
                SetCtrlDate(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration"))
            Else
                gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") = _
                    CInt(gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") / (0.27))
                SetCtrlValue(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration"))
            End If
        End If

        Interval_Changed()
    End Sub

    ''' <summary>
    ''' Renumbers column 0 of both tables as 1..N, driven by the DisplayInterval row count, so both
    ''' tables must hold the same number of rows in the same order.
    ''' </summary>
    Private Sub setIntervalNo()
        Dim row As Integer

        For row = 1 To gvobjSessionDS.Tables("DisplayInterval").Rows.Count
            gvobjSessionDS.Tables("SessionInterval").Rows(row - 1).Item(0) = row
            gvobjSessionDS.Tables("DisplayInterval").Rows(row - 1).Item(0) = row
        Next
    End Sub

    ''' <summary>
    ''' Duplicates the selected interval. A copy of the current row is appended with number Count+1,
    ''' and CopyInterval is then called with offset 1 for each row from the one before the new last
    ''' row back down to the current row. With 3 rows and row 1 selected, the copy becomes row index
    ''' 3 (number 4) and the loop visits rows 2 and 1.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim row As Integer
        Dim rowNew As DataRow = gvobjSessionDS.Tables("SessionInterval").Rows(DGrIntervals.CurrentRowIndex)
        Dim drowNew As DataRow
        drowNew = gvobjSessionDS.Tables("SessionInterval").NewRow
        drowNew.ItemArray = rowNew.ItemArray
        drowNew.Item(0) = gvobjSessionDS.Tables("SessionInterval").Rows.Count + 1
        gvobjSessionDS.Tables("SessionInterval").Rows.Add(drowNew)

        rowNew = gvobjSessionDS.Tables("DisplayInterval").Rows(DGrIntervals.CurrentRowIndex)
        drowNew = gvobjSessionDS.Tables("DisplayInterval").NewRow
        drowNew.ItemArray = rowNew.ItemArray
        drowNew.Item(0) = gvobjSessionDS.Tables("DisplayInterval").Rows.Count + 1
        gvobjSessionDS.Tables("DisplayInterval").Rows.Add(drowNew)

        ' Walks backwards (Step -1) from the second-to-last row. The same index is used in both
        ' tables so they stay aligned.
        For row = gvobjSessionDS.Tables("SessionInterval").Rows.Count - 2 To DGrIntervals.CurrentRowIndex Step -1
            CopyInterval("SessionInterval", row, 1)
            CopyInterval("DisplayInterval", row, 1)
        Next row

        GridButtonsEnable()
        Interval_Changed()
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        BtnRemove.Click
        ' Removes the same index from both tables, then renumbers so the interval numbers stay
        ' contiguous.
        gvobjSessionDS.Tables("SessionInterval").Rows.RemoveAt(DGrIntervals.CurrentRowIndex)
        gvobjSessionDS.Tables("DisplayInterval").Rows.RemoveAt(DGrIntervals.CurrentRowIndex)
        setIntervalNo()
        GridButtonsEnable()
        Interval_Changed()
    End Sub

    ''' <summary>
    ''' Totals are refreshed only on tabs after index 1, and the recovery total is skipped in
    ''' freestyle mode.
    ''' </summary>
    Private Sub Interval_Changed()
        If TabSessionType.SelectedIndex > 1 Then
            SetActiveTotal()
            If Not OptFreestyle.Checked Then
                SetRecoveryTotal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Caps the session at 20 intervals and keeps at least one. Up, Down and Fill are enabled only
    ''' when a row exists above or below the current cell.
    ''' </summary>
    Private Sub GridButtonsEnable()
        BtnAdd.Enabled = gvobjSessionDS.Tables("SessionInterval").Rows.Count < 20
        BtnRemove.Enabled = gvobjSessionDS.Tables("SessionInterval").Rows.Count > 1
        BtnUp.Enabled = DGrIntervals.CurrentCell.RowNumber > 0
        BtnDown.Enabled = DGrIntervals.CurrentCell.RowNumber < gvobjSessionDS.Tables("SessionInterval").Rows.Count - 1
        BtnFill.Enabled = DGrIntervals.CurrentCell.RowNumber < gvobjSessionDS.Tables("SessionInterval").Rows.Count - 1

    End Sub

    ''' <summary>
    ''' Saves the user's description for one work level on every text change. It runs a delete and
    ''' then an insert on one command object, and updates the cached WorkLevel and AllLevels rows.
    ''' </summary>
    Private Sub SetWorkLevelDescription(ByVal TxtCtrl As TextBox, ByVal LblCtrl As Label)
        If gvboolReady = False Then Exit Sub
        Dim Level As Integer
        Dim Daten As New OleDbConnection(DBConnectionString)
        Dim comTemp As OleDbCommand

        ' The level index is the last character of the text box Tag, so a tag ending in 5 selects
        ' row 5 of WorkLevel. The lookup is by row position, not by key.
        Level = CInt(Mid$(CType(TxtCtrl.Tag, String), Len(TxtCtrl.Tag), 1))


        comTemp = New OleDbCommand(db.sqlUserWorkLevelDescriptionDelete, Daten)

        comTemp.Parameters.Add("WorkLevelId", gvobjSessionDS.Tables("WorkLevel").Rows(Level).Item("WorkLevelId"))
        comTemp.Parameters.Add("UserId", clsUser.UserID)
        Daten.Open()
        comTemp.ExecuteNonQuery()

        ' The insert reuses the command, so WorkLevelId and UserId stay in the collection and
        ' Description and Color are appended after them. OleDb binds parameters by position, so
        ' the insert SQL must expect them in that order.
        comTemp.CommandText = db.sqlUserWorkLevelDescriptionInsert
        comTemp.Parameters.Add("Description", TxtCtrl.Text)
        ' The colour is stored as the integer from BackColor.GetHashCode.
        comTemp.Parameters.Add("Color", LblCtrl.BackColor.GetHashCode)
        comTemp.ExecuteNonQuery()

        gvobjSessionDS.Tables("WorkLevel").Rows(Level).Item("Description") = TxtCtrl.Text
        gvobjSessionDS.Tables("AllLevels").Rows(Level).Item("Description") = TxtCtrl.Text

        Try

        Catch
        End Try
        Daten.Close()
        Daten.Dispose()
    End Sub

    Private Sub TxtLevel7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel7.TextChanged
        SetWorkLevelDescription(TxtLevel7, LblLevel7)
    End Sub

    Private Sub TxtLevel6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel6.TextChanged
        SetWorkLevelDescription(TxtLevel6, LblLevel6)
    End Sub

    Private Sub TxtLevel5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel5.TextChanged
        SetWorkLevelDescription(TxtLevel5, LblLevel5)
    End Sub

    Private Sub TxtLevel4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel4.TextChanged
        SetWorkLevelDescription(TxtLevel4, LblLevel4)
    End Sub

    Private Sub TxtLevel3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel3.TextChanged
        SetWorkLevelDescription(TxtLevel3, LblLevel3)
    End Sub

    Private Sub TxtLevel2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel2.TextChanged
        SetWorkLevelDescription(TxtLevel2, LblLevel2)
    End Sub

    Private Sub TxtLevel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel1.TextChanged
        SetWorkLevelDescription(TxtLevel1, LblLevel1)
    End Sub

    Private Sub TxtLevel0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtLevel0.TextChanged
        SetWorkLevelDescription(TxtLevel0, LblLevel0)
    End Sub


    Private Sub TxtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtName.TextChanged
        ' Any non-zero text length converts to True, so OK is enabled only while the name is
        ' non-empty.
        btnOK.Enabled = TxtName.TextLength
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The form closes only when CreateSession reports success, so a failed save leaves the
        ' user's edits in place.
        If CreateSession(e) = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Switches the session between time and distance units and rescales every stored duration to
    ''' match.
    ''' </summary>
    Private Sub OptTime_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptTime.CheckedChanged
        Dim NewUnitId As Integer
        Dim Index As Integer = 0
        Dim DataRow As DataRow

        If Not gvboolReady Then Exit Sub

        If OptTime.Checked Then
            NewUnitId = DurationUnit.Time
            LblDuration.Text = "Minutes"
        Else
            NewUnitId = DurationUnit.Distance
            LblDuration.Text = "Meters"
        End If

        LabSplitDuration.Text = LblDuration.Text
        ' Recovery is labelled in minutes for rest or time mode, and in meters otherwise.
        If OptRest.Checked Or OptTime.Checked Then
            LblRecoveryDuration.Text = "Minutes"
        Else
            LblRecoveryDuration.Text = "Meters"
        End If

        ' Durations are converted only when the unit actually changes, so repeated events with the
        ' same state do not rescale values twice.
        If NewUnitId <> gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") Then
            gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = NewUnitId

            ' Each non-zero level has its duration rescaled through SetSessionIntervalValue, keyed
            ' by the string "rowIndex,part". Rows whose level is 0 keep their value unchanged.
            For Each DataRow In gvobjSessionDS.Tables("SessionInterval").Rows
                ' To time, durations are multiplied by 0.27. To distance, they are divided by
                ' 0.27, and active durations pass through GetValue with a floor of 100. For
                ' example, 20 divided by 0.27 is about 74, which rises to 100.
                If NewUnitId = DurationUnit.Time Then
                    If DataRow.Item("RecoveryLevel") <> 0 Then
                        SetSessionIntervalValue(DataRow.Item("RecoveryDuration") * (0.27), _
                                                CStr(Index) & "," & CStr(SessionVal.Recovery))
                    End If
                    If DataRow.Item("ActiveLevel") <> 0 Then _
                        SetSessionIntervalValue(DataRow.Item("ActiveDuration") * (0.27), _
                                                CStr(Index) & "," & CStr(SessionVal.Active))
                Else
                    If DataRow.Item("RecoveryLevel") <> 0 Then
                        SetSessionIntervalValue(DataRow.Item("RecoveryDuration") / (0.27), _
                                                CStr(Index) & "," & CStr(SessionVal.Recovery))
                    End If
                    If DataRow.Item("ActiveLevel") <> 0 Then _
                        SetSessionIntervalValue(GetValue(DataRow.Item("ActiveDuration") / (0.27), 100), _
                                                CStr(Index) & "," & CStr(SessionVal.Active))
                End If
                Index += 1
            Next

            ' The split value is converted the same way. From time, it is read from the Tag,
            ' divided and floored at 100.
            If NewUnitId = DurationUnit.Time Then
                SetCtrlDate(TxtSplits, CInt((CDbl(TxtSplits.Text) * (0.27))))
            Else
                SetCtrlValue(TxtSplits, GetValue(Me.TxtSplits.Tag / (0.27), 100))
            End If
            ' Rebuilds the session-type tab so the grid columns are recreated for the new unit.
            TabSessionType_SelectedIndexChanged(OptTime, e)
        End If
    End Sub

    ''' <summary>
    ''' Rounds to an Int32 and clamps to a minimum. Convert.ToInt32 on a Decimal rounds halves to
    ''' even, so 370.5 gives 370 and 371.5 gives 372. Values under intMinimum return the minimum.
    ''' </summary>
    Private Function GetValue(ByVal decValue As Decimal, Optional ByVal intMinimum As Integer = 0) As Integer
        If Convert.ToInt32(decValue) < intMinimum Then
            Return intMinimum
        Else
            Return Convert.ToInt32(decValue)
        End If
    End Function

    ''' <summary>
    ''' Moves the interval one row up in both tables, then moves the grid selection and current row
    ''' along with it.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        MoveInterval("SessionInterval", DGrIntervals.CurrentRowIndex, -1)
        MoveInterval("DisplayInterval", DGrIntervals.CurrentRowIndex, -1)

        DGrIntervals.UnSelect(DGrIntervals.CurrentRowIndex)
        DGrIntervals.Select(DGrIntervals.CurrentRowIndex - 1)
        DGrIntervals.CurrentRowIndex = DGrIntervals.CurrentRowIndex - 1
        GridButtonsEnable()
    End Sub

    ''' <summary>
    ''' Same as BtnUp but one row down. GridButtonsEnable then disables Down on the last row.
    ''' </summary>
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        MoveInterval("SessionInterval", DGrIntervals.CurrentRowIndex, 1)
        MoveInterval("DisplayInterval", DGrIntervals.CurrentRowIndex, 1)

        DGrIntervals.UnSelect(DGrIntervals.CurrentRowIndex)
        DGrIntervals.Select(DGrIntervals.CurrentRowIndex + 1)
        DGrIntervals.CurrentRowIndex = DGrIntervals.CurrentRowIndex + 1
        GridButtonsEnable()
    End Sub

    Private Sub BtnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFill.Click
        ' Totals are recalculated because the values of later rows may have changed.
        CopyDownInterval(DGrIntervals.CurrentRowIndex)
        Interval_Changed()
    End Sub

    ''' <summary>
    ''' gvboolReady is cleared while the combo is filled so that change handlers exit early, and it
    ''' is set again afterwards.
    ''' </summary>
    Private Sub FillWorkLevelDropDowns()
        gvboolReady = False
        With Me
            FillWorkLevelCmb(.CmbLevel)
        End With
        gvboolReady = True
    End Sub

    ''' <summary>
    ''' In distance units the raw sum is shown. Otherwise the sum is formatted through
    ''' MillisecondsToString.
    ''' </summary>
    Private Sub SetActiveTotal()
        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") <> DurationUnit.Time Then
            LblActiveTotal.Text = CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Active")
        Else
            LblActiveTotal.Text = formula.MillisecondsToString(CDec(CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Active")), 0)
        End If
    End Sub

    ''' <summary>
    ''' Recovery uses the raw sum only for distance units outside classic mode. Classic recovery is
    ''' shown as a time even when the session uses distance.
    ''' </summary>
    Private Sub SetRecoveryTotal()
        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") <> DurationUnit.Time AndAlso Not OptClassic.Checked Then
            LblRecoveryTotal.Text = CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Recovery")
        Else
            LblRecoveryTotal.Text = formula.MillisecondsToString(CDec(CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Recovery")), 0)
        End If
    End Sub

    ''' <summary>
    ''' Loads every table the studio needs into the shared DataSet. Each GetDataSet call is given
    ''' the current DataSet and its result is reassigned back to gvobjSessionDS.
    ''' </summary>
    Private Sub GetSessionDataSet(Optional ByVal SessionId As Integer = 1)
        Dim Params() As typParameters

        ' A SessionId of 0 equals Nothing for an Integer, so 0 falls back to session 1.
        If SessionId = Nothing Then SessionId = 1

        Params = db.AddParameterToArray(Params, "SessionId", SessionId, OleDbType.Integer)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSession, Params)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionIntervals, Params)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionWorkLevels, Params)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetSessionTypes)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetPaceTypes)


        ' Get WorkLevels for user
        Params = Nothing
        ' Work levels are loaded per user, so the parameter array is reset and rebuilt with UserId
        ' only.
        Params = db.AddParameterToArray(Params, "UserId", clsUser.UserID, OleDbType.Integer)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetWorkLevels, Params)

        ' The derived tables must be built last because they copy rows from WorkLevel and
        ' SessionInterval. AllLevels gets ids 0 to 7 and ActiveLevels gets ids 2 to 7.
        CreateWorkLevelTable("AllLevels", "01234567")
        CreateWorkLevelTable("ActiveLevels", "234567")
        CreateIntervalDisplayTable("DisplayInterval")
    End Sub

    ''' <summary>
    ''' Builds the grid's table style against DisplayInterval, with columns that depend on the
    ''' session type and on the unit.
    ''' </summary>
    Public Sub SetupIntervals()
        Dim DgridColumn As DataGridColumnStyle
        Dim DgField As DataGridTableStyle
        Dim DtColLevels As DataTable

        DgField = New DataGridTableStyle

        ' Freestyle lets the active column choose from all levels. Other types restrict it to
        ' ActiveLevels.
        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") = SessionType.Freestyle Then
            DtColLevels = gvobjSessionDS.Tables("AllLevels")
        Else
            DtColLevels = gvobjSessionDS.Tables("ActiveLevels")
        End If

        With DgField
            .MappingName = "DisplayInterval"
            .RowHeaderWidth = 10
            .PreferredRowHeight = 10

            With .GridColumnStyles
                DgridColumn = New DataGridTextBoxColumn
                With DgridColumn
                    .MappingName = "IntervalNo"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 30
                    .ReadOnly = True
                End With
                .Add(DgridColumn)

                ' The combo, numeric and date-time column styles are given the SessionInterval
                ' table, while the grid itself is bound to DisplayInterval.
                DgridColumn = New DataGridComboBoxColumnStyle(gvobjSessionDS.Tables("SessionInterval"), DtColLevels, 1, 0)
                With DgridColumn
                    .MappingName = "ActiveLevel"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 60
                    .NullText = String.Empty
                End With
                .Add(DgridColumn)
                ' Distance uses a numeric spinner from 100 to 99999 in steps of 500. Time uses an
                ' m:ss picker limited by SecondstoDate(20) and SecondstoDate(5000).
                If OptTime.Checked = False Then
                    DgridColumn = New DataGridNumericUpDownColumnStyle(gvobjSessionDS.Tables("SessionInterval"), 100, 99999, 500)
                Else
                    DgridColumn = New DataGridDateTimePickerColumnStyle(gvobjSessionDS.Tables("SessionInterval"), "m:ss", formula.SecondstoDate(20), formula.SecondstoDate(5000))
                End If
                With DgridColumn
                    .MappingName = "ActiveDuration"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 60
                    .ReadOnly = False
                End With
                .Add(DgridColumn)

                ' Freestyle sessions get no recovery columns at all.
                If gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") <> SessionType.Freestyle Then
                    DgridColumn = New DataGridTextBoxColumn
                    With (DgridColumn)
                        .MappingName = "RecoveryLevel"
                        .Alignment = HorizontalAlignment.Center
                        .Width = 60
                        .ReadOnly = True
                    End With

                    .Add(DgridColumn)
                    ' Recovery duration is shown as a time for classic sessions or time units, and
                    ' otherwise as a spinner from 100 to 5000 in steps of 250.
                    If gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") = SessionType.Classic Or OptTime.Checked Then
                        DgridColumn = New DataGridDateTimePickerColumnStyle(gvobjSessionDS.Tables("SessionInterval"), "m:ss", formula.SecondstoDate(20), formula.SecondstoDate(5000))
                    Else
                        DgridColumn = New DataGridNumericUpDownColumnStyle(gvobjSessionDS.Tables("SessionInterval"), 100, 5000, 250)
                    End If
                    With (DgridColumn)
                        .MappingName = "RecoveryDuration"
                        .Alignment = HorizontalAlignment.Right
                        .Width = 60
                        .ReadOnly = False
                    End With
                    .Add(DgridColumn)
                End If
            End With
        End With


        With DGrIntervals
            .CaptionText = String.Empty
            .DataSource = gvobjSessionDS
            .DataMember = "DisplayInterval"
            .TableStyles.Clear()
            .TableStyles.Add(DgField)
            .ReadOnly = True
            .PreferredRowHeight = 10
        End With

    End Sub

    ''' <summary>
    ''' Copies the WorkLevel schema with column 0 as primary key and keeps only the rows whose id
    ''' appears in Values.
    ''' </summary>
    Private Sub CreateWorkLevelTable(ByVal Name As String, ByVal Values As String)
        Dim DRowLevel As DataRow
        Dim DRowSource As DataRow
        Dim DcolKeys(0) As DataColumn
        Dim dtTable As DataTable

        ' Create new datatable

        dtTable = gvobjSessionDS.Tables("WorkLevel").Clone
        DcolKeys(0) = dtTable.Columns(0)
        dtTable.PrimaryKey = DcolKeys
        dtTable.TableName = Name

        For Each DRowSource In gvobjSessionDS.Tables("WorkLevel").Rows
            ' InStr returns a 1-based position, or 0 when the text is absent, so any match counts
            ' as True. With Values "234567", id 3 is found at position 2 and kept, while id 0
            ' returns 0 and is skipped.
            If InStr(Values, DRowSource.Item(0)) Then
                DRowLevel = dtTable.NewRow()
                DRowLevel.ItemArray = DRowSource.ItemArray
                dtTable.Rows.Add(DRowLevel)
            End If
        Next

        gvobjSessionDS.Tables.Add(dtTable)
    End Sub

    ''' <summary>
    ''' Builds the grid's text copy of SessionInterval. It has the same schema and key, but its
    ''' level and duration columns are strings.
    ''' </summary>
    Private Sub CreateIntervalDisplayTable(ByVal Name As String)
        Dim drIntervalOld As DataRow
        Dim aryItems() As Object
        Dim DcolKeys(0) As DataColumn
        Dim dtTable As DataTable

        dtTable = gvobjSessionDS.Tables("SessionInterval").Clone
        DcolKeys(0) = dtTable.Columns(0)
        dtTable.PrimaryKey = DcolKeys
        dtTable.TableName = Name

        ' The source recovery columns are set to Int32 so that later numeric comparisons and sums
        ' work on them.
        gvobjSessionDS.Tables("SessionInterval").Columns("RecoveryLevel").DataType = Type.GetType("System.Int32")
        gvobjSessionDS.Tables("SessionInterval").Columns("RecoveryDuration").DataType = Type.GetType("System.Int32")

        dtTable.Columns("ActiveLevel").DataType = Type.GetType("System.String")
        dtTable.Columns("ActiveDuration").DataType = Type.GetType("System.String")
        dtTable.Columns("RecoveryLevel").DataType = Type.GetType("System.String")
        dtTable.Columns("RecoveryDuration").DataType = Type.GetType("System.String")

        For Each drIntervalOld In gvobjSessionDS.Tables("SessionInterval").Rows

            ' A missing recovery level is treated as no recovery, so both recovery cells are set
            ' to 0 by column position.
            If drIntervalOld.Item(3) Is System.DBNull.Value Then
                drIntervalOld.Item(3) = 0 : drIntervalOld.Item(4) = 0
            End If
            ' ItemArray is edited by position. Index 1 is replaced with a formatted active
            ' duration in time units, and indexes 2 and 4 are replaced with level names.
            aryItems = drIntervalOld.ItemArray
            If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = DurationUnit.Time Then
                aryItems(1) = formula.MillisecondsToString(drIntervalOld.Item("ActiveDuration"), 0)
            End If

            ' Names are resolved in two positional steps: the id stored at row Level of WorkLevel,
            ' then the name at the row with that index. Level 3 reads row 3's id and then the name
            ' of the row at that id.
            aryItems(2) = WorkLevelName(CInt(WorkLevelID(CInt(drIntervalOld.Item("ActiveLevel")))))
            ' Recovery with level 0 is always formatted as a time, even in distance sessions.
            If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = DurationUnit.Time _
                Or drIntervalOld.Item("RecoveryLevel") = 0 Then

                aryItems(3) = formula.MillisecondsToString(drIntervalOld.Item("RecoveryDuration"), 0)
            End If

            aryItems(4) = WorkLevelName(CInt(WorkLevelID(CInt(drIntervalOld.Item("RecoveryLevel")))))
            dtTable.Rows.Add(aryItems)
        Next

        gvobjSessionDS.Tables.Add(dtTable)
    End Sub

    ''' <summary>
    ''' Both lookups index WorkLevel by row position, not by primary key, so they depend on the row
    ''' order as loaded.
    ''' </summary>
    Private Function WorkLevelName(ByVal Level As Integer) As String
        Return gvobjSessionDS.Tables("WorkLevel").Rows(Level).Item(1)
    End Function

    Private Function WorkLevelID(ByVal Level As Integer) As String
        Return gvobjSessionDS.Tables("WorkLevel").Rows(Level).Item(0)
    End Function

    ''' <summary>
    ''' Replaces null recovery levels with 0 in the named table before it is used.
    ''' </summary>
    Private Sub SetIntervals(ByVal Name As String)
        Dim DRow As DataRow

        For Each DRow In gvobjSessionDS.Tables(Name).Rows
            If IsDBNull(DRow("RecoveryLevel")) Then DRow("RecoveryLevel") = 0
            If IsNothing(DRow("RecoveryDuration")) Then DRow("RecoveryDuration") = 0
        Next

        For Each DRow In gvobjSessionDS.Tables("SessionInterval").Rows
            If IsNothing(DRow("RecoveryLevel")) Then DRow("RecoveryLevel") = 0
            If IsNothing(DRow("RecoveryDuration")) Then DRow("RecoveryDuration") = 0
        Next


    End Sub

    ''' <summary>
    ''' Sums the Part+"Duration" column over the first Intervals rows of SessionInterval. Part must
    ''' be "Active" or "Recovery".
    ''' </summary>
    Private Function CalcDuration(ByVal Intervals As Integer, ByVal Part As String)
        Dim TotalDuration As Integer = 0

        For i As Integer = 0 To Intervals - 1
            ' In distance sessions an active interval whose level is 0 adds nothing. Every other
            ' row adds its duration, so with durations 500, 300 and 400 and levels 2, 0 and 3, the
            ' active total is 900. Because the last test uses And rather than AndAlso, the level
            ' is read for every row.
            If (New String(Part.ToCharArray).ToUpperInvariant() = "ACTIVE" _
                     AndAlso gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = DurationUnit.Distance) _
                 And gvobjSessionDS.Tables("SessionInterval").Rows(i).Item(Part + "Level") = 0 Then
                TotalDuration += 0
            Else
                TotalDuration += gvobjSessionDS.Tables("SessionInterval").Rows(i).Item(Part + "Duration")
            End If

        Next

        Return TotalDuration
    End Function

End Class
