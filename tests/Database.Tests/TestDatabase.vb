''' <summary>
''' A fresh copy of the blank database in its own application folder, opened through
''' RowPro.Database as the program opens it, with small helpers to run statements.
''' </summary>
Public Class TestDatabase
    Implements IDisposable

    ''' <summary>
    ''' Each instance works in its own temp folder named with a fresh GUID, so tests never share a
    ''' database file. The trailing "/" lets later paths be built by plain concatenation, such as
    ''' AppDir &amp; "Backups".
    ''' </summary>
    Public ReadOnly AppDir As String
    Public ReadOnly Db As clsDatabase

    Public Sub New()
        AppDir = Path.Combine(Path.GetTempPath(), "rowpro-db-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(AppDir & "Backups")
        ' The blank database comes from the Backups folder beside the test assembly. File.Copy
        ' throws if it is missing, so construction fails before clsDatabase is created.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Backups", "Blank.rpb"), AppDir & "Backups/Blank.rpb")
        Db = New clsDatabase(AppDir, "", False)
    End Sub

    ''' <summary>Runs a statement with its parameters in order.</summary>
    Public Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
        Return Run(Db.DBConnectionString, Sql, Values)
    End Function

    ''' <summary>Runs a statement on a database with its parameters in order.</summary>
    Public Shared Function Run(ByVal Connection As String, ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
        ' OleDb binds parameters by position, not name. The "@p0", "@p1" names are only labels, so
        ' Values must follow the order in which the placeholders appear in Sql. Each call opens
        ' and closes its own connection and returns the affected row count.
        Using cnn As New OleDbConnection(Connection)
            Dim cmd As New OleDbCommand(Sql, cnn)
            For i As Integer = 0 To Values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            cnn.Open()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Table(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Dim dt As New DataTable
        Using cnn As New OleDbConnection(Db.DBConnectionString)
            ' Parameters bind by position as in Run. Fill opens the closed connection itself, and
            ' a query with no rows still yields a table with its columns.
            Dim da As New OleDbDataAdapter(Sql, cnn)
            For i As Integer = 0 To Values.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>A user made as frmNewUser makes one.</summary>
    Public Sub AddUser(ByVal UserID As Integer, ByVal FirstNames As String, ByVal Surname As String)
        Execute(Db.sqlCreateUser, UserID, Surname, FirstNames, 1, 0)
    End Sub

    ''' <summary>A manual row (as frmRowingLogManual stores one) with two splits and, optionally, strokes.</summary>
    Public Sub AddRow(ByVal UserID As Integer, ByVal RowID As Integer, ByVal RowDate As Date, ByVal Distance As Integer, ByVal TimeMs As Integer, Optional ByVal Strokes As Integer = 0)
        ' VB's "/" gives a Double, so the pace is seconds per metre. For example, 480000 ms over
        ' 2000 m gives 0.24.
        Execute(Db.sqlCreateManualRow, RowID, 1, 6, 1, RowDate, Distance, TimeMs, TimeMs / 1000 / Distance, 200, 100, "Manual", UserID)
        Execute(Db.sqlCreateUserRow, UserID, RowID)
        ' The two splits sit at the halfway point and the end. For 480000 ms and 2000 m they are
        ' (240000, 1000) and (480000, 2000).
        For s As Integer = 1 To 2
            Execute(Db.sqlCreateSplit, RowID, s, 1, TimeMs / 2 * s, Distance / 2 * s, 24, TimeMs / 1000 / Distance, 150, 50, 200, 0)
        Next
        ' Each stroke is 2500 ms and 10.5 m past the previous one; with Strokes = 0 no stroke is
        ' written.
        For s As Integer = 1 To Strokes
            Execute(Db.sqlCreateStroke, RowID, s, s * 2500, s * 10.5, 40, 24, TimeMs / 1000 / Distance, 150, 1, 200)
        Next
    End Sub

    ''' <summary>A plan made from a template with modTrainingPlan's statements; its sessions' ids are their days.</summary>
    Public Sub AddPlan(ByVal UserID As Integer, ByVal PlanID As Integer, ByVal StartDate As Date, ByVal TemplateID As Integer)
        ' If no Template row matches TemplateID, the SELECT yields nothing and no plan is
        ' inserted.
        Execute("INSERT INTO TrainingPlan ( TrainingPlanID, UserID, Description, StartDate, TotalDays, TrainingLevelID, TrainingFocusID, TrainingPeriods, MesoCycle, MentalFocus, OptionalDays, Source ) " &
                "SELECT @TrainingPlanID, @UserID, @Description AS Description, @StartDate as StartDate, Template.TotalDays, Template.TrainingLevelID, Template.TrainingFocusID, Template.TrainingPeriods, Template.MesoCycle, Template.MentalFocus, Template.OptionalDays, 'Wizard' " &
                "FROM Template WHERE Template.TemplateID = @TemplateID", PlanID, UserID, "Plan", StartDate, TemplateID)
        ' The offset is -TemplateID * 1000, so template 703 gives -703000. Session ids equal their
        ' days only where template session ids are TemplateID * 1000 plus the day.
        Execute("INSERT INTO TrainingPlanSession (TrainingPlanSessionID, TrainingPlanID, [Day], RowDescription, TrainingType, EventTypeID, Duration, IntervalReps, IntervalDuration, IntervalRest ) " &
                "SELECT TemplateSessionID + @Offset, @TrainingPlanID, TemplateSession.[Day], TemplateSession.RowDescription, TemplateSession.TrainingType, TemplateSession.EventTypeID, TemplateSession.Duration, TemplateSession.IntervalReps, TemplateSession.IntervalDuration, TemplateSession.IntervalRest " &
                "FROM TemplateSession WHERE TemplateSession.TemplateID = @TemplateID ORDER BY TemplateSession.[Day] ", -TemplateID * 1000, PlanID, TemplateID)
        Execute("UPDATE [User] SET [User].CurrentTrainingPlanID = @TrainingPlanID WHERE [User].UserID = @UserID ", PlanID, UserID)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Any exception is ignored, so a folder that cannot be removed stays in the temp
            ' directory.
            Directory.Delete(AppDir, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
