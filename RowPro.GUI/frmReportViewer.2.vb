' Builds the Crystal Reports this form displays and prints: single sessions, two-session
' comparisons, multi-session analyses, the rowing log, a training plan week and a plan day. The
' public Show and Print methods fill typed DataSets from the OleDb database, or take one from the
' caller, and bind them to report objects. CRViewer gets the on-screen view. For sessions and
' analyses, CRPrinter also gets a combined report, which BtnPrint prints while PanOptions is
' visible. The fields gvintType, gvintId, gvintId2 and gvintIds remember what is loaded, so the
' option buttons and CmbChart can rebuild it in another view. The dataset builders read CmbChart
' directly to choose the charted value and its label.
Imports RowProCallback
Imports System.ComponentModel
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Form with two viewers: CRViewer shows the chosen view, and CRPrinter holds the combined report
''' that BtnPrint sends for session and analysis reports.
''' </summary>
Public Class frmReportViewer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the id array from the multi-session ShowAnalysis overload, and Nothing after the
    ''' two-id overload. The option and combo handlers rebuild from this array when it is set.
    ''' </summary>
    Private gvintIds() As Integer
    ''' <summary>
    ''' Zero with no id array means no session or analysis is loaded. CmbChart_SelectedIndexChanged
    ''' relies on this to ignore changes made before a report exists.
    ''' </summary>
    Private gvintId As Integer = 0
    ''' <summary>
    ''' Second session of a two-id analysis. ShowAnalysis stores the id that Row1BeforeRow2 ranks
    ''' later here, and the earlier one in gvintId.
    ''' </summary>
    Private gvintId2 As Integer = 0
    ''' <summary>
    ''' Selects which builder the option and combo handlers rerun: gcintSession or gcintAnalysis.
    ''' The initial 0 matches neither Select Case branch, so those handlers rebuild nothing until a
    ''' session or analysis has been shown.
    ''' </summary>
    Private gvintType As Integer = 0
    Private Const gcintSession As Integer = 1
    Private Const gcintAnalysis As Integer = 2
    Private gvintReport As Integer = 0
    ''' <summary>
    ''' When True, the print methods open the modal preview. Otherwise they print straight from an
    ''' invisible form.
    ''' </summary>
    Private gvboolPrintPreview As Boolean = True
    ''' <summary>
    ''' Shared formatter. Every time and pace text column built here goes through its
    ''' MillisecondsToString.
    ''' </summary>
    Private formula As New clsFormula


    ''' <summary>
    ''' Resets the view to data with the first chart value, then shows the form modally. Setting
    ''' SelectedIndex can raise CmbChart_SelectedIndexChanged while a chart option from earlier use
    ''' is still checked, so the report may rebuild once as a chart. Checking OptData then raises
    ''' its handler only if it was not already checked, and that handler rebuilds the loaded session
    ''' or analysis in data form.
    ''' </summary>
    Public Function ShowReportDialog() As DialogResult
        frmLoading.Hide()
        CmbChart.SelectedValue = "Watts"
        CmbChart.SelectedIndex = 0
        OptData.Checked = True
        Me.ShowDialog()
    End Function
#Region "Public Report functions - allows access from other classes"
    ''' <summary>
    ''' Plan reports have no view options, so PanOptions is hidden; this also makes BtnPrint print
    ''' CRViewer instead of CRPrinter. Type is passed through to SetPlanReportDataset, where 1
    ''' selects a training plan and any other value a template.
    ''' </summary>
    Public Function PrintPlan(ByVal Id As Integer, ByVal Type As Integer) As DialogResult
        Cursor.Current = Cursors.WaitCursor
        Me.PanOptions.Visible = False
        Dim lvobjPlanWeekReport As New rptPlanWeek
        'Set report data for this plan
        SetPlanReportDataset(lvobjPlanWeekReport, Id, Type)
        Me.CRViewer.ReportSource = lvobjPlanWeekReport
        Cursor.Current = Cursors.Default

        'Return print preview depending on whether the user has chosen to view before printing or not
        If gvboolPrintPreview = True Then
            Me.ShowReportDialog()
        Else
            ' Printing without preview still shows the form so the viewer control is live for
            ' PrintReport. Opacity 0 keeps it invisible, and it is hidden again afterwards.
            Me.Opacity = 0
            Me.Show()
            frmLoading.Hide()
            Me.CRViewer.PrintReport()
            Me.Hide()
        End If
    End Function
    ''' <summary>
    ''' Tests the object's type before casting, so a named object that is not a picture yields
    ''' Nothing instead of a cast error.
    ''' </summary>
    Private Function GetPictureObject(ByRef report As ReportClass, ByVal reportObjectName As String) As PictureObject
        If TypeOf report.ReportDefinition.ReportObjects(reportObjectName) Is PictureObject Then
            Return CType(report.ReportDefinition.ReportObjects(reportObjectName), PictureObject)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Overwrites Profiles\Profile.bmp under the startup folder with the bitmap for the given type
    ''' and rep count. For example, Type ST with reps 4 copies ProfileST4.bmp, and any other type
    ''' with reps 4 copies Profile4.bmp. A missing source bitmap makes File.Copy throw.
    ''' </summary>
    Private Sub setPatternImage(ByVal Type As String, ByVal reps As Integer)
        Dim loc As String = Application.StartupPath + "\Profiles\"
        Select Case Type
            Case "ST"
                File.Copy(loc & "ProfileST" & reps & ".bmp", loc & "Profile.bmp", True)
            Case Else
                File.Copy(loc & "Profile" & reps & ".bmp", loc & "Profile.bmp", True)
        End Select
        ' File.Copy carries the source's attributes to the copy. Resetting them to Normal keeps a
        ' read-only flag from blocking the next overwrite of Profile.bmp.
        File.SetAttributes(loc & "Profile.bmp", FileAttributes.Normal)
    End Sub
    ''' <summary>
    ''' Uses the caller's already-filled dataset instead of querying. The pattern image is picked
    ''' from the first PlanDay row's Type and Reps before any data is bound, so an empty PlanDay
    ''' table throws here.
    ''' </summary>
    Public Function PrintPlanDay(ByVal lvobjDataset As dsPlanDay) As DialogResult
        Cursor.Current = Cursors.WaitCursor
        Dim lvobjPlanDayReport As New rptPlanDay
        setPatternImage(lvobjDataset.Tables("PlanDay").Rows(0).Item("Type"), lvobjDataset.Tables("PlanDay").Rows(0).Item("Reps"))


        Me.PanOptions.Visible = False


        'set data for subreports
        lvobjPlanDayReport.Database.Tables("Interval").SetDataSource(lvobjDataset.Tables("Interval"))
        lvobjPlanDayReport.Database.Tables("PlanDay").SetDataSource(lvobjDataset.Tables("PlanDay"))
        Me.CRViewer.ReportSource = lvobjPlanDayReport
        Cursor.Current = Cursors.Default
        'Return print preview depending on whether the user has chosen to view before printing or not
        If gvboolPrintPreview = True Then
            Me.ShowReportDialog()
        Else
            Me.Opacity = 0
            Me.Show()
            Me.CRViewer.PrintReport()
            Me.Hide()
        End If
    End Function
    ''' <summary>
    ''' Records the id and session mode before building, so later option and combo changes rebuild
    ''' this same session. With Hidden True, the viewer and printer sources are loaded but no dialog
    ''' opens. DoEvents lets queued window messages be processed before the database work starts.
    ''' </summary>
    Public Function ShowSession(ByVal Id As Integer, Optional ByVal Hidden As Boolean = False)
        Cursor.Current = Cursors.WaitCursor
        gvintId = Id
        gvintType = gcintSession
        Application.DoEvents()
        SessionReport(Id)
        Cursor.Current = Cursors.Default
        ' The empty True branch means Hidden only suppresses the dialog; everything else still
        ' runs.
        If Hidden = True Then
        Else
            Me.ShowReportDialog()
        End If
    End Function
    ''' <summary>
    ''' Orders the pair with Row1BeforeRow2 so gvintId holds the earlier-dated session, which the
    ''' comparison SQL treats as the baseline. Clearing gvintIds makes the option and combo handlers
    ''' use this pair rather than an array left by the multi-session overload.
    ''' </summary>
    Public Function ShowAnalysis(ByVal Id1 As Integer, ByVal Id2 As Integer) As DialogResult
        Cursor.Current = Cursors.WaitCursor
        If Row1BeforeRow2(Id1, Id2) = True Then
            gvintId = Id1
            gvintId2 = Id2
        Else
            gvintId = Id2
            gvintId2 = Id1
        End If
        gvintIds = Nothing
        gvintType = gcintAnalysis
        AnalysisReport(gvintId, gvintId2)
        Cursor.Current = Cursors.Default
        Me.ShowReportDialog()

    End Function
    ''' <summary>
    ''' ExecuteScalar returns the RowId from the first row of the date-ordered result, which is the
    ''' earlier session, and the function is True when that id is id1. Example: id1 = 5 dated after
    ''' id2 = 8 gives scalar 8, so the result is False. OleDb binds parameters by position, so the
    ''' Add order must match the placeholders.
    ''' </summary>
    Public Function Row1BeforeRow2(ByVal id1 As Integer, ByVal id2 As Integer) As Boolean
        Dim lvobjConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim lvobjCommand As New OleDb.OleDbCommand("SELECT RowId FROM Row WHERE RowId IN (@RowId1,@RowId2) ORDER BY RowDate", lvobjConnection)
        lvobjCommand.Parameters.Add("@RowId1", id1)
        lvobjCommand.Parameters.Add("@RowId2", id2)
        lvobjConnection.Open()
        Row1BeforeRow2 = id1 = lvobjCommand.ExecuteScalar()
        lvobjConnection.Close()
    End Function
    ''' <summary>
    ''' Builds the session-style report for a set of ids. Later option changes rebuild it from
    ''' gvintIds.
    ''' </summary>
    Public Function ShowAnalysis(ByVal Id() As Integer) As DialogResult
        Cursor.Current = Cursors.WaitCursor
        gvintIds = Id
        gvintType = gcintAnalysis
        AnalysisReport(gvintIds)
        Cursor.Current = Cursors.Default
        Me.ShowReportDialog()
    End Function
    ''' <summary>
    ''' StartDistance seeds the running distance column, and IncludeWarmUpDown adds warm-up and
    ''' warm-down metres to it; SetRowLogReportDataset consumes both. PanOptions is hidden, as in
    ''' the other print methods, so BtnPrint prints CRViewer.
    ''' </summary>
    Public Function PrintRowLog(ByVal Id As Integer, ByVal StartDistance As Integer, ByVal IncludeWarmUpDown As Boolean) As DialogResult
        Cursor.Current = Cursors.WaitCursor
        Dim lvobjRowLogReport As New rptRowingLog

        'set data for subreports
        SetRowLogReportDataset(lvobjRowLogReport, Id, StartDistance, IncludeWarmUpDown)
        Me.CRViewer.ReportSource = lvobjRowLogReport

        Me.PanOptions.Visible = False
        Cursor.Current = Cursors.Default
        'Return print preview depending on whether the user has chosen to view before printing or not
        If gvboolPrintPreview = True Then
            Me.ShowReportDialog()
        Else
            Me.Opacity = 0
            Me.Show()
            Me.CRViewer.PrintReport()
            Me.Hide()
        End If
    End Function


