' Builds and edits a custom rowing session held in the shared dataset gvobjSessionDS, whose
' "SessionInterval" rows hold the stored values and whose "DisplayInterval" rows hold a string
' copy shown in the DGrIntervals grid. GetSessionDataSet must run before SetupIntervals, because
' it loads the base tables and then derives "AllLevels", "ActiveLevels" and "DisplayInterval" from
' them. Grid buttons edit both interval tables at the same row index so the two stay aligned, then
' refresh totals through Interval_Changed. Switching between time and distance rescales the stored
' durations by the factor 0.27. Handlers that write data return early while gvboolReady is False,
' so loading code can fill controls without side effects.
Imports RowPro.Database
Imports RowPro.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports RowPro.Controls

Partial Public Class frmCustomSessionStudio
    Inherits RowPro.Controls.Template

#Region "fixed interval"

    ''' <summary>
    ''' Ids 1, 2 and 3 match the Rest, Easy and None options. Challenge mode is allowed only for 3
    ''' and is cleared for the others. The dataset, labels and conversions are touched only while
    ''' gvboolReady is True.
    ''' </summary>
    Private Sub SetFixedIntType(ByVal FixedIntTypeId As Integer, ByVal e As System.EventArgs)
        OptRest.Checked = (FixedIntTypeId = 1)
        OptEasy.Checked = (FixedIntTypeId = 2)
        OptNone.Checked = (FixedIntTypeId = 3)
        chkChallengeModeFI.Enabled = (FixedIntTypeId = 3)
        If FixedIntTypeId <> 3 Then
            chkChallengeModeFI.Checked = False
        End If
        If gvboolReady Then
            Select Case FixedIntTypeId
                Case 1
                    TxtRecovery.Visible = True
                    lblRecoveryX.Visible = True
                    LblRecoveryDuration.Text = "Minutes"
                    gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryLevel") = 0
                    gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") = Type.FixedInterval
                Case 2
                    TxtRecovery.Visible = True
                    lblRecoveryX.Visible = True
                    ' Easy recovery uses the same unit as the active part, so it copies the active
                    ' duration label.
                    LblRecoveryDuration.Text = LblDuration.Text
                    gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryLevel") = 2
                    gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") = Type.FixedInterval
                Case 3
                    TxtRecovery.Visible = False
                    lblRecoveryX.Visible = False
                    LblRecoveryDuration.Text = ""
                    gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryLevel") = 0
                    gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId") = Type.FixedIntervalNone
            End Select
            ' With the distance unit, Rest recovery is stored as time and Easy recovery as
            ' distance, so a switch between them rescales the value. For example, 1000 becomes
            ' CInt(1000 * 0.27) = 270 for Rest, and 270 becomes 270 / 0.27 = 1000 again for Easy.
            ' The value is not rescaled when the previous type was 3.
            If OptTime.Checked = False Then
                Select Case FixedIntTypeId
                    Case 1
                        ' distance to time
                        If intPreviousFixedIntTypeId <> 3 Then
                            gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") = CInt(gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") * 0.27)
                        End If
                        SetCtrlDate(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration"))
                    Case 2
                        ' time to distance
                        If intPreviousFixedIntTypeId <> 3 Then
                            gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") = CInt(gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration") / 0.27)
                        End If
                        SetCtrlValue(lblRecoveryX, gvobjSessionDS.Tables("SessionInterval").Rows(0).Item("RecoveryDuration"))
                    Case 3
                        'none
                End Select
            End If
            Interval_Changed()
            ' The previous id is updated only on this path, so calls made before gvboolReady is
            ' set leave it unchanged.
            intPreviousFixedIntTypeId = FixedIntTypeId
        End If
    End Sub


#End Region

#Region "Grid"

    ''' <summary>
    ''' Renumbers column 0 of both interval tables as 1..n, taking n from "DisplayInterval". This
    ''' requires "SessionInterval" to have at least as many rows.
    ''' </summary>
    Private Sub setIntervalNo()
        Dim Index As Integer
        For Index = 1 To gvobjSessionDS.Tables("DisplayInterval").Rows.Count
            gvobjSessionDS.Tables("SessionInterval").Rows(Index - 1).Item(0) = Index
            gvobjSessionDS.Tables("DisplayInterval").Rows(Index - 1).Item(0) = Index
        Next
    End Sub

    ''' <summary>
    ''' Clones the current row's values into a new row appended to each table, then walks from the
    ''' second-to-last row back to the current row, calling CopyInterval with offset 1 on both
    ''' tables. For example, with three rows and row 1 current, the new row lands at index 3 and the
    ''' loop visits indexes 2 and 1.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim drTemplate As DataRow = _
        gvobjSessionDS.Tables("SessionInterval").Rows(DGrIntervals.CurrentRowIndex)
        Dim dr As DataRow = gvobjSessionDS.Tables("SessionInterval").NewRow
        Dim Index As Integer

        dr.ItemArray = drTemplate.ItemArray
        ' Rows.Count is read before Add, so three existing rows give the new row the number 4.
        dr.Item(0) = gvobjSessionDS.Tables("SessionInterval").Rows.Count + 1
        gvobjSessionDS.Tables("SessionInterval").Rows.Add(dr)

        drTemplate = gvobjSessionDS.Tables("DisplayInterval").Rows(DGrIntervals.CurrentRowIndex)
        dr = gvobjSessionDS.Tables("DisplayInterval").NewRow

        dr.ItemArray = drTemplate.ItemArray
        dr.Item(0) = gvobjSessionDS.Tables("DisplayInterval").Rows.Count + 1
        gvobjSessionDS.Tables("DisplayInterval").Rows.Add(dr)

        For Index = gvobjSessionDS.Tables("SessionInterval").Rows.Count - 2 To DGrIntervals.CurrentRowIndex Step -1
            CopyInterval("SessionInterval", Index, 1)
            CopyInterval("DisplayInterval", Index, 1)
        Next

        GridButtonsEnable()
        Interval_Changed()

    End Sub

    ''' <summary>
    ''' The same index is removed from both tables, and the renumbering closes the gap in interval
    ''' numbers.
    ''' </summary>
    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        gvobjSessionDS.Tables("SessionInterval").Rows.RemoveAt(DGrIntervals.CurrentRowIndex)
        gvobjSessionDS.Tables("DisplayInterval").Rows.RemoveAt(DGrIntervals.CurrentRowIndex)
        setIntervalNo()
        GridButtonsEnable()
        Interval_Changed()
    End Sub

    ''' <summary>
    ''' Totals are refreshed only on tabs after the second, and the recovery total is skipped for
    ''' freestyle.
    ''' </summary>
    Private Sub Interval_Changed()
        ' Set Session Totals
        If Me.TabSessionType.SelectedIndex > 1 Then
            SetActiveTotal()
            If Not OptFreestyle.Checked Then SetRecoveryTotal()
        End If
    End Sub

    Private Sub GridButtonsEnable()
        ' Keeps the interval count between 1 and 20. Up is disabled on the first row, and Down and
        ' Fill on the last row, so the move handlers stay in range.
        BtnAdd.Enabled = (gvobjSessionDS.Tables("SessionInterval").Rows.Count < 20)
        BtnRemove.Enabled = (gvobjSessionDS.Tables("SessionInterval").Rows.Count > 1)
        BtnUp.Enabled = (DGrIntervals.CurrentCell.RowNumber > 0)
        BtnDown.Enabled = (DGrIntervals.CurrentCell.RowNumber < gvobjSessionDS.Tables("SessionInterval").Rows.Count - 1)
        BtnFill.Enabled = (DGrIntervals.CurrentCell.RowNumber < gvobjSessionDS.Tables("SessionInterval").Rows.Count - 1)
    End Sub

