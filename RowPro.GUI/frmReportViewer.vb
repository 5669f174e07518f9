' Builds Crystal Reports for single sessions, two-row comparisons, session analyses, rowing logs
' and training plans, reading each from the OleDb database into typed datasets and binding those
' tables to report objects. The session and analysis entry points store their ids and a report
' kind in fields, then a builder fills two viewers: CRViewer shows the data, chart or stroke
' variant picked with the option buttons and CmbChart, and CRPrinter holds a composite report with
' the variants as subreports. The option and combo handlers rebuild from those stored fields, so
' the fields must be set before any rebuild. Dataset builders add numbers into detached summary
' rows and run the numeric helpers before AddRowToTable turns time and pace into text. Plan, day
' plan and log reports hide the option panel and print from CRViewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Public Class frmReportViewer

    ''' <summary>
    ''' Row ids passed to the array overload of ShowAnalysis, kept so the option and chart handlers
    ''' can rebuild the same report with AnalysisReport(gvintIds).
    ''' </summary>
    Private gvintIds() As Integer
    ''' <summary>
    ''' Session id for a session report, or the earlier-dated row of a two-row analysis; the
    ''' handlers pass it back to SessionReport or AnalysisReport on every rebuild.
    ''' </summary>
    Private gvintId As Integer = 0
    ''' <summary>
    ''' Later-dated row of a two-row analysis; ShowAnalysis orders the pair with Row1BeforeRow2
    ''' before storing it here.
    ''' </summary>
    Private gvintId2 As Integer = 0
    ''' <summary>
    ''' gvintType is gcintSession, gcintAnalysis or gcintAnalysisIds (the analysis of gvintIds) and
    ''' tells the handlers which report to rebuild.
    ''' </summary>
    Private gvintType As Integer = 0
    Private Const gcintSession As Integer = 1
    Private Const gcintAnalysis As Integer = 2
    Private Const gcintAnalysisIds As Integer = 3
    Private gvintReport As Integer = 0
    ''' <summary>
    ''' When True, the Print methods open the viewer dialog instead of printing at once; it starts
    ''' as True.
    ''' </summary>
    Private gvboolPrintPreview As Boolean = True
    ''' <summary>
    ''' Shared formatter that turns millisecond values into display strings in the log, test range
    ''' and session tables.
    ''' </summary>
    Private formula As New clsFormula

    ''' <summary>
    ''' Closes the loading splash, resets the chart measure to the first entry and the view to the
    ''' data option, then shows the form modally. Setting OptData.Checked raises
    ''' OptData_CheckedChanged only when the option was not already checked, and that handler then
    ''' rebuilds the stored session or analysis as a data report.
    ''' </summary>
    Function ShowReportDialog() As System.Windows.Forms.DialogResult
        frmLoading.HideForm()

        ' Setting SelectedIndex to 0 right after this fixes the choice on the first list entry,
        ' whatever SelectedValue matched.
        CmbChart.SelectedValue = "Watts"
        CmbChart.SelectedIndex = 0
        OptData.Checked = True
        Me.ShowDialog()
    End Function
    ''' <summary>
    ''' Builds the weekly report for a plan or template (Type 1 is a training plan, any other value
    ''' a template, as SetPlanReportDataset branches), then previews or prints it.
    ''' </summary>
    Function PrintPlan(ByVal Id As Integer, ByVal Type As Integer) As System.Windows.Forms.DialogResult
        ' Export is offered for session and analysis reports but turned off for plans.
        CRViewer.ShowExportButton = False
        Cursor.Current = Cursors.WaitCursor
        ' The plan has no chart or stroke view. Hiding the panel also makes BtnPrint_Click print
        ' from CRViewer rather than CRPrinter.
        PanOptions.Visible = False
        Dim weekreport As New rptPlanWeek
        SetPlanReportDataset(weekreport, Id, Type)
        CRViewer.ReportSource = weekreport
        Cursor.Current = Cursors.Default
        If gvboolPrintPreview Then
            ShowReportDialog()
        Else
            Me.Opacity = 0
            Me.Show()
            frmLoading.HideForm()
            CRViewer.PrintReport()
            Me.Hide()
        End If
    End Function

    Private Function GetPictureObject(ByRef report As ReportClass, _
    ByVal reportObjectName As String) As PictureObject
        Dim reportObject As ReportObject
        reportObject = report.ReportDefinition.ReportObjects(reportObjectName)
        If TypeOf reportObject Is PictureObject Then
            Return reportObject
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Copies the pattern for the type and repetition count onto the fixed name Profile.bmp,
    ''' overwriting it. Type ST with 4 reps copies ProfileST4.bmp; any other type copies
    ''' Profile4.bmp. With no source (none ship) Profile.bmp is left as it is.
    ''' </summary>
    Private Sub setPatternImage(ByVal Type As String, ByVal reps As Integer)
        Dim lvstrPath As String
        Dim imagePath As String
        lvstrPath = Application.StartupPath & "\Profiles\"
        ' The test path is built the same way as the copy source below, so a missing pattern ends
        ' the call before File.Copy could throw.
        If Not File.Exists(lvstrPath & "Profile" & IIf(Type = "ST", "ST", "") & CStr(reps) & ".bmp") Then Exit Sub
        Select Case Type
            Case "ST"
                'copy correct ST strokepattern
                imagePath = lvstrPath + "ProfileST" + CStr(reps) + ".bmp"
                System.IO.File.Copy(imagePath, lvstrPath + "Profile.bmp", True)
            Case Else
                imagePath = lvstrPath + "Profile" + CStr(reps) + ".bmp"
                System.IO.File.Copy(imagePath, lvstrPath + "Profile.bmp", True)
        End Select
        ' File.Copy with overwrite throws when the target is read-only, so clearing the attributes
        ' keeps the next call able to replace Profile.bmp.
        System.IO.File.SetAttributes(lvstrPath + "Profile.bmp", IO.FileAttributes.Normal)
    End Sub

    ''' <summary>
    ''' Binds a caller-filled day plan dataset to the day report. The Type and Reps of the first
    ''' PlanDay row pick the stroke pattern image, so PlanDay needs at least one row or the indexing
    ''' throws.
    ''' </summary>
    Function PrintPlanDay(ByVal lvobjDataset As dsPlanDay) As System.Windows.Forms.DialogResult
        Cursor.Current = Cursors.WaitCursor
        CRViewer.ShowExportButton = False
        Dim lvobjPlanDayReport As New rptPlanDay
        'set striping pattern based on type and reps
        setPatternImage(lvobjDataset.Tables("PlanDay").Rows(0).Item("Type"), lvobjDataset.Tables("PlanDay").Rows(0).Item("Reps"))
        PanOptions.Visible = False
        ' The Interval and PlanDay tables are bound as the caller filled them; no query runs here,
        ' unlike the other Print methods.
        lvobjPlanDayReport.Database.Tables("Interval").SetDataSource(lvobjDataset.Tables("Interval"))
        lvobjPlanDayReport.Database.Tables("PlanDay").SetDataSource(lvobjDataset.Tables("PlanDay"))
        CRViewer.ReportSource = lvobjPlanDayReport
        Cursor.Current = Cursors.Default
        If gvboolPrintPreview Then
            ShowReportDialog()
        Else
            Me.Opacity = 0
            Me.Show()
            CRViewer.PrintReport()
            Me.Hide()
        End If
    End Function

    ''' <summary>
    ''' Stores the id and the session kind so later option or chart changes can rebuild, then builds
    ''' the report. The dialog opens unless Hidden is True; in that case the built reports stay in
    ''' CRViewer and CRPrinter for the caller.
    ''' </summary>
    Sub ShowSession(ByVal Id As Integer, _
                    Optional ByVal Hidden As Boolean = False)
        'shows session report
        Cursor.Current = Cursors.WaitCursor
        CRViewer.ShowExportButton = True

        gvintId = Id
        gvintType = gcintSession

        ' DoEvents lets queued window messages, such as repainting under the wait cursor, run
        ' before the blocking database work.
        Application.DoEvents()
        SessionReport(Id)
        Cursor.Current = Cursors.Default
        If Hidden Then
            Exit Sub
        Else
            ShowReportDialog()
        End If
    End Sub

    ''' <summary>
    ''' Puts the earlier-dated row first, so every ratio in AnalysisStatsDataset is the change from
    ''' the earlier row to the later one. The ordered pair is kept for rebuilds.
    ''' </summary>
    Function ShowAnalysis(ByVal Id1 As Integer, ByVal Id2 As Integer) As System.Windows.Forms.DialogResult
        'shows performance analysis of two rows
        Cursor.Current = Cursors.WaitCursor
        CRViewer.ShowExportButton = True

        If Row1BeforeRow2(Id1, Id2) Then
            gvintId = Id1
            gvintId2 = Id2
        Else
            gvintId = Id2
            gvintId2 = Id1
        End If
        gvintType = gcintAnalysis
        AnalysisReport(gvintId, gvintId2)

        Cursor.Current = Cursors.Default
        ShowReportDialog()
    End Function

    ''' <summary>
    ''' Selects both rows sorted by RowDate and takes the first RowId through ExecuteScalar, so the
    ''' result is True when id1 has the earlier date. Example: if id1 = 12 was rowed after id2 = 15,
    ''' the scalar is 15, the result is False, and ShowAnalysis swaps them.
    ''' </summary>
    Function Row1BeforeRow2(ByVal id1 As Integer, ByVal id2 As Integer) As Boolean
        Dim lvobjConnection As New OleDb.OleDbConnection( _
       db.DBConnectionString)

        Dim lvobjCmd As New OleDb.OleDbCommand( _
        "SELECT RowId FROM Row WHERE RowId IN (@RowId1,@RowId2) ORDER BY RowDate", lvobjConnection)
        With lvobjCmd.Parameters
            ' OleDb binds parameters by position, so id1 and id2 fill the two placeholders in the
            ' order they are added.
            .AddWithValue("@RowId1", id1)
            .AddWithValue("@RowId2", id2)
        End With
        lvobjConnection.Open()
        Row1BeforeRow2 = (id1 = lvobjCmd.ExecuteScalar)
        lvobjConnection.Close()
    End Function

    ''' <summary>
    ''' Keeps the array in gvintIds and builds the analysis with AnalysisReport(gvintIds). Unlike
    ''' the pair overload, it does no date ordering.
    ''' </summary>
    Function ShowAnalysis(ByVal Id() As Integer) As System.Windows.Forms.DialogResult
        'shows performance analysis of 1 session
        Cursor.Current = Cursors.WaitCursor

        CRViewer.ShowExportButton = True

        gvintIds = Id
        gvintType = gcintAnalysisIds
        AnalysisReport(gvintIds)

        Cursor.Current = Cursors.Default
        ShowReportDialog()
    End Function

    ''' <summary>
    ''' Builds the rowing log for the user with the given id. The running distance starts at
    ''' StartDistance, and IncludeWarmUpDown adds warm-up and warm-down meters to that running
    ''' total.
    ''' </summary>
    Function PrintRowLog(ByVal Id As Integer, ByVal StartDistance As Integer, _
    ByVal IncludeWarmUpDown As Boolean) As System.Windows.Forms.DialogResult
        'prints row log of a specific user
        Cursor.Current = Cursors.WaitCursor
        CRViewer.ShowExportButton = True
        Dim RowLogReport As New rptRowingLog
        ' The dataset is built and bound before the report becomes the viewer's source.
        SetRowLogReportDataset(RowLogReport, Id, StartDistance, IncludeWarmUpDown)
        CRViewer.ReportSource = RowLogReport
        PanOptions.Visible = False
        Cursor.Current = Cursors.Default
        If gvboolPrintPreview Then
            ShowReportDialog()
        Else
            Me.Opacity = 0
            Me.Show()
            CRViewer.PrintReport()
            Me.Hide()
        End If
    End Function

    ''' <summary>
    ''' Builds both datasets once and uses them twice. CRViewer gets the chart or the statistics
    ''' report, depending on OptChart. CRPrinter always gets rptPerformance with both subreports
    ''' bound, and BtnPrint_Click prints it while the option panel is visible.
    ''' </summary>
    Private Sub AnalysisReport(ByVal Id1 As Integer, ByVal Id2 As Integer)
        'shows performance of two rows
        Dim Analysis As Analysis
        Dim Performance As Performance
        Dim StatsReport As rptPerformanceStats
        Dim PerfReport As rptPerformance
        Dim PerfChartReport As rptPerformanceChart
        Cursor.Current = Cursors.WaitCursor

        ' Comparisons have no stroke view, so that option is hidden and the panel offers only data
        ' and chart.
        optStroke.Visible = False
        PanOptions.Visible = True
        Analysis = AnalysisStatsDataset(Id1, Id2)
        ' AnalysisChartDataset reads CmbChart, so the chart values follow the current combo
        ' choice.
        Performance = AnalysisChartDataset(Id1, Id2)

        If OptChart.Checked Then
            PerfChartReport = New rptPerformanceChart
            PerfChartReport.Database.Tables("Header").SetDataSource(Performance.Tables("Header"))
            PerfChartReport.Database.Tables("Performance").SetDataSource(Performance.Tables("Performance"))
            CRViewer.ReportSource = PerfChartReport
        Else
            StatsReport = New rptPerformanceStats
            StatsReport.Database.Tables("Analysis").SetDataSource(Analysis.Tables("Analysis"))
            CRViewer.ReportSource = StatsReport
        End If
        PerfReport = New rptPerformance
        PerfReport.Database.Tables("Header").SetDataSource(Performance.Tables("Header"))
        PerfReport.Database.Tables("Performance").SetDataSource(Performance.Tables("Performance"))
        ' Subreports are opened by their .rpt names inside rptPerformance. Each needs its own data
        ' source, even though it draws on the same tables as the main report.
        PerfReport.OpenSubreport("rptPerformanceStats.rpt").Database.Tables("Analysis").SetDataSource(Analysis.Tables("Analysis"))
        PerfReport.OpenSubreport("rptPerformanceChart.rpt").Database.Tables("Header").SetDataSource(Performance.Tables("Header"))
        PerfReport.OpenSubreport("rptPerformanceChart.rpt").Database.Tables("Performance").SetDataSource(Performance.Tables("Performance"))
        CRPrinter.ReportSource = PerfReport
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Splits the work like the pair overload, but from the multi-id session dataset: the screen
    ''' shows rptSessionChart or rptSessionData, and CRPrinter gets rptSession with both subreports.
    ''' </summary>
    Private Sub AnalysisReport(ByVal Id() As Integer)
        'shows performance analysis of 1 session
        Dim Report As rptSession
        Cursor.Current = Cursors.WaitCursor

        ' The array builder also reads CmbChart and fills the Chart table from the split rows it
        ' reads.
        Dim Session As Session = SessionReportDataset(Id)
        optStroke.Visible = False
        PanOptions.Visible = True
        If OptChart.Checked Then
            Dim ChartReport As New rptSessionChart
            ChartReport.Database.Tables("Chart").SetDataSource(Session.Tables("Chart"))
            ChartReport.Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            CRViewer.ReportSource = ChartReport
        Else
            Dim DataReport As New rptSessionData
            DataReport.Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            DataReport.Database.Tables("Session").SetDataSource(Session.Tables("Session"))
            CRViewer.ReportSource = DataReport
        End If
        Report = New rptSession
        Report.OpenSubreport("rptSessionData.rpt").Database.Tables("Header").SetDataSource(Session.Tables("Header"))
        Report.OpenSubreport("rptSessionData.rpt").Database.Tables("Session").SetDataSource(Session.Tables("Session"))
        Report.OpenSubreport("rptSessionChart.rpt").Database.Tables("Chart").SetDataSource(Session.Tables("Chart"))
        Report.OpenSubreport("rptSessionChart.rpt").Database.Tables("Header").SetDataSource(Session.Tables("Header"))
        CRPrinter.ReportSource = Report
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Picks the on-screen report by option: chart comes first, then stroke, with data as the
    ''' fallback. A session whose Header Category is "Test" uses the test chart on screen, and
    ''' rptTest with a ranges subreport for printing.
    ''' </summary>
    Private Sub SessionReport(ByVal Id As Integer)
        Cursor.Current = Cursors.WaitCursor
        Dim Report As rptSession
        ' SessionReportDataset reads the chart combo and sets optStroke.Visible from whether
        ' stroke rows exist for the id.
        Dim Session As Session = SessionReportDataset(Id)
        PanOptions.Visible = True
        If OptChart.Checked Then
            ' Header row 0 must exist; the dataset builder reads it too, so an unknown id fails
            ' there first.
            If Session.Header(0).Category = "Test" Then
                Dim ChartReport As New rptTestChart
                ChartReport.Database.Tables("Chart").SetDataSource(Session.Tables("Chart"))
                ChartReport.Database.Tables("Header").SetDataSource(Session.Tables("Header"))
                CRViewer.ReportSource = ChartReport
            Else
                Dim ChartReport As New rptSessionChart
                ChartReport.Database.Tables("Chart").SetDataSource(Session.Tables("Chart"))
                ChartReport.Database.Tables("Header").SetDataSource(Session.Tables("Header"))
                CRViewer.ReportSource = ChartReport
            End If
        ElseIf optStroke.Checked Then
            Dim ChartReport As New rptSessionStrokeChart
            ChartReport.Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            ChartReport.Database.Tables("Stroke").SetDataSource(Session.Tables("Stroke"))
            CRViewer.ReportSource = ChartReport
        Else
            Dim DataReport As New rptSessionData
            DataReport.Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            DataReport.Database.Tables("Session").SetDataSource(Session.Tables("Session"))
            CRViewer.ReportSource = DataReport
        End If
        If Session.Header(0).Category = "Test" Then
            Dim Testreport As New rptTest
            ' The ranges come from the heart-rate band calculation for this test row and go only
            ' into the printable report.
            Dim ds As DataSet = TestRangeDS(Id)
            Testreport.OpenSubreport("rptSessionData.rpt").Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            Testreport.OpenSubreport("rptSessionData.rpt").Database.Tables("Session").SetDataSource(Session.Tables("Session"))
            Testreport.OpenSubreport("rptTestChart.rpt").Database.Tables("Chart").SetDataSource(Session.Tables("Chart"))
            Testreport.OpenSubreport("rptTestChart.rpt").Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            Testreport.OpenSubreport("rptTestRanges.rpt").Database.Tables("Ranges").SetDataSource(ds.Tables("Ranges"))
            CRPrinter.ReportSource = Testreport
        Else
            Report = New rptSession
            Report.OpenSubreport("rptSessionData.rpt").Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            Report.OpenSubreport("rptSessionData.rpt").Database.Tables("Session").SetDataSource(Session.Tables("Session"))
            Report.OpenSubreport("rptSessionChart.rpt").Database.Tables("Chart").SetDataSource(Session.Tables("Chart"))
            Report.OpenSubreport("rptSessionChart.rpt").Database.Tables("Header").SetDataSource(Session.Tables("Header"))
            CRPrinter.ReportSource = Report
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds one Ranges row per band code AT, UT, LS+, LS and AR, holding heart rate, watts and
    ''' pace ranges as "lower - upper" text. When HRBand reports the test as not valid, it builds a
    ''' single message row instead. The user's birthday and the test row id are set before ValidTest
    ''' is read.
    ''' </summary>
    Private Function TestRangeDS(ByVal TestID As Integer) As TestRanges
        Dim Expected As New HRBand
        Dim Type As String
        Dim Types() As String
        ReDim Types(4)
        With Types
            .SetValue("AT", 0)
            .SetValue("UT", 1)
            .SetValue("LS+", 2)
            .SetValue("LS", 3)
            .SetValue("AR", 4)
        End With

        Dim Ds As New TestRanges
        Dim Row As DataRow
        Expected.UserDOB = clsUser.Birthday
        Expected.TestRowId = TestID
        If Expected.ValidTest Then
            For Each Type In Types
                Row = Ds.Tables(0).NewRow
                Row.Item(0) = Type
                ' Each range is the pair of bound calls for the same band code, joined with " - ".
                Row.Item(1) = Expected.LowerHR(Type) & " - " & Expected.UpperHR(Type)
                Row.Item(2) = Expected.LowerWatts(Type) & " - " & Expected.UpperWatts(Type)
                ' Pace bounds are formatted with no decimal places, unlike the one decimal used
                ' for session times.
                Row.Item(3) = formula.MillisecondsToString(Expected.LowerPace(Type), 0) & " - " & formula.MillisecondsToString(Expected.UpperPace(Type), 0)
                Ds.Tables(0).Rows.Add(Row.ItemArray)
            Next
        Else
            Row = Ds.Tables(0).NewRow
            Row.Item(0) = ml_string(1110, "Ranges cannot be calculated")
            Ds.Tables(0).Rows.Add(Row)
        End If
        Return Ds
    End Function
    '---------------------------------------------------------
    ' Name: SetRowlogReportDataset
    '---------------------------------------------------------
    ' Description: Populate dataset for Rowing Log report
    '---------------------------------------------------------
    Private Sub SetRowLogReportDataset(ByRef Report As rptRowingLog, ByVal ID As Integer, _
    ByVal StartDistance As Integer, ByVal IncludeWarmUpDown As Boolean)
        ' Fills LogOwner with the user's name, the active filter labels and the report title. It
        ' then reads each of the user's rows that passes clsRowingLogFilter, in date order, into
        ' Log, and binds both tables to the report.
        Dim RowLog As New RowingLog
        Dim Connection As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim Command As OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim Row As DataRow
        Dim AccDistance As Long = 0
        Dim Filter As String
        Dim DA As New OleDb.OleDbDataAdapter
        AccDistance = StartDistance
        DA.SelectCommand = New OleDb.OleDbCommand("", Connection)

        'add search criteria...UserId
        DA.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = ID

        'set filter
        '----------
        Filter = ""
        ' Filter only labels which filters are on, for the report header; the real restriction is
        ' clsRowingLogFilter.GetSQLString below. With the date and distance filters on it becomes
        ' "Date Meters "; with none set the report shows "Off".
        If clsRowingLogFilter.FilterByDate Then
            Filter = Filter & "Date "
        End If
        If clsRowingLogFilter.FilterByTime Then
            Filter = Filter & "Time "
        End If
        If clsRowingLogFilter.FilterByDistance Then
            Filter = Filter & "Meters "
        End If

        ' The name and label columns are computed in the query, so Fill builds the whole LogOwner
        ' row in one step; only UserId is bound as a parameter.
        DA.SelectCommand.CommandText = "SELECT Firstnames + ' ' + Surname as UserName, '" _
         & IIf(Filter = "", "Off", Filter) _
         & "' as Filter, UserId, '" _
         & IIf(blnRowingLog, Application.ProductName, "RowPro Rowing Log") _
         & "' AS ReportName, '" _
         & IIf(IncludeWarmUpDown, "Warm Up/Dn in Cu. Meters", "") _
         & "' as IncludeWarmUpDown " _
         & "FROM [User]  " _
         & "WHERE UserId=@UserId"
        Connection.Open()
        DA.Fill(RowLog, "LogOwner")

        'start filling row log part
        '--------------------------
        Command = New OleDb.OleDbCommand("", Connection)
        ' WarmUp and WarmDown are the distances of splits with SplitID 0 and -1, each 0 when
        ' absent, and WarmUpDown joins them as text such as "500/300". Rows with SessionOriginID 3
        ' or 4 take the SessionType short name as TrainingType; other rows take the plan session's
        ' type.
        Command.CommandText = "SELECT DISTINCT Row.RowID, Row.RowDate, SessionOrigin.Description AS Category, IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType) AS TrainingType, '2000x10r1000' as Format, Row.RowerTypeID, Row.EventTypeID, TimeSerial(0,0,Fix([TotalTime]/1000)) & '.' & Fix(Right(('0000' & [TotalTime]),3)/100) AS TotTime, Row.TotalTime/1000 AS TotalTime, Row.TotalDistance, Row.AveragePace, 30 as AverageWatts, Row.TotalCalories, IIf(Row.UploadStatusID=0,'','C2') AS UploadStatusID, Row.RowPermissionID, IIf(IsNull([Stroke].[RowID]),'','SD') AS Stroke, " & _
            "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) & '/' & IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, " & _
            "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp, " & _
            "IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown " & _
        "FROM (TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN ((([Row] LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) LEFT JOIN Stroke ON Row.RowID = Stroke.RowID) RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId " & _
        "WHERE UserRow.UserID = [@UserID] "
        ' The filter SQL is appended after the WHERE condition, so it must be empty or start with
        ' a connector. The ordering keeps the running distance chronological.
        Command.CommandText = Command.CommandText & clsRowingLogFilter.GetSQLString & " ORDER BY Row.RowDate ASC"
        Command.Parameters.Clear()
        ' Only one value is bound, and it fills [@UserID] by position.
        Command.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID

        Reader = Command.ExecuteReader()
        Do Until Not Reader.Read
            Row = RowLog.Tables("Log").NewRow
            Row.Item(0) = Reader("RowDate")
            Row.Item(1) = Reader("Category")
            Row.Item(2) = IIf(Reader("TrainingType") Is DBNull.Value, "", Reader("TrainingType"))
            ' TotalTime arrives from the query already divided by 1000.
            Row.Item(3) = formula.MillisecondsToString(Reader("TotalTime"), 1)
            Row.Item(4) = Reader("TotalDistance")
            ' AveragePace times 500 gives the per-500 figure before formatting, the same scaling
            ' AddRowToTable uses for pace.
            Row.Item(5) = formula.MillisecondsToString(Reader("AveragePace") * 500, 1)
            Row.Item(6) = Reader("TotalCalories")
            ' The running total is kept only when no filter is on; filtered logs show 0. Example:
            ' StartDistance 1000, a 5000 m row with warm-up 500 and warm-down 300, and
            ' IncludeWarmUpDown True give 6800.
            If Filter = "" Then
                AccDistance = AccDistance + (Reader("TotalDistance") + IIf(IncludeWarmUpDown, Reader("WarmUp") + Reader("WarmDown"), 0))
                Row.Item(7) = AccDistance
            Else
                Row.Item(7) = 0
            End If
            Row.Item(8) = Reader("Stroke")
            Row.Item(9) = Reader("UploadStatusID")
            ' Column 10 takes the logged-in user's id from clsUser, not the ID argument.
            Row.Item(10) = clsUser.UserID
            Row.Item(11) = Reader("WarmUpDown")
            RowLog.Tables("Log").Rows.Add(Row)
        Loop

        Reader.Close()
        Connection.Close()
        Connection.Dispose()

        Report.Database.Tables("Log").SetDataSource(RowLog.Tables("Log"))
        Report.Database.Tables("LogOwner").SetDataSource(RowLog.Tables("LogOwner"))
    End Sub

    ''' <summary>
    ''' One query computes relative changes from the earlier row ID1 to the later row ID2, over
    ''' their type 1 splits matched by SplitID. For each result row it adds four ratio rows (HR, SR,
    ''' Pace, DPS), each with a stock comment looked up by sign, then two text rows built from the
    ''' Strings resources of this assembly.
    ''' </summary>
    Private Function AnalysisStatsDataset(ByVal ID1 As Integer, ByVal ID2 As Integer) As Analysis
        'Analysis Report - Statistics
        Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("Strings", GetType(frmReportViewer).Assembly)
        Dim Analysis As New Analysis
        Dim Connection As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim Connection2 As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim Row As DataRow
        Dim DA As New OleDb.OleDbDataAdapter
        Dim Command As OleDb.OleDbCommand
        Dim Command2 As OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim VGL As Double
        Dim Background As String
        Dim PerformanceText As String

        'get all ratios/deltas
        Command = New OleDb.OleDbCommand("", Connection)
        ' Watts, SPM and DPS are (later - earlier) / earlier, and 0 when the earlier value is 0.
        ' Pace is negated so that a faster later pace reads positive: averages 2.0 and 1.9 give
        ' -(1.9 - 2.0) / 2.0 = 0.05. HR uses AverageHR, falls back to LastHR when either average
        ' is 0, and is 0 when those are 0 too.
        Command.CommandText = _
            "SELECT iif(avg(Split.Pace)=0,0, -(avg(Split_1.Pace)-avg(Split.Pace))/avg(Split.Pace)) as Pace, iif(avg(Split.Watts)=0,0,(avg(Split_1.Watts) - avg(Split.Watts))/avg(Split.Watts)) as Watts,iif(Avg( Split.StrokeRate )=0,0,(avg(Split_1.StrokeRate) - Avg( Split.StrokeRate ))/Avg( Split.StrokeRate )) AS SPM, (SELECT IIF([Row].AverageHR = 0 OR Row_1.AverageHR = 0, IIF([Row].LastHR = 0 OR Row_1.LastHR = 0, 0, (Row_1.LastHR - [Row].LastHR) / [Row].LastHR), (Row_1.AverageHR - [Row].AverageHR) / [Row].AverageHR) FROM Row, Row AS Row_1 WHERE [Row].RowID = [@RowId1] AND Row_1.RowID = [@RowId2]) AS HR, iif(Max(Split.Distance)=0,0,((Max(Split_1.Distance)/Avg(Split_1.StrokeRate)/60000/Max(Split_1.Time)) - Max(Split.Distance)/Avg(Split.StrokeRate)/60000/Max(Split.Time)))/ (Max(Split.Distance)/Avg(Split.StrokeRate)/60000/Max(Split.Time)) AS DPS FROM Split INNER JOIN Split AS Split_1 ON (Split.SplitID = Split_1.SplitID) AND (Split.SplitTypeID = Split_1.SplitTypeID) WHERE (((Split.RowID)=[@RowId1]) AND ((Split_1.RowID)=[@RowId2]) AND ((Split.SplitTypeID)=1))"
        Command.Parameters.Add("ID1", OleDb.OleDbType.Numeric).Value = ID1
        Command.Parameters.Add("ID2", OleDb.OleDbType.Numeric).Value = ID2

        ' The lookups run on a second connection, opened next to the one whose reader stays open
        ' through the loop.
        Command2 = New OleDb.OleDbCommand("Select Comment From Analysis Where BandType=@BandType and BandDelta = @BandDelta", Connection2)
        With Command2.Parameters
            .Add("BandType", OleDb.OleDbType.VarChar)
            .Add("BandDelta", OleDb.OleDbType.Numeric)
        End With

        Connection.Open()
        Connection2.Open()
        Reader = Command.ExecuteReader()
        VGL = 0

        Do Until Not Reader.Read
            'analyse HR ratio
            Row = Analysis.Tables(0).NewRow
            Row.Item(0) = "HR"
            Row.Item(1) = Reader("HR")
            Command2.Parameters("BandType").Value = Row.Item(0)
            ' BandDelta receives only the sign, -1, 0 or 1, so ratios with the same direction get
            ' the same comment however large they are.
            Command2.Parameters("BandDelta").Value = Math.Sign(Row.Item(1))
            Row.Item(2) = Command2.ExecuteScalar()
            Row.Item(3) = ""
            Analysis.Tables(0).Rows.Add(Row.ItemArray)
            VGL = VGL + Row.Item(1)

            'analyse SPM ratio
            Row = Analysis.Tables(0).NewRow
            ' The row is labelled SR but reads the SPM column; the label is also the BandType key
            ' in the comment table.
            Row.Item(0) = "SR"
            Row.Item(1) = Reader("SPM")
            Command2.Parameters("BandType").Value = Row.Item(0)
            Command2.Parameters("BandDelta").Value = Math.Sign(Row.Item(1))
            Row.Item(2) = Command2.ExecuteScalar()
            Row.Item(3) = ""
            Analysis.Tables(0).Rows.Add(Row.ItemArray)
            VGL = VGL + Row.Item(1)

            'analyse Pace ratio
            Row = Analysis.Tables(0).NewRow
            Row.Item(0) = "Pace"
            Row.Item(1) = Reader("Pace")
            Command2.Parameters("BandType").Value = Row.Item(0)
            Command2.Parameters("BandDelta").Value = Math.Sign(Row.Item(1))
            Row.Item(2) = Command2.ExecuteScalar()
            Row.Item(3) = ""
            Analysis.Tables(0).Rows.Add(Row.ItemArray)
            VGL = VGL + Row.Item(1)

            'analyse DPS ratio
            Row = Analysis.Tables(0).NewRow
            Row.Item(0) = "DPS"
            Row.Item(1) = Reader("DPS")
            Command2.Parameters("BandType").Value = Row.Item(0)
            Command2.Parameters("BandDelta").Value = Math.Sign(Row.Item(1))
            Row.Item(2) = Command2.ExecuteScalar()
            Row.Item(3) = ""
            Analysis.Tables(0).Rows.Add(Row.ItemArray)
            VGL = VGL + Row.Item(1)
            ' Each result row restarts both texts with their shared opening line; one specific
            ' sentence is then appended, chosen from the signs of the ratios.
            PerformanceText = rm.GetString("PerfAll") & vbCrLf
            Background = rm.GetString("PaceAll") & vbCrLf
            ' Background picks a Pace key from the signs of Pace, DPS and SPM, and sign
            ' combinations without their own key fall back to Pace0. Example: Pace 0.03, DPS 0.02
            ' and SPM -0.01 give Pace3.
            Select Case Math.Sign(Reader("Pace"))
                Case -1
                    Select Case Math.Sign(Reader("DPS"))
                        Case -1
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace13")
                                Case 0
                                    Background = Background & rm.GetString("Pace12")
                                Case Else
                                    Background = Background & rm.GetString("Pace11")
                            End Select

                        Case 0
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace10")
                                Case 0
                                    Background = Background & rm.GetString("Pace0")
                                Case Else
                                    Background = Background & rm.GetString("Pace0")
                            End Select

                        Case 1
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace9")
                                Case 0
                                    Background = Background & rm.GetString("Pace0")
                                Case Else
                                    Background = Background & rm.GetString("Pace0")
                            End Select

                    End Select
                    ' When Pace and HR are both negative, the larger magnitude decides: Pace -0.05
                    ' with HR -0.02 gives Perf13, the reverse gives Perf11, and equal magnitudes
                    ' give Perf12.
                    Select Case Math.Sign(Reader("HR"))
                        Case -1
                            If Math.Abs(Reader("Pace")) > Math.Abs(Reader("HR")) Then
                                PerformanceText = PerformanceText & rm.GetString("Perf13")
                            Else
                                If Math.Abs(Reader("Pace")) < Math.Abs(Reader("HR")) Then
                                    PerformanceText = PerformanceText & rm.GetString("Perf11")
                                Else
                                    PerformanceText = PerformanceText & rm.GetString("Perf12")
                                End If
                            End If
                        Case 0
                            PerformanceText = PerformanceText & rm.GetString("Perf10")
                        Case Else
                            PerformanceText = PerformanceText & rm.GetString("Perf9")
                    End Select
                Case 0
                    Select Case Math.Sign(Reader("DPS"))
                        Case -1
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace0")
                                Case 0
                                    Background = Background & rm.GetString("Pace0")
                                Case Else
                                    Background = Background & rm.GetString("Pace8")
                            End Select

                        Case 0
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace0")
                                Case 0
                                    Background = Background & rm.GetString("Pace7")
                                Case Else
                                    Background = Background & rm.GetString("Pace0")
                            End Select

                        Case 1
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace6")
                                Case 0
                                    Background = Background & rm.GetString("Pace0")
                                Case Else
                                    Background = Background & rm.GetString("Pace0")
                            End Select

                    End Select
                    ' With no pace change, only the HR sign chooses the performance text.
                    Select Case Math.Sign(Reader("HR"))
                        Case -1
                            PerformanceText = PerformanceText & rm.GetString("Perf8")
                        Case 0
                            PerformanceText = PerformanceText & rm.GetString("Perf7")
                        Case Else
                            PerformanceText = PerformanceText & rm.GetString("Perf6")
                    End Select
                Case 1
                    Select Case Math.Sign(Reader("DPS"))
                        Case -1
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace0")
                                Case 0
                                    Background = Background & rm.GetString("Pace0")
                                Case Else
                                    Background = Background & rm.GetString("Pace5")
                            End Select

                        Case 0
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace0")
                                Case 0
                                    Background = Background & rm.GetString("Pace0")
                                Case Else
                                    Background = Background & rm.GetString("Pace4")
                            End Select

                        Case 1
                            Select Case Math.Sign(Reader("SPM"))
                                Case -1
                                    Background = Background & rm.GetString("Pace3")
                                Case 0
                                    Background = Background & rm.GetString("Pace2")
                                Case Else
                                    Background = Background & rm.GetString("Pace1")
                            End Select

                    End Select
                    Select Case Math.Sign(Reader("HR"))
                        Case -1
                            PerformanceText = PerformanceText & rm.GetString("Perf5")
                        Case 0
                            PerformanceText = PerformanceText & rm.GetString("Perf4")
                        Case Else
                            ' When Pace and HR are both positive, Pace 0.05 with HR 0.02 gives
                            ' Perf1, the reverse gives Perf3, and equal values give Perf2.
                            If Reader("Pace") > Reader("HR") Then
                                PerformanceText = PerformanceText & rm.GetString("Perf1")
                            Else
                                If Reader("Pace") < Reader("HR") Then
                                    PerformanceText = PerformanceText & rm.GetString("Perf3")
                                Else
                                    PerformanceText = PerformanceText & rm.GetString("Perf2")
                                End If
                            End If
                    End Select


            End Select
            ' The two text rows carry 0 as their value and "T" in column 3; the ratio rows carry
            ' an empty string there.
            Row = Analysis.Tables(0).NewRow
            Row.Item(0) = "Performance"
            Row.Item(1) = 0
            Row.Item(2) = PerformanceText & vbCrLf
            Row.Item(3) = "T"
            Analysis.Tables(0).Rows.Add(Row.ItemArray)

            Row = Analysis.Tables(0).NewRow
            Row.Item(0) = "Pace"
            Row.Item(1) = 0
            Row.Item(2) = Background & vbCrLf
            Row.Item(3) = "T"
            Analysis.Tables(0).Rows.Add(Row.ItemArray)
        Loop
        Reader.Close()
        Connection.Close()
        Connection.Dispose()
        Connection2.Close()
        Connection2.Dispose()

        Return Analysis
    End Function
    '--------------------------------------------------------------------------------------------
    'Name: AnalysisChartdataset
    '--------------------------------------------------------------------------------------------
    Private Function AnalysisChartDataset(ByVal ID1 As Integer, ByVal ID2 As Integer) As Performance
        'Analysis Report - Performance Chart
        Dim Performance As New Performance
        ' Builds one Header row, with the chart label from CmbChart and the dates of both rows,
        ' and one Performance row per matched type 1 split pair, with the chosen value and heart
        ' rate for each row. CmbChart index 1 charts calories, 2 stroke rate, and anything else
        ' watts.
        Dim Connection As New OleDb.OleDbConnection( _
           db.DBConnectionString)
        Dim Row As DataRow
        Dim DA As New OleDb.OleDbDataAdapter
        Dim Command As OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim Count As Integer


        Connection.Open()
        'fill Header
        Command = New OleDb.OleDbCommand("", Connection)
        Command.CommandText = _
            "SELECT Row.RowDate FROM Row  WHERE RowID=@RowId "
        Command.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID1

        Row = Performance.Tables("Header").NewRow
        Row.Item(0) = 1
        Row.Item(1) = CmbChart.Text
        ' One command reads both dates: its single parameter is set to ID1, then to ID2.
        Row.Item(2) = Command.ExecuteScalar()
        Command.Parameters("ID").Value = ID2
        Row.Item(3) = Command.ExecuteScalar()
        Performance.Tables("Header").Rows.Add(Row.ItemArray)

        'Fill Performance datatable
        Select Case CmbChart.SelectedIndex
            Case 1
                Command.CommandText = "Split.Calories AS Value1, Split_1.Calories AS Value2, "
            Case 2
                Command.CommandText = "Split.StrokeRate AS Value1, Split_1.StrokeRate AS Value2, "
            Case Else
                Command.CommandText = "Split.Watts as Value1, Split_1.Watts as Value2, "
        End Select
        With Command
            ' The value-column fragment set just above is spliced into the SELECT. HR falls back
            ' to the split's HR when its AverageHR is 0.
            .CommandText = "SELECT Split.SplitID AS Split, " & Command.CommandText & "IIF(Split.AverageHR = 0, Split.HR, Split.AverageHR) as HR1, IIF(Split_1.AverageHR = 0, Split_1.HR, Split_1.AverageHR) AS HR2 " _
                    & "FROM Split INNER JOIN Split AS Split_1 ON (Split.SplitID = Split_1.SplitID) AND (Split.SplitTypeID = Split_1.SplitTypeID) " _
                    & "WHERE (((Split.RowID)=[@RowId1]) AND ((Split_1.RowID)=[@RowId2]) AND ((Split.SplitTypeID)=1))"
        End With
        ' Clearing drops the single date parameter so that the two row ids bind in order.
        Command.Parameters.Clear()
        Command.Parameters.Add("ID1", OleDb.OleDbType.Numeric).Value = ID1
        Command.Parameters.Add("ID2", OleDb.OleDbType.Numeric).Value = ID2
        Reader = Command.ExecuteReader
        Count = 0
        Do Until Not Reader.Read
            Dim part As String
            Count = Count + 1
            Row = Performance.Tables("Performance").NewRow
            ' Right-aligns the split number in three characters: Count 7 gives "  7" and Count 12
            ' gives " 12", and the trailing space added next makes four.
            part = Mid("   " & CStr(Count), 1 + Len(CStr(Count)), 3)
            Row.Item(0) = part & " "
            Row.Item(1) = Reader("Value1")
            Row.Item(2) = Reader("Value2")
            Row.Item(3) = Reader("HR1")
            Row.Item(4) = Reader("HR2")
            Row.Item(5) = 1
            Performance.Tables("Performance").Rows.Add(Row.ItemArray)
        Loop
        Reader.Close()
        Connection.Close()
        Connection.Dispose()
        Return Performance
    End Function

    ''' <summary>
    ''' Builds Header with one row per id in IDs. The loop leaves ID holding the last element, and
    ''' the split, total and target queries below use that id.
    ''' </summary>
    Private Function SessionReportDataset(ByVal IDs() As Integer) As Session
        Dim Session As New Session
        Dim Connection As New OleDb.OleDbConnection( _
           db.DBConnectionString)
        Dim DA As New OleDb.OleDbDataAdapter
        Dim Command As OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader

        'variables for session summary part
        Dim Summary As Object
        Dim SummaryTimeTotal As Double
        Dim SummaryDistanceTotal As Double
        Dim ActualTime As Double
        Dim ActualDistance As Double
        Dim hrperc As Integer
        Dim SPMperc As Integer
        Dim paceperc As Integer
        Dim HasRange As Boolean = False
        Dim ID As Integer
        Dim ActualRow As DataRow
        Dim SummaryActive As Object
        Dim SummaryRecovery As Object
        Dim SummaryTotal As Object
        Dim SummaryWarmUp As Object
        Dim SummaryInTarget As Object
        Dim isSplitNotInterval As Boolean = False
        Dim NumWarmUp As Integer = 0
        Dim NumActive As Integer = 0

        DA.SelectCommand = New OleDb.OleDbCommand("", Connection)
        Dim str As String = ""
        For Each i As Integer In IDs
            ID = i
            str = str & "?,"
            DA.SelectCommand.Parameters.Add("Id", OleDb.OleDbType.Integer).Value = ID
        Next
        ' IDs must hold at least one element. An empty array leaves str empty, and Mid then gets a
        ' length of -1. {12, 15} gives "?,?", one parameter per id.
        DA.SelectCommand.CommandText = "SELECT RowID as SessionId, RowDate as [Date], SessionOrigin.Description as Type, '" & CmbChart.Text.Replace("'", "''") & "' as ChartValue, 'End Heart Rate' as ChartValue2, iif(SessionType.IntervalTypeID IN (1,5),'Split','Interval') as [Group] FROM (SessionOrigin INNER JOIN Row ON SessionOrigin.SessionOriginID = Row.SessionOriginID) INNER JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId WHERE RowId in (" & Mid(str, 1, str.Length - 1) & ")"

        Connection.Open()
        DA.Fill(Session, "Header")

        ' Group is "Split" when IntervalTypeID is 1 or 5; such split rows hold running totals,
        ' which the loop turns into per-split amounts. Header row 0 must exist.
        isSplitNotInterval = Session.Tables("Header").Rows(0).Item("Group") = "Split"
        Command = New OleDb.OleDbCommand("", Connection)
        Command.CommandText = "SELECT Row.SessionTypeId, SessionOriginId, " _
             & " Row.TotalTime, Row.TotalDistance, Row.AverageWatts, Row.TotalCalories, Split.SplitID as Split, SplitTypeID, " _
            & "Split.Time as [Time], Distance, Pace, Watts, Calories as Cals, StrokeRate as SPM, HR, " _
            & "SplitTarget.SRUpper, SplitTarget.SRLower, SplitTarget.HRUpper, SplitTarget.HRLower, " _
             & "SplitTarget.PaceUpper, SplitTarget.PaceLower " _
            & "FROM (Row INNER JOIN Split ON Row.RowID = Split.RowID) LEFT OUTER JOIN SplitTarget ON (Split.RowID = SplitTarget.RowID) AND (Split.SplitID = SplitTarget.SplitID) " _
            & "WHERE Split.RowID=@RowId"
        Command.Parameters.Clear()
        ' Only the id left by the loop is bound here.
        Command.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID

        Reader = Command.ExecuteReader()
        SummaryTimeTotal = 0
        SummaryDistanceTotal = 0
        ActualTime = 0
        ActualDistance = 0
        hrperc = 0
        SPMperc = 0
        paceperc = 0
        HasRange = False
        ' The five summary rows are created detached up front so the loop can add into them;
        ' InitSessionRow zeroes the summed columns.
        SummaryActive = Session.Tables("Session").NewRow
        InitSessionRow(SummaryActive, ml_string(1173, "Sum Active"), "BT", ID)
        SummaryRecovery = Session.Tables("Session").NewRow
        InitSessionRow(SummaryRecovery, ml_string(1174, "Sum Recovery"), "B", ID)
        SummaryTotal = Session.Tables("Session").NewRow
        InitSessionRow(SummaryTotal, ml_string(158, "Totals"), "BT", ID)
        SummaryWarmUp = Session.Tables("Session").NewRow
        InitSessionRow(SummaryWarmUp, ml_string(1175, "Sum Warm Up/Dn"), "B", ID)
        Summary = Session.Tables("Session").NewRow
        InitSessionRow(Summary, ml_string(1176, "Overall"), "BT", ID)
        Do Until Not Reader.Read
            ActualRow = Session.Tables("Session").NewRow
            ' Active and recovery splits feed the per-split rows and the sums. Types 2 and 3 only
            ' add to the warm-up/down sums, using their raw Time and Distance. Other types are
            ' passed over.
            Select Case Reader("SplitTypeID")
                Case conSplitType.Recovery, conSplitType.Active
                    If isSplitNotInterval Then
                        ' Subtracts the previous split's cumulative values: Time 120.0 and then
                        ' 242.5 make the second split 122.5. The previous totals update only at
                        ' the end of this case.
                        ActualTime = Reader("Time") - SummaryTimeTotal
                        ActualDistance = Reader("Distance") - SummaryDistanceTotal
                    Else
                        ActualTime = Reader("Time")
                        ActualDistance = Reader("Distance")
                    End If
                    If Reader("SplitTypeID") = conSplitType.Active Then
                        NumActive = NumActive + 1

                        'summary for active section
                        ActualRow.Item(0) = NumActive

                        ' AddTime keeps column 1 as a whole-number string. Pace and HR are
                        ' overwritten, so the summary holds the last active split's values until
                        ' averaging below replaces pace.
                        SummaryActive(1) = AddTime(SummaryActive(1), ActualTime)
                        SummaryActive(2) = SummaryActive(2) + ActualDistance
                        SummaryActive(3) = Reader("Pace")
                        SummaryActive(5) = SummaryActive(5) + Reader("Cals")
                        SummaryActive(6) = SummaryActive(6) + Reader("SPM")
                        SummaryActive(7) = Reader("HR")
                        ' Target counts happen only for splits that have a SplitTarget row
                        ' (HRUpper not null). Each bound check is inclusive, and pace is compared
                        ' as Pace * 500.
                        If Not Reader.Item("HRUpper") Is DBNull.Value Then
                            If Reader.Item("HR") >= Reader.Item("HRLower") AndAlso Reader.Item("HR") <= Reader.Item("HRUpper") Then
                                hrperc = hrperc + 1
                            End If
                            If Reader.Item("SPM") >= Reader.Item("SRLower") AndAlso Reader.Item("SPM") <= Reader.Item("SRUpper") Then
                                SPMperc = SPMperc + 1
                            End If
                            If Reader.Item("Pace") * 500 >= Reader.Item("PaceLower") AndAlso Reader.Item("Pace") * 500 <= Reader.Item("PaceUpper") Then
                                paceperc = paceperc + 1
                            End If
                            HasRange = True
                        End If

                        'Fill session rows for active splits
                        ActualRow.Item(1) = ActualTime
                        ActualRow.Item(2) = ActualDistance
                        ActualRow.Item(3) = Reader("Pace")
                        ActualRow.Item(4) = Reader("Watts")
                        ActualRow.Item(5) = Reader("Cals")
                        ActualRow.Item(6) = Reader("SPM")
                        ActualRow.Item(7) = Reader("HR")
                        ' SetDPS must run while columns 1, 2 and 6 are still numbers;
                        ' AddRowToTable then turns time and pace into text.
                        SetDPS(ActualRow)
                        ActualRow.Item(8) = ID
                        ActualRow.Item(10) = ""
                        AddRowToTable(Session, ActualRow, "Session")

                        'Fill chart table
                        ActualRow = Session.Tables("Chart").NewRow
                        ActualRow.Item(0) = Mid("   " & CStr(NumActive), 1 + Len(CStr(NumActive)), 3)
                        ActualRow.Item(2) = ID
                        ActualRow.Item(3) = Reader.Item("HR")
                        ' The chart value follows CmbChart at build time, so a combo change needs
                        ' a rebuild.
                        Select Case CmbChart.SelectedIndex
                            Case 1
                                ActualRow.Item(1) = Reader.Item("Cals")
                            Case 2
                                ActualRow.Item(1) = Reader.Item("SPM")
                            Case Else
                                ActualRow.Item(1) = Reader.Item("Watts")
                        End Select
                        Session.Tables("Chart").Rows.Add(ActualRow.ItemArray)
                    Else
                        ' NumWarmUp counts recovery splits here and later divides their stroke
                        ' rate sum.
                        NumWarmUp = NumWarmUp + 1
                        'summary for recovery section
                        SummaryRecovery(1) = AddTime(SummaryRecovery(1), ActualTime)
                        SummaryRecovery(2) = SummaryRecovery(2) + ActualDistance
                        SummaryRecovery(5) = SummaryRecovery(5) + Reader("Cals")
                        SummaryRecovery(6) = SummaryRecovery(6) + Reader("SPM")
                        SummaryRecovery(7) = Reader("HR")

                    End If
                    'summary section (and Sum of ...): different fields filled depending on recovery/active
                    SummaryTotal(1) = AddTime(SummaryTotal(1), ActualTime)
                    SummaryTotal(2) = SummaryTotal(2) + ActualDistance
                    SummaryTotal(5) = SummaryTotal(5) + Reader("Cals")
                    SummaryTotal(6) = SummaryTotal(6) + Reader("SPM")
                    SummaryTotal(7) = Reader("HR")

                    If isSplitNotInterval Then
                        SummaryTimeTotal = Reader("Time")
                        SummaryDistanceTotal = Reader("Distance")
                    End If
                Case 2, 3
                    'summary for warm up/down section
                    SummaryWarmUp(1) = AddTime(SummaryWarmUp(1), Reader("Time"))
                    SummaryWarmUp(2) = SummaryWarmUp(2) + Reader("Distance")
                    SummaryWarmUp(5) = SummaryWarmUp(5) + Reader("Cals")

            End Select

        Loop
        Reader.Close()
        ' Interval sessions average their own sums. Split sessions take their totals from the Row
        ' record instead.
        If Not isSplitNotInterval Then 'summary necessary in some (range/interval) cases
            SetAvgPace(SummaryActive)
            SetAvgWatts(SummaryActive)
            SummaryActive(6) = SummaryActive(6) / NumActive
            SetDPS(SummaryActive)
            AddRowToTable(Session, SummaryActive, "Session")
            SetAvgPace(SummaryRecovery)
            SetAvgWatts(SummaryRecovery)
            SummaryRecovery(6) = SummaryRecovery(6) / NumWarmUp
            SetDPS(SummaryRecovery)
            AddRowToTable(Session, SummaryRecovery, "Session")
            SetAvgPace(SummaryTotal)

        Else
            ' The reused command reads the Row's own totals; pace comes from AveragePace here
            ' instead of SetAvgPace.
            Command.CommandText = "SELECT Row.TotalDistance, Row.TotalTime, Row.AveragePace, Row.TotalCalories FROM Row  WHERE RowID=@RowId "
            Command.Parameters.Clear()
            Command.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID
            Reader = Command.ExecuteReader()
            Do Until Not Reader.Read
                'use summary in session table
                SummaryTotal(1) = Reader("TotalTime")
                SummaryTotal(2) = Reader("TotalDistance")
                SummaryTotal(3) = Reader("AveragePace")
                SummaryTotal(5) = Reader("TotalCalories")
            Loop
            Reader.Close()
        End If
        Connection.Close()
        Connection.Dispose()
        ' Overall is computed before SummaryTotal is added, because AddRowToTable turns column 1
        ' into formatted text.
        Summary(1) = AddTime(SummaryTotal(1), SummaryWarmUp(1))
        Summary(2) = SummaryTotal(2) + SummaryWarmUp(2)
        Summary(5) = SummaryTotal(5) + SummaryWarmUp(5)
        SetAvgWatts(SummaryTotal)
        SummaryTotal(6) = SummaryTotal(6) / (NumActive + NumWarmUp)
        SetDPS(SummaryTotal)
        AddRowToTable(Session, SummaryTotal, "Session")
        AddRowToTable(Session, SummaryWarmUp, "Session")
        AddRowToTable(Session, Summary, "Session")
        'Fill % in target row if needed
        If HasRange Then
            SummaryInTarget = Session.Tables("Session").NewRow
            InitSessionRow(SummaryInTarget, ml_string(1177, "% in Target"), "BTP", ID)
            SummaryInTarget(1) = ""
            SummaryInTarget(3) = CInt(paceperc / NumActive * 100) & "%"
            SummaryInTarget(6) = CInt(SPMperc / NumActive * 100)
            SummaryInTarget(7) = CInt(hrperc / NumActive * 100)
            ' Added directly, so its columns skip the time and pace formatting in AddRowToTable.
            Session.Tables("Session").Rows.Add(CType(SummaryInTarget, DataRow))
        End If

        Return Session
    End Function

    ''' <summary>
    ''' Builds Header, Session, Chart and Stroke for one row. It adds a header line, one Session and
    ''' one Chart row per active split, and then the summary rows: Sum Active and Sum Rest for
    ''' interval sessions only, then Totals, Sum Warm Up/Dn and Overall.
    ''' </summary>
    Private Function SessionReportDataset(ByVal ID As Integer) As Session
        Dim Session As New Session
        Dim Connection As New OleDb.OleDbConnection( _
           db.DBConnectionString)
        Dim DA As New OleDb.OleDbDataAdapter
        Dim Command As OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader

        'variables for session summary part
        Dim Summary As Object
        Dim SummaryTimeTotal As Double
        Dim SummaryDistanceTotal As Double
        Dim ActualTime As Double
        Dim ActualDistance As Double
        Dim hrperc As Integer
        Dim SPMperc As Integer
        Dim paceperc As Integer
        Dim HasRange As Boolean = False
        Dim ActualRow As DataRow
        Dim SummaryActive As Object
        Dim SummaryRest As Object
        Dim SummaryTotal As Object
        Dim SummaryWarmUp As Object
        Dim isSplitNotInterval As Boolean = False
        Dim NumWarmUp As Integer = 0
        Dim NumActive As Integer = 0

        DA.SelectCommand = New OleDb.OleDbCommand("", Connection)

        DA.SelectCommand.Parameters.Add("Id", OleDb.OleDbType.Integer).Value = ID
        ' Row ids with a RaceRow entry use the plain header query. Other rows also join the user
        ' and the plan session, and take the training type short name when a plan session exists.
        If modInit.db.GetInteger("SELECT COUNT(*) FROM RaceRow WHERE RowID = " & ID) = 0 Then
            DA.SelectCommand.CommandText = "SELECT Row.RowID as SessionId, RowDate as [Date], SessionOrigin.Description as Category, IIF(ISNULL(TrainingPlanSession.TrainingType),SessionType.Title,TrainingType.ShortName) AS Type, '" & CmbChart.Text.Replace("'", "''") & "' as ChartValue, 'End Heart Rate' as ChartValue2, iif(SessionType.IntervalTypeID IN (1,5),'Split','Interval') as [Group], [Row].[Name] as Rowedby FROM (TrainingType RIGHT JOIN TrainingPlanSession ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) RIGHT JOIN ([User] LEFT JOIN (SessionOrigin RIGHT JOIN (((Row LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId) RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON User.UserID = UserRow.UserID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID WHERE Row.RowId=@Id"
        Else
            DA.SelectCommand.CommandText = "SELECT Row.RowID AS SessionId, Row.RowDate AS [Date], SessionOrigin.Description AS Category, SessionType.Title AS Type, '" & CmbChart.Text.Replace("'", "''") & "' AS ChartValue, 'End Heart Rate' AS ChartValue2, IIf(SessionType.IntervalTypeID In (1,5),'Split','Interval') AS [Group], Row.Name AS Rowedby FROM SessionOrigin RIGHT JOIN (Row LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId) ON SessionOrigin.SessionOriginID = Row.SessionOriginID WHERE Row.RowId = @Id"
        End If
        Connection.Open()
        ' A failed Fill is ignored here, but Header row 0 is read right after, so the fill must
        ' have produced it.
        Try
            DA.Fill(Session, "Header")
        Catch ex As Exception
        End Try

        isSplitNotInterval = Session.Tables("Header").Rows(0).Item("Group") = "Split"
        Command = New OleDb.OleDbCommand("", Connection)
        ' Ordering by SplitID matters for split sessions, whose cumulative values are differenced
        ' in sequence.
        Command.CommandText = "SELECT Row.SessionTypeId, SessionOriginId, " _
            & "Split.SplitID as Split, SplitTypeID, " _
            & "Split.Time as [Time], Distance, Pace, Watts, Calories as Cals, StrokeRate as SPM, HR, " _
            & "SplitTarget.SRUpper, SplitTarget.SRLower, SplitTarget.HRUpper, SplitTarget.HRLower, " _
             & "SplitTarget.PaceUpper, SplitTarget.PaceLower " _
            & "FROM (Row INNER JOIN Split ON Row.RowID = Split.RowID) LEFT OUTER JOIN SplitTarget ON (Split.RowID = SplitTarget.RowID) AND (Split.SplitID = SplitTarget.SplitID) " _
            & "WHERE Split.RowID=@RowId ORDER BY Split.SplitID"
        Command.Parameters.Clear()
        ' Command parameters are cleared before each reuse, so only the row id is bound.
        Command.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID

        Reader = Command.ExecuteReader()
        SummaryTimeTotal = 0
        SummaryDistanceTotal = 0
        ActualTime = 0
        ActualDistance = 0
        hrperc = 0
        SPMperc = 0
        paceperc = 0
        HasRange = False
        SummaryActive = Session.Tables("Session").NewRow
        InitSessionRow(SummaryActive, ml_string(1173, "Sum Active"), "BT", ID)
        SummaryRest = Session.Tables("Session").NewRow
        InitSessionRow(SummaryRest, ml_string(1179, "Sum Rest"), "B", ID)
        SummaryTotal = Session.Tables("Session").NewRow
        InitSessionRow(SummaryTotal, ml_string(158, "Totals"), "BT", ID)
        SummaryWarmUp = Session.Tables("Session").NewRow
        InitSessionRow(SummaryWarmUp, ml_string(1175, "Sum Warm Up/Dn"), "B", ID)
        Summary = Session.Tables("Session").NewRow
        InitSessionRow(Summary, ml_string(1176, "Overall"), "BT", ID)
        Do Until Not Reader.Read
            ActualRow = Session.Tables("Session").NewRow
            Select Case Reader("SplitTypeID")
                Case conSplitType.Recovery, conSplitType.Active
                    If isSplitNotInterval Then
                        ActualTime = Reader("Time") - SummaryTimeTotal
                        ActualDistance = Reader("Distance") - SummaryDistanceTotal
                    Else
                        ActualTime = Reader("Time")
                        ActualDistance = Reader("Distance")
                    End If
                    If Reader("SplitTypeID") = conSplitType.Active Then
                        NumActive = NumActive + 1

                        'summary for active section
                        ActualRow.Item(0) = NumActive

                        SummaryActive(1) = AddTime(SummaryActive(1), ActualTime)
                        SummaryActive(2) = SummaryActive(2) + ActualDistance
                        SummaryActive(3) = Reader("Pace")
                        SummaryActive(5) = SummaryActive(5) + Reader("Cals")
                        SummaryActive(6) = SummaryActive(6) + Reader("SPM")
                        SummaryActive(7) = Reader("HR")
                        If Not Reader.Item("HRUpper") Is DBNull.Value Then
                            If Reader.Item("HR") >= Reader.Item("HRLower") AndAlso Reader.Item("HR") <= Reader.Item("HRUpper") Then
                                hrperc = hrperc + 1
                            End If
                            If Reader.Item("SPM") >= Reader.Item("SRLower") AndAlso Reader.Item("SPM") <= Reader.Item("SRUpper") Then
                                SPMperc = SPMperc + 1
                            End If
                            If Reader.Item("Pace") * 500 >= Reader.Item("PaceLower") AndAlso Reader.Item("Pace") * 500 <= Reader.Item("PaceUpper") Then
                                paceperc = paceperc + 1
                            End If
                            HasRange = True
                        End If

                        'Fill session rows for active splits
                        ActualRow.Item(1) = ActualTime
                        ActualRow.Item(2) = ActualDistance
                        ActualRow.Item(3) = Reader("Pace")
                        ActualRow.Item(4) = Reader("Watts")
                        ActualRow.Item(5) = Reader("Cals")
                        ActualRow.Item(6) = Reader("SPM")
                        ActualRow.Item(7) = Reader("HR")
                        SetDPS(ActualRow)
                        ActualRow.Item(8) = ID
                        ActualRow.Item(10) = ""
                        AddRowToTable(Session, ActualRow, "Session")

                        'Fill chart table
                        ActualRow = Session.Tables("Chart").NewRow
                        ActualRow.Item(0) = Mid("   " & CStr(NumActive), 1 + Len(CStr(NumActive)), 3)
                        ActualRow.Item(2) = ID
                        ActualRow.Item(3) = Reader.Item("HR")
                        Select Case CmbChart.SelectedIndex
                            Case 1
                                ActualRow.Item(1) = Reader.Item("Cals")
                            Case 2
                                ActualRow.Item(1) = Reader.Item("SPM")
                            Case Else
                                ActualRow.Item(1) = Reader.Item("Watts")
                        End Select
                        Session.Tables("Chart").Rows.Add(ActualRow.ItemArray)
                    Else
                        ' Recovery splits go to Sum Rest; NumWarmUp counts them and later divides
                        ' their stroke rate sum.
                        NumWarmUp = NumWarmUp + 1
                        SummaryRest(1) = AddTime(SummaryRest(1), ActualTime)
                        SummaryRest(2) = SummaryRest(2) + ActualDistance
                        SummaryRest(5) = SummaryRest(5) + Reader("Cals")
                        SummaryRest(6) = SummaryRest(6) + Reader("SPM")
                        SummaryRest(7) = Reader("HR")
                    End If
                    'summary section (and Sum of ...): different fields filled depending on recovery/active
                    SummaryTotal(1) = AddTime(SummaryTotal(1), ActualTime)
                    SummaryTotal(2) = SummaryTotal(2) + ActualDistance
                    SummaryTotal(5) = SummaryTotal(5) + Reader("Cals")
                    SummaryTotal(6) = SummaryTotal(6) + Reader("SPM")
                    SummaryTotal(7) = Reader("HR")

                    If isSplitNotInterval Then
                        SummaryTimeTotal = Reader("Time")
                        SummaryDistanceTotal = Reader("Distance")
                    End If
                Case 2, 3
                    'total summary for warm up/down section
                    SummaryWarmUp(1) = AddTime(SummaryWarmUp(1), Reader("Time"))
                    SummaryWarmUp(2) = SummaryWarmUp(2) + Reader("Distance")
                    SummaryWarmUp(5) = SummaryWarmUp(5) + Reader("Cals")

            End Select

        Loop
        Reader.Close()
        ' Stroke rows for the id are read in StrokeID order; whether any exist decides if the
        ' stroke option is offered.
        Command.CommandText = "SELECT Stroke.StrokeID, Watts, Calories as Cals, StrokeRate as SPM, HR FROM Row INNER JOIN Stroke ON Row.RowID = Stroke.RowID WHERE Stroke.RowID=@RowId ORDER BY Stroke.StrokeID"
        Command.Parameters.Clear()
        Command.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID
        Reader = Command.ExecuteReader()
        If Reader.HasRows Then
            optStroke.Visible = True
        Else
            optStroke.Visible = False
        End If
        Do Until Not Reader.Read
            'strokedata
            Dim Stroke As DataRow = Session.Tables("Stroke").NewRow
            ' Right-aligns the stroke number in five characters: StrokeID 42 gives "   42".
            Stroke.Item(0) = Mid("     " & Reader("StrokeID"), 1 + Len(CStr(Reader("StrokeID"))), 5)
            Stroke.Item(2) = ID
            Stroke.Item(3) = Reader("HR")
            Select Case CmbChart.SelectedIndex
                Case 1
                    Stroke.Item(1) = Reader("Cals")
                Case 2
                    Stroke.Item(1) = Reader("SPM")
                Case Else
                    Stroke.Item(1) = Reader("Watts")
            End Select

            Session.Tables("Stroke").Rows.Add(Stroke.ItemArray)
        Loop
        Reader.Close()
        ' Interval sessions average their active and rest sums; split sessions read their totals
        ' from the Row record.
        If Not isSplitNotInterval Then
            SetAvgPace(SummaryActive)
            SetAvgWatts(SummaryActive)
            SummaryActive(6) = SummaryActive(6) / NumActive
            SetDPS(SummaryActive)
            AddRowToTable(Session, SummaryActive, "Session")
            SetAvgPace(SummaryRest)
            SetAvgWatts(SummaryRest)
            SummaryRest(6) = SummaryRest(6) / NumWarmUp
            AddRowToTable(Session, SummaryRest, "Session")
            SetAvgPace(SummaryTotal)
        Else
            Command.CommandText = "SELECT Row.TotalDistance, Row.TotalTime, Row.AveragePace, Row.TotalCalories FROM Row  WHERE RowID=@RowId "
            Command.Parameters.Clear()
            Command.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID
            Reader = Command.ExecuteReader()
            Do Until Not Reader.Read
                'use summary in session table 
                SummaryTotal(1) = Reader("TotalTime")
                SummaryTotal(2) = Reader("TotalDistance")
                SummaryTotal(3) = Reader("AveragePace")
                SummaryTotal(5) = Reader("TotalCalories")
            Loop
            Reader.Close()
        End If
        Connection.Close()
        Connection.Dispose()
        ' Overall adds the warm-up/down sums to Totals while both time values are still numeric
        ' strings.
        Summary(1) = AddTime(SummaryTotal(1), SummaryWarmUp(1))
        Summary(2) = SummaryTotal(2) + SummaryWarmUp(2)
        Summary(5) = SummaryTotal(5) + SummaryWarmUp(5)
        SetAvgWatts(SummaryTotal)
        ' With no active or recovery splits, the average stroke rate is 0 rather than a division
        ' by zero.
        SummaryTotal(6) = IIf(NumActive + NumWarmUp = 0, 0, SummaryTotal(6) / (NumActive + NumWarmUp))
        AddRowToTable(Session, SummaryTotal, "Session")
        AddRowToTable(Session, SummaryWarmUp, "Session")
        AddRowToTable(Session, Summary, "Session")
        Return Session
    End Function

    ''' <summary>
    ''' Prepares a detached summary row: the title goes in column 0, the type code in 10 and the row
    ''' id in 8, and the summed columns 1, 2, 5 and 6 get zeros so the loops can add to them. Pace,
    ''' watts, HR and DPS are left unset.
    ''' </summary>
    Private Sub InitSessionRow(ByVal Row As DataRow, ByVal Title As String, ByVal Type As String, ByVal Id As Integer)
        Row.Item(0) = Title
        Row.Item(10) = Type
        Row.Item(8) = Id
        Row.Item(1) = 0
        Row.Item(2) = 0
        Row.Item(5) = 0
        Row.Item(6) = 0
    End Sub

    ''' <summary>
    ''' Formats a row's numbers for display and appends it. Pace in column 3 becomes a time string
    ''' of Pace * 500, unless it is DBNull or the text NaN. Time in column 1 is divided by 1000 and
    ''' formatted. Call this last for a row, after every numeric helper.
    ''' </summary>
    Private Sub AddRowToTable(ByRef DS As DataSet, ByVal Row As DataRow, ByVal Table As String)
        If Row.Item(3) IsNot DBNull.Value AndAlso Row.Item(3).ToString <> "NaN" Then
            Row.Item(3) = formula.MillisecondsToString(Row.Item(3) * 500, 1)
        End If
        Row.Item(1) = formula.MillisecondsToString(Row.Item(1) / 1000, 1)
        DS.Tables(Table).Rows.Add(Row)
    End Sub

    ''' <summary>
    ''' Sets column 9 to distance per stroke: distance over the stroke count, which is the rate per
    ''' minute times time divided by 60000. Example: distance 500, time 120000 and rate 30 give 500
    ''' / (0.0005 * 120000) = 500 / 60, about 8.33. Column 9 is left unset when the rate or the time
    ''' is 0.
    ''' </summary>
    Private Sub SetDPS(ByVal Row As DataRow)
        If Row.Item(6) <> 0 And Row.Item(1) <> 0 Then
            Row.Item(9) = (Row.Item(2) / ((Row.Item(6) / 60000) * Row.Item(1)))
        End If
    End Sub
    ''' <summary>
    ''' Sets column 4 to watts from pace as 2.8 / pace³, or 0 when pace is 0. Example: pace 0.2
    ''' gives 2.8 / 0.008 = 350. Column 3 must still be numeric.
    ''' </summary>
    Private Sub SetAvgWatts(ByVal Row As DataRow)
        If Row.Item(3) = 0 Then
            Row.Item(4) = 0
        Else
            Row.Item(4) = 2.8 / (Row.Item(3) ^ 3)
        End If
    End Sub
    ''' <summary>
    ''' Sets column 3 to pace as time over distance divided by 1000, or 0 for zero distance.
    ''' Example: time 100000 over distance 500 gives 0.2, which SetAvgWatts and AddRowToTable then
    ''' use.
    ''' </summary>
    Private Sub SetAvgPace(ByVal Row As DataRow)
        If Row.Item(2) = 0 Then
            Row.Item(3) = 0
        Else
            Row.Item(3) = ((Row.Item(1) / Row.Item(2)) / 1000)
        End If
    End Sub

    ''' <summary>
    ''' Adds a time amount to the running time held as text in a summary row. Both operands become
    ''' Integer, so fractions are rounded before the sum: "120000" plus 122500.4 gives "242500".
    ''' </summary>
    Private Function AddTime(ByVal StringTime As String, ByVal Milliseconds As Integer) As String
        AddTime = CInt(StringTime) + Milliseconds
    End Function

    ''' <summary>
    ''' Fills Plan, SessionType and PlanWeek for a training plan (Type 1) or a template (any other
    ''' value), then binds them to the week report and its session type subreport. Each plan day is
    ''' queried in turn and written into lvobjWeekData, and every seventh day turns that buffer into
    ''' one PlanWeek row.
    ''' </summary>
    Private Sub SetPlanReportDataset(ByRef lvobjPlanWeekReport As rptPlanWeek, ByVal lvintPlanID As Integer, ByVal Type As Integer)
        Dim lvobjConnection As New OleDb.OleDbConnection( _
            db.DBConnectionString)

        Dim lvlngDay As Integer
        Dim lvobjDataAdapter As New OleDb.OleDbDataAdapter
        Dim lvobjCommand As OleDb.OleDbCommand
        Dim lvobjReader As OleDb.OleDbDataReader

        Dim lvobjWeekRow As DataRow
        Dim lvdtmStart As DateTime
        Dim lvobjWeekDay As Object
        Dim lvstrTypeLine As String
        ' Holds one PlanWeek row in column order, 37 slots: 0 plan id, 1 week number, 2 period
        ' code, 3 week start date, 4 to 10 day descriptions, 11 raw weekly total, 12 to 14 the
        ' total under its period's column, 15 last session type, 16 to 22 day colors, 23 to 29 day
        ' session types, 30 to 36 day durations.
        Dim lvobjWeekData(36) As Object
        ' Holds the plan's TotalDays and bounds the day loop.
        Dim lvintTotalMeters As Integer
        ' Weekly sum of session durations; it is converted at the week's end as shown below, then
        ' reset to 0.
        Dim lvintMeterUnidenified As Integer
        Dim lvlngCounter As Integer = 1
        ' First event type seen in the current week; it decides how durations add up and is reset
        ' to None after each week's row.
        Dim lvenuEventType As conEventType
        Dim lvenuLastEventType As Integer

        Dim Report As New dsPlanWeek


        lvobjDataAdapter.SelectCommand = New OleDb.OleDbCommand("", lvobjConnection)
        ' Bound once; this single parameter serves whichever plan query is chosen below.
        lvobjDataAdapter.SelectCommand.Parameters.Add("PlanId", OleDb.OleDbType.Integer).Value = lvintPlanID
        lvobjConnection.Open()


        If Type = 1 Then
            lvobjDataAdapter.SelectCommand.CommandText = "SELECT TrainingPlan.TrainingPlanID as PlanId, TrainingPlan.TrainingFocusID as FocusId, User.FirstNames + ' ' + User.Surname as Username, TrainingPurpose.ShortDesc + ' Plan' as Purpose, TrainingPlan.Description as Description, TrainingPlan.StartDate, TrainingPlan.TotalDays, TrainingPlan.TrainingPeriods as Periods, TrainingPurpose.TrainingPurposeID as PurposeId, TrainingPlan.OptionalDays as OptionalDays FROM TrainingPurpose INNER JOIN ([User] INNER JOIN (TrainingPlan INNER JOIN TrainingFocus ON TrainingPlan.TrainingFocusID = TrainingFocus.TrainingFocusID) ON User.UserID = TrainingPlan.UserID) ON TrainingPurpose.TrainingPurposeID = TrainingFocus.TrainingPurposeID WHERE TrainingPlan.TrainingPlanID=@PlanId"
        Else
            ' Templates have no owner, so the user name is empty, and today's date serves as the
            ' start date.
            lvobjDataAdapter.SelectCommand.CommandText = "SELECT Template.TemplateID as PlanId, Template.TrainingFocusID as FocusId, '' as Username, 'RowPro ' + TrainingPurpose.Description + ' Template' as Description, Date() as StartDate, Template.TotalDays, Template.TrainingPeriods as Periods, TrainingPurpose.TrainingPurposeID as PurposeId, Template.OptionalDays as OptionalDays FROM TrainingPurpose INNER JOIN (Template INNER JOIN TrainingFocus ON Template.TrainingFocusID = TrainingFocus.TrainingFocusID) ON TrainingPurpose.TrainingPurposeID = TrainingFocus.TrainingPurposeID WHERE Template.TemplateID =@PlanId"
        End If

        lvobjDataAdapter.Fill(Report, "Plan")
        lvobjDataAdapter.SelectCommand.Parameters.Clear()
        ' Plan row 0 must exist; its purpose and focus ids select and filter the session types.
        lvobjDataAdapter.SelectCommand.Parameters.Add("PurposeId", OleDb.OleDbType.Integer).Value = Report.Plan(0).PurposeId
        lvobjDataAdapter.SelectCommand.Parameters.Add("FocusId", OleDb.OleDbType.Integer).Value = Report.Plan(0).FocusId
        ' Purpose 3 trims the stroke rate numbers. The Str function gives positive numbers a
        ' leading space, which the other branch keeps.
        If Report.Plan(0).PurposeId = 3 Then
            lvobjDataAdapter.SelectCommand.CommandText = _
            "SELECT TrainingType.TrainingType as SessionType, " & _
            "TrainingType.ShortName, " & _
            "TrainingType.Description, " & _
            "TrainingType.HRBand, " & _
            "iif(ISNULL(SRBand.SRLower),'n/a',trim(str(SRBand.SRLower)) + ' - ' + trim(str(SRBand.SRUpper))) as [SRBand], " & _
            "str(TrainingType.WarmUpDistance) + ' /' + str(TrainingType.WarmDownDistance) as WarmUpDown " & _
            "FROM (TrainingPurposeType INNER JOIN TrainingType ON TrainingPurposeType.TrainingType = TrainingType.TrainingType) LEFT OUTER JOIN SRBand ON TrainingType.SRBand = SRBand.SRBand " & _
            "WHERE (TrainingPurposeType.TrainingPurposeID=[@PurposeId]) AND (iif(ISNULL(SRBand.TrainingFocusID),[@FocusId],SRBand.TrainingFocusID)=[@FocusId]) ORDER BY TrainingPurposeType.Order"
        Else
            lvobjDataAdapter.SelectCommand.CommandText = "SELECT TrainingType.TrainingType as SessionType, " & _
            "TrainingType.ShortName, " & _
            "TrainingType.Description, " & _
            "TrainingType.HRBand, " & _
            "iif(ISNULL(SRBand.SRLower),'n/a',str(SRBand.SRLower) + ' - ' + str(SRBand.SRUpper)) as [SRBand], " & _
            "str(TrainingType.WarmUpDistance) + ' /' + str(TrainingType.WarmDownDistance) as WarmUpDown " & _
            "FROM (TrainingPurposeType INNER JOIN TrainingType ON TrainingPurposeType.TrainingType = TrainingType.TrainingType) LEFT OUTER JOIN SRBand ON TrainingType.SRBand = SRBand.SRBand " & _
            "WHERE (TrainingPurposeType.TrainingPurposeID=[@PurposeId]) AND (iif(ISNULL(SRBand.TrainingFocusID),[@FocusId],SRBand.TrainingFocusID)=[@FocusId]) ORDER BY TrainingPurposeType.Order"
        End If
        ' Turned off before this fill so that rows which conflict with the typed dataset's
        ' constraints don't throw.
        Report.EnforceConstraints = False
        lvobjDataAdapter.Fill(Report, "SessionType")
        For Each row As Data.DataRow In Report.Tables("SessionType").Rows
            If row("HRBand") Is System.DBNull.Value Then
                row("HRBand") = "n/a"
            Else
                If row("HRBand") = "" Then
                    row("HRBand") = "n/a"
                Else
                    ' Band codes become the user's heart-rate range text; empty or null codes show
                    ' n/a.
                    row("HRBand") = clsUser.Heartrates.LowerHR(row("HRBand")) & " - " & clsUser.Heartrates.UpperHR(row("HRBand"))
                End If
            End If
        Next
        lvobjCommand = New OleDb.OleDbCommand("", lvobjConnection)
        If Type = 1 Then
            lvobjCommand.CommandText = "SELECT TrainingPlan.TrainingPlanID, " & _
               "TrainingPlanSession.TrainingType as SessionType, " & _
               "TrainingPlanSession.EventTypeID, " & _
               "TrainingPlanSession.Duration, " & _
               "TrainingPlanSession.RowDescription, " & _
               "TrainingPlanSession.IntervalReps, " & _
               "TrainingType.Color " & _
               "FROM (TrainingType RIGHT JOIN (TrainingPlan LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN SRBand ON TrainingType.SRBand = SRBand.SRBand " & _
               "WHERE TrainingPlan.TrainingPlanID = @PlanID AND TrainingPlanSession.Day = @Day AND (TrainingPlan.TrainingFocusID = SRBand.TrainingFocusID OR SRBand.TrainingFocusID IS NULL) "
        Else
            lvobjCommand.CommandText = "SELECT TemplateSession.TemplateID, " & _
               "TemplateSession.TrainingType as SessionType, " & _
               "TemplateSession.EventTypeID, " & _
               "TemplateSession.Duration, " & _
               "TemplateSession.RowDescription, " & _
               "TemplateSession.IntervalReps, " & _
               "TrainingType.Color " & _
               "FROM TemplateSession INNER JOIN TrainingType ON TrainingType.TrainingType = TemplateSession.TrainingType " & _
               "WHERE TemplateSession.TemplateID = @PlanID AND TemplateSession.Day = @Day "
        End If
        ' The plan's start date; each week's start is this date plus the day index.
        lvdtmStart = CDate(Report.Tables("Plan").Rows(0)("StartDate"))
        lvobjWeekDay = Weekday(lvdtmStart, FirstDayOfWeek.Monday) - 1
        lvintTotalMeters = Report.Tables("Plan").Rows(0)("TotalDays")
        ' Periods holds one character per week and is read at the week counter.
        lvstrTypeLine = Report.Tables("Plan").Rows(0)("Periods")

        lvobjCommand.Parameters.Clear()
        lvobjCommand.Parameters.Add("PlanID", OleDb.OleDbType.Numeric).Value = lvintPlanID
        lvobjCommand.Parameters.Add("Day", OleDb.OleDbType.Numeric)
        ' Days are 1-based in the tables, so day index d queries Day d + 1, and d Mod 7 gives the
        ' slot within the week.
        For lvlngDay = 0 To lvintTotalMeters - 1
            lvobjCommand.Parameters("Day").Value = lvlngDay + 1
            lvobjReader = lvobjCommand.ExecuteReader
            ' Clearing the session type slot first lets the check after the reader spot an empty
            ' day.
            lvobjWeekData(22 + (lvlngDay Mod 7) + 1) = ""
            While lvobjReader.Read
                ' None marks a fresh week, so only the week's first session sets the event type.
                If lvenuEventType = conEventType.None Then
                    lvenuEventType = CInt(lvobjReader("EventTypeID"))
                End If
                'Store HRSession 
                lvobjWeekData(15) = lvobjReader("SessionType")
                'store lastEventTypeID
                lvenuLastEventType = CInt(lvobjReader("EventTypeID"))
                ' When a day has several sessions, each overwrites the day's slots, so the last
                ' one shows, while every duration adds to the weekly sum.
                lvobjWeekData(29 + (lvlngDay Mod 7) + 1) = lvobjReader("Duration") & IIf(lvenuLastEventType = conEventType.Distance, "m", "min")
                lvobjWeekData(22 + (lvlngDay Mod 7) + 1) = lvobjReader("SessionType")
                lvobjWeekData(3 + (lvlngDay Mod 7) + 1) = IIf(lvobjReader("IntervalReps") = 0, "", lvobjReader("RowDescription"))
                lvobjWeekData(15 + (lvlngDay Mod 7) + 1) = lvobjReader("Color")
                ' If the week began with a distance session, durations of event type 1 add as they
                ' are and others are multiplied by 222; otherwise every duration adds unchanged.
                If lvenuEventType = conEventType.Distance Then
                    If CInt(lvobjReader("EventTypeID")) = 1 Then
                        lvintMeterUnidenified += lvobjReader("Duration")

                    Else
                        lvintMeterUnidenified += lvobjReader("Duration") * 222

                    End If
                Else
                    lvintMeterUnidenified += lvobjReader("Duration")

                End If
            End While

            If lvobjWeekData(22 + (lvlngDay Mod 7) + 1) = "" Then
                lvobjWeekData(3 + (lvlngDay Mod 7) + 1) = ""
                lvobjWeekData(29 + (lvlngDay Mod 7) + 1) = ""
                ' Empty days get blank text and a fixed color value. lvenuLastEventType is reset
                ' as well, and the week-end conversion checks it.
                lvobjWeekData(15 + (lvlngDay Mod 7) + 1) = -5701720
                lvenuLastEventType = Nothing
            End If
            lvobjReader.Close()
            ' A week's first day fills the header slots: the plan id, the week counter, the period
            ' code from that week's character in Periods (T gives 1, B gives 2, anything else 3)
            ' and the week's start date.
            If lvlngDay Mod 7 = 0 Then
                lvobjWeekData(0) = lvintPlanID
                lvobjWeekData(1) = lvlngCounter
                Select Case Mid(lvstrTypeLine, lvlngCounter, 1)
                    Case "T"
                        lvobjWeekData(2) = 1
                    Case "B"
                        lvobjWeekData(2) = 2
                    Case Else 'M
                        lvobjWeekData(2) = 3
                End Select
                lvobjWeekData(3) = DateAdd(DateInterval.Day, lvlngDay, lvdtmStart)
            ElseIf (lvlngDay + 1) Mod 7 = 0 Then
                lvobjWeekData(11) = lvintMeterUnidenified
                lvobjWeekData(12) = 0
                lvobjWeekData(13) = 0
                lvobjWeekData(14) = 0
                If lvenuLastEventType = conEventType.Distance AndAlso Report.Plan(0).PurposeId <> 3 Then
                    ' Distance weeks outside purpose 3 are converted: 10000 gives 10000 / 500 *
                    ' 135 = 2700, then 2700 \ 60 = 45.
                    lvintMeterUnidenified = (lvintMeterUnidenified / 500 * 135) \ 60
                End If
                Select Case lvobjWeekData(2)
                    Case 1
                        lvobjWeekData(12) = lvintMeterUnidenified
                    Case 2
                        lvobjWeekData(13) = lvintMeterUnidenified
                    Case Else
                        lvobjWeekData(14) = lvintMeterUnidenified
                End Select
                lvobjWeekRow = Report.Tables("PlanWeek").NewRow
                ' ItemArray copies the buffer's values, so reusing lvobjWeekData for the next week
                ' leaves this row unchanged. A plan whose day count is not a multiple of 7 gets no
                ' row for its last partial week.
                lvobjWeekRow.ItemArray = lvobjWeekData
                Report.Tables("PlanWeek").Rows.Add(lvobjWeekRow)
                lvintMeterUnidenified = 0
                lvenuEventType = conEventType.None
                lvlngCounter += 1
            End If
        Next

        lvobjConnection.Close()
        lvobjConnection.Dispose()
        lvobjPlanWeekReport.Database.Tables("PlanWeek").SetDataSource(Report.Tables("PlanWeek"))
        lvobjPlanWeekReport.Database.Tables("Plan").SetDataSource(Report.Tables("Plan"))
        lvobjPlanWeekReport.Database.Tables("SessionType").SetDataSource(Report.Tables("SessionType"))
        ' The subreport needs its own binding to the SessionType table.
        lvobjPlanWeekReport.OpenSubreport("rptSessionType.rpt").Database.Tables("SessionType").SetDataSource(Report.Tables("SessionType"))
    End Sub

    ''' <summary>
    ''' Shows or hides the chart measure combo. The change handler is detached while the default is
    ''' picked, so that pick does not rebuild the report, and then attached again; pairing
    ''' RemoveHandler with AddHandler leaves one subscription.
    ''' </summary>
    Private Sub ShowTypeList(ByVal Show As Boolean)
        RemoveHandler CmbChart.SelectedIndexChanged, AddressOf CmbChart_SelectedIndexChanged
        If Show AndAlso CmbChart.SelectedIndex < 0 Then
            CmbChart.SelectedText = "Watts"
            CmbChart.SelectedIndex = 0
        End If
        CmbChart.Visible = Show
        CmbChart.Refresh()
        Cursor.Current = Cursors.Default
        AddHandler CmbChart.SelectedIndexChanged, AddressOf CmbChart_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Radio options raise CheckedChanged both for the option being cleared and for the one being
    ''' set, and the Checked test lets only the newly set one rebuild. The data view hides the
    ''' measure combo.
    ''' </summary>
    Private Sub OptData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptData.CheckedChanged
        If OptData.Checked Then
            ShowTypeList(False)
            Select Case gvintType
                Case gcintSession
                    SessionReport(gvintId)
                Case gcintAnalysis
                    AnalysisReport(gvintId, gvintId2)
                Case gcintAnalysisIds
                    AnalysisReport(gvintIds)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The chart view shows the measure combo and rebuilds the stored report, so the screen
    ''' switches to its chart variant.
    ''' </summary>
    Private Sub OptChart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptChart.CheckedChanged
        If OptChart.Checked Then
            ShowTypeList(True)
            Select Case gvintType
                Case gcintSession
                    SessionReport(gvintId)
                Case gcintAnalysis
                    AnalysisReport(gvintId, gvintId2)
                Case gcintAnalysisIds
                    AnalysisReport(gvintIds)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Only AnalysisReport hides this option, so a rebuild from it goes through SessionReport with
    ''' the stored session id.
    ''' </summary>
    Private Sub optStroke_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStroke.CheckedChanged
        If optStroke.Checked Then
            ShowTypeList(True)
            SessionReport(gvintId)
        End If
    End Sub

    ''' <summary>
    ''' While the options panel is visible (session and analysis reports), the composite report in
    ''' CRPrinter is printed instead of the single view on screen. Plans and logs hide the panel and
    ''' print from CRViewer.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If PanOptions.Visible Then
            CRPrinter.PrintReport()
        Else
            CRViewer.PrintReport()
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only after ShowTypeList has attached it. gvintType 0 means
    ''' no session or analysis has been shown yet.
    ''' </summary>
    Private Sub CmbChart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only the chart and stroke views depend on the chosen measure, so the data view needs no
        ' rebuild.
        If gvintType = 0 Then Exit Sub
        If OptChart.Checked Then
            Select Case gvintType
                Case gcintSession
                    SessionReport(gvintId)
                Case gcintAnalysis
                    AnalysisReport(gvintId, gvintId2)
                Case gcintAnalysisIds
                    AnalysisReport(gvintIds)
            End Select
        Else
            If optStroke.Checked Then SessionReport(gvintId)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim testds As New DataSet
        Dim Connection As New OleDb.OleDbConnection( _
           db.DBConnectionString)
        Dim DA As New OleDb.OleDbDataAdapter
        DA.SelectCommand = New OleDb.OleDbCommand("", Connection)
        DA.SelectCommand.CommandText = "SELECT * from split where rowid = 29 and splittypeid = " & 1
        Connection.Open()
        DA.Fill(testds)
        Dim examplechart As New testchart
        examplechart.SetDataSource(testds)
        CRViewer.ReportSource = examplechart

    End Sub
End Class
