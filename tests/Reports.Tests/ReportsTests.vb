Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports Reports.Tests.TestApp
Imports RowPro.GUI

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The reports of the rowing log and the training plans, opened where the program opens them, on
''' the user's own rows and plans in a copy of the blank database. Each checks the tables that the
''' report viewer's reports are bound to.
''' </summary>
Public Class ReportsTests

    ''' <summary>
    ''' A row in the user's log as a session stores it (the program's row, split, stroke and user-row
    ''' SQL): one 500 m split per watts value, a stroke per stroke watts value.
    ''' </summary>
    Private Shared Function LogRow(ByVal app As TestApp, ByVal day As Date, ByVal splitWatts() As Integer, ByVal strokeWatts() As Integer, Optional ByVal sessionType As Integer = 0, Optional ByVal origin As Integer = 3) As Integer
        ' A session as it is stored: the row, one split per watts value, one stroke per stroke
        ' value, the user link, then the row's totals; all of these go through one connection.
        Dim db As RowPro.Database.clsDatabase = app.Db
        Dim user As User = app.CurrentUser
        ' The next free RowID is taken before the row is inserted, and every later insert refers
        ' to it.
        Dim rowID As Integer = db.GetNextID("Row", "RowID")
        Dim time As Integer = 0
        Using cn As New RowPro.OleDb.OleDbConnection(db.DBConnectionString)
            cn.Open()
            ' The row goes in first, with the given session type and origin and the user's weight;
            ' the splits, strokes and user link all point at its id.
            Run(cn, db.sqlCreateRow, rowID, 1, origin, 1, sessionType, "2000m", user.Weight, 0, 0, 0, 0, 0, "", user.UserID)
            For i As Integer = 0 To splitWatts.Length - 1
                ' Watts = 2.8 / pace³ solved for pace in seconds per metre. For 200 W that is
                ' 0.014^(1/3) ≈ 0.2410, so a 500 m split adds about 120500 ms.
                Dim pace As Double = (2.8 / splitWatts(i)) ^ (1 / 3)       ' seconds per metre
                ' The time is cumulative, as is the split's distance of 500 × (i + 1); stroke rate
                ' and heart rate grow by one each split, and each split has 30 calories.
                time += CInt(pace * 500 * 1000)
                Run(cn, db.sqlCreateSplit, rowID, i + 1, 1, time, 500 * (i + 1), 24 + i, pace, 150 + i, 30, splitWatts(i), 0)
            Next
            For i As Integer = 0 To strokeWatts.Length - 1
                ' Strokes are spaced 2500 ms apart, and only their watts differ from one stroke to
                ' the next.
                Run(cn, db.sqlCreateStroke, rowID, i + 1, i * 2500, i * 10, 0.4, 24, 240, 140, 1, strokeWatts(i))
            Next
            Run(cn, db.sqlCreateUserRow, user.UserID, rowID)
            ' The totals go in after the splits, because the time is known only once every split
            ' has been added. Four splits give 2000 m and 120 calories, and the average pace is
            ' time / 1000 / distance in seconds per metre.
            Run(cn, db.sqlUpdateRowStats, day, time, 500 * splitWatts.Length, time / 1000 / (500 * splitWatts.Length), 30 * splitWatts.Length, 150, 150, 0.4, rowID)
        End Using
        Return rowID
    End Function

    ''' <summary>One more split of a logged row: its own time (ms) and distance, and its watts.</summary>
    Private Shared Sub AddSplit(ByVal app As TestApp, ByVal rowID As Integer, ByVal splitID As Integer, ByVal type As Integer, ByVal time As Integer, ByVal distance As Integer, ByVal watts As Integer)
        Using cn As New RowPro.OleDb.OleDbConnection(app.Db.DBConnectionString)
            cn.Open()
            ' The pace is the split's own time over its own distance; Math.Max keeps a 0 m split
            ' from dividing by zero. For 100000 ms over 500 m the pace is 0.2 s/m.
            Run(cn, app.Db.sqlCreateSplit, rowID, splitID, type, time, distance, 20, time / 1000 / Math.Max(distance, 1), 140, 10, watts, 0)
        End Using
    End Sub

    Private Shared Sub Run(ByVal cn As RowPro.OleDb.OleDbConnection, ByVal sql As String, ParamArray values() As Object)
        Using cmd As New RowPro.OleDb.OleDbCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The user's rowing log as the Logbook hosts it.</summary>
    Private Shared Function RowingLog(ByVal app As TestApp, ByVal host As Form) As uclRowingLog
        ' The user is set before the control is shown, and the list is filled only after the host
        ' form is on screen.
        Dim log As New uclRowingLog
        log.User = app.CurrentUser
        host.Controls.Add(log)
        host.Show()
        log.DisplayRowingLog()
        Return log
    End Function

    Private Shared Function Bound(ByVal viewer As String, ByVal form As frmReportViewer) As ReportDocument
        ' The report a viewer control currently shows; switching view options changes its
        ' ReportSource, so it is read again after each switch.
        Return CType(Field(Of CrystalReportViewer)(form, viewer).ReportSource, ReportDocument)
    End Function

    Private Shared Function Column(ByVal report As ReportDocument, ByVal table As String, ByVal name As String) As Object()
        ' A report's table is backed by a DataTable, so this returns one column's values, in row
        ' order.
        Return report.Database.Tables(table).DataSource.Rows.Cast(Of DataRow).Select(Function(r) r(name)).ToArray()
    End Function

    <Fact>
    Public Sub SessionDetailsOfALoggedRowShowItsDataChartAndStrokes()
        Using app As New TestApp, host As New Form
            NewUser("Ann", "Lee")
            ' A row with four splits and three strokes, which is the only entry in the log.
            Dim rowID As Integer = LogRow(app, #3/1/2008 9:00:00 AM#, {200, 210, 220, 230}, {190, 195, 205})
            Dim log As uclRowingLog = RowingLog(app, host)
            ' The double-click handler opens the details of the selected entry, so the entry is
            ' selected first and the private handler is invoked by reflection.
            Field(Of ListView)(log, "LsvRowLog").Items(0).Selected = True

            WhileShown(Of frmReportViewer)(
                Sub() Invoke(log, "LsvRowLog_DoubleClick", log, EventArgs.Empty),
                Sub(viewer)
                    Dim data As ReportDocument = Bound("CRViewer", viewer)
                    Assert.IsType(Of rptSessionData)(data)
                    Assert.Equal("Ann Lee", Column(data, "Header", "Rowedby").Single())
                    Assert.Equal(rowID, CInt(Column(data, "Header", "SessionId").Single()))
                    ' Summary rows follow the splits, so only the first four rows are split
                    ' values.
                    Assert.Equal({"200", "210", "220", "230"}, Column(data, "Session", "Watts").Take(4).Select(Function(w) CStr(w)).ToArray())

                    ' Each option button rebinds the same viewer, first to the split chart and
                    ' then to the stroke chart, from the same row's data.
                    Field(Of RadioButton)(viewer, "OptChart").Checked = True
                    Dim chart As ReportDocument = Bound("CRViewer", viewer)
                    Assert.IsType(Of rptSessionChart)(chart)
                    Assert.Equal({200.0, 210.0, 220.0, 230.0}, Column(chart, "Chart", "Value").Select(Function(v) CDbl(v)).ToArray())

                    Field(Of RadioButton)(viewer, "optStroke").Checked = True
                    Dim strokes As ReportDocument = Bound("CRViewer", viewer)
                    Assert.IsType(Of rptSessionStrokeChart)(strokes)
                    Assert.Equal({190.0, 195.0, 205.0}, Column(strokes, "Stroke", "Value").Select(Function(v) CDbl(v)).ToArray())

                    ' What the print button prints: the data and the chart together.
                    Dim printed As ReportDocument = Bound("CRPrinter", viewer)
                    Assert.IsType(Of rptSession)(printed)
                    ' The printed report carries the chart as a subreport with one row per split.
                    Assert.Equal(4, printed.OpenSubreport("rptSessionChart.rpt").Database.Tables("Chart").DataSource.Rows.Count)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TwoLoggedRowsAreCompared()
        Using app As New TestApp, host As New Form
            NewUser("Ann", "Lee")
            ' The later row is logged first, yet the chart below puts the earlier date first.
            LogRow(app, #3/8/2008#, {220, 220, 220, 220}, {})
            LogRow(app, #3/1/2008#, {200, 200, 200, 200}, {})
            Dim log As uclRowingLog = RowingLog(app, host)
            For Each item As ListViewItem In Field(Of ListView)(log, "LsvRowLog").Items
                item.Selected = True
            Next

            WhileShown(Of frmReportViewer)(
                Sub() Field(Of MenuItem)(log, "Analyze").PerformClick(),
                Sub(viewer)
                    ' The change from the earlier row to the later: 10 % more watts.
                    Dim stats As ReportDocument = Bound("CRViewer", viewer)
                    Assert.IsType(Of rptPerformanceStats)(stats)
                    ' Only rows with an empty Format are taken, which the test expects to be
                    ' exactly these four measures.
                    Dim changes As Dictionary(Of String, Double) = stats.Database.Tables("Analysis").DataSource.Rows.Cast(Of DataRow) _
                        .Where(Function(r) CStr(r("Format")) = "").ToDictionary(Function(r) CStr(r("Type")), Function(r) CDbl(r("Change")))
                    Assert.Equal({"HR", "SR", "Pace", "DPS"}, changes.Keys.ToArray())
                    ' Pace scales as watts^(-1/3), so going from 200 W to 220 W gives a change of
                    ' 1 − (1/1.1)^(1/3) ≈ 0.031, checked to three places.
                    Assert.Equal(1 - (1 / 1.1) ^ (1 / 3), changes("Pace"), 3)

                    Field(Of RadioButton)(viewer, "OptChart").Checked = True
                    Dim chart As ReportDocument = Bound("CRViewer", viewer)
                    Assert.IsType(Of rptPerformanceChart)(chart)
                    Assert.Equal({#3/1/2008#, #3/8/2008#}, {CDate(Column(chart, "Header", "Date1").Single()), CDate(Column(chart, "Header", "Date2").Single())})
                    Assert.Equal({200.0, 200.0, 200.0, 200.0}, Column(chart, "Performance", "Value1").Select(Function(v) CDbl(v)).ToArray())
                    Assert.Equal({220.0, 220.0, 220.0, 220.0}, Column(chart, "Performance", "Value2").Select(Function(v) CDbl(v)).ToArray())
                    Assert.IsType(Of rptPerformance)(Bound("CRPrinter", viewer))
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The analysis of logged rows by their ids (ShowAnalysis with an id array; no button or menu
    ''' of this version opens it, so the test calls it on the program's report viewer) lists a row's
    ''' splits with their own values, and keeps to the row when the view or the chart's value
    ''' changes.
    ''' </summary>
    <Fact>
    Public Sub ALoggedRowsAnalysisListsItsSplitsInDataAndChart()
        Using app As New TestApp
            NewUser("Ann", "Lee")
            Dim rowID As Integer = LogRow(app, #3/8/2008#, {200, 210, 220, 230}, {})
            ' The program's own report viewer, kept in its globals.
            Dim viewer As frmReportViewer = CType(Globals("ReportViewer"), frmReportViewer)

            WhileShown(Of frmReportViewer)(
                Sub() viewer.ShowAnalysis({rowID}),
                Sub(shown)
                    Dim data As ReportDocument = Bound("CRViewer", shown)
                    Assert.IsType(Of rptSessionData)(data)
                    ' Four split rows come first, then the summary rows; a row without work and
                    ' rest sums has no Sum Active or Sum Rest lines.
                    Assert.Equal({"1", "2", "3", "4", "Totals", "Sum Warm Up/Dn", "Overall"}, Column(data, "Session", "Split").Select(Function(v) CStr(v)).ToArray())
                    Assert.Equal({500.0, 500.0, 500.0, 500.0}, Column(data, "Session", "Distance").Take(4).Select(Function(v) CDbl(v)).ToArray())
                    Assert.Equal({"200", "210", "220", "230"}, Column(data, "Session", "Watts").Take(4).Select(Function(w) CStr(w)).ToArray())

                    Field(Of RadioButton)(shown, "OptChart").Checked = True
                    Dim chart As ReportDocument = Bound("CRViewer", shown)
                    Assert.IsType(Of rptSessionChart)(chart)
                    Assert.Equal({200.0, 210.0, 220.0, 230.0}, Column(chart, "Chart", "Value").Select(Function(v) CDbl(v)).ToArray())

                    ' Calories, 30 a split.
                    Field(Of ComboBox)(shown, "CmbChart").SelectedIndex = 1
                    ' The second chart choice charts calories, which LogRow stores as 30 for every
                    ' split.
                    Assert.Equal({30.0, 30.0, 30.0, 30.0}, Column(Bound("CRViewer", shown), "Chart", "Value").Select(Function(v) CDbl(v)).ToArray())

                    ' Going back to the data view binds the data report again, and the printer's
                    ' report stays the combined one.
                    Field(Of RadioButton)(shown, "OptData").Checked = True
                    Assert.IsType(Of rptSessionData)(Bound("CRViewer", shown))
                    Assert.IsType(Of rptSession)(Bound("CRPrinter", shown))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AnAnalysisOfSeveralLoggedRowsHasAHeaderForEach()
        Using app As New TestApp
            NewUser("Ann", "Lee")
            Dim first As Integer = LogRow(app, #3/1/2008#, {200, 200}, {})
            Dim second As Integer = LogRow(app, #3/8/2008#, {210, 210}, {})
            Dim viewer As frmReportViewer = CType(Globals("ReportViewer"), frmReportViewer)

            ' One header row per id, in the order the ids were passed.
            WhileShown(Of frmReportViewer)(
                Sub() viewer.ShowAnalysis({first, second}),
                Sub(shown) Assert.Equal({first, second}, Column(Bound("CRViewer", shown), "Header", "SessionId").Select(Function(v) CInt(v)).ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub TheRowingLogIsPrinted()
        Using app As New TestApp, host As New Form
            NewUser("Ann", "Lee")
            LogRow(app, #3/1/2008#, {200, 200, 200, 200}, {})
            LogRow(app, #3/8/2008#, {210, 210}, {})
            Dim log As uclRowingLog = RowingLog(app, host)

            WhileShown(Of frmReportViewer)(
                Sub() Field(Of Button)(log, "btnPrint").PerformClick(),
                Sub(viewer)
                    Dim report As ReportDocument = Bound("CRViewer", viewer)
                    Assert.IsType(Of rptRowingLog)(report)
                    Assert.Equal("Ann Lee", Column(report, "LogOwner", "UserName").Single())
                    Assert.Equal({#3/1/2008#, #3/8/2008#}, Column(report, "Log", "Date").Select(Function(d) CDate(d)).ToArray())
                    ' Four 500 m splits make 2000 m and two make 1000 m. The running total adds
                    ' them in date order, giving 2000 then 3000.
                    Assert.Equal({2000.0, 1000.0}, Column(report, "Log", "Distance").Select(Function(d) CDbl(d)).ToArray())
                    Assert.Equal({2000.0, 3000.0}, Column(report, "Log", "CumDist").Select(Function(d) CDbl(d)).ToArray())
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' An interval session lists each work piece with its own time and distance, then the sums of
    ''' the work and of the rests, the totals, the warm up and down, and the whole.
    ''' </summary>
    <Fact>
    Public Sub AnIntervalSessionsDetailsSumItsWorkAndRests()
        Using app As New TestApp
            NewUser("Ann", "Lee")
            ' Session type 1 with no 500 m splits, so every split comes from AddSplit. By the
            ' expected rows, type 1 is work, type 0 is rest, and type 2 is counted with the
            ' warm-up and warm-down.
            Dim rowID As Integer = LogRow(app, #3/1/2008#, {}, {}, 1)
            AddSplit(app, rowID, 0, 2, 120000, 400, 100)
            AddSplit(app, rowID, 1, 1, 100000, 500, 220)
            AddSplit(app, rowID, 2, 0, 60000, 150, 90)
            AddSplit(app, rowID, 3, 1, 110000, 500, 200)
            Dim viewer As frmReportViewer = CType(Globals("ReportViewer"), frmReportViewer)
            ' ShowSession binds the viewers directly, so the reports are read with no form shown.
            viewer.ShowSession(rowID, True)

            Dim data As ReportDocument = Bound("CRViewer", viewer)
            Assert.Equal({"1", "2", "Sum Active", "Sum Rest", "Totals", "Sum Warm Up/Dn", "Overall"}, Column(data, "Session", "Split").Select(Function(v) CStr(v)).ToArray())
            ' Work is 500 + 500 = 1000 and rest 150, which makes a total of 1150; adding the 400 m
            ' warm-up gives 1550 overall.
            Assert.Equal({500.0, 500.0, 1000.0, 150.0, 1150.0, 400.0, 1550.0}, Column(data, "Session", "Distance").Select(Function(v) CDbl(v)).ToArray())
            ' The printed chart has only the two work pieces, at 220 W and 200 W.
            Assert.Equal({220.0, 200.0}, Column(Bound("CRPrinter", viewer).OpenSubreport("rptSessionChart.rpt"), "Chart", "Value").Select(Function(v) CDbl(v)).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' A test row (origin Test, a partial Conconi step test) shows its details with the test chart,
    ''' and prints with its heart rate ranges.
    ''' </summary>
    <Fact>
    Public Sub ATestRowsDetailsShowTheTestChartAndPrintItsRanges()
        Using app As New TestApp
            NewUser("Ann", "Lee")
            ' Five splits with session type 5 and origin 4.
            Dim rowID As Integer = LogRow(app, #3/1/2008#, {100, 130, 160, 190, 220}, {}, 5, 4)
            Dim viewer As frmReportViewer = CType(Globals("ReportViewer"), frmReportViewer)
            ' The chart option is set before ShowSession, so the first report shown is the test
            ' chart.
            Field(Of RadioButton)(viewer, "OptChart").Checked = True
            viewer.ShowSession(rowID, True)

            Assert.IsType(Of rptTestChart)(Bound("CRViewer", viewer))
            Dim printed As ReportDocument = Bound("CRPrinter", viewer)
            Assert.IsType(Of rptTest)(printed)
            Assert.NotEmpty(printed.OpenSubreport("rptTestRanges.rpt").Database.Tables("Ranges").DataSource.Rows)
        End Using
    End Sub

    ''' <summary>
    ''' The printed log's running total starts at the user's start distance and counts the warm ups
    ''' and downs when asked.
    ''' </summary>
    <Fact>
    Public Sub TheRowingLogsRunningTotalStartsAtTheStartDistanceAndCountsWarmUps()
        Using app As New TestApp, host As New Form
            ' Split 0 of type 2 (500 m) and split −1 of type 3 (300 m) count as warm-up and
            ' warm-down, shown as "500/300". The running total is 10000 + 2000 + 500 + 300 =
            ' 12800, then 12800 + 1000 = 13800.
            NewUser("Ann", "Lee").StartMetres = 10000
            Dim first As Integer = LogRow(app, #3/1/2008#, {200, 200, 200, 200}, {})
            AddSplit(app, first, 0, 2, 120000, 500, 100)
            AddSplit(app, first, -1, 3, 60000, 300, 80)
            LogRow(app, #3/8/2008#, {210, 210}, {})
            Dim log As uclRowingLog = RowingLog(app, host)
            ' The box is checked before printing, so the printed log counts the warm-ups and
            ' warm-downs in its running total.
            Field(Of CheckBox)(log, "chkIncludeWarmUpDn").Checked = True

            WhileShown(Of frmReportViewer)(
                Sub() Field(Of Button)(log, "btnPrint").PerformClick(),
                Sub(viewer)
                    Dim report As ReportDocument = Bound("CRViewer", viewer)
                    Assert.Equal({"500/300", "0/0"}, Column(report, "Log", "WarmUpDown").Select(Function(v) CStr(v)).ToArray())
                    Assert.Equal({12800.0, 13800.0}, Column(report, "Log", "CumDist").Select(Function(v) CDbl(v)).ToArray())
                    Assert.Equal("Warm Up/Dn in Cu. Meters", Column(report, "LogOwner", "IncludeWarmUpDown").Single())
                End Sub)
        End Using
    End Sub

    ''' <summary>With a filter on, the printed log lists the matching rows and no running total.</summary>
    <Fact>
    Public Sub AFilteredRowingLogPrintsOnlyItsRowsWithoutARunningTotal()
        Using app As New TestApp, host As New Form
            NewUser("Ann", "Lee")
            LogRow(app, #3/1/2008#, {200, 200, 200, 200}, {})
            LogRow(app, #3/8/2008#, {210, 210}, {})
            ' The filter is a program global that the log reads. With a distance limit of 1500 m,
            ' the 2000 m row is excluded and only the 1000 m row remains.
            Dim filter As RowingLogFilter = CType(Globals("clsRowingLogFilter"), RowingLogFilter)
            filter.UseFilter = True
            filter.FilterByDistance = True
            filter.DistanceTo = 1500
            Dim log As uclRowingLog = RowingLog(app, host)

            WhileShown(Of frmReportViewer)(
                Sub() Field(Of Button)(log, "btnPrint").PerformClick(),
                Sub(viewer)
                    Dim report As ReportDocument = Bound("CRViewer", viewer)
                    Assert.Equal({1000.0}, Column(report, "Log", "Distance").Select(Function(v) CDbl(v)).ToArray())
                    ' While a filter is on, the running total column is 0.
                    Assert.Equal({0.0}, Column(report, "Log", "CumDist").Select(Function(v) CDbl(v)).ToArray())
                    Assert.Equal("Meters ", Column(report, "LogOwner", "Filter").Single())
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The custom session studio builds a session's profile for its report (GetProfile), but no
    ''' button or menu of this version calls it, so the test calls it on a session the user saved
    ''' in the studio: a 2500 m row at level 2.
    ''' </summary>
    <Fact>
    Public Sub ACustomSessionsProfileIsMadeForItsReport()
        Using app As New TestApp, studio As New frmCustomSessionStudio
            NewUser("Ann", "Lee")
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = "Pyramid"
            ' The distance is typed in the box the distance label opens.
            Invoke(studio, "lblActiveX_Click", studio, EventArgs.Empty)
            ' The value only reaches the session when the box is left, so its Leave handler is
            ' invoked by reflection before saving.
            Field(Of NumericUpDown)(studio, "NumericUpDown").Value = 2500
            Invoke(studio, "LeaveNumericUpDown")
            Field(Of Button)(studio, "btnSave").PerformClick()
            ' The session just saved has the highest SessionID.
            Dim sessionID As Integer = app.Db.GetInteger("SELECT MAX(SessionID) FROM [Session]")

            ' GetProfile fills the profile table of the studio's DataSet for the given session:
            ' one step at level 2 lasting 2500.
            Invoke(studio, "GetProfile", sessionID)
            Dim profile As DataTable = Field(Of DataSet)(studio, "gvobjSessionDS").Tables("Profile")
            Assert.Equal({2}, profile.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Level"))).ToArray())
            Assert.Equal({2500}, profile.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Duration"))).ToArray())
        End Using
    End Sub

    ''' <summary>The user's plan from a template, as the training plan wizard makes it.</summary>
    Private Shared Function NewPlan(ByVal template As Integer, ByVal description As String, ByVal start As Date) As Integer
        ' CreateTrainingPlan is a member of a VB module, which is shared, so it is invoked with no
        ' target; it returns the new plan's id.
        Dim create As Reflection.MethodInfo = GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan")
        Return CInt(create.Invoke(Nothing, New Object() {template, description, start}))
    End Function

    <Fact>
    Public Sub ATrainingPlansWeeksArePrinted()
        Using app As New TestApp, host As New Form
            NewUser("Ann", "Lee")
            ' Template 101 is started on 3 March 2008, and the printed weeks begin from that date.
            Dim planID As Integer = NewPlan(101, "Spring plan", #3/3/2008#)
            Dim plans As New uclTrainingPlanTab
            host.Controls.Add(plans)
            host.Show()
            ' The plans are listed after the host is shown, and the first one is selected before
            ' the print menu item is clicked.
            plans.DisplayTrainingPlans()
            Field(Of ListView)(plans, "LsvTrainingPlans").Items(0).Selected = True

            WhileShown(Of frmReportViewer)(
                Sub() Field(Of MenuItem)(plans, "TPPrint").PerformClick(),
                Sub(viewer)
                    Dim report As ReportDocument = Bound("CRViewer", viewer)
                    Assert.IsType(Of rptPlanWeek)(report)
                    Assert.Equal("Ann Lee", Column(report, "Plan", "UserName").Single())
                    Assert.Equal("Spring plan", Column(report, "Plan", "Description").Single())
                    ' Five weeks of the template's days: a 20 minute steady row on the first day.
                    Assert.Equal({1, 2, 3, 4, 5}, Column(report, "PlanWeek", "Week").Select(Function(w) CInt(w)).ToArray())
                    Assert.Equal(#3/3/2008#, CDate(Column(report, "PlanWeek", "Begin")(0)))
                    Assert.Equal("LS", Column(report, "PlanWeek", "Day1Type")(0))
                    Assert.Equal("20min", Column(report, "PlanWeek", "Day1Duration")(0))
                    Assert.Equal(planID, CInt(Column(report, "PlanWeek", "PlanId")(0)))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ATrainingPlanDayIsPrinted()
        Using app As New TestApp
            NewUser("Ann", "Lee")
            Dim planID As Integer = NewPlan(101, "Spring plan", #3/3/2008#)

            ' The day dialog is modal, so the print button is clicked from inside the outer
            ' WhileShown. Day 3 of a plan starting on 3 March falls on 5 March.
            WhileShown(Of frmTrainingPlanDayDetails)(
                Sub() Call New frmTrainingPlanDayDetails().ShowDialog(planID, 3, True),
                Sub(day) WhileShown(Of frmReportViewer)(
                    Sub() Field(Of Button)(day, "btnPrint").PerformClick(),
                    Sub(viewer)
                        Dim report As ReportDocument = Bound("CRViewer", viewer)
                        Assert.IsType(Of rptPlanDay)(report)
                        Assert.Equal(#3/5/2008#, CDate(Column(report, "PlanDay", "Date").Single()))
                        Assert.Equal("15min", Column(report, "PlanDay", "Duration").Single())
                        ' The day's intervals are listed in order; the first has an empty
                        ' description.
                        Assert.Equal({"", "Warm-up", "Aerobic", "Warm-down"}, Column(report, "Interval", "Description").Select(Function(d) CStr(d)).ToArray())
                    End Sub))
        End Using
    End Sub

End Class