#End Region
#Region "Private Report Functions"
    ''' <summary>
    ''' Builds both datasets on every call, whichever view is chosen, because CRPrinter gets
    ''' rptPerformance with its stats and chart subreports filled from the same data. Id1 is the
    ''' baseline the stats compare against. The stroke option is hidden, since stroke data is loaded
    ''' only by the single-session builder.
    ''' </summary>
    Private Sub AnalysisReport(ByVal Id1 As Integer, ByVal Id2 As Integer)
        Cursor.Current = Cursors.WaitCursor
        Dim lvobjPerformanceStatsReport As rptPerformanceStats
        Dim lvobjPerformanceReport As rptPerformance

        Dim lvobjAnalysis As Analysis
        Dim lvobjPerformance As Performance
        Me.optStroke.Visible = False
        Me.PanOptions.Visible = True
        lvobjAnalysis = AnalysisStatsDataset(Id1, Id2)
        lvobjPerformance = AnalysisChartDataset(Id1, Id2)
        ' OptChart selects the chart for the viewer; any other state shows the stats table.
        If Me.OptChart.Checked Then
            Dim PerformanceReport As New rptPerformanceChart
            'Set data for report
            PerformanceReport.Database.Tables("Header").SetDataSource(lvobjPerformance.Tables("Header"))
            PerformanceReport.Database.Tables("Performance").SetDataSource(lvobjPerformance.Tables("Performance"))
            Me.CRViewer.ReportSource = PerformanceReport
        Else
            lvobjPerformanceStatsReport = New rptPerformanceStats
            'Set report details
            lvobjPerformanceStatsReport.Database.Tables("Analysis").SetDataSource(lvobjAnalysis.Tables("Analysis"))
            Me.CRViewer.ReportSource = lvobjPerformanceStatsReport
        End If
        lvobjPerformanceReport = New rptPerformance
        lvobjPerformanceReport.Database.Tables("Header").SetDataSource(lvobjPerformance.Tables("Header"))
        lvobjPerformanceReport.Database.Tables("Performance").SetDataSource(lvobjPerformance.Tables("Performance"))
        ' Subreports are addressed by the .rpt names embedded in rptPerformance, so renaming a
        ' subreport there means changing these strings as well.
        lvobjPerformanceReport.OpenSubreport("rptPerformanceStats.rpt").Database.Tables("Analysis").SetDataSource(lvobjAnalysis.Tables("Analysis"))
        lvobjPerformanceReport.OpenSubreport("rptPerformanceChart.rpt").Database.Tables("Header").SetDataSource(lvobjPerformance.Tables("Header"))
        lvobjPerformanceReport.OpenSubreport("rptPerformanceChart.rpt").Database.Tables("Performance").SetDataSource(lvobjPerformance.Tables("Performance"))

        ' CRPrinter gets the combined report, while CRViewer shows only the chosen part.
        Me.CRPrinter.ReportSource = lvobjPerformanceReport
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Multi-session analysis reuses the session reports and the array overload of
    ''' SessionReportDataset. It offers only chart or data views, and CRPrinter gets rptSession with
    ''' both subreports.
    ''' </summary>
    Private Sub AnalysisReport(ByVal Id() As Integer)
        Cursor.Current = Cursors.WaitCursor
        Dim lvobjSessionReport As rptSession
        Dim lvobjSessionDataReport As rptSessionData
        Dim lvobjSessionChartReport As rptSessionChart
        Dim lvobjSession As Session

        ' One dataset feeds both the viewer report and the printer report.
        lvobjSession = SessionReportDataset(Id)
        Me.optStroke.Visible = False
        Me.PanOptions.Visible = True
        If Me.OptChart.Checked Then
            lvobjSessionChartReport = New rptSessionChart

            'Set data for report
            lvobjSessionChartReport.Database.Tables("Chart").SetDataSource(lvobjSession.Tables("Chart"))
            lvobjSessionChartReport.Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
            Me.CRViewer.ReportSource = lvobjSessionChartReport
        Else
            lvobjSessionDataReport = New rptSessionData

            'Set data for report
            lvobjSessionDataReport.Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
            lvobjSessionDataReport.Database.Tables("Session").SetDataSource(lvobjSession.Tables("Session"))
            Me.CRViewer.ReportSource = lvobjSessionDataReport
        End If
        lvobjSessionReport = New rptSession
        lvobjSessionReport.OpenSubreport("rptSessionData.rpt").Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
        lvobjSessionReport.OpenSubreport("rptSessionData.rpt").Database.Tables("Session").SetDataSource(lvobjSession.Tables("Session"))
        lvobjSessionReport.OpenSubreport("rptSessionChart.rpt").Database.Tables("Chart").SetDataSource(lvobjSession.Tables("Chart"))
        lvobjSessionReport.OpenSubreport("rptSessionChart.rpt").Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))

        Me.CRPrinter.ReportSource = lvobjSessionReport
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Picks the viewer report in priority order: chart, then stroke, then data. The chart and
    ''' printer reports switch to test layouts when the header Category is Test, and the test
    ''' printer report adds rptTestRanges filled by TestRangeDS for the same id.
    ''' </summary>
    Private Sub SessionReport(ByVal Id As Integer)
        Cursor.Current = Cursors.WaitCursor
        Dim lvobjSessionReport As rptSession
        Dim lvobjSessionDataReport As rptSessionData
        Dim lvobjSessionChartReport As rptSessionChart
        Dim lvobjSessionStrokeChartReport As rptSessionStrokeChart
        Dim lvobjTestReport As rptTest
        Dim lvobjTestChartReport As rptTestChart
        Dim lvobjSession As Session
        Dim lvobjTestRanges As DataSet

        ' Building this dataset also sets optStroke visibility from whether the session has stroke
        ' rows.
        lvobjSession = SessionReportDataset(Id)
        Me.PanOptions.Visible = True
        If Me.OptChart.Checked Then
            ' Category is the session origin; Type is the training type short name, or the session
            ' type title when the session has no plan entry.
            If lvobjSession.Header(0).Category = "Test" Then
                lvobjTestChartReport = New rptTestChart
                'Set data for report
                lvobjTestChartReport.Database.Tables("Chart").SetDataSource(lvobjSession.Tables("Chart"))
                lvobjTestChartReport.Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))

                Me.CRViewer.ReportSource = lvobjTestChartReport
            Else
                lvobjSessionChartReport = New rptSessionChart
                'Set data for report
                lvobjSessionChartReport.Database.Tables("Chart").SetDataSource(lvobjSession.Tables("Chart"))
                lvobjSessionChartReport.Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
                Me.CRViewer.ReportSource = lvobjSessionChartReport
            End If
        ElseIf Me.optStroke.Checked Then
            lvobjSessionStrokeChartReport = New rptSessionStrokeChart
            'Set data for report
            lvobjSessionStrokeChartReport.Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
            lvobjSessionStrokeChartReport.Database.Tables("Stroke").SetDataSource(lvobjSession.Tables("Stroke"))

            Me.CRViewer.ReportSource = lvobjSessionStrokeChartReport
        Else
            lvobjSessionDataReport = New rptSessionData

            'Set data for report
            lvobjSessionDataReport.Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
            lvobjSessionDataReport.Database.Tables("Session").SetDataSource(lvobjSession.Tables("Session"))
            Me.CRViewer.ReportSource = lvobjSessionDataReport
        End If

        ' The printer report depends only on Category, not on the chosen option, so BtnPrint gives
        ' the same printout from any view.
        If lvobjSession.Header(0).Category = "Test" Then
            lvobjTestReport = New rptTest
            ' Ranges come from the heart-rate test logic, not from the session dataset.
            lvobjTestRanges = TestRangeDS(Id)
            lvobjTestReport.OpenSubreport("rptSessionData.rpt").Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
            lvobjTestReport.OpenSubreport("rptSessionData.rpt").Database.Tables("Session").SetDataSource(lvobjSession.Tables("Session"))
            lvobjTestReport.OpenSubreport("rptTestChart.rpt").Database.Tables("Chart").SetDataSource(lvobjSession.Tables("Chart"))
            lvobjTestReport.OpenSubreport("rptTestChart.rpt").Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
            lvobjTestReport.OpenSubreport("rptTestRanges.rpt").Database.Tables("Ranges").SetDataSource(lvobjTestRanges.Tables("Ranges"))
            Me.CRPrinter.ReportSource = lvobjTestReport
        Else
            'set data for subreports
            lvobjSessionReport = New rptSession

            lvobjSessionReport.OpenSubreport("rptSessionData.rpt").Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))
            lvobjSessionReport.OpenSubreport("rptSessionData.rpt").Database.Tables("Session").SetDataSource(lvobjSession.Tables("Session"))
            lvobjSessionReport.OpenSubreport("rptSessionChart.rpt").Database.Tables("Chart").SetDataSource(lvobjSession.Tables("Chart"))
            lvobjSessionReport.OpenSubreport("rptSessionChart.rpt").Database.Tables("Header").SetDataSource(lvobjSession.Tables("Header"))

            Me.CRPrinter.ReportSource = lvobjSessionReport
        End If

        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Builds one Ranges row per zone in the fixed order AT, UT, LS+, LS, AR. Each row holds lower
    ''' - upper text for heart rate, watts and pace, taken from an HRBand set up with the user's
    ''' birthday and this test's row id. When ValidTest is False, the table gets one row whose first
    ''' column carries the message and whose other columns are left unset.
    ''' </summary>
    Private Function TestRangeDS(ByVal TestID As Integer) As TestRanges
        Dim HR As New HRBand
        Dim HRZone As String
        Dim Zones() As String = {"AT", "UT", "LS+", "LS", "AR"}
        Dim ds As New TestRanges
        Dim NewRow As DataRow

        'Populate the zones based on users DOB
        HR.UserDOB = clsUser.Birthday
        ' Both inputs are assigned before ValidTest and the zone bounds are read.
        HR.TestRowId = TestID

        If HR.ValidTest = True Then
            For Each HRZone In Zones
                ' NewRow is never attached. Rows.Add(ItemArray) adds a new row built from its
                ' values, so the same variable can be refilled on each pass.
                NewRow = ds.Tables(0).NewRow
                NewRow(0) = HRZone
                NewRow(1) = HR.LowerHR(HRZone) & " - " & HR.UpperHR(HRZone)
                NewRow(2) = HR.LowerWatts(HRZone) & " - " & HR.UpperWatts(HRZone)
                ' Pace bounds are formatted with 0 as the second argument, whereas split and log
                ' times use 1.
                NewRow(3) = formula.MillisecondsToString(CType((HR.LowerPace(HRZone)), Decimal), 0) & " - " & formula.MillisecondsToString(CType((HR.UpperPace(HRZone)), Decimal), 0)
                ds.Tables(0).Rows.Add(NewRow.ItemArray)
            Next
        Else
            NewRow = ds.Tables(0).NewRow
            NewRow(0) = "Ranges cannot be calculated"
            ds.Tables(0).Rows.Add(NewRow)
        End If
        Return ds
    End Function
