Imports System.Windows.Forms
Imports RowPro.GUI
Imports Rowpro.Realtime.Interop
Imports System.Data

''' <summary>
''' Session Setup (frmSS) opened from the main window's toolbar during a Just Row: a session chosen
''' there is rowed by the stand-in's PM from the sample stroke file, its results reach the user's
''' rowing log through clsSessionA, and Just Row runs again afterwards.
''' </summary>
Public Class SessionSetupTests

    Public Sub New()
        Program.Start()
    End Sub

    ''' <summary>The session screen as the toolbar opened it.</summary>
    Private screen As frmSS

    ''' <summary>Session Setup from the toolbar, with the dialogs answered by the handlers.</summary>
    Private Function SessionSetup(ByVal choose As Action(Of frmSS), ParamArray more() As Func(Of Form, Boolean)) As Dialogs
        Dim answers As New List(Of Func(Of Form, Boolean))
        answers.Add(Function(f As Form)
                        If TypeOf f IsNot frmSS Then Return False
                        screen = CType(f, frmSS)
                        choose(CType(f, frmSS))
                        ' no warm up or down (the sample file is one 614 m piece) but what a plan asks for
                        Field(Of NumericUpDown)(f, "nudWarmUp").Value = Field(Of NumericUpDown)(f, "nudWarmUp").Minimum
                        Field(Of NumericUpDown)(f, "nudWarmDn").Value = Field(Of NumericUpDown)(f, "nudWarmDn").Minimum
                        Click(f, "ubtnRow")
                        Return True
                    End Function)
        answers.AddRange(more)
        Dim dialogs As New Dialogs(answers.ToArray())
        JustRowSession.GetInstance().RunJustRow()
        Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
        Return dialogs
    End Function

    Private Function MainSession() As SessionM
        Return Field(Of SessionM)(screen, "objMainSession")
    End Function

    Private Function RowOf(ByVal userID As Integer) As DataRow
        Dim ds As DataSet = Db.GetDataSet(New DataSet, "SELECT Row.* FROM [Row] INNER JOIN UserRow ON Row.RowID = UserRow.RowID WHERE UserRow.UserID = " & userID)
        Return ds.Tables(0).Rows.Cast(Of DataRow).Single()
    End Function

    <Fact>
    Public Sub SetPieceIsRowedAndLogged()
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        Using dialogs As Dialogs = SessionSetup(
            Sub(ss)
                SelectItem(Field(Of ListView)(ss, "LsvSession"), "500m")
                Field(Of RadioButton)(ss, "ubtnWorkout").Checked = True
            End Sub,
            Dialogs.Press("OK"), Dialogs.Press("OK"), Dialogs.Press("OK"))
            Pump(Function() dialogs.Done)
            Assert.Contains("Start Main Row", dialogs.Texts(1))
            Assert.Contains("Session Finished", dialogs.Texts(3))
        End Using

        Dim row As DataRow = RowOf(id)
        Assert.Equal("500m", row("Format"))
        Assert.InRange(CDbl(row("TotalDistance")), 500, 520)
        Pump(Function() JustRowSession.GetInstance().StartSession.IsRunning())

        ' then a timed piece; the splits of both (time ms/distance m) end on their length, as a PM ends them
        Using dialogs As Dialogs = SessionSetup(
            Sub(ss)
                SelectItem(Field(Of ListView)(ss, "LsvSession"), "1 minute")
                Field(Of RadioButton)(ss, "ubtnWorkout").Checked = True
            End Sub,
            Dialogs.Press("OK"), Dialogs.Press("OK"), Dialogs.Press("OK"))
            Pump(Function() dialogs.Done)
        End Using
        Dim splits As DataTable = Db.GetDataSet(New DataSet, "SELECT * FROM Split WHERE SplitTypeID = 1 ORDER BY RowID, SplitID").Tables(0)
        Assert.Equal({"25859/100", "51391/200", "76602/300", "101476/400", "126013/500", "20000/77.2", "40000/155.2", "60000/234"},
                     splits.Rows.Cast(Of DataRow).Select(Function(r) r("Time") & "/" & Math.Round(CDbl(r("Distance")), 1)))
    End Sub

    ''' <summary>
    ''' A custom session of the user's (as the Custom Session Studio stores one): two pieces without
    ''' rest at work levels 2 and 4, each one segment with its own split and targets in the log.
    ''' </summary>
    <Fact>
    Public Sub CustomSessionIsRowedPieceByPieceAndLogged()
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        Sql("INSERT INTO [Session] (UserID, Name, TypeID, Duration, UnitID, Pace, HR, SPM, PaceTypeID, Intervals) VALUES (?, 'Two pieces', 4, 500, 1, True, False, True, 1, 2)", id)
        Dim sessionID As Integer = Db.GetInteger("SELECT MAX(SessionID) FROM [Session]")
        Sql("INSERT INTO SessionInterval (SessionID, IntervalNo, IntervalType, Duration, [Level]) VALUES (?, 1, 1, 200, 2)", sessionID)
        Sql("INSERT INTO SessionInterval (SessionID, IntervalNo, IntervalType, Duration, [Level]) VALUES (?, 2, 1, 300, 4)", sessionID)
        Sql("INSERT INTO SessionWorkLevel (SessionID, WorkLevelID, Pace, HR, SPM) SELECT ?, WorkLevelID, Pace, HR, SPM FROM SessionWorkLevel WHERE SessionID = 1", sessionID)

        Using dialogs As Dialogs = SessionSetup(
            Sub(ss)
                Field(Of RadioButton)(ss, "ubtnCustom").Checked = True
                SelectItem(Field(Of ListView)(ss, "LsvSession"), "Two pieces")
                Field(Of RadioButton)(ss, "ubtnWorkout").Checked = True
            End Sub,
            Dialogs.Press("OK"), Dialogs.Press("OK"), Dialogs.Press("OK"))
            Pump(Function() dialogs.Done)
            Assert.Contains("Session Finished", dialogs.Texts(3))
        End Using

        Dim row As DataRow = RowOf(id)
        Assert.Equal("Two pieces", row("Format"))
        Dim splits As DataTable = Db.GetDataSet(New DataSet, "SELECT * FROM Split WHERE RowID = " & CStr(row("RowID")) & " AND SplitID > 0 ORDER BY SplitID").Tables(0)
        Assert.Equal(2, splits.Rows.Count)
        Assert.InRange(CDbl(splits.Rows(0)("Distance")), 200, 215)
        Assert.InRange(CDbl(splits.Rows(1)("Distance")), 300, 315)
        Assert.Equal(2L, Db.GetTableCount("SplitTarget", " WHERE RowID = " & CStr(row("RowID"))))
    End Sub

    ''' <summary>clsSessionA.RunCustom gives the session a distance piece for each interval of the custom session.</summary>
    <Fact>
    Public Sub RunCustomGivesTheSessionAPieceForEachInterval()
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        Sql("INSERT INTO [Session] (UserID, Name, TypeID, Duration, UnitID, Pace, HR, SPM, PaceTypeID, Intervals) VALUES (?, 'Two pieces', 4, 500, 1, True, False, True, 1, 2)", id)
        Dim sessionID As Integer = Db.GetInteger("SELECT MAX(SessionID) FROM [Session]")
        Sql("INSERT INTO SessionInterval (SessionID, IntervalNo, IntervalType, Duration, [Level]) VALUES (?, 1, 1, 200, 2)", sessionID)
        Sql("INSERT INTO SessionInterval (SessionID, IntervalNo, IntervalType, Duration, [Level]) VALUES (?, 2, 1, 300, 4)", sessionID)

        Dim rowing As New SessionM(New frmSS.clsMainSessionEnded(Nothing))
        Session().SessionID = sessionID
        Session().RunCustom(rowing)
        Assert.NotNull(rowing.GetPlaylist())
        Assert.Equal(2, rowing.GetPlaylist().Count)
        Assert.All(rowing.GetPlaylist().Cast(Of Object), Sub(s) Assert.IsType(Of DistanceWorkoutSegmentM)(s))
        rowing.Dispose()
    End Sub

    ''' <summary>
    ''' A 500 m race against a pace boat of the user's (as the Pace Boat Studio stores one) in
    ''' lane 3, picked with the lane's button: the display rows both boats, the pace boat at its
    ''' 2:10/500m, and the user's row is logged.
    ''' </summary>
    <Fact>
    Public Sub RaceAgainstAPaceBoatIsRowedAndLogged()
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        Sql("INSERT INTO Boat (BoatID, UserID, Name, Type, Duration, UnitID, VisualID, Split, Gender) VALUES (2, ?, 'Even 2:10', 0, 500, 1, 2, 100, 'F')", id)
        For split As Integer = 1 To 5
            Sql("INSERT INTO BoatSplit (BoatID, SplitNo, Pace, SPM, DutyCycle) VALUES (2, ?, 130, 24, 40)", split)
        Next
        Dim shown As String = Nothing

        Using dialogs As Dialogs = SessionSetup(
            Sub(ss)
                Field(Of RadioButton)(ss, "ubtnRace").Checked = True
                Field(Of Button)(Field(Of uclLaneButton)(ss, "uclLane3"), "btnLane").PerformClick()
            End Sub,
            Function(f As Form)
                If TypeOf f IsNot frmLaneOption Then Return False
                Field(Of RadioButton)(f, "rdbPaceBoat").Checked = True
                Click(f, "btnSelect")
                Return True
            End Function,
            Dialogs.Press("OK"),
            Function(f As Form)
                shown = Display()
                Click(f, "btnOK")
                Return True
            End Function,
            Dialogs.Press("OK"))
            Pump(Function() dialogs.Done)
        End Using

        ' the user's 500 m took the sample's 127 s; the pace boat needs 130 s and is short of home
        Dim row As DataRow = RowOf(id)
        Assert.InRange(CDbl(row("TotalTime")), 126000, 129000)
        Assert.InRange(CDbl(row("TotalDistance")), 500, 520)
        Assert.Matches("Lane 3  Even 2:10  pace boat: 4[89]\d m", shown)
    End Sub

    ''' <summary>
    ''' A lane's Past Row before any row is logged: Select says there is none to choose and the
    ''' lane's dialog stays open for another choice.
    ''' </summary>
    <Fact>
    Public Sub LaneOptionStaysOpenWhenThereIsNothingToSelect()
        NewUser("Ann", "Lee")
        Dim stays As Boolean
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmSS Then Return False
                Field(Of RadioButton)(f, "ubtnRace").Checked = True
                Field(Of Button)(Field(Of uclLaneButton)(f, "uclLane3"), "btnLane").PerformClick()
                Click(f, "ubtnCancel")
                Return True
            End Function,
            Function(f As Form)
                If TypeOf f IsNot frmLaneOption Then Return False
                Field(Of RadioButton)(f, "rdbPastRow").Checked = True
                Click(f, "btnSelect")
                stays = (f.DialogResult = DialogResult.None)
                Field(Of RadioButton)(f, "rdbClear").Checked = True
                Click(f, "btnSelect")
                Return True
            End Function,
            Dialogs.Press("OK"))
            JustRowSession.GetInstance().RunJustRow()
            Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
            Pump(Function() dialogs.Done)
            Assert.Contains("There are no Past Row's available to select.", dialogs.Texts(2))
        End Using
        Assert.True(stays)
    End Sub

    ''' <summary>
    ''' Today's session of a training plan made from a template (as the plan wizard's last step
    ''' makes it), with the plan's warm up and down: the row is logged as the plan's session.
    ''' </summary>
    <Fact>
    Public Sub TrainingPlanDayIsRowedAndLoggedAgainstThePlan()
        Program.Start(SteadyRow(20), 2000)
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        ' template 101 rows a 15 minute aerobic row on day 3
        GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {101, "Keep fit", Today.AddDays(-2)})
        Dim planSession As Integer = Db.GetInteger("SELECT TrainingPlanSessionID FROM TrainingPlanSession WHERE [Day] = 3")

        Using dialogs As Dialogs = SessionSetup(
            Sub(ss) Field(Of RadioButton)(ss, "ubtnTrainingPlan").Checked = True,
            Dialogs.Press("OK", "Close"), Dialogs.Press("OK"), Dialogs.Press("OK"))
            Pump(Function() dialogs.Done)
            Assert.Contains("Session Finished", dialogs.Texts(3))
        End Using

        Dim row As DataRow = RowOf(id)
        Assert.Equal("Aerobic row", row("Format"))
        Assert.InRange(CDbl(row("TotalTime")), 900000, 903000)
        Assert.Equal(CInt(row("RowID")), Db.GetInteger("SELECT RowID FROM TrainingPlanSessionRow WHERE TrainingPlanSessionID = " & planSession))
    End Sub

    ''' <summary>
    ''' A plan's time trial day (the 2000 m that ends a distance training plan) offers the set
    ''' piece of its length as the time trial, and can be rowed.
    ''' </summary>
    <Fact>
    Public Sub TrainingPlanTimeTrialDayOffersItsSetPiece()
        NewUser("Ann", "Lee")
        ' template 601 (distance training, 5 weeks) holds its time trial on day 34
        GetType(frmMain).Assembly.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {601, "2000m", Today.AddDays(-33)})
        Dim trial As String = Nothing, rowable As Boolean
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmSS Then Return False
                Field(Of RadioButton)(f, "ubtnTrainingPlan").Checked = True
                If Field(Of ComboBox)(f, "comTTSelection").Visible Then trial = Field(Of ComboBox)(f, "comTTSelection").Text
                rowable = Field(Of Button)(f, "ubtnRow").Enabled
                Click(f, "ubtnCancel")
                Return True
            End Function)
            JustRowSession.GetInstance().RunJustRow()
            Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
            Pump(Function() dialogs.Done)
        End Using
        Assert.Equal("2000m", trial)
        Assert.True(rowable)
    End Sub

    ''' <summary>
    ''' With no user (a new installation) the set piece is rowed as one, and the closing prompt
    ''' says it could not be saved to a log; nothing is logged.
    ''' </summary>
    <Fact>
    Public Sub GuestRowsASetPieceThatIsNotLogged()
        Using dialogs As Dialogs = SessionSetup(
            Sub(ss) Assert.True(Field(Of Panel)(ss, "pnlWarmUpDn").Enabled),
            Dialogs.Press("OK"), Dialogs.Press("OK"), Dialogs.Press("OK"))
            Pump(Function() dialogs.Done)
            Assert.Contains("Start Main Row", dialogs.Texts(1))
            Assert.Contains("As this session could not be saved to your log", dialogs.Texts(3))
        End Using
        Assert.Equal(0L, Db.GetTableCount("Row", " "))
    End Sub

    ''' <summary>Stop Row during a set piece ends it as stopped; what was rowed is logged.</summary>
    <Fact>
    Public Sub StopRowStopsTheSetPieceAndLogsWhatWasRowed()
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        Dim rowed As Double
        Using dialogs As Dialogs = SessionSetup(
            Sub(ss) SelectItem(Field(Of ListView)(ss, "LsvSession"), "500m"),
            Dialogs.Press("OK"),
            Function(f As Form)
                rowed = CType(MainSession.GetPlaylist()(0), SegmentM).GetResults(0).Distance
                Click(f, "btnOK")
                Return True
            End Function)
            Pump(Function() MainSession() IsNot Nothing AndAlso MainSession.IsRunning() AndAlso CType(MainSession.GetPlaylist()(0), SegmentM).GetResults(0).Distance > 200)
            Field(Of ToolStripButton)(Main, "tsbStopRow").PerformClick()
            Pump(Function() dialogs.Done)
            Assert.StartsWith("Session Stopped", dialogs.Texts(2))
            Assert.Contains("Your rowing Session has been stopped.", dialogs.Texts(2))
            Assert.Contains("Main Row | Stopped", dialogs.Texts(2))
        End Using

        Dim row As DataRow = RowOf(id)
        Assert.InRange(rowed, 200, 300)
        Assert.Equal(Math.Round(rowed), CDbl(row("TotalDistance")))
        Pump(Function() JustRowSession.GetInstance().StartSession.IsRunning())
    End Sub

End Class