#End Region

#Region "Time unit"

    ''' <summary>
    ''' The level index is the last character of the text box Tag, converted to Integer, so a Tag
    ''' ending in "5" addresses row 5 of "WorkLevel". The user's stored description is deleted, and
    ''' the same command is then reused for the insert. The first two parameters stay in the
    ''' collection, and OleDb binds parameters by position, so the insert SQL must expect
    ''' WorkLevelId, UserId, Description and Color in that order. This runs on every TextChanged, so
    ''' each keystroke performs a delete and an insert.
    ''' </summary>
    Private Sub SetWorkLevelDescription(ByVal TxtCtrl As TextBox, ByVal LblCtrl As Label)
        If Not gvboolReady Then
            Exit Sub
        End If

        Dim Index As Integer, objConn As OleDbConnection, objCMD As OleDbCommand
        Index = Mid(TxtCtrl.Tag, Len(TxtCtrl.Tag), 1)
        objConn = New OleDbConnection(db.DBConnectionString)
        objCMD = New OleDbCommand(db.sqlUserWorkLevelDescriptionDelete, objConn)
        objCMD.Parameters.Add("WorkLevelId", gvobjSessionDS.Tables("WorkLevel").Rows(Index).Item("WorkLevelId"))
        objCMD.Parameters.Add("UserId", clsUser.UserID)
        objConn.Open()
        objCMD.ExecuteNonQuery()
        objCMD.CommandText = db.sqlUserWorkLevelDescriptionInsert
        objCMD.Parameters.Add("Description", TxtCtrl.Text)
        ' The label's background colour is stored as its ARGB integer.
        objCMD.Parameters.Add("Color", LblCtrl.BackColor.ToArgb)
        objCMD.ExecuteNonQuery()
        ' The same row index is written to both tables, which assumes that "AllLevels" keeps the
        ' rows of "WorkLevel" in the same order.
        gvobjSessionDS.Tables("WorkLevel").Rows(Index).Item("Description") = TxtCtrl.Text
        gvobjSessionDS.Tables("AllLevels").Rows(Index).Item("Description") = TxtCtrl.Text
        Try
        Catch
        End Try
        objConn.Close()
        objConn.Dispose()
    End Sub

    ''' <summary>
    ''' Each level text box, 0 through 7, forwards itself and its matching colour label to
    ''' SetWorkLevelDescription.
    ''' </summary>
    Private Sub TxtLevel7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel7.TextChanged
        SetWorkLevelDescription(TxtLevel7, LblLevel7)
    End Sub

    Private Sub TxtLevel6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel6.TextChanged
        SetWorkLevelDescription(TxtLevel6, LblLevel6)
    End Sub

    Private Sub TxtLevel5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel5.TextChanged
        SetWorkLevelDescription(TxtLevel5, LblLevel5)
    End Sub

    Private Sub TxtLevel4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel4.TextChanged
        SetWorkLevelDescription(TxtLevel4, LblLevel4)
    End Sub

    Private Sub TxtLevel3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel3.TextChanged
        SetWorkLevelDescription(TxtLevel3, LblLevel3)
    End Sub

    Private Sub TxtLevel2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel2.TextChanged
        SetWorkLevelDescription(TxtLevel2, LblLevel2)
    End Sub

    Private Sub TxtLevel1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel1.TextChanged
        SetWorkLevelDescription(TxtLevel1, LblLevel1)

    End Sub

    Private Sub TxtLevel0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLevel0.TextChanged
        SetWorkLevelDescription(TxtLevel0, LblLevel0)
    End Sub