#End Region
    ''' <summary>
    ''' Only sets the form icon. Data binding happens in the public Show and Print methods.
    ''' </summary>
    Private Sub frmReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intNewBandIndex As Integer = 1

        Me.Icon = GetIcon()
    End Sub

#Region "Dynamic Dataset Methods"
#Region "Call Me second: Set row log report dataset"
    ''' <summary>
    ''' Fills LogOwner with one user row plus literal label columns, and fills Log with one row per
    ''' session of user ID that matches the current rowing-log filter, in date order. Both tables
    ''' are then bound to the report. Time and pace columns hold formatted text, and column 7 holds
    ''' a running distance.
    ''' </summary>
    Private Sub SetRowLogReportDataset(ByRef Report As rptRowingLog, ByVal ID As Integer, ByVal StartDistance As Integer, ByVal IncludeWarmUpDown As Boolean)
        Dim lvobjRowingLog As New RowingLog
        Dim drNewRow As DataRow
        Dim lvlngDistance As Long
        Dim lvobjCommand As OleDb.OleDbCommand
        Dim lvobjReader As OleDb.OleDbDataReader
        Dim strFilter As String
        Dim lvobjConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim lvobjAdapter As New OleDb.OleDbDataAdapter

        lvlngDistance = CType(StartDistance, Long)

        lvobjAdapter.SelectCommand = New OleDb.OleDbCommand("", lvobjConnection)
        lvobjAdapter.SelectCommand.Parameters.Add("UserId", OleDb.OleDbType.Integer).Value = ID
        strFilter = ""
        If clsRowingLogFilter.FilterByDate Then strFilter = strFilter + "Date "
        If clsRowingLogFilter.FilterByTime Then strFilter = strFilter + "Time "
        If clsRowingLogFilter.FilterByDistance Then strFilter = strFilter + "Meters "
        ' Filter, ReportName and IncludeWarmUpDown are spliced into the SQL as string literals,
        ' not parameters. Filter is Off when no filter is active, otherwise the active names each
        ' followed by a space; for example, date and distance give "Date Meters ".
        lvobjAdapter.SelectCommand.CommandText = "SELECT Firstnames + ' ' + Surname as UserName, '" & IIf(strFilter = "", "Off", strFilter) & "' as Filter, UserId, '" & IIf(blnRowingLog, strProductLabel, "RowPro Rowing Log") & "' AS ReportName, '" & IIf(IncludeWarmUpDown, "Warm Up/Dn in Cu. Meters", "") & "' as IncludeWarmUpDown FROM [User]  WHERE UserId=@UserId"

        lvobjConnection.Open()

        ' Fill is called with the connection already open, so the adapter leaves it open for the
        ' Log reader that follows.
        lvobjAdapter.Fill(lvobjRowingLog, "LogOwner")

        lvobjCommand = New OleDb.OleDbCommand("", lvobjConnection)

        ' DISTINCT collapses the one-row-per-stroke duplicates that the Stroke join produces,
        ' since the only Stroke-derived column is the SD flag. WarmUp and WarmDown come from the
        ' Split rows with SplitID 0 and -1, each 0 when absent, and WarmUpDown joins them as
        ' up/down, e.g. 800/400. TotalTime is returned divided by 1000.
        lvobjCommand.CommandText = "SELECT DISTINCT Row.RowID, Row.RowDate, SessionOrigin.Description AS Category, IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType) AS TrainingType, '2000x10r1000' as Format, Row.RowerTypeID, Row.EventTypeID, TimeSerial(0,0,Fix([TotalTime]/1000)) & '.' & Fix(Right(('0000' & [TotalTime]),3)/100) AS TotTime, Row.TotalTime/1000 AS TotalTime, Row.TotalDistance, Row.AveragePace, 30 as AverageWatts, Row.TotalCalories, IIf(Row.UploadStatusID=0,'','C2') AS UploadStatusID, Row.RowPermissionID, IIf(IsNull([Stroke].[RowID]),'','SD') AS Stroke, IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) & '/' & IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp, IIf(IsNull((Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Int(Distance) FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown FROM (TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN ((([Row] LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) LEFT JOIN Stroke ON Row.RowID = Stroke.RowID) RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId WHERE UserRow.UserID = [@UserID] "
        ' GetSQLString is appended straight after the user condition, so it has to be empty or
        ' text that continues the WHERE clause, such as further AND terms.
        lvobjCommand.CommandText = lvobjCommand.CommandText & clsRowingLogFilter.GetSQLString & " ORDER BY Row.RowDate ASC"

        lvobjCommand.Parameters.Clear()

        ' OleDb binds by position, so this single parameter fills [@UserID] whatever name it is
        ' given here.
        lvobjCommand.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID

        lvobjReader = lvobjCommand.ExecuteReader
        While lvobjReader.Read
            drNewRow = lvobjRowingLog.Tables("Log").NewRow
            drNewRow(0) = lvobjReader.Item("RowDate")
            drNewRow(1) = lvobjReader.Item("Category")
            ' A null TrainingType becomes an empty string. IIf evaluates both arguments, but
            ' reading the DBNull value itself does not fail.
            drNewRow(2) = IIf(lvobjReader.Item("TrainingType") Is System.DBNull.Value, "", lvobjReader.Item("TrainingType"))
            drNewRow(3) = formula.MillisecondsToString(CType((lvobjReader.Item("TotalTime")), Decimal), 1)
            drNewRow(4) = lvobjReader.Item("TotalDistance")
            ' AveragePace is scaled by 500 before formatting, the same scaling AddRowToTable
            ' applies to split paces.
            drNewRow(5) = formula.MillisecondsToString(CType((lvobjReader.Item("AveragePace") * 500), Decimal), 1)
            drNewRow(6) = lvobjReader.Item("TotalCalories")
            ' The running total is kept only when no filter is active; with any filter, column 7
            ' is 0. Example: StartDistance 10000 and a 5000 m row with warm up 800 and down 400,
            ' with IncludeWarmUpDown True, give 16200; a following 6000 m row without warm-ups
            ' gives 22200. IIf reads WarmUp + WarmDown either way, and the query's null-to-0
            ' handling keeps them numeric.
            If strFilter = "" Then
                lvlngDistance = lvlngDistance + (lvobjReader.Item("TotalDistance") + IIf(IncludeWarmUpDown, lvobjReader.Item("WarmUp") + lvobjReader.Item("WarmDown"), 0))
                drNewRow(7) = lvlngDistance
            Else
                drNewRow(7) = 0
            End If
            drNewRow(8) = lvobjReader.Item("Stroke")
            drNewRow(9) = lvobjReader.Item("UploadStatusID")
            ' Column 10 takes the signed-in user's id from clsUser, not the ID argument.
            drNewRow(10) = clsUser.UserID
            drNewRow(11) = lvobjReader.Item("WarmUpDown")
            lvobjRowingLog.Tables("Log").Rows.Add(drNewRow)
        End While
        lvobjReader.Close()
        lvobjConnection.Close()
        lvobjConnection.Dispose()

        ' Tables are bound after the connection closes; the report reads only the in-memory rows.
        Report.Database.Tables("Log").SetDataSource(lvobjRowingLog.Tables("Log"))
        Report.Database.Tables("LogOwner").SetDataSource(lvobjRowingLog.Tables("LogOwner"))
    End Sub

#End Region
#Region "Set analysis stats dataset for analysis report (print version)"
    ''' <summary>
    ''' One aggregate query computes the relative change of each metric from session ID1 to session
    ''' ID2 over their matched splits. The function then emits one Analysis row per metric, with a
    ''' comment looked up by metric name and direction, followed by two summary rows of resource
    ''' text chosen from the combination of directions.
    ''' </summary>
    Private Function AnalysisStatsDataset(ByVal ID1 As Integer, ByVal ID2 As Integer) As Analysis
        Dim lvcommand As OleDb.OleDbCommand
        Dim lvcommand2 As OleDb.OleDbCommand

        Dim lvreader As OleDb.OleDbDataReader
        Dim lvAnalysis As New Analysis
        Dim NewRow As DataRow
        Dim temp As Double
        Dim Summary As String
        Dim PaceSummary As String
        Dim lvdataAdapter As New OleDb.OleDbDataAdapter
        Dim lvConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim lvConnection2 As New OleDb.OleDbConnection(DBConnectionString)
        ' Comment texts come from the Strings resources embedded in this assembly. GetString
        ' returns Nothing for a missing key.
        Dim rm As New Resources.ResourceManager("Strings", GetType(frmReportViewer).Assembly)
        lvcommand = New OleDb.OleDbCommand("", lvConnection)
        ' Splits are paired by SplitID and SplitTypeID, so only splits present in both sessions
        ' count. Each metric is (avg2 - avg1) / avg1, or 0 when the baseline average is 0. Pace is
        ' negated so a faster second session is positive: 0.25 then 0.24 gives 0.04. HR uses the
        ' two Row records' AverageHR, falls back to LastHR when either average is 0, and is 0 when
        ' either LastHR is also 0.
        lvcommand.CommandText = "SELECT iif(avg(Split.Pace)=0,0, -(avg(Split_1.Pace)-avg(Split.Pace))/avg(Split.Pace)) as Pace, iif(avg(Split.Watts)=0,0,(avg(Split_1.Watts) - avg(Split.Watts))/avg(Split.Watts)) as Watts,iif(Avg( Split.StrokeRate )=0,0,(avg(Split_1.StrokeRate) - Avg( Split.StrokeRate ))/Avg( Split.StrokeRate )) AS SPM, (SELECT IIF([Row].AverageHR = 0 OR Row_1.AverageHR = 0, IIF([Row].LastHR = 0 OR Row_1.LastHR = 0, 0, (Row_1.LastHR - [Row].LastHR) / [Row].LastHR), (Row_1.AverageHR - [Row].AverageHR) / [Row].AverageHR) FROM Row, Row AS Row_1 WHERE [Row].RowID = [@RowId1] AND Row_1.RowID = [@RowId2]) AS HR, iif(Max(Split.Distance)=0,0,((Max(Split_1.Distance)/Avg(Split_1.StrokeRate)/60000/Max(Split_1.Time)) - Max(Split.Distance)/Avg(Split.StrokeRate)/60000/Max(Split.Time)))/ (Max(Split.Distance)/Avg(Split.StrokeRate)/60000/Max(Split.Time)) AS DPS FROM Split INNER JOIN Split AS Split_1 ON (Split.SplitID = Split_1.SplitID) AND (Split.SplitTypeID = Split_1.SplitTypeID) WHERE (((Split.RowID)=[@RowId1]) AND ((Split_1.RowID)=[@RowId2]) AND ((Split.SplitTypeID)=" & 1 & "))"
        lvcommand.Parameters.Add("ID1", OleDb.OleDbType.Numeric).Value = ID1
        lvcommand.Parameters.Add("ID2", OleDb.OleDbType.Numeric).Value = ID2

        ' Runs on a second connection, open alongside the one serving lvreader, and is re-executed
        ' with new values for each metric. BandDelta only ever receives -1, 0 or 1.
        lvcommand2 = New OleDb.OleDbCommand("Select Comment From Analysis Where BandType=@BandType and BandDelta = @BandDelta", lvConnection2)
        lvcommand2.Parameters.Add("BandType", OleDb.OleDbType.VarChar)
        lvcommand2.Parameters.Add("BandDelta", OleDb.OleDbType.Numeric)

        lvConnection.Open()
        lvConnection2.Open()
        lvreader = lvcommand.ExecuteReader()
        temp = 0

        ' An aggregate SELECT without GROUP BY returns one row, so the body runs once. It appends
        ' HR, SR, Pace and DPS rows, then the two summary rows.
        While lvreader.Read
            NewRow = lvAnalysis.Tables(0).NewRow
            NewRow(0) = "HR"
            NewRow(1) = lvreader.Item("HR")
            lvcommand2.Parameters("BandType").Value = NewRow(0)
            ' Math.Sign returns 0 only for an exact zero, so any nonzero change, however small,
            ' selects an increase or decrease comment.
            lvcommand2.Parameters("BandDelta").Value = Math.Sign(NewRow(1))
            NewRow(2) = lvcommand2.ExecuteScalar()
            NewRow(3) = ""
            lvAnalysis.Tables(0).Rows.Add(NewRow.ItemArray)
            temp = temp + NewRow(1)

            NewRow = lvAnalysis.Tables(0).NewRow
            NewRow(0) = "SR"
            NewRow(1) = lvreader.Item("SPM")
            lvcommand2.Parameters("BandType").Value = NewRow(0)
            lvcommand2.Parameters("BandDelta").Value = Math.Sign(NewRow(1))
            NewRow(2) = lvcommand2.ExecuteScalar()
            NewRow(3) = ""
            lvAnalysis.Tables(0).Rows.Add(NewRow.ItemArray)
            temp = temp + NewRow(1)

            NewRow = lvAnalysis.Tables(0).NewRow
            NewRow(0) = "Pace"
            NewRow(1) = lvreader.Item("Pace")
            lvcommand2.Parameters("BandType").Value = NewRow(0)
            lvcommand2.Parameters("BandDelta").Value = Math.Sign(NewRow(1))
            NewRow(2) = lvcommand2.ExecuteScalar()
            NewRow(3) = ""
            lvAnalysis.Tables(0).Rows.Add(NewRow.ItemArray)
            temp = temp + NewRow(1)

            NewRow = lvAnalysis.Tables(0).NewRow
            NewRow(0) = "DPS"
            NewRow(1) = lvreader.Item("DPS")
            lvcommand2.Parameters("BandType").Value = NewRow(0)
            lvcommand2.Parameters("BandDelta").Value = Math.Sign(NewRow(1))
            NewRow(2) = lvcommand2.ExecuteScalar()
            NewRow(3) = ""
            lvAnalysis.Tables(0).Rows.Add(NewRow.ItemArray)
            temp = temp + NewRow(1)

            ' Overall COmments based on Delta

            Summary = rm.GetString("PerfAll") + vbNewLine
            ' Both summaries start with a heading resource and a newline. The sign branches below
            ' then append exactly one more resource string to each.
            PaceSummary = rm.GetString("PaceAll") + vbNewLine

            'Performance
            If Math.Sign(lvreader.Item("Pace")) = -1 Then ' Decreased Pace and fell outside Zone 2000
                If Math.Sign(lvreader.Item("DPS")) = -1 Then ' DPS is significantly more
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace13")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace12")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace11")
                    End If
                ElseIf Math.Sign(lvreader.Item("DPS")) = 0 Then ' DPS is about the same 
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace10")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    End If
                ElseIf Math.Sign(lvreader.Item("DPS")) = 1 Then ' DPS is significantly less
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace9")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    End If
                End If
                ' With Pace and HR both negative, the larger magnitude decides: |Pace| > |HR|
                ' gives Perf13, a smaller |Pace| gives Perf11, and equal magnitudes give Perf12.
                If Math.Sign(lvreader.Item("HR")) = -1 Then ' HR is significantly more
                    If Math.Abs(lvreader.Item("Pace")) > Math.Abs(lvreader.Item("HR")) Then
                        Summary = Summary + rm.GetString("Perf13")
                    Else
                        If Math.Abs(lvreader.Item("Pace")) < Math.Abs(lvreader.Item("HR")) Then
                            Summary = Summary + rm.GetString("Perf11")
                        Else
                            Summary = Summary + rm.GetString("Perf12")
                        End If
                    End If
                ElseIf Math.Sign(lvreader.Item("HR")) = 0 Then ' HR is about the same 
                    Summary = Summary + rm.GetString("Perf10")
                ElseIf Math.Sign(lvreader.Item("HR")) = 1 Then ' DPS is significantly less
                    Summary = Summary + rm.GetString("Perf9")
                End If

            ElseIf Math.Sign(lvreader.Item("Pace")) = 0 Then ' Pace is about the same 
                If Math.Sign(lvreader.Item("DPS")) = -1 Then ' DPS is significantly more
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace8")
                    End If
                ElseIf Math.Sign(lvreader.Item("DPS")) = 0 Then ' DPS is about the same 
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace7")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    End If
                ElseIf Math.Sign(lvreader.Item("DPS")) = 1 Then ' DPS is significantly less
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace6")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    End If
                End If
                If Math.Sign(lvreader.Item("HR")) = -1 Then ' HR is significantly more
                    Summary = Summary + rm.GetString("Perf8")
                ElseIf Math.Sign(lvreader.Item("HR")) = 0 Then ' HR is about the same 
                    Summary = Summary + rm.GetString("Perf7")
                ElseIf Math.Sign(lvreader.Item("HR")) = 1 Then ' DPS is significantly less
                    Summary = Summary + rm.GetString("Perf6")
                End If
            ElseIf Math.Sign(lvreader.Item("Pace")) = 1 Then ' Increased Pace and improved Zone 2000
                If Math.Sign(lvreader.Item("DPS")) = -1 Then ' DPS is significantly more
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace5")
                    End If
                ElseIf Math.Sign(lvreader.Item("DPS")) = 0 Then ' DPS is about the same 
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace0")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace4")
                    End If
                ElseIf Math.Sign(lvreader.Item("DPS")) = 1 Then ' DPS is significantly less
                    If Math.Sign(lvreader.Item("SPM")) = -1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace3")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 0 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace2")
                    ElseIf Math.Sign(lvreader.Item("SPM")) = 1 Then
                        PaceSummary = PaceSummary + rm.GetString("Pace1")
                    End If
                End If
                If Math.Sign(lvreader.Item("HR")) = -1 Then ' HR is significantly more
                    Summary = Summary + rm.GetString("Perf5")
                ElseIf Math.Sign(lvreader.Item("HR")) = 0 Then ' HR is about the same 
                    Summary = Summary + rm.GetString("Perf4")
                ElseIf Math.Sign(lvreader.Item("HR")) = 1 Then ' DPS is significantly less
                    ' With both positive, the raw values are compared: Pace 0.04 against HR 0.02
                    ' selects Perf1, the reverse selects Perf3, and equal values select Perf2.
                    If lvreader.Item("Pace") > lvreader.Item("HR") Then
                        Summary = Summary + rm.GetString("Perf1")
                    ElseIf lvreader.Item("Pace") < lvreader.Item("HR") Then
                        Summary = Summary + rm.GetString("Perf3")
                    Else
                        Summary = Summary + rm.GetString("Perf2")
                    End If
                End If
            End If

            ' Overall comment 
            NewRow = lvAnalysis.Tables(0).NewRow
            ' Summary rows carry delta 0 and the T flag in column 3, whereas the metric rows leave
            ' that column as an empty string.
            NewRow(0) = "Performance"
            NewRow(1) = 0
            NewRow(2) = Summary + vbNewLine
            NewRow(3) = "T"
            lvAnalysis.Tables(0).Rows.Add(NewRow.ItemArray)

            ' Overall Pace Comment 
            NewRow = lvAnalysis.Tables(0).NewRow
            NewRow(0) = "Pace"
            NewRow(1) = 0
            NewRow(2) = PaceSummary + vbNewLine
            NewRow(3) = "T"
            lvAnalysis.Tables(0).Rows.Add(NewRow.ItemArray)

        End While
        lvreader.Close()
        lvConnection.Close()
        lvConnection.Dispose()

        lvConnection2.Close()
        lvConnection2.Dispose()

        Return lvAnalysis


    End Function
#End Region
#Region "Get Performance report dataset for session report"
    ''' <summary>
    ''' Builds a one-row Header holding both session dates and the combo text as the chart label. It
    ''' then adds a Performance row for each split pair with SplitTypeID 1, holding the chosen value
    ''' and the heart rate for each session.
    ''' </summary>
    Private Function AnalysisChartDataset(ByVal ID1 As Integer, ByVal ID2 As Integer) As Performance
        Dim lvreader As OleDb.OleDbDataReader
        Dim lvPerformance As New Performance
        Dim NewRow As DataRow
        Dim lvdataAdapter As New OleDb.OleDbDataAdapter
        Dim lvNumber As Integer
        Dim lvConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim lvcommand As OleDb.OleDbCommand

        'Open connection
        lvcommand = New OleDb.OleDbCommand("", lvConnection)
        lvConnection.Open()

        'Set header data
        lvcommand.CommandText = "SELECT Row.RowDate FROM Row  WHERE RowID=@RowId "
        ' The same command and parameter run twice, first with ID1 and then with ID2, to fetch
        ' each session's RowDate for the header.
        lvcommand.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID1
        NewRow = lvPerformance.Tables("Header").NewRow
        NewRow(0) = 1
        NewRow(1) = CmbChart.Text
        NewRow(2) = lvcommand.ExecuteScalar()
        lvcommand.Parameters("ID").Value = ID2
        NewRow(3) = lvcommand.ExecuteScalar()
        lvPerformance.Tables("Header").Rows.Add(NewRow.ItemArray)

        'Set performance data 
        Select Case CmbChart.SelectedIndex
            Case 1
                lvcommand.CommandText = "Split.Calories AS Value1, Split_1.Calories AS Value2, "
            Case 2
                lvcommand.CommandText = "Split.StrokeRate AS Value1, Split_1.StrokeRate AS Value2, "
            Case Else
                lvcommand.CommandText = "Split.Watts as Value1, Split_1.Watts as Value2, "
        End Select

        ' Per-split HR falls back to the split's HR when its AverageHR is 0.
        lvcommand.CommandText = "SELECT Split.SplitID AS Split, " & lvcommand.CommandText & "IIF(Split.AverageHR = 0, Split.HR, Split.AverageHR) as HR1, IIF(Split_1.AverageHR = 0, Split_1.HR, Split_1.AverageHR) AS HR2 FROM Split INNER JOIN Split AS Split_1 ON (Split.SplitID = Split_1.SplitID) AND (Split.SplitTypeID = Split_1.SplitTypeID) WHERE (((Split.RowID)=[@RowId1]) AND ((Split_1.RowID)=[@RowId2]) AND ((Split.SplitTypeID)=" & 1 & "))"
        lvcommand.Parameters.Clear()
        lvcommand.Parameters.Add("ID1", OleDb.OleDbType.Numeric).Value = ID1
        lvcommand.Parameters.Add("ID2", OleDb.OleDbType.Numeric).Value = ID2

        lvreader = lvcommand.ExecuteReader
        lvNumber = 0

        While lvreader.Read
            ' lvNumber counts returned pairs, not SplitID values, so rows are numbered 1, 2, 3 in
            ' reader order.
            lvNumber = lvNumber + 1
            NewRow = lvPerformance.Tables("Performance").NewRow
            ' Right-aligns the number in three characters and adds a space: 7 gives "  7 " and 12
            ' gives " 12 ". A four-digit number keeps only its last three digits, so 1000 gives
            ' "000 ".
            NewRow(0) = Mid("   " & lvNumber, 1 + Len(CStr(lvNumber)), 3) & " "
            NewRow(1) = lvreader.Item("Value1")
            NewRow(2) = lvreader.Item("Value2")
            NewRow(3) = lvreader.Item("HR1")
            NewRow(4) = lvreader.Item("HR2")
            NewRow(5) = 1
            lvPerformance.Tables("Performance").Rows.Add(NewRow.ItemArray)
        End While
        lvreader.Close()
        lvConnection.Close()
        lvConnection.Dispose()
        Return lvPerformance
    End Function
