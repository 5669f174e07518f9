Imports System.Globalization
Imports System.Threading

''' <summary>
''' The Jet SQL rules the jobs rest on, run against statements taken from the code (the sql*
''' fields of RowPro.Database and the GUI's statements) on a copy of the blank database.
''' </summary>
Public Class SqlTranslationTests
    Implements IDisposable

    Private ReadOnly t As New TestDatabase
    Private ReadOnly culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = culture
        t.Dispose()
    End Sub

    <Fact>
    Public Sub ParametersBindByPositionAndARepeatedNameCountsOnce()
        ' GetDataReader passes every value as text; @SessionId appears twice and is one parameter.
        ' Session 1's own levels but 0 (with -1, the ranges), none from the defaults.
        Dim params As clsDatabase.typParameters() = Nothing
        t.Db.AddParameterToArray(params, "SessionId", 1, OleDbType.Integer)
        Dim levels As New List(Of Integer)
        Dim dr As OleDbDataReader = t.Db.GetDataReader(t.Db.sqlGetCustomSessionWorkLevels, params)
        While dr.Read()
            levels.Add(dr.GetInt32(0))
        End While
        dr.Close()
        Assert.Equal(New Integer() {-1, 1, 2, 3, 4, 5, 6, 7}, levels.ToArray())

        ' [@SessionID] and [@WorkLevelID] come first; the later @WorkLevelID and @SessionID reuse them.
        ' Session 99 has no level 3, so session 1's targets answer.
        Dim targets As DataTable = t.Table(t.Db.sqlGetCustomTargets, 99, 3)
        Assert.Equal(1, targets.Rows.Count)
        Assert.Equal(145.0, targets.Rows(0)("Pace"))
        Assert.Equal(5.0, targets.Rows(0)("PaceAdj"))

        ' Too few values is Jet's error.
        Dim ex As Exception = Record.Exception(Function() t.Table(t.Db.sqlGetCustomTargets, 99))
        Assert.IsType(Of OleDbException)(ex)
    End Sub

    <Fact>
    Public Sub TextJoinsAndNumberFunctionsFormatTheSetPieceDurations()
        ' trim(str(..)) + ' ' + ..., Duration \ 60, mod, mid/len, a parenthesised UNION ordered by
        ' its columns' names.
        Dim durations As DataTable = t.Table(t.Db.sqlGetDurations)
        Dim rows As New List(Of String)
        For Each r As DataRow In durations.Rows
            rows.Add(r("Description") & "|" & r("DurationValue"))
        Next
        Assert.Equal("2000 m|1-2000", rows(2))
        Assert.Contains("30:00 min|2-1800", rows)
        Assert.Contains("1:00 min|2-60", rows)
        Assert.Equal("60:00 min|2-3600", rows(rows.Count - 1))

        ' + joins text and yields Null when a part is Null; & treats Null as empty text.
        t.AddUser(1, "Ann", "Lee")
        t.Execute("UPDATE [User] SET Surname = NULL WHERE UserID = 1")
        Dim users As DataTable = t.Table("SELECT User.UserID, TRIM(FirstNames + ' ' + Surname) AS Login, " &
            "(SELECT COUNT(*) & ' rows' FROM UserRow WHERE UserRow.UserID = [User].UserID) AS NoRows, " &
            "ASC(LCASE(TRIM(FirstNames + ' ' + Surname))) AS DisplayOrder, Origin FROM [User] WHERE User.UserID <> 0 ")
        Assert.Equal(DBNull.Value, users.Rows(0)("Login"))
        Assert.Equal("0 rows", users.Rows(0)("NoRows"))
    End Sub

    <Fact>
    Public Sub DateFunctionsServeTheTrainingPlanQueries()
        t.AddUser(1, "Ann", "Lee")
        Dim start As Date = Date.Today.AddDays(-1)
        t.AddPlan(1, 1, start, 703)

        ' DateAdd against Now(): the plan is current.
        Dim params As clsDatabase.typParameters() = Nothing
        t.Db.AddParameterToArray(params, "UserID", 1, OleDbType.Integer)
        Assert.Equal(1, t.Db.GetInteger(t.Db.sqlGetCurrentValidPlan, params))

        ' Format(DateAdd('d', Day - 1, StartDate), ...), Mid/Chr(9) joins and Weekday(.., 2) in InStr.
        Dim sessions As DataTable = t.Table(t.Db.sqlGetAllCurrentPlanSessions, 1)
        Dim first As DataRow = sessions.Rows(0)
        Assert.Equal(Format(start, "ddd, d MMM"), first("SessionDate"))
        Assert.Equal(Format(start, "ddd").Substring(0, 3) & " " & Format(start, "dd") & vbTab & "Steady" & vbTab & "Steady distance", first("Selection"))
        For Each r As DataRow In sessions.Rows
            Dim day As Date = start.AddDays(CInt(r("TrainingPlanSessionID")) - 1)
            Assert.Equal(If(Weekday(day, FirstDayOfWeek.Monday) = 7, "Opt", ""), r("Optional"))
        Next

        ' DateDiff('d', StartDate, Date()) picks today's session (plan day 2) as day 4 of the window.
        Dim today As DataTable = t.Table(t.Db.sqlGetCurrentPlanSessions, 1, 4)
        Assert.Equal(1, today.Rows.Count)
        Assert.Equal("AT", today.Rows(0)("TrainingType"))

        ' A #month/day/year# literal.
        Assert.Equal(1, t.Db.GetInteger("SELECT COUNT(*) FROM TrainingPlan WHERE StartDate > #12/31/1999#"))
    End Sub

    <Fact>
    Public Sub NestedOuterJoinsUnionsAndTopReadTheLogs()
        t.AddUser(1, "Ann", "Lee")
        t.AddUser(2, "Bob", "Day")
        t.AddRow(1, 1, #3/1/2008 10:00:00 AM#, 2000, 480000, 3)
        t.AddRow(1, 2, #3/2/2008 10:00:00 AM#, 2000, 490000)
        t.AddRow(2, 3, #3/3/2008 10:00:00 AM#, 2000, 470000, 2)
        t.Execute("Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,@TypeId,@NoteValue)", 1, 5, "fast")

        ' (User INNER JOIN (SessionOrigin RIGHT JOIN (Row RIGHT JOIN UserRow ..))), IIF(ISNULL((subquery))).
        Dim mine As DataTable = t.Table(t.Db.sqlGetUserRowsByDuration, 1, 2000, 0)
        Assert.Equal(1, mine.Rows.Count)
        Assert.Equal("03/01/2008 fast", mine.Rows(0)("Name"))
        Assert.Equal("Ann  Lee", mine.Rows(0)("UserName"))
        Dim others As DataTable = t.Table(t.Db.sqlGetOthersRowsByDuration, 1, 0, 470000)
        Assert.Equal(3, others.Rows(0)("ID"))
        Assert.Equal("Bob Day (Manual)", others.Rows(0)("Detail"))

        ' TOP 20 over boat 1's splits; (SELECT ..) UNION (SELECT ..) ORDER BY 1.
        Assert.Equal(20, t.Table(t.Db.sqlGetPaceBoatSplits, 1).Rows.Count)
        Dim pieces As DataTable = t.Table(t.Db.sqlGetSetPiece)
        Assert.Equal(12, pieces.Rows.Count)
        Assert.Equal("500 m", pieces.Select("Name = '500m'")(0)("Duration"))
    End Sub

    <Fact>
    Public Sub DeletesAndUpdatesOverJoinsTouchOneTable()
        t.AddUser(1, "Ann", "Lee")
        t.AddUser(2, "Bob", "Day")
        t.AddRow(1, 1, #3/1/2008#, 2000, 480000)
        t.AddRow(2, 2, #3/2/2008#, 2000, 490000)

        ' DELETE DistinctRow [Row].* FROM [Row] INNER JOIN UserRow: only user 1's row goes (its
        ' link and splits with it, by the relations).
        Assert.Equal(1, t.Execute(t.Db.sqlDeleteUserRows, 1))
        Assert.Equal(1L, t.Db.GetTableCount("Row"))
        Assert.Equal(1L, t.Db.GetTableCount("UserRow"))

        ' clsSessionA's clean-up: DELETE Split.* FROM Row RIGHT JOIN Split .. WHERE Row.RowID Is Null.
        t.Execute("DELETE Split.* FROM Row RIGHT JOIN Split ON Row.RowID = Split.RowID WHERE Row.RowID Is Null")
        Assert.Equal(2L, t.Db.GetTableCount("Split"))
        Assert.Equal(0L, t.Db.GetTableCount("Split", "WHERE RowID = 1"))

        ' UPDATE ([Row] INNER JOIN UserRow ..) INNER JOIN [User] .. SET: only the user's own rows.
        t.AddRow(1, 3, #3/3/2008#, 2000, 480000)
        t.Execute("UPDATE [User] SET FirstNames = 'Robert' WHERE UserID = 2")
        t.Execute(t.Db.sqlUpdateUserInRow, 2)
        Assert.Equal("Robert Day", t.Db.GetString("SELECT Name FROM [Row] WHERE RowID = 2"))
        Assert.Equal("Ann Lee", t.Db.GetString("SELECT Name FROM [Row] WHERE RowID = 3"))

        ' clsSessionA: UPDATE over a LEFT JOIN sets the row's format from its plan session.
        t.Execute("INSERT INTO TrainingPlan (TrainingPlanID, UserID) VALUES (1, 2)")
        t.Execute("INSERT INTO TrainingPlanSession (TrainingPlanSessionID, TrainingPlanID, [Day], RowDescription) VALUES (5, 1, 1, '4x500m')")
        t.Execute("INSERT INTO TrainingPlanSessionRow (TrainingPlanSessionID, RowID) VALUES(@TrainingPlanSessionID, @RowID)", 5, 2)
        t.Execute("UPDATE TrainingPlanSession LEFT JOIN ([Row] RIGHT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID SET Row.Format = RowDescription WHERE Row.RowID = @RowID", 2)
        Assert.Equal("4x500m", t.Db.GetString("SELECT Format FROM [Row] WHERE RowID = 2"))
    End Sub

    <Fact>
    Public Sub NextIdAndYesNoValuesFollowJet()
        ' IIf(IsNull(Max([T]![F])),1,Max([T]![F])+1)
        Assert.Equal(1L, t.Db.GetNextID("TrainingPlan", "TrainingPlanID"))
        Assert.Equal(11L, t.Db.GetNextID("Boat", "BoatID"))

        ' A Yes/No value is stored as -1, compares with True and reads back as a Boolean.
        t.Execute("UPDATE [Session] SET ChallengeMode = @ChallengeMode WHERE SessionID = 1", True)
        Assert.Equal(1, t.Db.GetInteger("SELECT COUNT(*) FROM [Session] WHERE ChallengeMode = -1"))
        Assert.Equal(1, t.Db.GetInteger("SELECT COUNT(*) FROM [Session] WHERE ChallengeMode = True"))
        Dim session As DataTable = t.Table(t.Db.sqlGetCustomSession, 1)
        Assert.Equal(True, session.Rows(0)("ChallengeMode"))
        ' Pace AND SPM in a select list gives Jet's -1.
        Assert.Equal(-1, t.Db.GetInteger("SELECT Pace AND SPM as HasTargets FROM [Session] WHERE SessionID = 1"))
    End Sub

    <Fact>
    Public Sub AnotherConnectionWritesAtOnceWhileATransactionIsOpen()
        ' clsSessionA.SaveRow, segment by segment: CreateSplit writes the split on a connection of
        ' its own while the row's transaction, which holds the strokes, is open; Jet let it in at
        ' once. Each segment numbers its strokes from 1. All stand after the commit.
        t.Execute("INSERT INTO [Row] (RowID) VALUES (9)")
        Using conRow As New OleDbConnection(t.Db.DBConnectionString)
            conRow.Open()
            Dim tscRow As OleDbTransaction = conRow.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim cmdRow As New OleDbCommand(t.Db.sqlCreateStroke, conRow, tscRow)
            For segment As Integer = 1 To 2
                Dim watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                t.Execute(t.Db.sqlCreateSplit, 9, 1, 1, 60000, 250, 24, 2.1, 150, 50, 200, 0)
                Assert.InRange(watch.ElapsedMilliseconds, 0, 5000)
                cmdRow.Parameters.Clear()
                For Each v As Object In New Object() {9, 1, 2500, 10.5, 40, 24, 2.1, 150, 1, 200}
                    cmdRow.Parameters.AddWithValue("@p", v)
                Next
                cmdRow.ExecuteNonQuery()
            Next
            tscRow.Commit()
        End Using
        Assert.Equal(2, t.Db.GetInteger("SELECT COUNT(*) FROM Stroke WHERE RowID = 9"))
        Assert.Equal(2, t.Db.GetInteger("SELECT COUNT(*) FROM Split WHERE RowID = 9"))
    End Sub
End Class
