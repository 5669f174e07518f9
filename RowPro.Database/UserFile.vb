' Copies one user's data between RowPro databases through a pair of files. Export asks
' GetUserFileDS for one DataSet that holds a header table plus one table per source table, each
' named after it, then writes that DataSet's schema to FileName.xls and its rows to FileName.xml.
' Import reads both files back and loads every row of the target tables into a second DataSet. It
' copies the file's rows into that DataSet with their keys shifted by offsets and writes them out
' with each adapter's Update inside one OleDb transaction. Users, rows and training plans for
' which objdb.RowExists reports a match are not inserted, and neither are the records that hang
' off them.
Option Explicit On

Imports System
Imports System.IO
Imports System.Data
Imports RowPro.OleDb

Public Class UserFile

	''' <summary>
	''' Used only by Import, for the RowExists duplicate checks, the GetNextID key bases and the
	''' GetInteger lookups. Export and GetUserFileDS open their own OleDbConnection from the
	''' connection string instead.
	''' </summary>
	Private objdb As clsDatabase

	''' <summary>
	''' The member's integer value becomes a literal in the export query:
	''' CStr(UserFileVersion.Version_2205) yields "2205", so the UserFile header row carries 2205 in
	''' its Version column.
	''' </summary>
	Public Enum UserFileVersion As Integer
		Version_2205 = 2205
	End Enum

	Sub New(ByVal db As clsDatabase)
		objdb = db
	End Sub

	''' <summary>
	''' FileName is a base path without extension; two files are produced from it, and Import must
	''' be given the same base name to find them. FileMode.Create replaces either file if it already
	''' exists.
	''' </summary>
	Public Sub Export(ByVal ConnectionString As String, _
		ByVal UserID As Integer, ByVal FileName As String, _
		ByVal UserFileVersion As UserFileVersion)

		' This procedure creates a UserFile containing all the necessary data
		' for being imported into another RowPro database.

		' The training plans are included in this data as the User would not
		' be able to use any imported training plans if the training plan
		' rows were not imported at the same time.

		' The database data storage format is XML. The schema is written
		' to an "xls" file and the data to an "xml" file for importing.

        Dim ds As DataSet = GetUserFileDS(ConnectionString, UserID, UserFileVersion)
        ' The XLS file holds the schema of the user file.
        ' The XML file is used to import the user file into another RowPro database.
        Dim fsXLS As New FileStream(FileName & ".xls", FileMode.Create)
        Dim fsXML As New FileStream(FileName & ".xml", FileMode.Create)

        ' The schema is written first and Import reads it first, so ReadXml loads the data into
        ' tables whose columns and types are already defined rather than inferring them from the
        ' XML.
        ds.WriteXmlSchema(fsXLS)
		ds.WriteXml(fsXML)
		fsXLS.Close()
		fsXML.Close()
		ds.Dispose()
	End Sub

	''' <summary>
	''' Runs one SELECT after another through a single adapter and command, changing only
	''' CommandText between Fill calls. Each Fill adds a DataTable named after the table it reads,
	''' and those names are what Import looks up with Tables.Contains. Fill opens the closed
	''' connection for each call and closes it again, so no explicit Open is needed here.
	''' </summary>
	Private Function GetUserFileDS(ByVal ConnectionString As String, _
		ByVal UserID As Integer, ByVal UserFileVersion As UserFileVersion) As DataSet

		' This function returns a dataset containing the data to be stored
		' in a UserFile.

		Dim dsUserFile As New DataSet
		Dim daUserFile As OleDbDataAdapter
		Dim oleConnection As New OleDbConnection(ConnectionString)

		daUserFile = New OleDbDataAdapter
		' Every query below refers to @UserID once. OleDb binds parameters by position, so the
		' single parameter added next fills that placeholder in each query, whatever name the
		' query text uses.
		daUserFile.SelectCommand = New OleDbCommand("", oleConnection)

		' USERID: incoming parameter
        daUserFile.SelectCommand.Parameters.Add("UserId", OleDbType.Integer).Value = UserID

        ' The UserFile is given a version number. The version number is
        ' stored in a Version field, taken from the incoming parameter
        ' "UserFileVersion".
        daUserFile.SelectCommand.CommandText = "SELECT UserID, Date(), TRIM(FirstNames + ' ' + Surname) AS FullName, " & CStr(UserFileVersion) & " AS Version FROM [User] WHERE UserID = @UserID"
        ' Header table: one row for each [User] record with this UserID, holding the export date
        ' from Date(), the trimmed full name and the version literal.
        daUserFile.Fill(dsUserFile, "UserFile")

        ' USER
        daUserFile.SelectCommand.CommandText = "SELECT * FROM [User] WHERE UserID = @UserID"
        daUserFile.Fill(dsUserFile, "User")

        ' USER SETTINGS
        daUserFile.SelectCommand.CommandText = "SELECT * FROM UserSettings WHERE UserID = @UserID"
        daUserFile.Fill(dsUserFile, "UserSettings")

        ' VISUAL
        daUserFile.SelectCommand.CommandText = "SELECT * FROM Visual WHERE VisualID IN (SELECT VisualID FROM [User] WHERE UserID = @UserID)"
        ' Visual is reached through the user's VisualID column rather than a UserID, so only the
        ' visual record referenced by this user is exported.
        daUserFile.Fill(dsUserFile, "Visual")

        ' USER SESSION DEFAULTS
        daUserFile.SelectCommand.CommandText = "SELECT * FROM UserSessionDefaults WHERE UserID = @UserID"
        daUserFile.Fill(dsUserFile, "UserSessionDefaults")

        ' USER TRAINING PLAN DEFAULTS
        daUserFile.SelectCommand.CommandText = "SELECT * FROM UserTrainingPlanDefaults WHERE UserID = @UserID"
        daUserFile.Fill(dsUserFile, "UserTrainingPlanDefaults")

        ' TRAINING PLAN
        daUserFile.SelectCommand.CommandText = "SELECT * FROM TrainingPlan WHERE UserID = @UserID"
        daUserFile.Fill(dsUserFile, "TrainingPlan")

        ' TRAINING PLAN SESSIONS
        daUserFile.SelectCommand.CommandText = "SELECT TrainingPlanSession.* FROM TrainingPlan LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID WHERE TrainingPlanSession.TrainingPlanID IS NOT NULL AND UserID = @UserID"
        ' The LEFT JOIN combined with the IS NOT NULL filter keeps only sessions that belong to
        ' one of the user's plans; a plan without sessions contributes no row here.
        daUserFile.Fill(dsUserFile, "TrainingPlanSession")

        ' TRAINING PLAN SESSION ROWS
        daUserFile.SelectCommand.CommandText = "SELECT TrainingPlanSessionRow.* FROM (TrainingPlan LEFT JOIN TrainingPlanSession ON TrainingPlan.TrainingPlanID = TrainingPlanSession.TrainingPlanID) LEFT JOIN TrainingPlanSessionRow ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID WHERE TrainingPlanSessionRow.TrainingPlanSessionID IS NOT NULL AND UserID = @UserID"
        ' Two joins walk from the user's plans through their sessions to the session rows. The NOT
        ' NULL filter drops plans or sessions with nothing below them, so only existing session
        ' rows are selected.
        daUserFile.Fill(dsUserFile, "TrainingPlanSessionRow")

        ' USER ROW
        daUserFile.SelectCommand.CommandText = "SELECT * FROM UserRow WHERE UserID = @UserID"
        daUserFile.Fill(dsUserFile, "UserRow")

        ' ROW
        daUserFile.SelectCommand.CommandText = "SELECT [Row].* FROM [Row] INNER JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UserID = @UserID"
        ' Rows are linked to users only through UserRow, so the INNER JOIN selects the Row records
        ' that the user's UserRow entries point to.
        daUserFile.Fill(dsUserFile, "Row")

        ' ROW NOTE
        daUserFile.SelectCommand.CommandText = "SELECT * FROM RowNote WHERE RowID IN (SELECT RowID FROM UserRow WHERE UserID = @UserID)"
        ' RowNote, Split, SplitTarget and Stroke all use the same UserRow subquery, so they select
        ' details for the same set of RowIDs that the Row query joins on.
        daUserFile.Fill(dsUserFile, "RowNote")

        ' SPLIT
        daUserFile.SelectCommand.CommandText = "SELECT * FROM Split WHERE RowID IN (SELECT RowID FROM UserRow WHERE UserID = @UserID)"
        daUserFile.Fill(dsUserFile, "Split")

        ' SPLIT TARGET
        daUserFile.SelectCommand.CommandText = "SELECT * FROM SplitTarget WHERE RowID IN (SELECT RowID FROM UserRow WHERE UserID = @UserID)"
        daUserFile.Fill(dsUserFile, "SplitTarget")

        ' STROKE
        daUserFile.SelectCommand.CommandText = "SELECT * FROM Stroke WHERE RowID IN (SELECT RowID FROM UserRow WHERE UserID = @UserID)"
        daUserFile.Fill(dsUserFile, "Stroke")

        ' Clear the parameters.
        daUserFile.SelectCommand.Parameters.Clear()

        ' The DataSet is handed to Export, which disposes it after writing. Fill has already
        ' copied all rows into it, so closing and disposing the connection does not affect its
        ' contents.
        GetUserFileDS = dsUserFile
        oleConnection.Close()
        oleConnection.Dispose()
	End Function

	''' <summary>
	''' Works in three phases. First it reads the file pair into dsUserFile; then it loads the
	''' target tables into dsRowPro and prepares INSERT commands; finally, inside one transaction,
	''' it copies file rows into dsRowPro with shifted keys and pushes them out with each adapter's
	''' Update. Users, defaults, rows and row details are written in a first Update pass. Training
	''' plans follow in a second pass, whose session rows reuse the nextRowID offset from the first.
	''' </summary>
	Public Sub Import(ByVal ConnectionString As String, ByVal FileName As String)
		' This procedure imports the data in a UserFile into the selected RowPro
		' database.

        Dim strLog As String = String.Format("****** IMPORT *********************{0}{0}FILENAME: {1}{0}DATE/TIME: {2}{0}", vbCrLf, FileName, Now.ToLongTimeString)
        ' dsUserFile receives the file contents. Its rows are edited in place when keys are
        ' remapped, and the edited rows are what ImportRow copies into dsRowPro.
        Dim dsUserFile As New DataSet

		' Read UserFile.
        Dim fsUF As New FileStream(FileName & ".xls", FileMode.Open)
        Dim fsXML As FileStream = Nothing
        ' The .xml stream is opened in its own Try, so that if opening it fails, the already-open
        ' .xls stream is closed before the exception goes up to the caller unchanged.
        Try
            fsXML = New FileStream(FileName & ".xml", FileMode.Open)
        Catch
            fsUF.Close()
            Throw
        End Try
		' This connection is opened only just before the transaction begins; the Fill calls below
		' open and close it themselves.
		Dim oleConnection As New OleDbConnection(ConnectionString)

		' Import counters.
		Dim intImportedUsers As Integer = 0
		' These counters only feed the summary lines appended to strLog; none of them decides what
		' is imported.
		Dim intImportedRows As Integer = 0
		Dim intImportedUserSessionDefaults As Integer = 0
		Dim intImportedUserTrainingPlanDefaults As Integer = 0
		Dim intImportedTrainingPlans As Integer = 0
		Dim intImportedTrainingPlanSessions As Integer = 0
		Dim intImportedTrainingPlanSessionRows As Integer = 0
		Dim intImportedUserRows As Integer = 0
		Dim intImportedRowNotes As Integer = 0
		Dim intImportedSplits As Integer = 0
		Dim intImportedSplitTargets As Integer = 0
		Dim intImportedStrokes As Integer = 0
		Dim intImportedVisuals As Integer = 0

		Dim daUser As OleDbDataAdapter
		Dim cbUser As OleDbCommandBuilder
		Dim cmdUser As OleDbCommand

		Dim daUserSessionDefaults As OleDbDataAdapter
		Dim cbUserSessionDefaults As OleDbCommandBuilder
		Dim cmdUserSessionDefaults As OleDbCommand

		Dim daUserTrainingPlanDefaults As OleDbDataAdapter
		Dim cbUserTrainingPlanDefaults As OleDbCommandBuilder
		Dim cmdUserTrainingPlanDefaults As OleDbCommand

		Dim daTrainingPlan As OleDbDataAdapter
		Dim cbTrainingPlan As OleDbCommandBuilder
		Dim cmdTrainingPlan As OleDbCommand

		Dim daTrainingPlanSession As OleDbDataAdapter
		Dim cbTrainingPlanSession As OleDbCommandBuilder
		Dim cmdTrainingPlanSession As OleDbCommand

		Dim daTrainingPlanSessionRow As OleDbDataAdapter
		Dim cbTrainingPlanSessionRow As OleDbCommandBuilder
		Dim cmdTrainingPlanSessionRow As OleDbCommand

		Dim daRow As OleDbDataAdapter
		Dim cbRow As OleDbCommandBuilder
		Dim cmdRow As OleDbCommand

		Dim daUserRow As OleDbDataAdapter
		Dim cbUserRow As OleDbCommandBuilder
		Dim cmdUserRow As OleDbCommand

		Dim daRowNote As OleDbDataAdapter
		Dim cbRowNote As OleDbCommandBuilder
		Dim cmdRowNote As OleDbCommand

		Dim daSplit As OleDbDataAdapter
		Dim cbSplit As OleDbCommandBuilder
		Dim cmdSplit As OleDbCommand

		Dim daSplitTarget As OleDbDataAdapter
		Dim cbSplitTarget As OleDbCommandBuilder
		Dim cmdSplitTarget As OleDbCommand

		Dim daStroke As OleDbDataAdapter
		Dim cbStroke As OleDbCommandBuilder
		Dim cmdStroke As OleDbCommand

        Dim daVisual As OleDbDataAdapter
        Dim cbVisual As OleDbCommandBuilder
        Dim cmdVisual As OleDbCommand

        ' Holds every row of each target table, not just one user's. RowExists compares file rows
        ' against these copies, and imported rows are added to them so that each adapter's Update
        ' inserts them.
        Dim dsRowPro As DataSet
        Dim oleTransaction As OleDbTransaction

		' Read UserFile.
        Try
            ' The Finally closes both streams even when reading the schema or the data throws.
            dsUserFile.ReadXmlSchema(fsUF)
            dsUserFile.ReadXml(fsXML)
        Finally
            fsUF.Close()
            fsXML.Close()
        End Try

        ' Create data adapters for importing UserFile data into RowPro database.
        daUser = New OleDbDataAdapter("SELECT * FROM [User]", oleConnection)
        ' Each adapter selects its whole table without a WHERE clause. OleDbCommandBuilder derives
        ' the INSERT text from this SELECT, so each must stay a plain single-table query.
        daUserSessionDefaults = New OleDbDataAdapter("SELECT * FROM UserSessionDefaults", oleConnection)
        daUserTrainingPlanDefaults = New OleDbDataAdapter("SELECT * FROM UserTrainingPlanDefaults", oleConnection)
        daTrainingPlan = New OleDbDataAdapter("SELECT * FROM TrainingPlan", oleConnection)
        daTrainingPlanSession = New OleDbDataAdapter("SELECT * FROM TrainingPlanSession", oleConnection)
        daTrainingPlanSessionRow = New OleDbDataAdapter("SELECT * FROM TrainingPlanSessionRow", oleConnection)
        daVisual = New OleDbDataAdapter("SELECT * FROM Visual", oleConnection)
        daRow = New OleDbDataAdapter("SELECT * FROM Row", oleConnection)
        daUserRow = New OleDbDataAdapter("SELECT * FROM UserRow", oleConnection)
        daRowNote = New OleDbDataAdapter("SELECT * FROM RowNote", oleConnection)
        daSplit = New OleDbDataAdapter("SELECT * FROM Split", oleConnection)
        daSplitTarget = New OleDbDataAdapter("SELECT * FROM SplitTarget", oleConnection)
        daStroke = New OleDbDataAdapter("SELECT * FROM Stroke", oleConnection)

        ' Create a dataset to store RowPro database data.
        ' This dataset is passed to the data adapters.
        dsRowPro = New DataSet

        ' Fill data adapters.
        daUser.Fill(dsRowPro, "User")
        daUserSessionDefaults.Fill(dsRowPro, "UserSessionDefaults")
        daUserTrainingPlanDefaults.Fill(dsRowPro, "UserTrainingPlanDefaults")
        daTrainingPlan.Fill(dsRowPro, "TrainingPlan")
        daTrainingPlanSession.Fill(dsRowPro, "TrainingPlanSession")
        daTrainingPlanSessionRow.Fill(dsRowPro, "TrainingPlanSessionRow")
        daVisual.Fill(dsRowPro, "Visual")
        daRow.Fill(dsRowPro, "Row")
        daUserRow.Fill(dsRowPro, "UserRow")
        daRowNote.Fill(dsRowPro, "RowNote")
        daSplit.Fill(dsRowPro, "Split")
        daSplitTarget.Fill(dsRowPro, "SplitTarget")
        daStroke.Fill(dsRowPro, "Stroke")

        ' Create command builders and retrieve insert commands to be
        ' used within transactions.
        cbUser = New OleDbCommandBuilder(daUser)
        ' Bracket quoting makes the builder wrap table and column names in square brackets in the
        ' generated INSERT. The builders for UserSessionDefaults, UserTrainingPlanDefaults,
        ' TrainingPlanSessionRow, Visual, Row and UserRow keep the default quoting.
        cbUser.QuotePrefix = "["
        cbUser.QuoteSuffix = "]"
        cmdUser = cbUser.GetInsertCommand

        ' Adjust command text to cope with special field names.
        cmdUser.CommandText = cmdUser.CommandText.Replace("INTO User", "INTO [User]")
        ' Removing brackets first and then adding them leaves exactly one pair, whatever the
        ' builder produced: "[Password]" becomes "Password" and then "[Password]", while adding
        ' alone would give "[[Password]]". The same two-step Replace is applied to Value in the
        ' RowNote command.
        cmdUser.CommandText = cmdUser.CommandText.Replace("[Password]", "Password").Replace("Password", "[Password]")

        cbUserSessionDefaults = New OleDbCommandBuilder(daUserSessionDefaults)
        cmdUserSessionDefaults = cbUserSessionDefaults.GetInsertCommand

        cbUserTrainingPlanDefaults = New OleDbCommandBuilder(daUserTrainingPlanDefaults)
        cmdUserTrainingPlanDefaults = cbUserTrainingPlanDefaults.GetInsertCommand

        cbTrainingPlan = New OleDbCommandBuilder(daTrainingPlan)
        cbTrainingPlan.QuotePrefix = "["
        cbTrainingPlan.QuoteSuffix = "]"
        cmdTrainingPlan = cbTrainingPlan.GetInsertCommand

        cbTrainingPlanSession = New OleDbCommandBuilder(daTrainingPlanSession)
        cbTrainingPlanSession.QuotePrefix = "["
        cbTrainingPlanSession.QuoteSuffix = "]"
        cmdTrainingPlanSession = cbTrainingPlanSession.GetInsertCommand

        cbTrainingPlanSessionRow = New OleDbCommandBuilder(daTrainingPlanSessionRow)
        cmdTrainingPlanSessionRow = cbTrainingPlanSessionRow.GetInsertCommand

        cbVisual = New OleDbCommandBuilder(daVisual)
        cmdVisual = cbVisual.GetInsertCommand

        cbRow = New OleDbCommandBuilder(daRow)
        cmdRow = cbRow.GetInsertCommand

        cbUserRow = New OleDbCommandBuilder(daUserRow)
        cmdUserRow = cbUserRow.GetInsertCommand

        cbRowNote = New OleDbCommandBuilder(daRowNote)
        cbRowNote.QuotePrefix = "["
        cbRowNote.QuoteSuffix = "]"
        cmdRowNote = cbRowNote.GetInsertCommand

        ' Adjust command text to cope with special field names.
        cmdRowNote.CommandText = cmdRowNote.CommandText.Replace("[Value]", "Value").Replace("Value", "[Value]")

        cbSplit = New OleDbCommandBuilder(daSplit)
        cbSplit.QuotePrefix = "["
        cbSplit.QuoteSuffix = "]"
        cmdSplit = cbSplit.GetInsertCommand

        cbSplitTarget = New OleDbCommandBuilder(daSplitTarget)
        cbSplitTarget.QuotePrefix = "["
        cbSplitTarget.QuoteSuffix = "]"
        cmdSplitTarget = cbSplitTarget.GetInsertCommand

        cbStroke = New OleDbCommandBuilder(daStroke)
        cbStroke.QuotePrefix = "["
        cbStroke.QuoteSuffix = "]"
        cmdStroke = cbStroke.GetInsertCommand

        ' Begin transaction.
        oleConnection.Open()
        ' The connection is opened explicitly so that it stays open across all the Update calls
        ' and the transaction spans them. OleDb requires every command run on a connection with a
        ' pending transaction to carry that transaction, which the next lines assign.
        oleTransaction = oleConnection.BeginTransaction

        ' Assign transaction to commands.
        cmdUser.Transaction = oleTransaction
        cmdUserSessionDefaults.Transaction = oleTransaction
        cmdUserTrainingPlanDefaults.Transaction = oleTransaction
        cmdTrainingPlan.Transaction = oleTransaction
        cmdTrainingPlanSession.Transaction = oleTransaction
        cmdTrainingPlanSessionRow.Transaction = oleTransaction
        cmdVisual.Transaction = oleTransaction
        cmdRow.Transaction = oleTransaction
        cmdUserRow.Transaction = oleTransaction
        cmdRowNote.Transaction = oleTransaction
        cmdSplit.Transaction = oleTransaction
        cmdSplitTarget.Transaction = oleTransaction
        cmdStroke.Transaction = oleTransaction

        ' Any exception from here on rolls back every insert made so far; the file reads and the
        ' Fill calls above run outside the transaction.
        Try
            Dim rowImport As DataRow ' New imported row with new data.

            ' User variables.
            Dim nextUserID As Integer = Nothing ' UserID of new user.
            ' Taken once before the user loop, so every new user in this import gets this same
            ' VisualID. In the existing-user branch, the name lookup doubles single quotes, so a
            ' value like ab'c is sent as 'ab''c'.
            Dim lngVisualID As Integer = objdb.GetNextID("Visual", "VisualID")

            ' Import data.
            If dsUserFile.Tables.Contains("User") Then
                ' Add user.
                For Each rowImport In dsUserFile.Tables("User").Rows
                    ' Check for user existing in database.
                    If objdb.RowExists(dsRowPro.Tables("User"), rowImport, "Surname", "FirstNames") Then
                        ' Get UserID of existing user.
                        nextUserID = objdb.GetInteger("SELECT UserID FROM [User] WHERE Surname = '" & Replace(rowImport("Surname").ToString, "'", "''") & "' AND FirstNames = '" & Replace(rowImport("FirstNames").ToString, "'", "''") & "'")
                    Else
                        ' Get UserID for new user.
                        nextUserID = objdb.GetInteger("SELECT NextUserID FROM RowProGeneral")

                        ' Update Visual table with incoming user's Visual data.
                        If dsUserFile.Tables.Contains("Visual") Then
                            ' This branch runs only for a user with no match. For a matched user,
                            ' nextUserID is looked up by name instead, and that user's Visual,
                            ' defaults and User row are left as they are in the database.
                            For Each rowVisual As DataRow In dsUserFile.Tables("Visual").Rows
                                ' The match uses the user's VisualID as stored in the file, which
                                ' is why rowImport("VisualID") is overwritten only after these
                                ' loops.
                                If rowVisual("VisualID") = rowImport("VisualID") Then
                                    rowVisual("VisualID") = lngVisualID
                                    dsRowPro.Tables("Visual").ImportRow(rowVisual)
                                    intImportedVisuals += 1
                                End If
                            Next
                        End If

                        ' Update UserSessionDefaults table with incoming user's session default data.
                        If dsUserFile.Tables.Contains("UserSessionDefaults") Then
                            ' The defaults are matched on the file's UserID before
                            ' rowImport("UserID") is replaced below. Swapping that order would
                            ' make these comparisons use the new ID instead of the file's.
                            For Each rowSessionDefaults As DataRow In dsUserFile.Tables("UserSessionDefaults").Rows
                                If rowSessionDefaults("UserID") = rowImport("UserID") Then
                                    rowSessionDefaults("UserID") = nextUserID
                                    dsRowPro.Tables("UserSessionDefaults").ImportRow(rowSessionDefaults)
                                    intImportedUserSessionDefaults += 1
                                End If
                            Next
                        End If

                        ' Update UserTrainingPlanDefaults table with incoming user's training plan default data.
                        If dsUserFile.Tables.Contains("UserTrainingPlanDefaults") Then
                            For Each rowTrainingPlanDefaults As DataRow In dsUserFile.Tables("UserTrainingPlanDefaults").Rows
                                If rowTrainingPlanDefaults("UserID") = rowImport("UserID") Then
                                    rowTrainingPlanDefaults("UserID") = nextUserID
                                    dsRowPro.Tables("UserTrainingPlanDefaults").ImportRow(rowTrainingPlanDefaults)
                                    intImportedUserTrainingPlanDefaults += 1
                                End If
                            Next
                        End If

                        ' Update User table with incoming user's data.
                        rowImport("UserID") = nextUserID
                        ' The copied User row keeps every other column from the file; only these
                        ' two keys change, to the new user number and the renumbered Visual row.
                        rowImport("VisualID") = lngVisualID
                        dsRowPro.Tables("User").ImportRow(rowImport)
                        intImportedUsers += 1
                    End If
                Next
                ' Each line takes the form "USERS ADDED: 1" followed by CRLF. The counts cover
                ' only rows copied into dsRowPro, not users that matched an existing one.
                strLog &= String.Format("USERS ADDED: {0}{1}", intImportedUsers, vbCrLf)
                strLog &= String.Format("USERSESSIONDEFAULTS ADDED: {0}{1}", intImportedUserSessionDefaults, vbCrLf)
                strLog &= String.Format("USERTRAININGPLANDEFAULTS ADDED: {0}{1}", intImportedUserTrainingPlanDefaults, vbCrLf)
                strLog &= String.Format("VISUALS ADDED: {0}{1}", intImportedVisuals, vbCrLf)

                ' Row-related variables.
                Dim nextRowID As Integer = objdb.GetNextID("Row", "RowID")
                ' Rows already given a new ID are not matched again by a later file ID that equals
                ' it (Add is False for a row already in the set).
                Dim movedRows As New System.Collections.Generic.HashSet(Of DataRow)

                ' Add rows, row notes, splits, split targets, and strokes, and
                ' update user row with new row id.
                If dsUserFile.Tables.Contains("Row") Then
                    ' New RowIDs are the file's RowID plus nextRowID, not consecutive numbers:
                    ' with nextRowID 500, file rows 1, 2 and 7 become 501, 502 and 507. A row
                    ' skipped as a duplicate is not imported, and neither are its notes, splits,
                    ' split targets, strokes or UserRow links.
                    For Each rowRow As DataRow In dsUserFile.Tables("Row").Rows
                        ' Check for row existing in database.
                        If objdb.RowExists(dsRowPro.Tables("Row"), rowRow, "RowDate", "TotalTime", "Name") = False Then
                            ' Row notes.
                            If dsUserFile.Tables.Contains("RowNote") Then
                                For Each rowNoteX As DataRow In dsUserFile.Tables("RowNote").Rows
                                    ' The comparison uses rowRow's file RowID, which is shifted
                                    ' only after every child table has been scanned. Because
                                    ' AndAlso short-circuits, movedRows.Add runs only for rows
                                    ' whose RowID matches, so only those rows are recorded.
                                    If rowNoteX("RowID") = rowRow("RowID") AndAlso movedRows.Add(rowNoteX) Then
                                        ' The child row is changed in place in dsUserFile before
                                        ' ImportRow copies it, so the copy carries the shifted
                                        ' RowID: with nextRowID 500, a note for row 7 is stored
                                        ' with RowID 507.
                                        rowNoteX("RowID") += nextRowID
                                        dsRowPro.Tables("RowNote").ImportRow(rowNoteX)
                                        intImportedRowNotes += 1
                                    End If
                                Next
                            End If

                            ' Splits.
                            If dsUserFile.Tables.Contains("Split") Then
                                For Each splitX As DataRow In dsUserFile.Tables("Split").Rows
                                    If splitX("RowID") = rowRow("RowID") AndAlso movedRows.Add(splitX) Then
                                        splitX("RowID") += nextRowID
                                        dsRowPro.Tables("Split").ImportRow(splitX)
                                        intImportedSplits += 1
                                    End If
                                Next
                            End If

                            ' Split targets.
                            If dsUserFile.Tables.Contains("SplitTarget") Then
                                For Each splitTargetX As DataRow In dsUserFile.Tables("SplitTarget").Rows
                                    If splitTargetX("RowID") = rowRow("RowID") AndAlso movedRows.Add(splitTargetX) Then
                                        splitTargetX("RowID") += nextRowID
                                        dsRowPro.Tables("SplitTarget").ImportRow(splitTargetX)
                                        intImportedSplitTargets += 1
                                    End If
                                Next
                            End If

                            ' Strokes.
                            If dsUserFile.Tables.Contains("Stroke") Then
                                For Each strokeX As DataRow In dsUserFile.Tables("Stroke").Rows
                                    If strokeX("RowID") = rowRow("RowID") AndAlso movedRows.Add(strokeX) Then
                                        strokeX("RowID") += nextRowID
                                        dsRowPro.Tables("Stroke").ImportRow(strokeX)
                                        intImportedStrokes += 1
                                    End If
                                Next
                            End If

                            ' User rows.
                            If dsUserFile.Tables.Contains("UserRow") Then
                                For Each userRowX As DataRow In dsUserFile.Tables("UserRow").Rows
                                    If userRowX("RowID") = rowRow("RowID") AndAlso movedRows.Add(userRowX) Then
                                        userRowX("RowID") += nextRowID
                                        ' UserRow links move to nextUserID, which holds the last
                                        ' value the user loop assigned: either the new user number
                                        ' or the matched user's existing ID.
                                        userRowX("UserID") = nextUserID
                                        dsRowPro.Tables("UserRow").ImportRow(userRowX)
                                        intImportedUserRows += 1
                                    End If
                                Next
                            End If

                            ' Rows.
                            rowRow("RowID") += nextRowID
                            ' Shifted only now so that every child loop above compared against the
                            ' unshifted file ID.
                            dsRowPro.Tables("Row").ImportRow(rowRow)
                            intImportedRows += 1
                        End If
                    Next
                End If
                strLog &= String.Format("ROWS ADDED: {0}{1}", intImportedRows, vbCrLf)
                strLog &= String.Format("USERROWS ADDED: {0}{1}", intImportedUserRows, vbCrLf)
                strLog &= String.Format("ROWNOTES ADDED: {0}{1}", intImportedRowNotes, vbCrLf)
                strLog &= String.Format("SPLITS ADDED: {0}{1}", intImportedSplits, vbCrLf)
                strLog &= String.Format("SPLITTARGETS ADDED: {0}{1}", intImportedSplitTargets, vbCrLf)
                strLog &= String.Format("STROKES ADDED: {0}{1}", intImportedStrokes, vbCrLf)

                ' Update User, UserSessionDefaults, UserTrainingPlanDefaults,
                ' Row, Visual, UserRow, RowNote, Split, SplitTarget
                ' and Stroke tables.
                dsRowPro.EnforceConstraints = False
                ' Inside the transaction the tables are written in this order: User, the two
                ' defaults tables, Row, Visual, UserRow and the four row detail tables.
                daUser.Update(dsRowPro, "User")
                ' AcceptChanges marks the table's rows Unchanged, so a later Update on that table
                ' does not send them again.
                dsRowPro.Tables("User").AcceptChanges()
                daUserSessionDefaults.Update(dsRowPro, "UserSessionDefaults")
                daUserTrainingPlanDefaults.Update(dsRowPro, "UserTrainingPlanDefaults")
                daRow.Update(dsRowPro, "Row")
                dsRowPro.Tables("Row").AcceptChanges()
                daVisual.Update(dsRowPro, "Visual")
                daUserRow.Update(dsRowPro, "UserRow")
                daRowNote.Update(dsRowPro, "RowNote")
                daSplit.Update(dsRowPro, "Split")
                daSplitTarget.Update(dsRowPro, "SplitTarget")
                daStroke.Update(dsRowPro, "Stroke")
                ' After this, dsRowPro holds no pending changes, so the training plan Update calls
                ' below send only the plan rows added after this point.
                dsRowPro.AcceptChanges()

                ' TrainingPlan-related variables.
                Dim nextTrainingPlanID As Integer = objdb.GetNextID("TrainingPlan", "TrainingPlanID")
                ' Plan and session IDs are shifted the same way as RowIDs, by adding these values
                ' to the file's IDs. For example, with nextTrainingPlanID 40, file plan 3 becomes
                ' 43, and its sessions get TrainingPlanID 43.
                Dim nextTrainingPlanSessionID As Integer = objdb.GetNextID("TrainingPlanSession", "TrainingPlanSessionID")

                ' Add training plans and sessions and update
                ' training plan session rows with these Ids.
                If dsUserFile.Tables.Contains("TrainingPlan") Then
                    ' This block sits inside the check for a User table. A file without one
                    ' therefore imports no plans, rows or defaults, and the transaction commits
                    ' with no inserts. A plan skipped as a duplicate brings none of its sessions
                    ' or session rows.
                    For Each planRow As DataRow In dsUserFile.Tables("TrainingPlan").Rows
                        ' Check for training plan existing in database.
                        If objdb.RowExists(dsRowPro.Tables("TrainingPlan"), planRow, "Description", "CreationDate") = False Then
                            If dsUserFile.Tables.Contains("TrainingPlanSession") Then
                                Dim intTrainingPlanSessionID As Integer = 0
                                For Each planSessionRow As DataRow In dsUserFile.Tables("TrainingPlanSession").Rows
                                    ' movedRows is the same set used for the row tables, so a
                                    ' session already renumbered for an earlier plan is not
                                    ' matched again when a later plan's file ID equals its shifted
                                    ' TrainingPlanID.
                                    If planSessionRow("TrainingPlanID") = planRow("TrainingPlanID") AndAlso movedRows.Add(planSessionRow) Then
                                        If dsUserFile.Tables.Contains("TrainingPlanSessionRow") Then
                                            ' Add training plan session row.
                                            For Each planSessionRowRow As DataRow In dsUserFile.Tables("TrainingPlanSessionRow").Rows
                                                If planSessionRowRow("TrainingPlanSessionID") = planSessionRow("TrainingPlanSessionID") AndAlso movedRows.Add(planSessionRowRow) Then
                                                    ' RowID gets the same nextRowID offset as the Row
                                                    ' table above, so the session row refers to the
                                                    ' shifted RowID that the Row copy received.
                                                    planSessionRowRow("RowID") += nextRowID
                                                    ' Computed from planSessionRow's still-unshifted ID,
                                                    ' since that row is renumbered only after this loop.
                                                    ' For example, with nextTrainingPlanSessionID 100
                                                    ' and file session 4, the session row gets 104, the
                                                    ' value the session itself receives a few lines
                                                    ' below.
                                                    planSessionRowRow("TrainingPlanSessionID") = planSessionRow("TrainingPlanSessionID") + nextTrainingPlanSessionID
                                                    dsRowPro.Tables("TrainingPlanSessionRow").ImportRow(planSessionRowRow)
                                                    intImportedTrainingPlanSessionRows += 1
                                                End If
                                            Next
                                        End If

                                        ' Add training plan sessions.
                                        planSessionRow("TrainingPlanID") += nextTrainingPlanID
                                        planSessionRow("TrainingPlanSessionID") += nextTrainingPlanSessionID
                                        dsRowPro.Tables("TrainingPlanSession").ImportRow(planSessionRow)
                                        intImportedTrainingPlanSessions += 1
                                    End If
                                Next
                            End If

                            ' Add training plans.
                            planRow("TrainingPlanID") += nextTrainingPlanID
                            ' Plans go to the user resolved in the user loop, the same nextUserID
                            ' used for the UserRow links.
                            planRow("UserID") = nextUserID
                            dsRowPro.Tables("TrainingPlan").ImportRow(planRow)
                            intImportedTrainingPlans += 1
                        End If
                    Next
                End If
                strLog &= String.Format("TRAININGPLANS ADDED: {0}{1}", intImportedTrainingPlans, vbCrLf)
                strLog &= String.Format("TRAININGPLANSESSIONS ADDED: {0}{1}", intImportedTrainingPlanSessions, vbCrLf)
                strLog &= String.Format("TRAININGPLANSESSIONROWS ADDED: {0}{1}", intImportedTrainingPlanSessionRows, vbCrLf)

                ' Update training plan and child tables.
                dsRowPro.EnforceConstraints = False
                ' Plans are written before their sessions, and sessions before their session rows,
                ' all in the same transaction as the first batch.
                daTrainingPlan.Update(dsRowPro, "TrainingPlan")
                dsRowPro.Tables("TrainingPlan").AcceptChanges()
                daTrainingPlanSession.Update(dsRowPro, "TrainingPlanSession")

                daTrainingPlanSessionRow.Update(dsRowPro, "TrainingPlanSessionRow")
                dsRowPro.AcceptChanges()
            End If

            ' End transaction.
            oleTransaction.Commit()
        Catch ex As Exception
            ' Rollback transaction.
            oleTransaction.Rollback()
            ' Throw with no argument passes the original exception and its stack trace to the
            ' caller once the rollback is done.
            Throw
		Finally
			' This is reached after either commit or rollback. An exception inside the Try is
			' rolled back and rethrown, so the caller is told the import failed.
			oleConnection.Close()
		End Try
	End Sub
End Class