#End Region
#Region "Get Performance, Session, Chart and statistic report dataset for session report"
    ''' <summary>
    ''' Header gets one row per id, but the split, target and total queries below use lvID. After
    ''' the loop, lvID holds the last array element, so the Session and Chart rows describe that
    ''' session. lvTargets is taken from the first Header row.
    ''' </summary>
    Private Function SessionReportDataset(ByVal IDs() As Integer) As Session
        Dim lvreader As OleDb.OleDbDataReader
        Dim lvActive As Double
        Dim lvPhaseOverall As Double
        Dim lvRectime As Double
        Dim lvReclen As Double
        Dim lvSession As New Session
        Dim NewRow As DataRow
        Dim lvIntervals As String
        Dim lvdataAdapter As OleDb.OleDbDataAdapter
        Dim lvActivereps As Integer
        Dim lvRecoveryreps As Integer
        Dim lvTargets As Boolean
        Dim lvHasTargets As Boolean
        Dim lvInTarget As Integer
        Dim lvInTargetSR As Integer
        Dim lvInTargetPace As Integer
        Dim lvConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim lvcommand As OleDb.OleDbCommand
        Dim lvActRow As Object
        Dim lvRecRow As Object
        Dim lvTotal As Object
        Dim lvID As Integer
        Dim lvWarmUpDownRow As Object
        Dim SessionOverall As Object

        lvdataAdapter = New OleDb.OleDbDataAdapter
        lvdataAdapter.SelectCommand = New OleDb.OleDbCommand("", lvConnection)
        lvIntervals = ""
        ' Each id gets one placeholder and one parameter, for example {3,7,9} becomes "?,?,?".
        ' An empty array makes Mid get length -1, which throws.
        For Each lvID In IDs
            lvIntervals = lvIntervals & "?,"
            lvdataAdapter.SelectCommand.Parameters.Add("Id", OleDb.OleDbType.Integer).Value = lvID
        Next
        ' CmbChart.Text is inserted as a string literal and becomes the report's chart label.
        lvdataAdapter.SelectCommand.CommandText = "SELECT RowID as SessionId, RowDate as [Date], SessionOrigin.Description as Type, '" & CmbChart.Text & "' as ChartValue, 'End Heart Rate' as ChartValue2, iif(SessionType.IntervalTypeID IN (1,5),'Split','Interval') as [Group] FROM (SessionOrigin INNER JOIN Row ON SessionOrigin.SessionOriginID = Row.SessionOriginID) INNER JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId WHERE RowId in (" & Mid(lvIntervals, 1, lvIntervals.Length - 1) & ")"
        lvConnection.Open()
        lvdataAdapter.Fill(lvSession, "Header")
        ' When True, the loop turns each split's Time and Distance into its difference from the
        ' previous split, and the totals row takes the Row record's totals instead of the sums.
        lvTargets = (lvSession.Tables("Header").Rows(0).Item("Group") = "Split")

        lvcommand = New OleDb.OleDbCommand("", lvConnection)
        lvcommand.CommandText = "SELECT Row.SessionTypeId, SessionOriginId,  Row.TotalTime, Row.TotalDistance, Row.AverageWatts, Row.TotalCalories, Split.SplitID as Split, SplitTypeID, Split.Time as [Time], Distance, Pace, Watts, Calories as Cals, StrokeRate as SPM, HR, SplitTarget.SRUpper, SplitTarget.SRLower, SplitTarget.HRUpper, SplitTarget.HRLower, SplitTarget.PaceUpper, SplitTarget.PaceLower " & _
                        "FROM (Row INNER JOIN Split ON Row.RowID = Split.RowID) LEFT OUTER JOIN SplitTarget ON (Split.RowID = SplitTarget.RowID) AND (Split.SplitID = SplitTarget.SplitID) WHERE Split.RowID=@RowId"

        lvcommand.Parameters.Clear()
        ' Positional binding fills @RowId with lvID.
        lvcommand.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = lvID
        lvreader = lvcommand.ExecuteReader

        'init variables
        lvPhaseOverall = 0
        lvActive = 0
        lvRectime = 0
        lvReclen = 0
        lvInTarget = 0
        lvInTargetSR = 0
        lvInTargetPace = 0
        lvHasTargets = False

        'Set data for table adapter - add permanent rows at top and keep a row object variable for the totals
        lvActRow = lvSession.Tables("Session").NewRow
        ' Summary rows are created here but added after the loop, so they follow the per-split
        ' rows. InitSessionRow zeroes the columns that get accumulated.
        InitSessionRow(lvActRow, "Sum Active", "BT", lvID)
        lvRecRow = lvSession.Tables("Session").NewRow
        InitSessionRow(lvRecRow, "Sum Recovery", "B", lvID)
        lvTotal = lvSession.Tables("Session").NewRow
        InitSessionRow(lvTotal, "Totals", "BT", lvID)
        lvWarmUpDownRow = lvSession.Tables("Session").NewRow
        InitSessionRow(lvWarmUpDownRow, "Sum Warm Up/Dn", "B", lvID)
        SessionOverall = lvSession.Tables("Session").NewRow
        InitSessionRow(SessionOverall, "Overall", "BT", lvID)
        ' Rows are dispatched by SplitTypeID. Any type other than active, recovery, 2 or 3 is
        ' skipped.
        While lvreader.Read
            NewRow = lvSession.Tables("Session").NewRow
            Select Case lvreader.Item("SplitTypeID")
                Case conSplitType.Recovery, conSplitType.Active
                    If lvTargets Then
                        ' Example with Split grouping: readings of 120000 ms and 500 m, then
                        ' 245000 ms and 1000 m, make the second split 125000 ms and 500 m.
                        lvRectime = lvreader.Item("Time") - lvPhaseOverall
                        lvReclen = lvreader.Item("Distance") - lvActive
                    Else
                        lvRectime = lvreader.Item("Time")
                        lvReclen = lvreader.Item("Distance")
                    End If
                    If lvreader.Item("SplitTypeID") = conSplitType.Active Then
                        lvActivereps = lvActivereps + 1
                        NewRow(0) = lvActivereps
                        'Active
                        lvActRow(1) = AddTime(lvActRow(1), lvRectime)
                        lvActRow(2) = lvActRow(2) + lvReclen
                        ' The pace and HR of the summary rows are overwritten by each split, so
                        ' until averaging they hold the last split's values.
                        lvActRow(3) = lvreader.Item("Pace")
                        lvActRow(5) = lvActRow(5) + lvreader.Item("Cals")
                        lvActRow(6) = lvActRow(6) + lvreader.Item("SPM")
                        lvActRow(7) = lvreader.Item("HR")
                        ' Target hits are counted only for active splits that have a SplitTarget
                        ' row. Pace is compared after scaling by 500, the same scaling used for
                        ' display.
                        If Not lvreader.Item("HRUpper") Is System.DBNull.Value Then
                            If lvreader.Item("HR") >= lvreader.Item("HRLower") AndAlso lvreader.Item("HR") <= lvreader.Item("HRUpper") Then
                                lvInTarget = lvInTarget + 1
                            End If
                            If lvreader.Item("SPM") >= lvreader.Item("SRLower") AndAlso lvreader.Item("SPM") <= lvreader.Item("SRUpper") Then
                                lvInTargetSR = lvInTargetSR + 1
                            End If
                            If (lvreader.Item("Pace") * 500) >= lvreader.Item("PaceLower") AndAlso (lvreader.Item("Pace") * 500) <= lvreader.Item("PaceUpper") Then
                                lvInTargetPace = lvInTargetPace + 1
                            End If
                            lvHasTargets = True
                        End If

                        ' Temporary row for charting
                        NewRow(1) = lvRectime
                        NewRow(2) = lvReclen
                        NewRow(3) = lvreader.Item("Pace")
                        NewRow(4) = lvreader.Item("Watts")
                        NewRow(5) = lvreader.Item("Cals")
                        NewRow(6) = lvreader.Item("SPM")
                        NewRow(7) = lvreader.Item("HR")
                        ' SetDPS runs while column 1 is still numeric milliseconds. AddRowToTable
                        ' then replaces columns 1 and 3 with formatted text.
                        SetDPS(NewRow)
                        NewRow(8) = lvID
                        NewRow(10) = ""
                        AddRowToTable(lvSession, NewRow, "Session")

                        ' Chart points come from active splits only, numbered by active rep and
                        ' padded to three characters.
                        NewRow = lvSession.Tables("Chart").NewRow
                        NewRow(0) = Mid("   " & lvActivereps, 1 + Len(CStr(lvActivereps)), 3)
                        NewRow(2) = lvID
                        NewRow(3) = lvreader.Item("HR")
                        Select Case CmbChart.SelectedIndex
                            Case 1
                                NewRow(1) = lvreader.Item("Cals")
                            Case 2
                                NewRow(1) = lvreader.Item("SPM")
                            Case Else
                                NewRow(1) = lvreader.Item("Watts")
                        End Select
                        lvSession.Tables("Chart").Rows.Add(NewRow.ItemArray)
                    Else
                        ' Recovery splits add to the recovery and total rows but get no per-split
                        ' Session row and no chart point.
                        lvRecoveryreps = lvRecoveryreps + 1
                        lvRecRow(1) = AddTime(lvRecRow(1), lvRectime)
                        lvRecRow(2) = lvRecRow(2) + lvReclen
                        lvRecRow(5) = lvRecRow(5) + lvreader.Item("Cals")
                        lvRecRow(6) = lvRecRow(6) + lvreader.Item("SPM")
                        lvRecRow(7) = lvreader.Item("HR")
                    End If
                    ' set totals
                    lvTotal(1) = AddTime(lvTotal(1), lvRectime)
                    lvTotal(2) = lvTotal(2) + lvReclen
                    lvTotal(5) = lvTotal(5) + lvreader.Item("Cals")   'Calls
                    lvTotal(6) = lvTotal(6) + lvreader.Item("SPM")   'SPM Don't add HR - Instead calculate average at end
                    lvTotal(7) = lvreader.Item("HR")

                    ' Keeps this split's readings as the base for the next difference.
                    If lvTargets Then
                        lvPhaseOverall = lvreader.Item("Time")
                        lvActive = lvreader.Item("Distance")
                    End If

                ' Split types 2 and 3 feed only the warm-up/down row; they never touch the totals,
                ' rep counts or chart.
                Case 2, 3
                    lvWarmUpDownRow(1) = AddTime(lvWarmUpDownRow(1), lvreader.Item("Time"))
                    lvWarmUpDownRow(2) = lvWarmUpDownRow(2) + lvreader.Item("Distance")
                    lvWarmUpDownRow(5) = lvWarmUpDownRow(5) + lvreader.Item("Cals")
            End Select
        End While
        lvreader.Close()

        ' Without Split grouping, the active and recovery summaries get averages and are added.
        ' With it, they are not added, and the totals come from the Row record.
        If lvTargets = False Then
            SetAvgPace(lvActRow)
            SetAvgWatts(lvActRow)
            ' Summed SPM divided by the rep count, e.g. 112 over 4 reps gives 28.
            lvActRow(6) = lvActRow(6) / lvActivereps
            SetDPS(lvActRow)
            AddRowToTable(lvSession, lvActRow, "Session")
            SetAvgPace(lvRecRow)
            SetAvgWatts(lvRecRow)
            lvRecRow(6) = lvRecRow(6) / lvRecoveryreps
            SetDPS(lvRecRow)
            AddRowToTable(lvSession, lvRecRow, "Session")
            SetAvgPace(lvTotal)
        Else
            lvcommand.CommandText = "SELECT Row.TotalDistance, Row.TotalTime, Row.AveragePace, Row.TotalCalories FROM Row  WHERE RowID=@RowId "
            lvcommand.Parameters.Clear()
            lvcommand.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = lvID
            lvreader = lvcommand.ExecuteReader
            While lvreader.Read
                ' The loop assigns from the single matching Row record; if none matches, the
                ' summed totals remain.
                lvTotal(1) = lvreader.Item("TotalTime")
                lvTotal(2) = lvreader.Item("TotalDistance")
                lvTotal(3) = lvreader.Item("AveragePace")
                lvTotal(5) = lvreader.Item("TotalCalories")
            End While
            lvreader.Close()
        End If
        lvConnection.Close()
        lvConnection.Dispose()
        ' Overall adds warm-up/down to the totals before lvTotal goes to AddRowToTable, which
        ' turns its time into text.
        SessionOverall(1) = AddTime(lvTotal(1), lvWarmUpDownRow(1))
        SessionOverall(2) = lvTotal(2) + lvWarmUpDownRow(2)
        SessionOverall(5) = lvTotal(5) + lvWarmUpDownRow(5)
        ' SetAvgWatts reads column 3: the computed pace, or AveragePace from the Row record in the
        ' Split-grouping branch.
        SetAvgWatts(lvTotal)
        lvTotal(6) = lvTotal(6) / (lvActivereps + lvRecoveryreps)
        SetDPS(lvTotal)
        AddRowToTable(lvSession, lvTotal, "Session")
        AddRowToTable(lvSession, lvWarmUpDownRow, "Session")
        AddRowToTable(lvSession, SessionOverall, "Session")

        ' The % in Target row is added directly, bypassing AddRowToTable, so its text stays as
        ' set. Each percentage is hits over active reps, e.g. 3 of 4 gives 75. CInt rounds halves
        ' to even.
        If lvHasTargets Then
            SessionOverall = lvSession.Tables("Session").NewRow
            InitSessionRow(SessionOverall, "% in Target", "BTP", lvID)
            SessionOverall(1) = ""
            SessionOverall(3) = CInt(lvInTargetPace / lvActivereps * 100) & "%"
            SessionOverall(6) = CInt(lvInTargetSR / lvActivereps * 100)
            SessionOverall(7) = CInt(lvInTarget / lvActivereps * 100)
            lvSession.Tables("Session").Rows.Add(SessionOverall)
        End If
        SessionReportDataset = lvSession
    End Function
#End Region

#Region "Get Performance, Session, Chart and statistic report dataset for session report"
    ''' <summary>
    ''' Aggregates splits like the array overload, but for one session, ordering splits by SplitID
    ''' so the differencing sees them in sequence. It also fills the Stroke table and sets optStroke
    ''' visibility. No % in Target row is produced.
    ''' </summary>
    Private Function SessionReportDataset(ByVal ID As Integer) As Session
        Dim lvreader As OleDb.OleDbDataReader
        Dim lvActive As Double
        Dim lvPhaseOverall As Double
        Dim lvRectime As Double
        Dim lvReclen As Double
        Dim lvSession As New Session
        Dim NewRow As DataRow
        Dim lvdataAdapter As OleDb.OleDbDataAdapter
        Dim lvActivereps As Integer
        Dim lvRecoveryreps As Integer
        Dim lvTargets As Boolean
        Dim lvHasTargets As Boolean
        Dim lvInTarget As Integer
        Dim lvInTargetSR As Integer
        Dim lvInTargetPace As Integer
        Dim lvConnection As New OleDb.OleDbConnection(DBConnectionString)
        Dim lvcommand As OleDb.OleDbCommand
        Dim lvActRow As Object
        Dim lvRecRow As Object
        Dim lvTotal As Object
        Dim lvWarmUpDownRow As Object
        Dim SessionOverall As Object

        lvdataAdapter = New OleDb.OleDbDataAdapter
        lvdataAdapter.SelectCommand = New OleDb.OleDbCommand("", lvConnection)
        lvdataAdapter.SelectCommand.Parameters.Add("Id", OleDb.OleDbType.Integer).Value = ID
        ' Rowedby is taken from Row.Name. CmbChart.Text again becomes the chart label literal.
        lvdataAdapter.SelectCommand.CommandText = "SELECT Row.RowID as SessionId, RowDate as [Date], SessionOrigin.Description as Category, " &
                                               "IIF(ISNULL(TrainingPlanSession.TrainingType),SessionType.Title,TrainingType.ShortName) AS Type, " &
                                               "'" & CmbChart.Text & "' as ChartValue, 'End Heart Rate' as ChartValue2, " &
                                               "iif(SessionType.IntervalTypeID IN (1,5),'Split','Interval') as [Group], [Row].[Name] " &
                                               "as Rowedby FROM (TrainingType RIGHT JOIN TrainingPlanSession ON TrainingType.TrainingType " &
                                               "= TrainingPlanSession.TrainingType) RIGHT JOIN ([User] LEFT JOIN (SessionOrigin RIGHT JOIN " &
                                               "(((Row LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) " &
                                               "LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId) " &
                                               "RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = " &
                                               "Row.SessionOriginID) ON User.UserID = UserRow.UserID) ON TrainingPlanSession.TrainingPlanSessionID " &
                                               "= TrainingPlanSessionRow.TrainingPlanSessionID " &
                                               "WHERE Row.RowId=@Id"

        lvConnection.Open()
        ' A failed fill is swallowed; with no Header row, the Rows(0) read just below throws
        ' instead.
        Try
            lvdataAdapter.Fill(lvSession, "Header")
        Catch
        End Try
        lvTargets = (lvSession.Tables("Header").Rows(0).Item("Group") = "Split")

        lvcommand = New OleDb.OleDbCommand("", lvConnection)
        lvcommand.CommandText = "SELECT Row.SessionTypeId, SessionOriginId, Split.SplitID as Split, SplitTypeID, Split.Time as [Time], Distance, Pace, Watts, Calories as Cals, StrokeRate as SPM, HR, SplitTarget.SRUpper, SplitTarget.SRLower, SplitTarget.HRUpper, SplitTarget.HRLower, SplitTarget.PaceUpper, SplitTarget.PaceLower " &
                        "FROM (Row INNER JOIN Split ON Row.RowID = Split.RowID) LEFT OUTER JOIN SplitTarget ON (Split.RowID = SplitTarget.RowID) AND (Split.SplitID = SplitTarget.SplitID) WHERE Split.RowID=@RowId ORDER BY Split.SplitID"

        lvcommand.Parameters.Clear()
        lvcommand.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID
        lvreader = lvcommand.ExecuteReader

        'init variables
        lvPhaseOverall = 0
        lvActive = 0
        lvRectime = 0
        lvReclen = 0
        lvInTarget = 0
        lvInTargetSR = 0
        lvInTargetPace = 0
        lvHasTargets = False

        'Set data for table adapter - add permanent rows at top and keep a row object variable for the totals
        lvActRow = lvSession.Tables("Session").NewRow
        InitSessionRow(lvActRow, "Sum Active", "BT", ID)
        lvRecRow = lvSession.Tables("Session").NewRow
        InitSessionRow(lvRecRow, "Sum Rest", "B", ID)
        lvTotal = lvSession.Tables("Session").NewRow
        InitSessionRow(lvTotal, "Totals", "BT", ID)
        lvWarmUpDownRow = lvSession.Tables("Session").NewRow
        InitSessionRow(lvWarmUpDownRow, "Sum Warm Up/Dn", "B", ID)
        SessionOverall = lvSession.Tables("Session").NewRow
        InitSessionRow(SessionOverall, "Overall", "BT", ID)
        While lvreader.Read
            NewRow = lvSession.Tables("Session").NewRow
            Select Case lvreader.Item("SplitTypeID")
                Case conSplitType.Recovery, conSplitType.Active
                    If lvTargets Then
                        lvRectime = lvreader.Item("Time") - lvPhaseOverall
                        lvReclen = lvreader.Item("Distance") - lvActive
                    Else
                        lvRectime = lvreader.Item("Time")
                        lvReclen = lvreader.Item("Distance")
                    End If
                    If lvreader.Item("SplitTypeID") = conSplitType.Active Then
                        lvActivereps = lvActivereps + 1
                        NewRow(0) = lvActivereps
                        'Active
                        lvActRow(1) = AddTime(lvActRow(1), lvRectime)
                        lvActRow(2) = lvActRow(2) + lvReclen
                        lvActRow(3) = lvreader.Item("Pace")
                        lvActRow(5) = lvActRow(5) + lvreader.Item("Cals")
                        lvActRow(6) = lvActRow(6) + lvreader.Item("SPM")
                        lvActRow(7) = lvreader.Item("HR")
                        If Not lvreader.Item("HRUpper") Is System.DBNull.Value Then
                            If lvreader.Item("HR") >= lvreader.Item("HRLower") AndAlso lvreader.Item("HR") <= lvreader.Item("HRUpper") Then
                                lvInTarget = lvInTarget + 1
                            End If
                            If lvreader.Item("SPM") >= lvreader.Item("SRLower") AndAlso lvreader.Item("SPM") <= lvreader.Item("SRUpper") Then
                                lvInTargetSR = lvInTargetSR + 1
                            End If
                            If (lvreader.Item("Pace") * 500) >= lvreader.Item("PaceLower") AndAlso (lvreader.Item("Pace") * 500) <= lvreader.Item("PaceUpper") Then
                                lvInTargetPace = lvInTargetPace + 1
                            End If
                            lvHasTargets = True
                        End If

                        ' Temporary row for charting
                        NewRow(1) = lvRectime
                        NewRow(2) = lvReclen
                        NewRow(3) = lvreader.Item("Pace")
                        NewRow(4) = lvreader.Item("Watts")
                        NewRow(5) = lvreader.Item("Cals")
                        NewRow(6) = lvreader.Item("SPM")
                        NewRow(7) = lvreader.Item("HR")
                        SetDPS(NewRow)
                        NewRow(8) = ID
                        NewRow(10) = ""
                        AddRowToTable(lvSession, NewRow, "Session")

                        NewRow = lvSession.Tables("Chart").NewRow
                        NewRow(0) = Mid("   " & lvActivereps, 1 + Len(CStr(lvActivereps)), 3)
                        NewRow(2) = ID
                        NewRow(3) = lvreader.Item("HR")
                        Select Case CmbChart.SelectedIndex
                            Case 1
                                NewRow(1) = lvreader.Item("Cals")
                            Case 2
                                NewRow(1) = lvreader.Item("SPM")
                            Case Else
                                NewRow(1) = lvreader.Item("Watts")
                        End Select
                        lvSession.Tables("Chart").Rows.Add(NewRow.ItemArray)
                    Else
                        lvRecoveryreps = lvRecoveryreps + 1
                        lvRecRow(1) = AddTime(lvRecRow(1), lvRectime)
                        lvRecRow(2) = lvRecRow(2) + lvReclen
                        lvRecRow(5) = lvRecRow(5) + lvreader.Item("Cals")   'Calls
                        lvRecRow(6) = lvRecRow(6) + lvreader.Item("SPM")  'SPM
                        lvRecRow(7) = lvreader.Item("HR")
                    End If
                    ' set totals
                    lvTotal(1) = AddTime(lvTotal(1), lvRectime)
                    lvTotal(2) = lvTotal(2) + lvReclen
                    lvTotal(5) = lvTotal(5) + lvreader.Item("Cals")   'Calls
                    lvTotal(6) = lvTotal(6) + lvreader.Item("SPM")   'SPM Don't add HR - Instead calculate average at end
                    lvTotal(7) = lvreader.Item("HR")

                    If lvTargets Then
                        lvPhaseOverall = lvreader.Item("Time")
                        lvActive = lvreader.Item("Distance")
                    End If

                Case 2, 3
                    lvWarmUpDownRow(1) = AddTime(lvWarmUpDownRow(1), lvreader.Item("Time"))
                    lvWarmUpDownRow(2) = lvWarmUpDownRow(2) + lvreader.Item("Distance")
                    lvWarmUpDownRow(5) = lvWarmUpDownRow(5) + lvreader.Item("Cals")   'Cals
            End Select
        End While
        lvreader.Close()

        ' Reuses the command after the split reader is closed. Strokes are charted with the same
        ' combo-selected value as the splits.
        lvcommand.CommandText = "SELECT Stroke.StrokeID, Watts, Calories as Cals, StrokeRate as SPM, HR FROM Row INNER JOIN Stroke ON Row.RowID = Stroke.RowID WHERE Stroke.RowID=@RowId ORDER BY Stroke.StrokeID"
        lvcommand.Parameters.Clear()
        lvcommand.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID
        lvreader = lvcommand.ExecuteReader
        ' optStroke becomes visible when this session has stroke data; both analysis builders hide
        ' it.
        If lvreader.HasRows Then
            optStroke.Visible = True
        Else
            optStroke.Visible = False
        End If

        While lvreader.Read
            NewRow = lvSession.Tables("Stroke").NewRow
            ' Right-aligns the stroke id in five characters, e.g. 123 gives "  123".
            NewRow.Item(0) = Mid("     " & lvreader.Item("StrokeID"), 1 + Len(CStr(lvreader.Item("StrokeID"))), 5)
            NewRow.Item(2) = ID
            NewRow(3) = lvreader.Item("HR")
            Select Case CmbChart.SelectedIndex
                Case 1
                    NewRow(1) = lvreader.Item("Cals")
                Case 2
                    NewRow(1) = lvreader.Item("SPM")
                Case Else
                    NewRow(1) = lvreader.Item("Watts")
            End Select
            lvSession.Tables("Stroke").Rows.Add(NewRow.ItemArray)
        End While
        lvreader.Close()

        If lvTargets = False Then
            SetAvgPace(lvActRow)
            SetAvgWatts(lvActRow)
            lvActRow(6) = lvActRow(6) / lvActivereps
            SetDPS(lvActRow)
            AddRowToTable(lvSession, lvActRow, "Session")
            SetAvgPace(lvRecRow)
            SetAvgWatts(lvRecRow)
            lvRecRow(6) = lvRecRow(6) / lvRecoveryreps
            SetDPS(lvRecRow)
            AddRowToTable(lvSession, lvRecRow, "Session")
            SetAvgPace(lvTotal)
        Else
            'get end data for target sessions
            lvcommand.CommandText = "SELECT Row.TotalDistance, Row.TotalTime, Row.AveragePace, Row.TotalCalories FROM Row  WHERE RowID=@RowId "
            lvcommand.Parameters.Clear()
            lvcommand.Parameters.Add("ID", OleDb.OleDbType.Numeric).Value = ID
            lvreader = lvcommand.ExecuteReader
            While lvreader.Read
                lvTotal(1) = lvreader.Item("TotalTime")
                lvTotal(2) = lvreader.Item("TotalDistance")
                lvTotal(3) = lvreader.Item("AveragePace")
                lvTotal(5) = lvreader.Item("TotalCalories")
            End While
            lvreader.Close()
        End If
        lvConnection.Close()
        lvConnection.Dispose()
        SessionOverall(1) = AddTime(lvTotal(1), lvWarmUpDownRow(1))
        SessionOverall(2) = lvTotal(2) + lvWarmUpDownRow(2)
        SessionOverall(5) = lvTotal(5) + lvWarmUpDownRow(5)
        SetAvgWatts(lvTotal)
        ' Average SPM over all active and recovery reps, e.g. 8 reps summing to 224 give 28.
        lvTotal(6) = lvTotal(6) / (lvActivereps + lvRecoveryreps)
        SetDPS(lvTotal)
        AddRowToTable(lvSession, lvTotal, "Session")
        AddRowToTable(lvSession, lvWarmUpDownRow, "Session")
        AddRowToTable(lvSession, SessionOverall, "Session")
        Return lvSession
    End Function

