' Lists a user's logged rows from an OLE DB database in a ListView and lets the user sort, filter,
' delete, export, upload, print and annotate them. Almost every action ends in DisplayRowingLog.
' That method builds one SQL query from the current user, the sort fields kept here and the filter
' SQL from clsRowingLogFilter, then refills the list and computes a running metre total. Between
' reloads, the state carried over is the sort fields, the shared clsRowingLogFilter settings and
' the options stored on the user. The filter list and the column buttons are laid out from the
' ListView's column widths. The User property must be set before any handler runs, because most
' handlers read clsuser.
Imports System.Data.OleDb

Public Class uclRowingLog
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised instead of a local reload when an import reports that the database needs refreshing,
    ''' so the host does the reload.
    ''' </summary>
    Public Event DatabaseRestored()

    Private clsuser As User
    ''' <summary>
    ''' Filled by DisplayRowingLog; its first table is renamed RowingLog after each load.
    ''' </summary>
    Private gvobjRowingLog As New DataSet
    Private gvboolReady As Boolean = False
    ''' <summary>
    ''' Zero-based sort index that skips the ListView's icon column, so 0 is the date column and 10
    ''' the cumulative metres column. DisplayRowingLog keeps running totals only for index 0 or 10
    ''' sorted ascending.
    ''' </summary>
    Private gvstrSortColIndex As Integer = 0
    ''' <summary>
    ''' Holds an SQL expression placed after ORDER BY, not a column alias.
    ''' </summary>
    Private gvstrSortCol As String = "Row.RowDate"
    Private gvstrSortDirection As String = "ASC"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Setting the user immediately reloads the log, so the control shows nothing useful until this
    ''' is assigned.
    ''' </summary>
    Public Property User() As User
        Get
            Return clsuser
        End Get
        Set(ByVal Value As User)
            clsuser = Value
            Me.DisplayRowingLog()
        End Set
    End Property
    ''' <summary>
    ''' Not wired with Handles. DisplayRowingLog attaches it only after it has set the check box
    ''' itself, so its own assignment does not start a nested reload. Only later user clicks store
    ''' the option on the user and reload.
    ''' </summary>
    Private Sub chkIncludeWarmUpDn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsuser.IncludeWarmUpDown = chkIncludeWarmUpDn.Checked
        DisplayRowingLog()
    End Sub
    ''' <summary>
    ''' Deletes empty rows and then sweeps child records left without a row, all on one connection
    ''' of its own.
    ''' </summary>
    Public Sub CleanUpRowingLog()
        'NOTE!  Temporary fix to clean up rows after manual entry form is canceled.  Just to keep a clean db until revision is made to m/e form.
        Dim cnnDB As New OleDbConnection(modInit.DBConnectionString)
        ' The subquery joins Split to Row twice on the same RowID (SP1 and SP2), so every pairing
        ' of a row's splits is tested. A row qualifies when TotalDistance is 0 and at least one
        ' pairing has each alias either absent (IsNull on SplitID) or a split with SplitTypeID 2
        ' and Distance 0.
        Dim cmdDB As New OleDbCommand("DELETE FROM Row WHERE Row.RowID IN (SELECT Row.RowID FROM (Row LEFT JOIN Split AS SP2 ON Row.RowID = SP2.RowID) LEFT JOIN Split AS SP1 ON Row.RowID = SP1.RowID WHERE (((SP1.SplitTypeID)=2) AND ((SP1.Distance)=0) AND ((SP2.SplitTypeID)=2) AND ((SP2.Distance)=0) AND ((Row.TotalDistance)=0)) OR (((SP2.SplitTypeID)=2) AND ((SP2.Distance)=0) AND ((Row.TotalDistance)=0) AND ((IsNull([SP1].[SplitID]))<>False)) OR (((SP1.SplitTypeID)=2) AND ((SP1.Distance)=0) AND ((Row.TotalDistance)=0) AND ((IsNull([SP2].[SplitID]))<>False)) OR (((Row.TotalDistance)=0) AND ((IsNull([SP1].[SplitID]))<>False) AND ((IsNull([SP2].[SplitID]))<>False)))", cnnDB)
        ' Row records are deleted first, so the sweeps below also remove the children of rows just
        ' deleted. The Finally only releases the command and connection; a database error still
        ' reaches the caller.
        Try
        cnnDB.Open()
        cmdDB.ExecuteNonQuery()
        ' The RIGHT JOIN keeps every child record and leaves Row.RowID Null where no row matches.
        ' These deletes therefore remove child records whose row is gone, including those left by
        ' DeleteRow, which removes only Row and TrainingPlanSessionRow records.
        cmdDB.CommandText = "DELETE Split.* FROM Row RIGHT JOIN Split ON Row.RowID = Split.RowID WHERE Row.RowID Is Null "
        cmdDB.ExecuteNonQuery()
        cmdDB.CommandText = "DELETE SplitTarget.* FROM Row RIGHT JOIN SplitTarget ON Row.RowID = SplitTarget.RowID WHERE Row.RowID Is Null "
        cmdDB.ExecuteNonQuery()
        cmdDB.CommandText = "DELETE Stroke.* FROM Row RIGHT JOIN Stroke ON Row.RowID = Stroke.RowID WHERE Row.RowID Is Null "
        cmdDB.ExecuteNonQuery()
        cmdDB.CommandText = "DELETE SessionRow.* FROM Row RIGHT JOIN SessionRow ON Row.RowID = SessionRow.RowID WHERE Row.RowID Is Null "
        cmdDB.ExecuteNonQuery()
        cmdDB.CommandText = "DELETE RowTestResult.* FROM Row RIGHT JOIN RowTestResult ON Row.RowID = RowTestResult.RowID WHERE Row.RowID Is Null "
        cmdDB.ExecuteNonQuery()
        cmdDB.CommandText = "DELETE TrainingPlanSessionRow.* FROM Row RIGHT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID WHERE Row.RowID Is Null "
        cmdDB.ExecuteNonQuery()
        cmdDB.CommandText = "DELETE RowNote.* FROM Row RIGHT JOIN RowNote ON Row.RowID = RowNote.RowID WHERE Row.RowID Is Null "
        cmdDB.ExecuteNonQuery()
        Finally
        cmdDB.Dispose()
        cnnDB.Close()
        cnnDB.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the whole list from the database on each call and is the refresh path for nearly
    ''' every handler here. It ends by hiding modInit.frmLoading.
    ''' </summary>
    Public Sub DisplayRowingLog()
        Me.Refresh()
        ' Detached while the check box is set from the user's stored value below, and reattached
        ' at the end of this method.
        RemoveHandler chkIncludeWarmUpDn.CheckedChanged, AddressOf chkIncludeWarmUpDn_CheckedChanged
        ' A user ID of 0 disables the control, but the load still runs.
        Me.Enabled = clsuser.UserID > 0
        Dim Parameters() As typParameters
        Dim clsFormula As New clsFormula
        Dim itmRowingLog As ListViewItem
        Dim pintRowCount As Integer = 0
        Dim CumMeters As Integer
        Dim rowRowingLog As DataRow
        ' When the value differs, this assignment fires chkUseFilter_CheckedChanged, which calls
        ' this method again before this call continues.
        chkUseFilter.Checked = clsRowingLogFilter.UseFilter
        SetPaceOption(Me.User.PreferredPaceType)
        txtStartDistance.Text = Format(clsuser.StartMetres, "#,##0")
        chkIncludeWarmUpDn.Checked = clsuser.IncludeWarmUpDown
        ' Tag keeps the raw start distance while Text shows it formatted, so 12500 shows as
        ' 12,500; the running total below starts from Tag.
        txtStartDistance.Tag = clsuser.StartMetres

        'Filter out any tables from previous log displays.  Relates to problem with filtering on 
        'Format SD and C2 column, which entailed adding new tables for displaying retrieveing data there. 
        gvobjRowingLog.Tables.Clear()
        'Display at least the current user in the log
        Dim intUserId As Integer
        ' A user ID of 0 queries with -1, a checked ShowAll queries UserRow.UserID 0, and
        ' otherwise the current user's ID is used. The value is concatenated straight into the
        ' WHERE clause.
        If clsuser.UserID = 0 Then
            intUserId = -1
        ElseIf ShowAll.Checked Then
            intUserId = 0
        Else
            intUserId = clsuser.UserID
        End If

        Dim strSQL As String
        ' DISTINCT collapses duplicates the outer joins can produce. Note is '1' when no RowNote
        ' matches and '0' otherwise, and it becomes the item's image index. AverageWatts is 2.8
        ' divided by the cube of AveragePace, formatted to one decimal; WattsValue is the same
        ' number unformatted. Both are 0 when pace is 0, which avoids dividing by zero. WarmUp and
        ' WarmDown are the truncated distances of the splits with SplitID 0 and -1, or 0 when
        ' absent, and WarmUpDown joins them, such as 500/300.
        strSQL = "SELECT DISTINCT Row.RowID, Row.RowDate, " _
               & "Format(Row.RowDate,'Short Date') AS FormattedDate, " _
               & "SessionOrigin.Description AS Category, " _
               & "IIF(ISNULL(TrainingPlanSession.TrainingType),IIF(ISNULL(SessionType.ShortName),'',SessionType.ShortName),TrainingPlanSession.TrainingType) AS TrainingType, " _
               & "IIf(IsNull([RowNote].[RowID]),'1','0') AS [Note], " _
               & "Row.Format, " _
               & "Row.RowerTypeID, " _
               & "Row.EventTypeID, " _
               & "Row.TotalTime/1000 AS TotalTime, " _
               & "Row.TotalDistance, " _
               & "Row.AveragePace,  IIF(Row.AveragePace = 0, 0, FORMAT(2.8/(Row.AveragePace ^ 3), '#.0')) AS AverageWatts, " _
               & "IIF(Row.AveragePace = 0, 0, 2.8/(Row.AveragePace ^ 3)) AS WattsValue, " _
               & "Row.TotalCalories, " _
               & "IIf(Row.UploadStatusID=0,'','C2') AS UploadStatusID, " _
               & "Row.RowPermissionID, " _
               & "IIF((SELECT COUNT(*) FROM [Stroke] WHERE Stroke.RowID = [Row].[RowID]) = 0, '', 'SD') AS Stroke, " _
               & "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) " _
               & "& '/' & IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, " _
               & "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp, " _
               & "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown " _
               & "FROM TrainingPlanSession " _
               & "RIGHT JOIN ((SessionOrigin " _
               & "RIGHT JOIN (((Row " _
               & "LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) " _
               & "LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId) " _
               & "RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID) " _
               & "LEFT JOIN RowNote ON Row.RowID = RowNote.RowId) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID " _
               & "WHERE UserRow.UserID = " & CStr(intUserId)

        'Sort the table by different columns
        Dim strSortCol As String
        ' Date sorts add RowID in the same direction, so rows sharing a date keep a fixed order
        ' for the running total.
        If gvstrSortCol = "Row.RowDate" Then
            strSortCol = gvstrSortCol & " " & gvstrSortDirection & ", Row.RowId " & gvstrSortDirection
        Else
            ' The sort keys repeat the SELECT expressions, so rows sort by the same values they
            ' display.
            strSortCol = gvstrSortCol & " " & gvstrSortDirection
        End If
        ' The filter SQL is appended directly after the WHERE condition, so GetSQLString has to
        ' return either nothing or text that continues that condition.
        gvobjRowingLog = db.GetDataSet(gvobjRowingLog, strSQL & clsRowingLogFilter.GetSQLString & " ORDER BY " & strSortCol, Parameters)
        gvobjRowingLog.Tables(0).TableName = "RowingLog"
        ' CInt accepts both the integer Tag set above and the string Tag written by
        ' txtStartDistance_Leave.
        CumMeters = CInt(txtStartDistance.Tag)
        LsvRowLog.Items.Clear()
        LsvRowLog.Refresh()
        ' These controls show only for an unfiltered log, because a filtered log always zeroes the
        ' running total.
        lblStartDistanceUnit.Visible = (clsRowingLogFilter.UseFilter = False)
        txtStartDistance.Visible = (clsRowingLogFilter.UseFilter = False)
        lblStartMetres.Visible = (clsRowingLogFilter.UseFilter = False)
        chkIncludeWarmUpDn.Visible = (clsRowingLogFilter.UseFilter = False)

        For Each rowRowingLog In gvobjRowingLog.Tables(0).Rows

            'Cumulative meters are only kept when the log is unfiltered and sorted ascending by date
            'or by cumulative meters; otherwise CumMeters is set to 0
            If clsRowingLogFilter.UseFilter Or Not (gvstrSortColIndex = 0 And gvstrSortDirection = "ASC" Or gvstrSortColIndex = 10 And gvstrSortDirection = "ASC") Then
                CumMeters = 0
            Else
                CumMeters = CInt(CumMeters + _
                            (rowRowingLog("TotalDistance") + IIf(chkIncludeWarmUpDn.Checked, rowRowingLog("WarmUp") + rowRowingLog("WarmDown"), 0)))
            End If

            ' Sub-items in order are icon placeholder, date, category, type, format, time, metres,
            ' pace, watts, calories, warm-up/down, cumulative, stroke marker and upload marker.
            ' Other code addresses them by index: 13 for upload, 7 to 9 for the pace options, and
            ' 12 and 13 collapsed by licence. A zero running total formats to an empty cell under
            ' "#,###".
            itmRowingLog = New ListViewItem(New String() {"", rowRowingLog.Item("FormattedDate"), rowRowingLog.Item("Category"), _
            CStr(IIf(rowRowingLog.Item("TrainingType") Is DBNull.Value, "", rowRowingLog.Item("TrainingType"))), rowRowingLog.Item("Format"), _
            clsFormula.MillisecondsToString(CDec(rowRowingLog.Item("TotalTime")), 1), Format(rowRowingLog("TotalDistance"), "#,##0"), _
            clsFormula.PaceToString(CDbl(rowRowingLog.Item("AveragePace")), 1), rowRowingLog.Item("AverageWatts"), _
            rowRowingLog.Item("TotalCalories"), rowRowingLog.Item("WarmUpDown"), Format(CumMeters, "#,###"), rowRowingLog.Item("Stroke"), rowRowingLog.Item("UploadStatusId")}, _
            CInt(rowRowingLog.Item("Note")))
            ' Every row action reads the RowID back from this Tag.
            itmRowingLog.Tag = rowRowingLog.Item("RowID")
            LsvRowLog.Items.AddRange(New ListViewItem() {itmRowingLog})
            pintRowCount = pintRowCount + 1
        Next
        ' Selects the last item and scrolls to it; under the default ascending date sort, that is
        ' the newest row.
        If LsvRowLog.Items.Count > 0 Then
            LsvRowLog.EnsureVisible(LsvRowLog.Items.Count - 1)
            LsvRowLog.Items(LsvRowLog.Items.Count - 1).Selected = True
            LsvRowLog.EnsureVisible(LsvRowLog.Items.Count - 1)
        End If
        AddHandler chkIncludeWarmUpDn.CheckedChanged, AddressOf chkIncludeWarmUpDn_CheckedChanged
        modInit.frmLoading.Hide()
    End Sub
    ''' <summary>
    ''' Reloads after the manual entry dialog closes, whether it saved or was cancelled.
    ''' </summary>
    Private Sub btnManualRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManualRow.Click
        Dim frmManual As New frmRowingLogManual
        frmManual.ShowDialog()
        gvboolReady = False
        DisplayRowingLog()
        gvboolReady = True
    End Sub
    ''' <summary>
    ''' DoEvents lets the loading form paint before the session report is built.
    ''' </summary>
    Private Sub LsvRowLog_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvRowLog.DoubleClick
        If LsvRowLog.SelectedItems.Count > 0 Then
            modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.Report)
            Application.DoEvents()
            ReportViewer.ShowSession(CInt(LsvRowLog.SelectedItems(0).Tag), False)
        End If
    End Sub


    Private Sub btnImportRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportRow.Click
        Dim frm As New frmImport
        frm.ShowDialog()
        ' When the import asks for a database refresh, the host handles DatabaseRestored and no
        ' local reload is done.
        If frm.blnRefreshDB Then
            'Get the main form to refresh the database
            RaiseEvent DatabaseRestored()
        Else
            DisplayRowingLog()
        End If
    End Sub
    ''' <summary>
    ''' The Finally runs even after the Catch exits, so the upload status is read back from the
    ''' database on success and on failure. Column 13 then shows C2 when UploadStatusID is positive.
    ''' </summary>
    Private Sub ExportRow()
        Dim frm As New frmExport
        If LsvRowLog.SelectedItems.Count > 0 Then
            Try
                frm.ShowDialog(LsvRowLog.SelectedItems(0).Tag)
            Catch ex As Exception
                modInit.frmLoading.Hide()
                MsgBox("The row file failed to export! Please try again.", MsgBoxStyle.Exclamation, "Export Failed!")
                Exit Sub
            Finally
                If db.GetInteger("SELECT UploadStatusID FROM Row WHERE RowID = " & CStr(CInt(LsvRowLog.SelectedItems(0).Tag)), New typParameters() {}) > 0 Then
                    LsvRowLog.SelectedItems(0).SubItems(13).Text = "C2"
                End If
            End Try
        End If
    End Sub




    Private Sub btnExportLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportLog.Click

    End Sub

    ''' <summary>
    ''' Empty text becomes 0. Only a changed value is stored on the user, saved raw in Tag and
    ''' formatted in Text, and then the log reloads with the new running total seed.
    ''' </summary>
    Private Sub txtStartDistance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDistance.Leave
        ' If the value of txtStartDistance has changed then change clsuser.StartMetres and call DisplayRowingLog

        If txtStartDistance.Text = "" Then txtStartDistance.Text = "0"
        If clsuser.StartMetres <> CInt(txtStartDistance.Text) Then
            clsuser.StartMetres = CInt(txtStartDistance.Text)
            txtStartDistance.Tag = txtStartDistance.Text
            txtStartDistance.Text = Format(CInt(txtStartDistance.Text), "#,##0")
            DisplayRowingLog()
        End If
    End Sub

    ''' <summary>
    ''' Shows the unformatted number while editing, so the Leave handler's CInt reads plain digits.
    ''' </summary>
    Private Sub txtStartDistance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDistance.GotFocus
        txtStartDistance.Text = CStr(txtStartDistance.Tag)
    End Sub

    ''' <summary>
    ''' Only digit keys and Backspace reach the box; every other key is swallowed.
    ''' </summary>
    Private Sub txtStartDistance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStartDistance.KeyPress
        If IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks once for all selected items, then deletes each one on its own connection: the Row
    ''' record first, then its TrainingPlanSessionRow records. Changing CommandText keeps the RowID
    ''' parameter, and OLE DB binds parameters by position, so the second statement reuses the same
    ''' value.
    ''' </summary>
    Private Sub DeleteRow()

        Dim rowSelected As ListViewItem

        If LsvRowLog.SelectedItems.Count > 0 Then
            If MsgBox("Are you sure you want to delete the selected row(s) from the log? This operation cannot be undone!", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Delete Rows?") = vbYes Then
                For Each rowSelected In LsvRowLog.SelectedItems
                    Dim cnnDB As New OleDbConnection(modInit.DBConnectionString)
                    Dim cmdDB As New OleDbCommand("DELETE FROM Row WHERE RowId = @RowId", cnnDB)
                    cmdDB.Parameters.Add("RowID", OleDbType.Integer).Value = rowSelected.Tag
                    cnnDB.Open()
                    cmdDB.ExecuteNonQuery()
                    cmdDB.CommandText = "DELETE FROM TrainingPlanSessionRow WHERE RowId = @RowId"
                    cmdDB.ExecuteNonQuery()
                    cmdDB.Dispose()
                    cnnDB.Close()
                    cnnDB.Dispose()
                Next
                DisplayRowingLog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the DeleteRow pattern but removes only Stroke records; the row stays, and its stroke
    ''' marker clears after the reload.
    ''' </summary>
    Private Sub DeleteRowStrokes()

        Dim rowSelected As ListViewItem

        If LsvRowLog.SelectedItems.Count > 0 Then
            If MsgBox("Are you sure you want to delete the strokes from the selected row(s) from the log? This operation cannot be undone!", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Delete Strokes?") = vbYes Then
                For Each rowSelected In LsvRowLog.SelectedItems
                    Dim cnnDB As New OleDbConnection(modInit.DBConnectionString)
                    Dim cmdDB As New OleDbCommand("DELETE FROM Stroke WHERE RowId = @RowId", cnnDB)
                    cmdDB.Parameters.Add("RowID", OleDbType.Integer).Value = rowSelected.Tag
                    cnnDB.Open()
                    cmdDB.ExecuteNonQuery()
                    cmdDB.Dispose()
                    cnnDB.Close()
                    cnnDB.Dispose()
                Next
                DisplayRowingLog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the start distance and warm-up option shown on screen, so the printed running total
    ''' matches the list.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.Report)
        ReportViewer.PrintRowLog(clsuser.UserID, CInt(txtStartDistance.Tag), chkIncludeWarmUpDn.Checked)
    End Sub
    ''' <summary>
    ''' Opens the session report for the first selected row only.
    ''' </summary>
    Private Sub PrintRow()
        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.Report)
        If LsvRowLog.SelectedItems.Count > 0 Then
            ReportViewer.ShowSession(CInt(LsvRowLog.SelectedItems(0).Tag), False)
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared filter switch and shows the date-to-metres filter buttons only while
    ''' filtering. It then realigns the buttons and reloads.
    ''' </summary>
    Private Sub chkUseFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseFilter.CheckedChanged
        clsRowingLogFilter.UseFilter = chkUseFilter.Checked
        BtnDate.Visible = chkUseFilter.Checked
        BtnCategory.Visible = chkUseFilter.Checked
        BtnType.Visible = chkUseFilter.Checked
        BtnFormat.Visible = chkUseFilter.Checked
        BtnTime.Visible = chkUseFilter.Checked
        BtnMeters.Visible = chkUseFilter.Checked
        ResizeAndPositionButtons()
        DisplayRowingLog()
    End Sub

    ''' <summary>
    ''' For licences other than Home and School, four context menu items are hidden and columns 12
    ''' and 13 are collapsed to zero width. ParentForm must exist at load, because its back colour
    ''' is copied.
    ''' </summary>
    Private Sub uclRowingLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Refresh()
        If modInit.blnRowingLog Then

            'Hide options not available for this edition
            If LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.HomeEdition And LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.SchoolEdition Then

                Me.RowMenu.MenuItems(1).Visible = False
                Me.RowMenu.MenuItems(3).Visible = False
                Me.RowMenu.MenuItems(4).Visible = False
                Me.RowMenu.MenuItems(8).Visible = False

                Me.LsvRowLog.Columns(12).Width = 0
                Me.LsvRowLog.Columns(13).Width = 0

            End If

            ' set visibility of logcard controls
            ShowAll.Visible = False
            btnHelp.Visible = True
            picLogo.Visible = True

        End If
        Me.Refresh()
        gvboolReady = True
        Me.BackColor = Me.ParentForm.BackColor
    End Sub

    Private Sub LsvRowLog_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvRowLog.MouseDown
        ' With zero or one row selected, a right-click replaces the selection with the clicked
        ' row. With several selected, the clicked row is added, so multi-row menu actions keep
        ' their set.
        If e.Button = MouseButtons.Right AndAlso LsvRowLog.GetItemAt(e.X, e.Y) IsNot Nothing Then
            If LsvRowLog.SelectedItems.Count <= 1 Then
                LsvRowLog.SelectedItems.Clear()
            End If
            LsvRowLog.GetItemAt(e.X, e.Y).Selected = True
            RowMenu.Show(LsvRowLog, New Point(e.X, e.Y))

        End If
    End Sub

    Private Sub DeleteStrokes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteStrokes.Click
        DeleteRowStrokes()
    End Sub

    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete.Click
        DeleteRow()
    End Sub

    Private Sub Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Details.Click
        PrintRow()
    End Sub

    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        ExportRow()
    End Sub

    Private Sub Analyze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Analyze.Click
        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.AnalyzeRows)
        ' Reads the first two selected items, so at least two rows must be selected.
        ReportViewer.ShowAnalysis(CInt(LsvRowLog.SelectedItems(0).Tag), CInt(LsvRowLog.SelectedItems(1).Tag))
    End Sub

    Private Sub AvgPace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvgPace.Click
        SetPaceOption(0)
    End Sub

    Private Sub AvgWatts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvgWatts.Click
        SetPaceOption(1)
    End Sub

    Private Sub Cals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cals.Click
        SetPaceOption(2)
    End Sub

    ''' <summary>
    ''' Type 0 shows pace, 1 watts and 2 calories, and only the matching ListView column (7, 8 or 9)
    ''' gets a width. VB converts True to -1, so True * -50 gives 50 and False gives 0. The choice
    ''' is stored on the user, and DisplayRowingLog restores it on each reload.
    ''' </summary>
    Private Sub SetPaceOption(ByVal Type As Integer)
        Cals.Checked = (Type = 2)
        AvgWatts.Checked = (Type = 1)
        AvgPace.Checked = (Type = 0)
        LsvRowLog.Columns(7).Width = AvgPace.Checked * -50
        LsvRowLog.Columns(8).Width = AvgWatts.Checked * -50
        LsvRowLog.Columns(9).Width = Cals.Checked * -50
        Me.User.PreferredPaceType = Type
    End Sub

#Region "Column Sorting"
    ''' <summary>
    ''' Clicking the sorted column again flips the direction; a new column starts ascending. Index
    ''' 10, the cumulative metres column, sorts by date so a running total can still be kept.
    ''' </summary>
    Private Sub LsvRowLog_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvRowLog.ColumnClick
        Try
            'Store current col & direction then toggle it.
            'The column being sorted is used to sort the different data.

            If gvstrSortColIndex = e.Column - 1 Then

                'clicked on same column - keep same column then toggle asc or desc
                If gvstrSortDirection = "ASC" Then
                    gvstrSortDirection = "DESC"
                Else
                    gvstrSortDirection = "ASC"
                End If
            Else
                'clicked on a new column, sort ascending
                gvstrSortDirection = "ASC"
            End If
            ' Clicking the icon column gives -1, which matches no Case. The previous sort
            ' expression stays, but the running total is zeroed.
            gvstrSortColIndex = e.Column - 1 ' -1 because the icon column is index 0

            Select Case gvstrSortColIndex

                Case 0 'Date
                    gvstrSortCol = "Row.RowDate"
                Case 1 'Category
                    gvstrSortCol = "SessionOrigin.Description"
                Case 2 'Type
                    gvstrSortCol = "IIF(ISNULL(TrainingPlanSession.TrainingType),IIF(ISNULL(SessionType.ShortName),'',SessionType.ShortName),TrainingPlanSession.TrainingType)"
                Case 3 'Format
                    gvstrSortCol = "Row.Format"
                Case 4 'Time
                    gvstrSortCol = "Row.TotalTime/1000"
                Case 5 'Meters
                    gvstrSortCol = "Row.TotalDistance"
                Case 6 ' /500m
                    gvstrSortCol = "Row.AveragePace"
                Case 7 ' watts
                    gvstrSortCol = "IIF(Row.AveragePace = 0, 0, 2.8/(Row.AveragePace ^ 3))"
                Case 8 ' calories
                    gvstrSortCol = "Row.TotalCalories"
                Case 9
                    gvstrSortCol = "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) " _
                                 & "& '/' & IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1))"
                Case 10
                    gvstrSortCol = "Row.RowDate"
                Case 11
                    gvstrSortCol = "IIF((SELECT COUNT(*) FROM [Stroke] WHERE Stroke.RowID = [Row].[RowID]) = 0, '', 'SD')"
                Case 12
                    gvstrSortCol = "IIf(Row.UploadStatusID=0,'','C2')"
            End Select
            DisplayRowingLog()
        Catch ex As Exception
            ' Any failure while sorting or reloading becomes a beep, and sort fields already
            ' changed stay changed.
            Beep()
        End Try
    End Sub
#End Region

#Region "Filter by Date"
    ''' <summary>
    ''' Toggles the calendar panel and closes any open value list, so only one picker shows at a
    ''' time.
    ''' </summary>
    Private Sub BtnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDate.Click
        PanelDate.Visible = Not PanelDate.Visible
        LsvFilter.Visible = False
    End Sub
    Private Sub BtnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBefore.Click
        ' The date range now starts at the earliest date the calendar allows.
        Me.Calendar.SelectionStart = Me.Calendar.MinDate
        Me.ApplyDateFilter()
    End Sub
    ''' <summary>
    ''' Clears only the date filter. Throughout this control, green marks an inactive filter and red
    ''' an active one.
    ''' </summary>
    Private Sub BtnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Calendar.SetDate(Now)
        Me.PanelDate.Visible = False
        clsRowingLogFilter.FilterByDate = False
        BtnDate.BackColor = Color.LimeGreen
        DisplayRowingLog()
    End Sub
    Private Sub BtnAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAfter.Click
        ' The range runs from the current selection end to the latest date the calendar allows.
        Me.Calendar.SetSelectionRange(Me.Calendar.SelectionEnd, Me.Calendar.MaxDate)
        Me.ApplyDateFilter()
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.ApplyDateFilter()
    End Sub
    ''' <summary>
    ''' Copies the calendar selection into the shared filter, marks the date button red and reloads.
    ''' </summary>
    Private Sub ApplyDateFilter()
        clsRowingLogFilter.DateFrom = Me.Calendar.SelectionStart
        clsRowingLogFilter.DateTo = Me.Calendar.SelectionEnd
        clsRowingLogFilter.FilterByDate = True
        BtnDate.BackColor = Color.Red
        PanelDate.Visible = False
        DisplayRowingLog()
    End Sub
#End Region

#Region "Filters"
    ''' <summary>
    ''' Filter numbers match their columns' sort indexes: 1 category to 5 metres, 11 stroke, 12
    ''' upload. Status False with no Value clears a filter, since CStr(Nothing) gives an empty
    ''' string and CInt(Nothing) gives 0. The time and distance filters set From and To to the same
    ''' value. Clearing the list's Tag marks no list as open.
    ''' </summary>
    Private Sub setFilterValue(ByVal Filter As Integer, ByVal Status As Boolean, Optional ByVal Value As Object = Nothing)
        Dim btnColor As Color
        If Status Then
            btnColor = Color.Red
        Else
            btnColor = Color.LimeGreen
        End If
        Select Case Filter
            Case 1
                clsRowingLogFilter.FilterByCategory = Status
                clsRowingLogFilter.Category = CStr(Value)
                BtnCategory.BackColor = btnColor
            Case 2
                clsRowingLogFilter.FilterByType = Status
                clsRowingLogFilter.Type = CStr(Value)
                BtnType.BackColor = btnColor
            Case 3
                clsRowingLogFilter.FilterByFormat = Status
                clsRowingLogFilter.Format = CStr(Value)
                BtnFormat.BackColor = btnColor
            Case 4
                clsRowingLogFilter.FilterByTime = Status
                clsRowingLogFilter.TimeFrom = CInt(Value)
                clsRowingLogFilter.TimeTo = CInt(Value)
                BtnTime.BackColor = btnColor
            Case 5
                clsRowingLogFilter.FilterByDistance = Status
                clsRowingLogFilter.DistanceFrom = CInt(Value)
                clsRowingLogFilter.DistanceTo = CInt(Value)
                BtnMeters.BackColor = btnColor
            Case 11
                clsRowingLogFilter.FilterBySD = Status
                clsRowingLogFilter.SD = CBool(Value)
                BtnSD.BackColor = btnColor
            Case 12
                clsRowingLogFilter.FilterByC2 = Status
                clsRowingLogFilter.C2 = CBool(Value)
                BtnC2.BackColor = btnColor
        End Select
        LsvFilter.Visible = False
        LsvFilter.Tag = ""
        DisplayRowingLog()
    End Sub
    ''' <summary>
    ''' LsvFilter.Tag holds the number of the open list. A second click on the same button closes
    ''' the list and applies its selection, with All clearing the filter. Otherwise the list is
    ''' rebuilt for the new filter.
    ''' </summary>
    Private Sub getFilterList(ByVal Filter As Integer)
        PanelDate.Visible = False

        If LsvFilter.Tag = Filter.ToString Then
            LsvFilter.Visible = False
            If LsvFilter.SelectedItems.Count = 0 Then
                LsvFilter.Tag = ""
            ElseIf LsvFilter.SelectedItems(0).Text = "All" Then
                setFilterValue(CInt(LsvFilter.Tag), False)
            Else
                setFilterValue(CInt(LsvFilter.Tag), True, LsvFilter.SelectedItems(0).Tag)
            End If
        Else
            Dim intCol As Integer
            LsvFilter.Tag = ""
            LsvFilter.Items.Clear()
            ' The list sits under ListView column Filter+1, because the icon column shifts every
            ' index by one. Example: Filter 2 sums the widths of columns 0 to 2, so the list
            ' starts at column 3, the Type column, and takes its width.
            LsvFilter.Width = LsvRowLog.Columns(Filter + 1).Width
            LsvFilter.Left = LsvRowLog.Left
            For intCol = 0 To Filter
                LsvFilter.Left = LsvFilter.Left + LsvRowLog.Columns(intCol).Width

            Next
            Select Case Filter
                Case 1
                    clsRowingLogFilter.CategoryList(LsvFilter, clsuser.UserID)
                Case 2
                    clsRowingLogFilter.TypeList(LsvFilter, clsuser.UserID)
                Case 3
                    clsRowingLogFilter.FormatList(LsvFilter, clsuser.UserID)
                Case 4
                    clsRowingLogFilter.TimeList(LsvFilter, clsuser.UserID)
                Case 5
                    clsRowingLogFilter.DistanceList(LsvFilter, clsuser.UserID)
                Case 11

                Case 12

            End Select
            LsvFilter.Columns(0).Width = LsvRowLog.Columns(Filter + 1).Width
            LsvFilter.Scrollable = False
            ' Allows 14 pixels per item plus one row for the header, with scrolling off so every
            ' item shows.
            LsvFilter.Height = 14 * (LsvFilter.Items.Count + 1)
            LsvFilter.Visible = True
            ' Tag is set last, so a SelectedIndexChanged raised while the list was being filled
            ' finds a non-numeric Tag and exits.
            LsvFilter.Tag = Filter
        End If
    End Sub
    Private Sub BtnCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCategory.Click
        getFilterList(1)
    End Sub
    Private Sub BtnType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnType.Click
        getFilterList(2)
    End Sub
    Private Sub BtnFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFormat.Click
        getFilterList(3)
    End Sub
    Private Sub BtnTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTime.Click
        getFilterList(4)
    End Sub
    Private Sub BtnMeters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMeters.Click
        getFilterList(5)
    End Sub
    Private Sub BtnSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSD.Click
        getFilterList(11)
    End Sub
    Private Sub BtnC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnC2.Click
        getFilterList(12)
    End Sub
    Private Sub LsvFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LsvFilter.SelectedIndexChanged
        ' A non-numeric Tag means no list is open or the list is being rebuilt.
        If Not IsNumeric(LsvFilter.Tag) Or LsvFilter.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        LsvFilter.Visible = False
        If LsvFilter.SelectedItems(0).Text = "All" Then
            setFilterValue(CInt(LsvFilter.Tag), False)
        Else
            setFilterValue(CInt(LsvFilter.Tag), True, LsvFilter.SelectedItems(0).Tag)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A True result sets image 0, the index DisplayRowingLog gives rows that have a RowNote
    ''' record; otherwise the image is 1.
    ''' </summary>
    Private Sub Notes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notes.Click
        Dim frmRowNotes As New frmNotes
        If frmRowNotes.ShowDialog(CInt(LsvRowLog.SelectedItems(0).Tag)) Then
            LsvRowLog.SelectedItems(0).ImageIndex = 0
        Else
            LsvRowLog.SelectedItems(0).ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Unchecking the filter box fires its handler, which turns the shared filter off and reloads;
    ''' the stored filter values are kept. Sorting then returns to ascending date for a second
    ''' reload.
    ''' </summary>
    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        chkUseFilter.Checked = False
        gvstrSortCol = "Row.RowDate"
        gvstrSortDirection = "ASC"
        gvstrSortColIndex = 0
        DisplayRowingLog()
        ResizeAndPositionButtons()
    End Sub
    ''' <summary>
    ''' Cycles the shown measure 0, 1, 2 and back to 0.
    ''' </summary>
    Private Sub BtnPace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPace.Click
        Dim Type As Integer = Me.User.PreferredPaceType
        Type = Type + 1
        If Type = 3 Then
            Type = 0
        End If
        SetPaceOption(Type)
    End Sub

    ''' <summary>
    ''' Walks columns 0 to 7 from two pixels inside the list's left edge. Each filter button goes to
    ''' the left edge of its column and takes that column's width. Example: list Left 10 and column
    ''' 0 width 20 put BtnDate at 32. BtnPace is only moved, two pixels into column 7.
    ''' </summary>
    Private Sub ResizeAndPositionButtons()
        Dim intCol As Integer, intLeft As Integer = 2
        intLeft = intLeft + LsvRowLog.Left
        For intCol = 0 To 7
            Select Case intCol
                Case 1
                    BtnDate.Left = intLeft
                    BtnDate.Width = LsvRowLog.Columns(intCol).Width

                Case 2
                    BtnCategory.Left = intLeft
                    BtnCategory.Width = LsvRowLog.Columns(intCol).Width

                Case 3
                    BtnType.Left = intLeft
                    BtnType.Width = LsvRowLog.Columns(intCol).Width

                Case 4
                    BtnFormat.Left = intLeft
                    BtnFormat.Width = LsvRowLog.Columns(intCol).Width

                Case 5
                    BtnTime.Left = intLeft
                    BtnTime.Width = LsvRowLog.Columns(intCol).Width

                Case 6
                    BtnMeters.Left = intLeft
                    BtnMeters.Width = LsvRowLog.Columns(intCol).Width

                Case 7
                    BtnPace.Left = intLeft + 2

            End Select
            intLeft = intLeft + LsvRowLog.Columns(intCol).Width
        Next
    End Sub

    Private Sub txtStartDistance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDistance.Enter
        txtStartDistance.SelectAll()
        txtStartDistance.Invalidate()
    End Sub
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        ResizeAndPositionButtons()
    End Sub


    ''' <summary>
    ''' Salmon marks the checked state; while checked, the reload queries UserRow.UserID 0.
    ''' </summary>
    Private Sub ShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAll.CheckedChanged
        If ShowAll.Checked Then
            ShowAll.BackColor = Color.Salmon
        Else
            ShowAll.BackColor = SystemColors.Control
        End If
        DisplayRowingLog()
    End Sub

    Private Sub LsvRowLog_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvRowLog.Resize
        ResizeAndPositionButtons()
    End Sub




    ''' <summary>
    ''' Reloads after the row loading dialog, opened on its Rows tab, closes.
    ''' </summary>
    Private Sub btnPM3Row_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPM3Row.Click
        Dim frmPm3Row As New frmPm3LoadRow
        frmPm3Row.ShowDialog(frmPm3LoadRow.StartTab.Rows)
        gvboolReady = False
        DisplayRowingLog()
        gvboolReady = True
    End Sub

    ''' <summary>
    ''' A throwaway Form acts as the help window's owner and is disposed in Finally. The file is
    ''' checked first, so a missing file produces a message naming the folder.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim frmHelp As New Form
        Dim flibHelp As New IO.FileInfo(dirHelp + "\Concept2 Logbook Help.chm")
        Try
            If flibHelp.Exists = True Then
                Help.ShowHelp(frmHelp, dirHelp + "\Concept2 Logbook Help.chm")
            Else
                MsgBox("The file 'Concept2 Logbook Help.chm' could not be found in the directory:" + vbNewLine + vbNewLine + dirHelp, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Help File Not Found")
            End If
        Finally
            frmHelp.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' One export form and one progress form serve all selected items, and Cancel is checked before
    ''' each item. The Finally runs after every attempt, failed ones included. An item counts as
    ''' uploaded, and shows C2 in column 13, only when its UploadStatusID in the database is now
    ''' positive.
    ''' </summary>
    Private Sub UploadToC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadToC2.Click
        Dim frm As New frmExport

        Dim fAlert As frmUploadProgress
        Dim item As ListViewItem

        If LsvRowLog.SelectedItems.Count > 0 Then
            fAlert = New frmUploadProgress
            For Each item In LsvRowLog.SelectedItems
                Try
                    If fAlert.Cancel Then
                        fAlert.Dispose()
                        Exit For
                    End If
                    frm.ExportRow(frmExport.ExportType.Concept2, CInt(item.Tag), False)
                    fAlert.UploadTotal = LsvRowLog.SelectedItems.Count
                    fAlert.Refresh()
                    fAlert.Show()
                Catch ex As Exception
                    modInit.frmLoading.Hide()
                    fAlert.Hide()

                    MsgBox("The row file failed to export! Please try again.", MsgBoxStyle.Exclamation, "Export Failed!")
                Finally
                    ' if row got successfully uploaded the status successfully indicates this, otherwise it doesn't and we'll just skip it.
                    If db.GetInteger("SELECT UploadStatusID FROM Row WHERE RowID = " & CStr(CInt(item.Tag)), New typParameters() {}) > 0 Then
                        item.SubItems(13).Text = "C2"
                        fAlert.Uploaded = fAlert.Uploaded + 1
                    End If
                End Try
            Next
        End If


    End Sub

    ''' <summary>
    ''' Reloads only when the transfer dialog closes with OK.
    ''' </summary>
    Private Sub Transfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transfer.Click
        Dim frmTransfer As New frmTransfer
        If frmTransfer.ShowDialog(Me.LsvRowLog.SelectedItems) = System.Windows.Forms.DialogResult.OK Then
            DisplayRowingLog()
        End If
    End Sub

    ''' <summary>
    ''' Menu items 2, 3 and 7 are enabled only when fewer than two rows are selected, and item 8
    ''' only when exactly two are.
    ''' </summary>
    Private Sub LsvRowLog_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LsvRowLog.SelectedIndexChanged

        Dim NormalResult As Boolean

        NormalResult = LsvRowLog.SelectedItems.Count < 2
        RowMenu.MenuItems(2).Enabled = NormalResult
        RowMenu.MenuItems(3).Enabled = NormalResult
        RowMenu.MenuItems(7).Enabled = NormalResult
        RowMenu.MenuItems(8).Enabled = LsvRowLog.SelectedItems.Count = 2

    End Sub

End Class
