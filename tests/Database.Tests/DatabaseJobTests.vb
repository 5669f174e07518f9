''' <summary>
''' RowPro.Database's own jobs: upgrading an older database file, reading and writing through
''' GetDataReader/ExecuteNonQuery, and moving a user's or the system's data between databases.
''' </summary>
Public Class DatabaseJobTests

    ''' <summary>
    ''' Builds an older file by undoing parts of the current schema in a fresh test database,
    ''' upgrades it, and checks that each removed part is back, the existing user survives, and a
    ''' backup named after the old version is written. It then checks that a second upgrade at the
    ''' current version writes no backup.
    ''' </summary>
    <Fact>
    Public Sub UpgradeDatabaseBringsAnOlderFileUpToTheSchema()
        Using t As New TestDatabase
            t.Db.GetFullDBName()
            ' An older file: a table, a column, a lookup row and the demo's boats missing, an older
            ' version number.
            t.Execute("DROP TABLE HRCues")
            t.Execute("ALTER TABLE [User] DROP COLUMN PaceTypeId")
            t.Execute("DELETE FROM SessionOrigin WHERE SessionOriginID = 21")
            t.Execute("DELETE FROM Boat WHERE BoatID IN (5, 8, 9, 10)")
            ' 2100 is below clsDatabase.DatabaseVersion, so UpgradeDatabase has work to do; the
            ' backup checked below carries this number in its name, Rowing-2100.rpb.
            t.Execute("UPDATE RowProGeneral SET DBVersion = 2100")
            ' The user is added while PaceTypeId is missing, so the check below shows the restored
            ' column is filled for existing rows, here with 1.
            t.AddUser(1, "Ann", "Lee")

            t.Db.UpgradeDatabase(True)

            Assert.Equal(clsDatabase.DatabaseVersion, t.Db.GetInteger("SELECT DBVersion FROM RowProGeneral"))
            Assert.Equal(5L, t.Db.GetTableCount("HRCues"))
            Assert.Equal(1, t.Db.GetInteger("SELECT PaceTypeId FROM [User] WHERE UserID = 1"))
            Assert.Equal("Venue", t.Db.GetString("SELECT Description FROM SessionOrigin WHERE SessionOriginID = 21"))
            ' The four deleted boat IDs must again own 16 BoatSplit rows in all after the upgrade.
            Assert.Equal(16L, t.Db.GetTableCount("BoatSplit", "WHERE BoatID IN (5, 8, 9, 10)"))
            Assert.Equal("Ann", t.Db.GetString("SELECT FirstNames FROM [User] WHERE UserID = 1"))
            Assert.True(File.Exists(t.AppDir & "Backups/Rowing-2100.rpb"))

            ' At the current version nothing more happens.
            File.Delete(t.AppDir & "Backups/Rowing-2100.rpb")
            ' The backup is deleted first, so its absence afterwards shows this call wrote
            ' nothing: DBVersion is now current.
            t.Db.UpgradeDatabase(True)
            Assert.False(File.Exists(t.AppDir & "Backups/Rowing-2100.rpb"))
        End Using
    End Sub

    ''' <summary>
    ''' Inserts a user through a command the test builds and opens itself, then reads it back
    ''' through GetDataReader with a parameter array. It repeats the same insert to check what a
    ''' failure's message carries.
    ''' </summary>
    <Fact>
    Public Sub GetDataReaderAndExecuteNonQueryWorkOnTheBlankDatabase()
        Using t As New TestDatabase
            Dim cnn As New OleDbConnection(t.Db.DBConnectionString)
            Dim cmd As New OleDbCommand(t.Db.sqlCreateUser, cnn)
            cmd.Parameters.Add("@UserID", OleDbType.Integer).Value = 1
            cmd.Parameters.Add("@Surname", OleDbType.VarChar).Value = "Lee"
            cmd.Parameters.Add("@FirstNames", OleDbType.VarChar).Value = "Ann"
            cmd.Parameters.Add("@VisualID", OleDbType.Integer).Value = 1
            cmd.Parameters.Add("@Origin", OleDbType.Integer).Value = 0
            ' The connection stays open until the end of the test, so both ExecuteNonQuery calls
            ' get a command whose connection is already open.
            cnn.Open()
            t.Db.ExecuteNonQuery(cmd)

            Dim params As clsDatabase.typParameters() = Nothing
            ' The name has no @, unlike the insert's parameters, yet the lookup still finds user
            ' 1.
            t.Db.AddParameterToArray(params, "UserID", 1, OleDbType.Integer)
            Dim dr As OleDbDataReader = t.Db.GetDataReader(t.Db.sqlGetUserDetails, params)
            Assert.True(dr.Read())
            Assert.Equal("Ann", dr("FirstNames"))
            ' Birthday was not among the insert's parameters, yet it reads back as today's date.
            Assert.Equal(Date.Today, dr("Birthday"))
            dr.Close()

            ' A failing statement is raised with its text and parameters.
            Dim ex As Exception = Record.Exception(Sub() t.Db.ExecuteNonQuery(cmd))
            ' The second run repeats UserID 1 and fails; its message must hold the statement text
            ' and each parameter as "name :- value".
            Assert.Contains("INSERT INTO [User]", ex.Message)
            Assert.Contains("@FirstNames :- Ann", ex.Message)
            cnn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Both databases hold a user 1, so the imported user must take the target's next user ID, 2.
    ''' Her row, its three strokes, its note, its exact date and time and all 20 sessions of her
    ''' plan must follow her under new IDs.
    ''' </summary>
    <Fact>
    Public Sub UserFileExportImportCopiesAUserWithRowsToAnotherDatabase()
        Using source As New TestDatabase, target As New TestDatabase
            source.AddUser(1, "Ann", "Lee")
            source.AddRow(1, 1, #3/1/2008 10:00:00 AM#, 2000, 480000, 3)
            source.Execute("Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,@TypeId,@NoteValue)", 1, 0, "good")
            source.AddPlan(1, 1, #3/1/2008#, 101)
            target.AddUser(1, "Bob", "Day")
            target.AddRow(1, 1, #3/2/2008#, 5000, 1200000)
            ' Fixes the ID the imported user receives, which the first assertion expects to be 2.
            target.Execute("UPDATE RowProGeneral SET NextUserID = 2")

            Dim file As String = source.AppDir & "ExportUserData-Ann"
            Dim uf As New UserFile(source.Db)
            uf.Export(source.Db.DBConnectionString, 1, file, UserFile.UserFileVersion.Version_2205)
            Dim imp As New UserFile(target.Db)
            imp.Import(target.Db.DBConnectionString, file)

            Assert.Equal(2, target.Db.GetInteger("SELECT UserID FROM [User] WHERE FirstNames = 'Ann'"))
            Assert.Equal(1L, target.Db.GetTableCount("UserRow", "WHERE UserID = 2"))
            Dim rowID As Integer = target.Db.GetInteger("SELECT RowID FROM UserRow WHERE UserID = 2")
            Assert.Equal(3L, target.Db.GetTableCount("Stroke", "WHERE RowID = " & rowID))
            Assert.Equal("good", target.Db.GetString("SELECT [Value] FROM RowNote WHERE RowID = " & rowID))
            ' The time of day, 10:00, must survive the round trip, not only the date.
            Assert.Equal(#3/1/2008 10:00:00 AM#, target.Db.GetDate("SELECT RowDate FROM [Row] WHERE RowID = " & rowID))
            Assert.Equal(20L, target.Db.GetTableCount("TrainingPlanSession", "WHERE TrainingPlanID IN (SELECT TrainingPlanID FROM TrainingPlan WHERE UserID = 2)"))
        End Using
    End Sub

    ''' <summary>
    ''' Two rows are linked to the same plan session. After import, each row must keep its own
    ''' strokes and splits, and both links must remain with no extra ones.
    ''' </summary>
    <Fact>
    Public Sub UserFileImportKeepsEachRowsOwnDataAndEveryRowOfAPlanSession()
        Using source As New TestDatabase, target As New TestDatabase
            source.AddUser(1, "Ann", "Lee")
            source.AddRow(1, 1, #3/1/2008#, 2000, 480000, 3)
            source.AddRow(1, 2, #3/2/2008#, 5000, 1200000)
            source.AddPlan(1, 1, #3/1/2008#, 101)
            ' Both rows were rowed for the plan's first session.
            Dim sessionID As Integer = source.Db.GetInteger("SELECT MIN(TrainingPlanSessionID) FROM TrainingPlanSession")
            source.Execute("INSERT INTO TrainingPlanSessionRow (TrainingPlanSessionID, RowID) VALUES(@TrainingPlanSessionID, @RowID)", sessionID, 1)
            source.Execute("INSERT INTO TrainingPlanSessionRow (TrainingPlanSessionID, RowID) VALUES(@TrainingPlanSessionID, @RowID)", sessionID, 2)

            ' The target's next RowID is 1: file row 1 becomes 2, the file ID of the second row.
            Dim file As String = source.AppDir & "ExportUserData-Ann"
            Call New UserFile(source.Db).Export(source.Db.DBConnectionString, 1, file, UserFile.UserFileVersion.Version_2205)
            Call New UserFile(target.Db).Import(target.Db.DBConnectionString, file)

            ' Following the mapping above, file row 1 becomes 2 and keeps its 3 strokes, and file
            ' row 2 becomes 3 with no strokes and its 2 splits. Resolving IDs in the wrong order
            ' would move the strokes to row 3.
            Assert.Equal(3L, target.Db.GetTableCount("Stroke", "WHERE RowID = 2"))
            Assert.Equal(0L, target.Db.GetTableCount("Stroke", "WHERE RowID = 3"))
            Assert.Equal(2L, target.Db.GetTableCount("Split", "WHERE RowID = 3"))
            Assert.Equal(2L, target.Db.GetTableCount("TrainingPlanSessionRow", "WHERE RowID IN (2, 3)"))
            ' A total of exactly 2 shows the import adds no duplicate links.
            Assert.Equal(2L, target.Db.GetTableCount("TrainingPlanSessionRow"))
        End Using
    End Sub

    ''' <summary>
    ''' Copies a race with its one row and a visual theme. The race's Duration is expected to equal
    ''' 2000, the value given to AddRow for that row.
    ''' </summary>
    <Fact>
    Public Sub SystemFileExportImportCopiesRacesToAnotherDatabase()
        Using source As New TestDatabase, target As New TestDatabase
            source.AddUser(1, "Ann", "Lee")
            source.AddRow(1, 1, #3/1/2008#, 2000, 480000)
            source.Execute(source.Db.sqlCreateRace, 1, 10, #3/1/2008#, "Club race", 1, 0)
            source.Execute(source.Db.sqlCreateRaceRow, 1, 1, 0)
            source.Execute("INSERT INTO VisualTheme (VisualThemeID, Description, VisualID) VALUES (@VisualThemeID, @Description, @VisualID)", 1, "Club", 2)

            Dim file As String = source.AppDir & "ExportSystemData"
            Dim sf As New SystemFile(source.Db)
            sf.Export(source.Db.DBConnectionString, file, SystemFile.SystemFileVersion.Version_2205)
            sf = New SystemFile(target.Db)
            sf.Import(target.Db.DBConnectionString, file)
            ' Recomputes race durations after import; the Duration assertion below depends on this
            ' call.
            target.Db.UpdateRaceDurations()

            Assert.Equal("Club race", target.Db.GetString("SELECT Description FROM Race WHERE RaceID = 1"))
            Assert.Equal(2000, target.Db.GetInteger("SELECT Duration FROM Race WHERE RaceID = 1"))
            ' The theme's visual is 2 in the source but is looked up as 7 in the target, so the
            ' import must give it a new VisualID there.
            Assert.Equal("Club", target.Db.GetString("SELECT Description FROM VisualTheme WHERE VisualID = 7"))
        End Using
    End Sub

    ''' <summary>
    ''' The same ID check as the user-file import, with both rows attached to one race instead of a
    ''' plan session.
    ''' </summary>
    <Fact>
    Public Sub SystemFileImportKeepsEachRowsOwnSplitsAndStrokes()
        Using source As New TestDatabase, target As New TestDatabase
            source.AddUser(1, "Ann", "Lee")
            source.AddRow(1, 1, #3/1/2008#, 2000, 480000, 3)
            source.AddRow(1, 2, #3/2/2008#, 5000, 1200000)
            source.Execute(source.Db.sqlCreateRace, 1, 10, #3/1/2008#, "Club race", 1, 0)
            source.Execute(source.Db.sqlCreateRaceRow, 1, 1, 0)
            source.Execute(source.Db.sqlCreateRaceRow, 1, 2, 0)

            ' The target's next RowID is 1: file row 1 becomes 2, the file ID of the second row.
            Dim file As String = source.AppDir & "ExportSystemData"
            Call New SystemFile(source.Db).Export(source.Db.DBConnectionString, file, SystemFile.SystemFileVersion.Version_2205)
            Call New SystemFile(target.Db).Import(target.Db.DBConnectionString, file)

            ' Row 1 becomes 2, with 3 strokes and the splits checked here; row 2 becomes 3, with
            ' no strokes and its 2 splits.
            Assert.Equal(3L, target.Db.GetTableCount("Stroke", "WHERE RowID = 2"))
            Assert.Equal(2L, target.Db.GetTableCount("Split", "WHERE RowID = 2"))
            Assert.Equal(0L, target.Db.GetTableCount("Stroke", "WHERE RowID = 3"))
            Assert.Equal(2L, target.Db.GetTableCount("Split", "WHERE RowID = 3"))
        End Using
    End Sub
End Class