#End Region
    ''' <summary>
    ''' Column layout used throughout: 0 label, 1 time, 2 distance, 3 pace, 4 watts, 5 calories, 6
    ''' SPM, 7 HR, 8 session id, 9 DPS, 10 row type code. Only the summed columns are zeroed; pace,
    ''' watts and HR keep their defaults until assigned.
    ''' </summary>
    Private Sub InitSessionRow(ByVal Row As DataRow, ByVal Title As String, ByVal Type As String, ByVal Id As Integer)
        Row(0) = Title
        Row(10) = Type
        Row(8) = Id
        Row(1) = 0
        Row(2) = 0

        Row(5) = 0
        Row(6) = 0
    End Sub
    ''' <summary>
    ''' Converts numeric time and pace to display text in place, then adds the row. Pace is
    ''' multiplied by 500 first (0.21 becomes 105), and time is divided by 1000 (125000 becomes
    ''' 125). A null or NaN pace is left unchanged. Each row may be added only once, since
    ''' DataRowCollection.Add rejects an attached row.
    ''' </summary>
    Private Sub AddRowToTable(ByRef DS As DataSet, ByVal Row As DataRow, ByVal [Table] As String)
        'Convert values as required at this point
        If Row(3) IsNot System.DBNull.Value Then
            If Row(3).ToString() <> "NaN" Then
                Row(3) = formula.MillisecondsToString(CType((Row(3) * 500), Decimal), 1)
            End If
        End If

        Row(1) = formula.MillisecondsToString(CType((Row(1) / 1000), Decimal), 1)

        DS.Tables([Table]).Rows.Add(Row)
    End Sub
    ''' <summary>
    ''' Distance per stroke, with strokes = SPM / 60000 × time in ms. Example: 500 m at 30 SPM over
    ''' 120000 ms is 60 strokes, giving 8.33. When SPM or time is 0, column 9 is left untouched.
    ''' </summary>
    Private Sub SetDPS(ByVal Row As DataRow)
        If Row(6) <> 0 AndAlso Row(1) <> 0 Then
            Row(9) = (Row(2) / ((Row(6) / 60000) * Row(1)))
        End If
    End Sub
    ''' <summary>
    ''' Derives watts from the column 3 pace as 2.8 / pace³. A pace of 0.21 gives 2.8 / 0.009261 ≈
    ''' 302.3. A zero pace gives 0 instead of dividing by zero.
    ''' </summary>
    Private Sub SetAvgWatts(ByVal Row As DataRow)
        If Row(3) = 0 Then
            Row(4) = 0
        Else
            Row(4) = 2.8 / (Row(3) ^ 3)
        End If
    End Sub
    ''' <summary>
    ''' Pace as milliseconds per metre divided by 1000: 420000 ms over 2000 m gives 0.21. Zero
    ''' distance gives 0.
    ''' </summary>
    Private Sub SetAvgPace(ByVal Row As DataRow)
        If Row(2) = 0 Then
            Row(3) = 0
        Else
            Row(3) = (Row(1) / Row(2)) / 1000
        End If
    End Sub
    ''' <summary>
    ''' Adds milliseconds to a running time held as text or a number and returns the sum as a
    ''' string. Milliseconds is Integer, so a Double argument is rounded on the way in, with halves
    ''' going to even.
    ''' </summary>
    Private Function AddTime(ByVal StringTime As String, ByVal Milliseconds As Integer) As String
        AddTime = CType(StringTime, Integer) + Milliseconds
    End Function
#Region "Dynamic dataset set methods for plan reports"
    ''' <summary>
    ''' Fills Plan, SessionType and PlanWeek for a plan (Type 1) or a template (any other Type). It
    ''' binds them to the week report and its rptSessionType subreport. PlanWeek gets one row per
    ''' full seven days, assembled in ArrSessions by a day-by-day query loop.
    ''' </summary>
    Private Sub SetPlanReportDataset(ByRef lvobjPlanWeekReport As rptPlanWeek, ByVal lvintPlanID As Integer, ByVal Type As Integer)
        Dim lvcmdSampleSessions As OleDb.OleDbCommand
        Dim lvintSamples As Integer
        Dim lvdtmPlanStart As Date
        Dim lvPlanDayStart As Integer
        Dim lvintPlanTotalDays As Integer
        Dim lvintSessionDuration, lvintEventType As Integer, lvTemp As Integer
        Dim lvconeventtype As conEventType
        Dim lvintCol As Integer = 1
        Dim lvstrPeriods As String
        Dim NewRow As DataRow
        ' Layout of a PlanWeek row: 0 plan id, 1 week number, 2 period code, 3 week start, 4-10
        ' day descriptions, 11 week duration, 12-14 duration placed by period, 15 last session
        ' type, 16-22 colours, 23-29 session types, 30-36 duration texts. A day at offset d uses
        ' d+4, d+16, d+23 and d+30.
        Dim ArrSessions(36) As Object
        Dim dsPlanWeek As dsPlanWeek = New dsPlanWeek
        Dim sdaPlanWeek As OleDb.OleDbDataAdapter
        'Fill table adapter with row for this plan
        Dim lvConnection As New OleDb.OleDbConnection(DBConnectionString)
        sdaPlanWeek = New OleDb.OleDbDataAdapter
        sdaPlanWeek.SelectCommand = New OleDb.OleDbCommand("", lvConnection)
        sdaPlanWeek.SelectCommand.Parameters.Add("PlanId", OleDb.OleDbType.Integer).Value = lvintPlanID

        lvConnection.Open()
        ' For templates, StartDate is today from Date() and Username is empty.
        If Type = 1 Then
            sdaPlanWeek.SelectCommand.CommandText = "SELECT TrainingPlan.TrainingPlanID as PlanId, TrainingPlan.TrainingFocusID as FocusId, User.FirstNames + ' ' + User.Surname as Username, TrainingPurpose.ShortDesc + ' Plan' as Purpose, TrainingPlan.Description as Description, TrainingPlan.StartDate, TrainingPlan.TotalDays, TrainingPlan.TrainingPeriods as Periods, TrainingPurpose.TrainingPurposeID as PurposeId, TrainingPlan.OptionalDays as OptionalDays FROM TrainingPurpose INNER JOIN ([User] INNER JOIN (TrainingPlan INNER JOIN TrainingFocus ON TrainingPlan.TrainingFocusID = TrainingFocus.TrainingFocusID) ON User.UserID = TrainingPlan.UserID) ON TrainingPurpose.TrainingPurposeID = TrainingFocus.TrainingPurposeID WHERE TrainingPlan.TrainingPlanID=@PlanId"
        Else
            'Type = 2 - Template
            sdaPlanWeek.SelectCommand.CommandText = "SELECT Template.TemplateID as PlanId, Template.TrainingFocusID as FocusId, '' as Username, 'RowPro ' + TrainingPurpose.Description + ' Template' as Description, Date() as StartDate, Template.TotalDays, Template.TrainingPeriods as Periods, TrainingPurpose.TrainingPurposeID as PurposeId, Template.OptionalDays as OptionalDays FROM TrainingPurpose INNER JOIN (Template INNER JOIN TrainingFocus ON Template.TrainingFocusID = TrainingFocus.TrainingFocusID) ON TrainingPurpose.TrainingPurposeID = TrainingFocus.TrainingPurposeID WHERE Template.TemplateID =@PlanId"
        End If
        sdaPlanWeek.Fill(dsPlanWeek, "Plan")

        'Get session types from training purpose and focus
        sdaPlanWeek.SelectCommand.Parameters.Clear()
        ' Purpose and focus come from the first Plan row, so an id with no Plan row throws here.
        sdaPlanWeek.SelectCommand.Parameters.Add("PurposeId", OleDb.OleDbType.Integer).Value = dsPlanWeek.Plan(0).PurposeId
        sdaPlanWeek.SelectCommand.Parameters.Add("FocusId", OleDb.OleDbType.Integer).Value = dsPlanWeek.Plan(0).FocusId
        ' Purpose 3 trims the Str results, which carry a leading space for the sign; other
        ' purposes keep that space.
        If dsPlanWeek.Plan(0).PurposeId = 3 Then
            'race training
            sdaPlanWeek.SelectCommand.CommandText = "SELECT TrainingType.TrainingType as SessionType, TrainingType.ShortName, TrainingType.Description, TrainingType.HRBand, iif(ISNULL(SRBand.SRLower),'n/a',trim(str(SRBand.SRLower)) + ' - ' + trim(str(SRBand.SRUpper))) as [SRBand], str(TrainingType.WarmUpDistance) + ' /' + str(TrainingType.WarmDownDistance) as WarmUpDown FROM (TrainingPurposeType INNER JOIN TrainingType ON TrainingPurposeType.TrainingType = TrainingType.TrainingType) LEFT OUTER JOIN SRBand ON TrainingType.SRBand = SRBand.SRBand WHERE (TrainingPurposeType.TrainingPurposeID=[@PurposeId]) AND (iif(ISNULL(SRBand.TrainingFocusID),[@FocusId],SRBand.TrainingFocusID)=[@FocusId]) ORDER BY TrainingPurposeType.Order"
        Else
            sdaPlanWeek.SelectCommand.CommandText = "SELECT TrainingType.TrainingType as SessionType, TrainingType.ShortName, TrainingType.Description, TrainingType.HRBand, iif(ISNULL(SRBand.SRLower),'n/a',str(SRBand.SRLower) + ' - ' + str(SRBand.SRUpper)) as [SRBand], str(TrainingType.WarmUpDistance) + ' /' + str(TrainingType.WarmDownDistance) as WarmUpDown FROM (TrainingPurposeType INNER JOIN TrainingType ON TrainingPurposeType.TrainingType = TrainingType.TrainingType) LEFT OUTER JOIN SRBand ON TrainingType.SRBand = SRBand.SRBand WHERE (TrainingPurposeType.TrainingPurposeID=[@PurposeId]) AND (iif(ISNULL(SRBand.TrainingFocusID),[@FocusId],SRBand.TrainingFocusID)=[@FocusId]) ORDER BY TrainingPurposeType.Order"
        End If
        ' With constraints off, the SessionType fill does not throw on typed-dataset constraint
        ' violations.
        dsPlanWeek.EnforceConstraints = False
        sdaPlanWeek.Fill(dsPlanWeek, "SessionType")

        ' A null or empty zone becomes n/a; any other zone is replaced by its lower - upper heart
        ' rates from clsUser.Heartrates.
        For Each row As DataRow In dsPlanWeek.Tables("SessionType").Rows
            If row("HRBand") Is System.DBNull.Value Then
                row("HRBand") = "n/a"
            ElseIf row("HRBand") = "" Then
                row("HRBand") = "n/a"
            Else
                'Convert zone into values for given DOB
                row("HRBand") = clsUser.Heartrates.LowerHR(row("HRBand")) & " - " & clsUser.Heartrates.UpperHR(row("HRBand"))
            End If
        Next

        'sessions for sample week
        lvcmdSampleSessions = New OleDb.OleDbCommand("", lvConnection)
        If Type = 1 Then
            lvcmdSampleSessions.CommandText = "SELECT TrainingPlan.TrainingPlanID, TrainingPlanSession.TrainingType as SessionType, TrainingPlanSession.EventTypeID, TrainingPlanSession.Duration, TrainingPlanSession.RowDescription, TrainingPlanSession.IntervalReps, TrainingType.Color FROM (TrainingType RIGHT JOIN (TrainingPlan LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) ON TrainingType.TrainingType = TrainingPlanSession.TrainingType) LEFT JOIN SRBand ON TrainingType.SRBand = SRBand.SRBand WHERE TrainingPlan.TrainingPlanID = @PlanID AND TrainingPlanSession.Day = @Day AND (TrainingPlan.TrainingFocusID = SRBand.TrainingFocusID OR SRBand.TrainingFocusID IS NULL) "
        Else
            lvcmdSampleSessions.CommandText = "SELECT TemplateSession.TemplateID, TemplateSession.TrainingType as SessionType, TemplateSession.EventTypeID, TemplateSession.Duration, TemplateSession.RowDescription, TemplateSession.IntervalReps, TrainingType.Color FROM TemplateSession INNER JOIN TrainingType ON TrainingType.TrainingType = TemplateSession.TrainingType WHERE TemplateSession.TemplateID = @PlanID AND TemplateSession.Day = @Day "
        End If

        ' Week start dates count from StartDate, which is today for templates.
        lvdtmPlanStart = dsPlanWeek.Tables("Plan").Rows(0).Item("StartDate")
        lvPlanDayStart = Weekday(lvdtmPlanStart, FirstDayOfWeek.Monday) - 1
        lvintPlanTotalDays = dsPlanWeek.Tables("Plan").Rows(0).Item("TotalDays")
        lvstrPeriods = dsPlanWeek.Tables("Plan").Rows(0).Item("Periods")
        lvcmdSampleSessions.Parameters.Clear()
        ' Day is created once and reassigned on each iteration.
        lvcmdSampleSessions.Parameters.Add("PlanID", OleDb.OleDbType.Numeric, 128).Value = lvintPlanID
        lvcmdSampleSessions.Parameters.Add("Day", OleDb.OleDbType.Numeric, 128)

        Dim drPlanDay As OleDb.OleDbDataReader
        ' Days are numbered from 1 in the session tables. lvintSamples runs from 0 to TotalDays -
        ' 1, and lvintSamples Mod 7 is the day's offset in its week, e.g. lvintSamples 9 is day 10
        ' at offset 2.
        For lvintSamples = 0 To lvintPlanTotalDays - 1
            lvcmdSampleSessions.Parameters("Day").Value = lvintSamples + 1
            drPlanDay = lvcmdSampleSessions.ExecuteReader
            ' The session type slot is blanked first, so an empty day can be detected after the
            ' read loop.
            ArrSessions((lvintSamples Mod 7) + 23) = ""
            While drPlanDay.Read
                ' The week's event type is latched from the first session read after a reset, and
                ' it decides how later sessions are summed.
                If lvconeventtype = conEventType.None Then lvconeventtype = CType(drPlanDay.Item("EventTypeID"), conEventType)
                ArrSessions(15) = drPlanDay.Item("SessionType")
                lvintEventType = CType(drPlanDay.Item("EventTypeID"), Integer)
                ' Duration text gets m for distance events and min otherwise, e.g. 5000m or 30min.
                ArrSessions((lvintSamples Mod 7) + 30) = drPlanDay.Item("Duration") & IIf(lvintEventType = conEventType.Distance, "m", "min")
                ArrSessions((lvintSamples Mod 7) + 23) = drPlanDay.Item("SessionType")
                ' A description is shown only for interval sessions; IntervalReps 0 gives an empty
                ' string.
                ArrSessions((lvintSamples Mod 7) + 4) = IIf(drPlanDay.Item("IntervalReps") = 0, "", drPlanDay.Item("RowDescription"))
                ArrSessions((lvintSamples Mod 7) + 16) = drPlanDay.Item("Color")
                ' In a distance-latched week, sessions with EventTypeID 1 add their duration
                ' unchanged, and others are multiplied by 222 first. Otherwise durations are
                ' summed directly.
                If lvconeventtype = conEventType.Distance Then
                    If CType(drPlanDay.Item("EventTypeID"), Integer) = 1 Then
                        lvintSessionDuration = lvintSessionDuration + drPlanDay.Item("Duration")
                    Else
                        lvintSessionDuration = lvintSessionDuration + (drPlanDay.Item("Duration") * 222)
                    End If
                Else
                    lvintSessionDuration = lvintSessionDuration + drPlanDay.Item("Duration")
                End If
            End While
            ' For an empty day, blanks the description and duration, sets the fixed colour value,
            ' and resets lvintEventType, which the week-end conversion reads.
            If ArrSessions((lvintSamples Mod 7) + 23) = "" Then
                ArrSessions((lvintSamples Mod 7) + 4) = ""
                ArrSessions((lvintSamples Mod 7) + 30) = ""
                ArrSessions((lvintSamples Mod 7) + 16) = -5701720
                lvintEventType = conEventType.None
            End If
            drPlanDay.Close()
            ' The first day of a week fills the header slots. lvintCol is both the week number and
            ' the 1-based index into Periods: T gives 1, B gives 2, anything else gives 3. With
            ' Periods TTB, week 3 gets code 2.
            If (lvintSamples Mod 7) = 0 Then
                ArrSessions(0) = lvintPlanID
                ArrSessions(1) = lvintCol
                Select Case Mid(lvstrPeriods, lvintCol, 1)
                    Case "T"
                        ArrSessions(2) = 1
                    Case "B"
                        ArrSessions(2) = 2
                    Case Else
                        ArrSessions(2) = 3
                End Select
                ' The week start is StartDate plus lvintSamples days, e.g. plus 7 for week 2.
                ArrSessions(3) = DateAdd(DateInterval.Day, lvintSamples, lvdtmPlanStart)

            ElseIf (lvintSamples + 1) Mod 7 = 0 Then
                ' The last day of a week (lvintSamples 6, 13, ...) closes the row. A trailing
                ' partial week never reaches this branch, so TotalDays 10 yields one row.
                ArrSessions(11) = lvintSessionDuration
                ArrSessions(12) = 0
                ArrSessions(13) = 0
                ArrSessions(14) = 0
                ' When the week ends on a distance day outside purpose 3, the sum is converted
                ' before being placed by period: 12000 / 500 = 24, × 135 = 3240, \ 60 = 54. Slot
                ' 11 keeps the unconverted value.
                If lvintEventType = conEventType.Distance And dsPlanWeek.Plan(0).PurposeId <> 3 Then lvintSessionDuration = ((lvintSessionDuration / 500) * 135) \ 60
                lvTemp = ArrSessions(2)
                Select Case lvTemp
                    Case 1
                        ArrSessions(12) = lvintSessionDuration
                    Case 2
                        ArrSessions(13) = lvintSessionDuration
                    Case Else
                        ArrSessions(14) = lvintSessionDuration
                End Select
                NewRow = dsPlanWeek.Tables("PlanWeek").NewRow
                ' Assigning ItemArray copies the 37 values, so ArrSessions can be refilled for the
                ' next week. Only the duration sum, the event type latch and the week number are
                ' reset.
                NewRow.ItemArray = ArrSessions
                dsPlanWeek.Tables("PlanWeek").Rows.Add(NewRow)
                lvintSessionDuration = 0
                lvconeventtype = conEventType.None
                lvintCol = lvintCol + 1
            End If
        Next

        lvConnection.Close()
        lvConnection.Dispose()


        'Load report with data from table
        lvobjPlanWeekReport.Database.Tables("PlanWeek").SetDataSource(dsPlanWeek.Tables("PlanWeek"))
        lvobjPlanWeekReport.Database.Tables("Plan").SetDataSource(dsPlanWeek.Tables("Plan"))
        lvobjPlanWeekReport.Database.Tables("SessionType").SetDataSource(dsPlanWeek.Tables("SessionType"))
        ' The subreport gets the same SessionType table as the main report.
        lvobjPlanWeekReport.OpenSubreport("rptSessionType.rpt").Database.Tables("SessionType").SetDataSource(dsPlanWeek.Tables("SessionType"))

    End Sub

#End Region
#End Region
    ''' <summary>
    ''' Shows or hides the chart value combo. When showing with nothing selected, it selects Watts,
    ''' which raises SelectedIndexChanged.
    ''' </summary>
    Private Sub ShowTypeList(ByVal Show As Boolean)
        If Show = True AndAlso CmbChart.SelectedIndex < 0 Then
            CmbChart.SelectedText = "Watts"
            CmbChart.SelectedIndex = 0
        End If
        CmbChart.Visible = Show
        CmbChart.Refresh()

        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Acts only when the button becomes checked, since CheckedChanged also fires for the button
    ''' being unchecked. This way a switch rebuilds once, not twice.
    ''' </summary>
    Private Sub OptData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptData.CheckedChanged
        If OptData.Checked Then
            ShowTypeList(False)
            ' Analysis rebuilds use the id array when one is set, else gvintId and gvintId2.
            Select Case gvintType
                Case gcintSession
                    SessionReport(gvintId)
                Case gcintAnalysis
                    If gvintIds Is Nothing Then AnalysisReport(gvintId, gvintId2) Else AnalysisReport(gvintIds)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows the combo before rebuilding, since the builders read CmbChart for the charted value
    ''' and label.
    ''' </summary>
    Private Sub OptChart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptChart.CheckedChanged
        If OptChart.Checked Then
            ShowTypeList(True)
            Select Case gvintType
                Case gcintSession
                    SessionReport(gvintId)
                Case gcintAnalysis
                    If gvintIds Is Nothing Then AnalysisReport(gvintId, gvintId2) Else AnalysisReport(gvintIds)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds through SessionReport regardless of gvintType, because only the single-session
    ''' builder loads stroke data.
    ''' </summary>
    Private Sub optStroke_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStroke.CheckedChanged
        If optStroke.Checked Then
            ShowTypeList(True)
            SessionReport(gvintId)
        End If
    End Sub

    ''' <summary>
    ''' PanOptions is visible after session and analysis builds, which also load CRPrinter. The
    ''' plan, plan day and log prints hide it and load only CRViewer.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If PanOptions.Visible = True Then
            Me.CRPrinter.PrintReport()
        Else
            Me.CRViewer.PrintReport()
        End If
    End Sub
    ''' <summary>
    ''' Comparing gvintId with Nothing tests for 0. In data view, a combo change triggers no
    ''' rebuild.
    ''' </summary>
    Private Sub CmbChart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbChart.SelectedIndexChanged
        If gvintId = Nothing AndAlso gvintIds Is Nothing Then
            Exit Sub ' Ignore
        ElseIf OptChart.Checked = True Then
            Select Case gvintType
                Case gcintSession
                    SessionReport(gvintId)
                Case gcintAnalysis
                    If gvintIds Is Nothing Then AnalysisReport(gvintId, gvintId2) Else AnalysisReport(gvintIds)
            End Select
        ElseIf optStroke.Checked = True Then
            SessionReport(gvintId)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads every Split row matching the fixed row id and split type literals into an untyped
    ''' DataSet and shows it with testchart in CRViewer. It changes neither gvintType nor
    ''' PanOptions.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ds As New DataSet
        Dim lvdataAdapter As OleDb.OleDbDataAdapter
        Dim lvConnection As New OleDb.OleDbConnection(DBConnectionString)
        lvdataAdapter = New OleDb.OleDbDataAdapter
        lvdataAdapter.SelectCommand = New OleDb.OleDbCommand("", lvConnection)

        lvdataAdapter.SelectCommand.CommandText = "SELECT * from split where rowid = 29 and splittypeid = " & 1
        lvConnection.Open()
        lvdataAdapter.Fill(ds)

        Dim repdoc As testchart = New testchart
        repdoc.SetDataSource(ds)
        Me.CRViewer.ReportSource = repdoc


    End Sub

    ''' <summary>
    ''' Overriding without calling MyBase.OnClosing means the form's Closing event is not raised to
    ''' its handlers.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub


    ''' <summary>
    ''' Likewise, the GotFocus event is not raised, because the base method is not called.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Hides the form first, pumping messages around the Hide, so it disappears before Close runs.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Application.DoEvents()
        Me.Hide()
        Application.DoEvents()
        Me.Close()
    End Sub

End Class