#End Region

#Region "Intervals"

    Private Sub TxtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtName.TextChanged
        ' A session can be saved only once it has a name.
        btnSave.Enabled = (TxtName.TextLength <> 0)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The form closes only when CreateSession reports success.
        If CreateSession(e) Then Me.Close()
    End Sub

    ''' <summary>
    ''' UnitId 2 means time and 1 means distance, as set below. Data is converted only when the
    ''' chosen unit differs from the stored UnitId, so a repeated event for an unchanged unit
    ''' rescales nothing.
    ''' </summary>
    Private Sub OptTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptTime.CheckedChanged
        Dim intUnit As Integer
        Dim boolUnit As Boolean
        Dim intIntervalCount As Integer = 0
        Dim drInterval As DataRow
        boolUnit = OptTime.Checked

        If Not gvboolReady Then
            Exit Sub
        End If

        If boolUnit Then
            intUnit = 2
            LblDuration.Text = "Minutes"
        Else
            intUnit = 1
            LblDuration.Text = "Meters"
        End If
        LabSplitDuration.Text = LblDuration.Text
        ' Recovery is shown in minutes for Rest or for the time unit, otherwise in meters, and
        ' with no label when None is chosen.
        If OptRest.Checked Or boolUnit Then
            LblRecoveryDuration.Text = "Minutes"
        Else
            LblRecoveryDuration.Text = "Meters"
        End If
        If OptNone.Checked Then LblRecoveryDuration.Text = ""


        If intUnit <> gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") Then
            ' Timespy       distance unit 1: distance
            '               distance unit 2:  time
            gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = intUnit

            ' intIntervalCount gives the row position, and each value is passed to
            ' SetSessionIntervalValue with a key of "row,part". Parts whose level is 0 are left
            ' unconverted.
            For Each drInterval In gvobjSessionDS.Tables("SessionInterval").Rows
                ' time distance unit 2: time
                '                       distance unit 1: distance
                If intUnit = 2 Then
                    ' distance to time
                    If drInterval.Item("RecoveryLevel") <> 0 Then
                        SetSessionIntervalValue(drInterval.Item("RecoveryDuration") * 0.27, intIntervalCount & "," & SessionVal.Recovery)
                    End If
                    If drInterval.Item("ActiveLevel") <> 0 Then
                        ' Distance to time, for example 2000 * 0.27 = 540.
                        SetSessionIntervalValue(drInterval.Item("ActiveDuration") * 0.27, intIntervalCount & "," & SessionVal.Active)
                    End If
                Else
                    ' time to distance
                    If drInterval.Item("RecoveryLevel") <> 0 Then
                        SetSessionIntervalValue(drInterval.Item("RecoveryDuration") / 0.27, intIntervalCount & "," & SessionVal.Recovery)
                    End If
                    If drInterval.Item("ActiveLevel") <> 0 Then
                        ' Time to distance for the active part is raised to at least 100, so 20 /
                        ' 0.27 = 74.07 becomes 74 and then 100. Recovery gets no such floor.
                        SetSessionIntervalValue(GetValue(drInterval.Item("ActiveDuration") / 0.27, 100), intIntervalCount & "," & SessionVal.Active)

                    End If
                End If
                intIntervalCount += 1
            Next

            ' Going to time scales the splits text box's Text, while going to distance reads its
            ' Tag and applies the same floor of 100.
            If intUnit = 2 Then
                SetCtrlDate(TxtSplits, TxtSplits.Text * 0.27)
            Else
                SetCtrlValue(TxtSplits, _
                GetValue(TxtSplits.Tag / 0.27, 100))
            End If

            ' Reruns the session tab handler so that the grid and totals are rebuilt for the new
            ' unit.
            TabSessionType_SelectedIndexChanged(OptTime, e)
        End If
    End Sub

    ''' <summary>
    ''' Rounds to the nearest integer (Convert.ToInt32 rounds halves to even), then raises the
    ''' result to intMinimum. For example, 370.37 gives 370, and 74.07 with a minimum of 100 gives
    ''' 100.
    ''' </summary>
    Private Function GetValue(ByVal decValue As Decimal, Optional ByVal intMinimum As Integer = 0) As Integer
        If Convert.ToInt32(decValue) < intMinimum Then
            Return intMinimum
        End If
        Return Convert.ToInt32(decValue)
    End Function

    ''' <summary>
    ''' Moves the row in both tables, then moves the grid selection and the current row up with it.
    ''' The button states are then recomputed because the row may now be at an edge.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        MoveInterval("SessionInterval", DGrIntervals.CurrentRowIndex, -1)
        MoveInterval("DisplayInterval", DGrIntervals.CurrentRowIndex, -1)
        DGrIntervals.UnSelect(DGrIntervals.CurrentRowIndex)
        DGrIntervals.Select(DGrIntervals.CurrentRowIndex - 1)
        DGrIntervals.CurrentRowIndex = (DGrIntervals.CurrentRowIndex - 1)
        GridButtonsEnable()
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        MoveInterval("SessionInterval", DGrIntervals.CurrentRowIndex, 1)
        MoveInterval("DisplayInterval", DGrIntervals.CurrentRowIndex, 1)
        DGrIntervals.UnSelect(DGrIntervals.CurrentRowIndex)
        DGrIntervals.Select(DGrIntervals.CurrentRowIndex + 1)
        DGrIntervals.CurrentRowIndex = DGrIntervals.CurrentRowIndex + 1
        GridButtonsEnable()
    End Sub

    ''' <summary>
    ''' Copies the current interval down through CopyDownInterval, then refreshes the totals.
    ''' </summary>
    Private Sub BtnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFill.Click
        CopyDownInterval(DGrIntervals.CurrentRowIndex)
        Interval_Changed()
    End Sub

#End Region

#Region "Session totals"

    ''' <summary>
    ''' Clears gvboolReady while the combo box is filled so that guarded handlers ignore the
    ''' resulting events. The flag is set to True afterwards whatever its earlier value was.
    ''' </summary>
    Private Sub FillWorkLevelDropDowns()
        gvboolReady = False
        FillWorkLevelCmb(Me.CmbLevel)
        gvboolReady = True
    End Sub

    ''' <summary>
    ''' For the time unit (UnitId 2), the summed value is formatted by MillisecondsToString;
    ''' otherwise the raw sum is shown.
    ''' </summary>
    Private Sub SetActiveTotal()
        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") <> 2 Then
            LblActiveTotal.Text = CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Active")
        Else
            LblActiveTotal.Text = formula.MillisecondsToString(CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Active"), 0)
        End If
    End Sub

    Private Sub SetRecoveryTotal()
        ' Recovery is also formatted as time when Classic is checked, even with the distance unit.
        If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") <> 2 AndAlso Not OptClassic.Checked Then
            LblRecoveryTotal.Text = CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Recovery")
        Else
            LblRecoveryTotal.Text = formula.MillisecondsToString(CalcDuration(gvobjSessionDS.Tables("SessionInterval").Rows.Count, "Recovery"), 0)
        End If

    End Sub

#End Region

#Region "Dataset"

    ''' <summary>
    ''' A SessionId of 0 is treated as 1, the same as the default. The first three queries take
    ''' SessionId, the type and pace lookups take no parameter, and the array is then reset so that
    ''' the user's work levels are queried by UserId alone.
    ''' </summary>
    Private Sub GetSessionDataSet(Optional ByVal SessionId As Integer = 1)
        Dim parSession() As clsDatabase.typParameters
        If SessionId = 0 Then
            SessionId = 1
        End If

        parSession = db.AddParameterToArray(parSession, "SessionId", SessionId, OleDbType.Integer)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSession, parSession)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionIntervals, parSession)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetCustomSessionWorkLevels, parSession)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetSessionTypes)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetPaceTypes)
        parSession = Nothing
        parSession = db.AddParameterToArray(parSession, "UserId", clsUser.UserID, OleDbType.Integer)
        gvobjSessionDS = db.GetDataSet(gvobjSessionDS, db.sqlGetWorkLevels, parSession)
        ' The derived tables depend on the tables loaded above. "AllLevels" keeps level ids 0 to
        ' 7, and "ActiveLevels" keeps ids 2 to 7.
        CreateWorkLevelTable("AllLevels", "01234567")
        CreateWorkLevelTable("ActiveLevels", "234567")
        CreateIntervalDisplayTable("DisplayInterval")

    End Sub

    ''' <summary>
    ''' Requires GetSessionDataSet to have built "AllLevels", "ActiveLevels" and "DisplayInterval".
    ''' Sessions of type FixedIntervalNone offer every level, and all other types offer only the
    ''' active levels.
    ''' </summary>
    Public Sub SetupIntervals()
        Dim Tabstyl As New DataGridTableStyle
        Dim colstyle As DataGridColumnStyle
        Dim dtWorklevels As DataTable


        If CInt(gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId")) = Type.FixedIntervalNone Then
            dtWorklevels = gvobjSessionDS.Tables("AllLevels")
        Else
            dtWorklevels = gvobjSessionDS.Tables("ActiveLevels")
        End If


        'Display Table

        With Tabstyl
            .MappingName = "DisplayInterval"
            .RowHeaderWidth = 10
            .PreferredRowHeight = 10

            With .GridColumnStyles
                colstyle = New DataGridTextBoxColumn()

                With colstyle
                    .MappingName = "IntervalNo"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 30
                    .ReadOnly = True
                End With
                .Add(colstyle)
                colstyle = New DataGridComboBoxColumnStyle(gvobjSessionDS.Tables("SessionInterval"), dtWorklevels, 1, 0)
                With colstyle
                    .MappingName = "ActiveLevel"
                    .Alignment = HorizontalAlignment.Center
                    .Width = 60
                    .NullText = String.Empty
                End With
                .Add(colstyle)
                ' The active duration editor is a numeric up-down for distance and an m:ss picker
                ' for time, both bound to "SessionInterval".
                If Me.OptTime.Checked = False Then
                    colstyle = New DataGridNumericUpDownColumnStyle(gvobjSessionDS.Tables("SessionInterval"), 100, 99999, 500)
                Else
                    colstyle = New DataGridDateTimePickerColumnStyle(gvobjSessionDS.Tables("SessionInterval"), "m:ss", formula.SecondstoDate(20), formula.SecondstoDate(5000))
                End If
                With colstyle
                    .MappingName = "ActiveDuration"
                    .Alignment = HorizontalAlignment.Right
                    .Width = 60
                    .ReadOnly = False
                End With
                .Add(colstyle)
                ' Recovery columns exist only when the session type is not FixedIntervalNone. The
                ' recovery level is read-only here because it is set by the fixed-interval
                ' options.
                If CInt(gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId")) <> Type.FixedIntervalNone Then
                    colstyle = New DataGridTextBoxColumn()

                    With colstyle
                        .MappingName = "RecoveryLevel"
                        .Alignment = HorizontalAlignment.Center
                        .Width = 60
                        .ReadOnly = True
                    End With
                    .Add(colstyle)

                    ' The recovery duration uses the time picker for FixedInterval sessions or the
                    ' time unit, and a numeric up-down otherwise.
                    If CInt(gvobjSessionDS.Tables("[Session]").Rows(0).Item("TypeId")) = Type.FixedInterval Or OptTime.Checked Then
                        colstyle = New DataGridDateTimePickerColumnStyle(gvobjSessionDS.Tables("SessionInterval"), "m:ss", formula.SecondstoDate(20), formula.SecondstoDate(5000))

                    Else
                        colstyle = New DataGridNumericUpDownColumnStyle(gvobjSessionDS.Tables("SessionInterval"), 100, 5000, 250)
                    End If
                    With colstyle
                        .MappingName = "RecoveryDuration"
                        .Alignment = HorizontalAlignment.Right
                        .Width = 60
                        .ReadOnly = False
                    End With
                    .Add(colstyle)
                End If

            End With
        End With

        With Me.DGrIntervals
            .CaptionText = String.Empty
            ' Turning off AllowNew on the bound view stops the grid from appending rows itself, so
            ' rows are added only through BtnAdd, which keeps both tables in step.
            CType(CType(.BindingContext(gvobjSessionDS, "DisplayInterval"), CurrencyManager).List, DataView).AllowNew = False
            .DataSource = gvobjSessionDS
            .DataMember = "DisplayInterval"
            ' Clearing the styles first lets repeated calls replace the previous layout instead of
            ' adding to it.
            .TableStyles.Clear()
            .TableStyles.Add(Tabstyl)
            .ReadOnly = False
            .PreferredRowHeight = 10
        End With

    End Sub

    ''' <summary>
    ''' Clones the "WorkLevel" schema, keys the clone on its first column and copies the rows whose
    ''' id occurs in Values. InStr returns the position, and any nonzero position counts as True, so
    ''' id 3 in "234567" (position 2) is kept and id 1 (position 0) is skipped. The table is then
    ''' added under Name, which must not already exist in the dataset.
    ''' </summary>
    Private Sub CreateWorkLevelTable(ByVal Name As String, ByVal Values As String)
        Dim column(0) As DataColumn
        Dim WorkLevelTable As DataTable = gvobjSessionDS.Tables("WorkLevel").Clone
        Dim drNew As DataRow
        Dim dr As DataRow
        column(0) = WorkLevelTable.Columns(0)
        WorkLevelTable.PrimaryKey = column
        WorkLevelTable.TableName = Name

        For Each dr In gvobjSessionDS.Tables("WorkLevel").Rows
            If InStr(Values, dr.Item(0)) Then
                drNew = WorkLevelTable.NewRow
                drNew.ItemArray = dr.ItemArray
                WorkLevelTable.Rows.Add(drNew)
            End If
        Next
        gvobjSessionDS.Tables.Add(WorkLevelTable)
    End Sub

    Private Sub CreateIntervalDisplayTable(ByVal Name As String)
        Dim column(0) As DataColumn
        Dim Table As DataTable = gvobjSessionDS.Tables("SessionInterval").Clone
        Dim drNew As DataRow
        Dim itmNew As Object()
        Dim dr As DataRow
        column(0) = Table.Columns(0)
        Table.PrimaryKey = column
        Table.TableName = Name
        ' From here on, the source recovery columns are typed as Integer, while the display copy's
        ' level and duration columns hold strings.
        gvobjSessionDS.Tables("SessionInterval").Columns("RecoveryLevel").DataType = GetType(Integer)
        gvobjSessionDS.Tables("SessionInterval").Columns("RecoveryDuration").DataType = GetType(Integer)

        Table.Columns("ActiveLevel").DataType = GetType(String)
        Table.Columns("ActiveDuration").DataType = GetType(String)
        Table.Columns("RecoveryLevel").DataType = GetType(String)
        Table.Columns("RecoveryDuration").DataType = GetType(String)

        For Each dr In gvobjSessionDS.Tables("SessionInterval").Rows

            ' A row whose column 3 is DBNull gets 0 in columns 3 and 4 before it is copied.
            If dr.Item(3) Is DBNull.Value Then
                dr.Item(3) = 0
                dr.Item(4) = 0
            End If
            itmNew = dr.ItemArray
            If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = 2 Then
                ' For the time unit, durations are shown as formatted time. A recovery with level
                ' 0 is formatted the same way even in the distance unit.
                itmNew(1) = formula.MillisecondsToString(dr.Item("ActiveDuration"), 0)
            End If

            ' The level name is found in two steps: WorkLevelID reads the id in the row at the
            ' level's index, and WorkLevelName uses that id as a row index again. Level 3
            ' therefore shows column 1 of row 3, provided row 3 has id 3.
            itmNew(2) = WorkLevelName(WorkLevelID(dr.Item("ActiveLevel")))
            If gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = 2 Or dr.Item("RecoveryLevel") = 0 Then
                itmNew(3) = formula.MillisecondsToString(dr.Item("RecoveryDuration"), 0)
            End If
            itmNew(4) = WorkLevelName(WorkLevelID(dr.Item("RecoveryLevel")))
            Table.Rows.Add(itmNew)
        Next

        gvobjSessionDS.Tables.Add(Table)

    End Sub

    ''' <summary>
    ''' Returns column 1 of the "WorkLevel" row at the given index.
    ''' </summary>
    Private Function WorkLevelName(ByVal Level As Integer) As String
        WorkLevelName = gvobjSessionDS.Tables("WorkLevel").Rows(Level).Item(1)
    End Function

    ''' <summary>
    ''' Returns column 0 of the "WorkLevel" row at the given index, as a String.
    ''' </summary>
    Private Function WorkLevelID(ByVal Level As Integer) As String
        WorkLevelID = gvobjSessionDS.Tables("WorkLevel").Rows(Level).Item(0)
    End Function

    ''' <summary>
    ''' Replaces a DBNull recovery level with 0 in the named table, then runs the same checks for
    ''' Nothing over "SessionInterval".
    ''' </summary>
    Private Sub SetIntervals(ByVal Name As String)
        Dim dr As DataRow
        For Each dr In gvobjSessionDS.Tables(Name).Rows
            If IsDBNull(dr.Item("RecoveryLevel")) Then
                dr.Item("RecoveryLevel") = 0
            End If
            If IsNothing(dr.Item("RecoveryDuration")) Then
                dr.Item("RecoveryDuration") = 0
            End If
        Next
        For Each dr In gvobjSessionDS.Tables("SessionInterval").Rows
            If IsNothing(dr.Item("RecoveryLevel")) Then
                dr.Item("RecoveryLevel") = 0
            End If
            If IsNothing(dr.Item("RecoveryDuration")) Then
                dr.Item("RecoveryDuration") = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sums Part &amp; "Duration" over the first Intervals rows of "SessionInterval", where Part is
    ''' "Active" or "Recovery". Active rows with level 0 are left out only for the distance unit.
    ''' For example, active durations 500 and 300 with levels 3 and 0 total 500 for UnitId 1 and 800
    ''' for UnitId 2. The last operand of the condition uses And, which does not short-circuit, so
    ''' the Level column is read for either part.
    ''' </summary>
    Private Function CalcDuration(ByVal Intervals As Integer, ByVal Part As String)
        Dim Index As Integer
        Dim intTotal As Integer = 0
        For Index = 0 To Intervals - 1
            If Not (UCase(Part) = "ACTIVE" AndAlso gvobjSessionDS.Tables("[Session]").Rows(0).Item("UnitId") = 1 And gvobjSessionDS.Tables("SessionInterval").Rows(Index).Item(Part & "Level") = 0) Then
                intTotal += gvobjSessionDS.Tables("SessionInterval").Rows(Index).Item(Part & "Duration")
            Else
                intTotal += 0
            End If
        Next
        Return intTotal
    End Function

#End Region
End Class
