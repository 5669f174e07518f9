' Moves race, row, split, stroke, venue and visual-theme records between an OleDb database and a
' pair of files: the XML schema goes in a ".xls" file and the data in a ".xml" file. Export calls
' GetSystemFileDS, which fills one DataSet table per database table through a single adapter, and
' then writes both files. Import reads the pair back and loads every target table in full into a
' second DataSet. It copies across the file rows for which RowExists reports no match, giving them
' new keys taken from the clsDatabase passed to the constructor, and inserts them all under one
' transaction. Child rows are matched to their parent by the parent's file ID before that ID is
' rewritten.
Option Explicit On 

Imports System.IO
Imports RowPro.OleDb
Imports System.Xml

Partial Public Class clsDatabase

    ''' <summary>
    ''' Plain value holder of a parameter name, its value as a string and an integer type code;
    ''' nothing in this class reads or writes it.
    ''' </summary>
    Public Structure typParameters
        Dim Parameter As String
        Dim Value As String
        Dim Type As Integer
    End Structure

End Class

''' <summary>
''' Holds the clsDatabase instance so Import can ask it for next IDs (GetNextID) and duplicate
''' checks (RowExists); Export does not touch it.
''' </summary>
Public Class SystemFile
    Private objdb As clsDatabase

    ''' <summary>
    ''' The numeric value is written into the exported SystemFile table as its Version column;
    ''' Import never reads that column back.
    ''' </summary>
    Public Enum SystemFileVersion
        Version_2205 = 2205
    End Enum

    Sub New(ByVal db As clsDatabase)
        objdb = db
    End Sub

    ''' <summary>
    ''' FileName is given without an extension: ".xls" and ".xml" are appended here, and Import
    ''' expects the same base name and suffixes.
    ''' </summary>
    Sub Export(ByVal ConnectionString As String, ByVal FileName As String, ByVal SystemFileVersion As SystemFileVersion)

        'Get DataSet
        Dim SystemFile As DataSet = GetSystemFileDS(ConnectionString, SystemFileVersion)

        'Create Data Stream
        Dim SystemxlsStream As New FileStream(FileName & ".xls", FileMode.Create)
        ' The ".xls" stream is opened before the Try, so if creating the ".xml" file throws, the
        ' Finally still closes it; the ".xls" file is then left on disk, created but empty.
        Dim SystemxmlStream As FileStream = Nothing
        Try
            SystemxmlStream = New FileStream(FileName & ".xml", FileMode.Create)

            'Write Datastream
            SystemFile.WriteXmlSchema(SystemxlsStream)
            ' The schema is written separately so Import can call ReadXmlSchema before ReadXml and
            ' get back the original column types instead of inferred ones.
            SystemFile.WriteXml(SystemxmlStream)
        Finally
            'Close Datastream
            SystemxlsStream.Close()
            ' Needed because SystemxmlStream stays Nothing when its constructor throws.
            If SystemxmlStream IsNot Nothing Then SystemxmlStream.Close()
        End Try

        'Dispose DataSet
        SystemFile.Dispose()

    End Sub

    ''' <summary>
    ''' Runs one select per table through a single adapter, changing only the CommandText each time,
    ''' so each Fill adds a table with the given name to the same DataSet.
    ''' </summary>
    Private Function GetSystemFileDS(ByVal ConnectionString As String, ByVal SystemFileVersion As SystemFileVersion) As DataSet
        Dim SystemFileDS As New DataSet

        'Create DBConnection
        Dim DBConnection As New OleDbConnection(ConnectionString)
        'Create Data Adapter
        Dim DbAdapter As New OleDbDataAdapter

        'SystemFile
        DbAdapter.SelectCommand = New OleDbCommand("", DBConnection)
        ' OleDb matches parameters by position, not by name, so this one parameter feeds the
        ' single @UserID placeholder in every query that uses one, whatever case its name is
        ' written in.
        DbAdapter.SelectCommand.Parameters.Add("UserId", OleDbType.Integer).Value = 0
        ' The enum is concatenated as its number, so with Version_2205 the text reads "SELECT
        ' Date(), 2205 AS Version FROM [User] WHERE UserID = @UserID"; SystemFile gets one row per
        ' User row with UserID 0, and none if there is no such user.
        DbAdapter.SelectCommand.CommandText = "SELECT Date(), " & SystemFileVersion & " AS Version " & _
                                              "FROM [User] " & _
                                              "WHERE UserID = @UserID"
        ' The connection is still closed here, so Fill opens it and closes it again on each call.
        DbAdapter.Fill(SystemFileDS, "SystemFile")

        'Race
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM Race " & _
                                              "ORDER BY RaceID"
        ' Race, RaceRow and the venue and visual tables are exported whole, with no user filter.
        DbAdapter.Fill(SystemFileDS, "Race")

        'RaceRow
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM RaceRow " & _
                                              "ORDER BY RaceID "
        DbAdapter.Fill(SystemFileDS, "RaceRow")

        'Row
        DbAdapter.SelectCommand.CommandText = "SELECT [Row].* " & _
                                              "FROM [Row] " & _
                                              "WHERE RowID IN " & _
                                              "(SELECT RowID FROM UserRow WHERE UserID = @UserID) " & _
                                              "OR RowID IN " & _
                                              "(SELECT RowID FROM RaceRow) " & _
                                              "OR RowID IN " & _
                                              "(SELECT ParentID FROM RaceRow WHERE ParentID > 0) " & _
                                              "ORDER BY RowID"
        ' A Row is exported if it belongs to user 0, is referenced by any RaceRow, or is the
        ' ParentID of a RaceRow; ParentID 0 is left out, as it marks a RaceRow with no parent.
        DbAdapter.Fill(SystemFileDS, "Row")

        'RowNote
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM RowNote " & _
                                              "WHERE RowID IN " & _
                                              "(SELECT RowID FROM UserRow WHERE UserID = @UserID) " & _
                                              "OR RowID IN " & _
                                              "(SELECT RowID FROM RaceRow) " & _
                                              "OR RowID IN " & _
                                              "(SELECT ParentID FROM RaceRow WHERE ParentID > 0) " & _
                                              "ORDER BY RowID"
        ' RowNote, Split, SplitTarget and Stroke repeat the Row filter word for word, so the child
        ' tables hold rows for exactly the exported Rows; any change to one filter must be made to
        ' all five.
        DbAdapter.Fill(SystemFileDS, "RowNote")

        'Split
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM Split " & _
                                              "WHERE RowID IN " & _
                                              "(SELECT RowID FROM UserRow WHERE UserID = @UserID) " & _
                                              "OR RowID IN " & _
                                              "(SELECT RowID FROM RaceRow) " & _
                                              "OR RowID IN " & _
                                              "(SELECT ParentID FROM RaceRow WHERE ParentID > 0) " & _
                                              "ORDER BY RowID"
        DbAdapter.Fill(SystemFileDS, "Split")

        'SplitTarget
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM SplitTarget " & _
                                              "WHERE RowID IN " & _
                                              "(SELECT RowID FROM UserRow WHERE UserID = @UserID) " & _
                                              "OR RowID IN " & _
                                              "(SELECT RowID FROM RaceRow) " & _
                                              "OR RowID IN " & _
                                              "(SELECT ParentID FROM RaceRow WHERE ParentID > 0) " & _
                                              "ORDER BY RowID"
        DbAdapter.Fill(SystemFileDS, "SplitTarget")

        'Stroke
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM Stroke " & _
                                              "WHERE RowID IN " & _
                                              "(SELECT RowID FROM UserRow WHERE UserID = @UserID) " & _
                                              "OR RowID IN " & _
                                              "(SELECT RowID FROM RaceRow) " & _
                                              "OR RowID IN " & _
                                              "(SELECT ParentID FROM RaceRow WHERE ParentID > 0) " & _
                                              "ORDER BY RowID"
        DbAdapter.Fill(SystemFileDS, "Stroke")

        'VenueRace
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM VenueRace " & _
                                              "ORDER BY VenueRaceID "
        DbAdapter.Fill(SystemFileDS, "VenueRace")

        'VenueRaceBoat
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM VenueRaceBoat " & _
                                              "ORDER BY VenueRaceID, VenueRaceBoatID "
        DbAdapter.Fill(SystemFileDS, "VenueRaceBoat")

        'VenueRaceErg
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM VenueRaceErg " & _
                                              "ORDER BY VenueRaceID, VenueRaceBoatID, VenueRaceErgID "
        DbAdapter.Fill(SystemFileDS, "VenueRaceErg")

        'VisualTheme
        DbAdapter.SelectCommand.CommandText = "SELECT * FROM VisualTheme " & _
                                              "ORDER BY VisualThemeID "
        DbAdapter.Fill(SystemFileDS, "VisualTheme")

        'Visual
        DbAdapter.SelectCommand.CommandText = "SELECT Visual.* " & _
                                              "FROM Visual WHERE VisualID IN (SELECT VisualID FROM VisualTheme) "
        ' Only Visuals referenced by a theme are exported, each once. A theme whose VisualID
        ' has no Visual adds no row.
        DbAdapter.Fill(SystemFileDS, "Visual")

        'Remove Parameters
        DbAdapter.SelectCommand.Parameters.Clear()

        ' The function result is set before the connection is closed; the connection is already
        ' closed after the last Fill, so the Close and Dispose below only release it.
        GetSystemFileDS = SystemFileDS

        'Close DBConnection
        DBConnection.Close()
        DBConnection.Dispose()

    End Function

    ''' <summary>
    ''' Expects the two files that Export writes; duplicate checks run against the database as it is
    ''' when this call starts, plus the rows added during the call.
    ''' </summary>
    Sub Import(ByVal ConnectionString As String, ByVal FileName As String)

        ' The log opens with the file name and the current time, and each import section below
        ' appends its counts to it.
        Dim ImportLog As String = String.Format("****** IMPORT *********************{0}{0}" & _
                                                "FILENAME: {1}{0}" & _
                                                "DATE/TIME: {2}{0}", _
                                                vbCrLf, FileName, Now().ToLongTimeString)

        'Create DataSet to read the DataStream into
        Dim SystemFileDS As New DataSet
        ' Both streams start as Nothing so the Finally can tell which ones were opened.
        Dim SystemxlsStream As FileStream = Nothing
        Dim SystemxmlStream As FileStream = Nothing

        'Create DBConnection
        Dim DBConnection As New OleDbConnection(ConnectionString)

        'Initialise counters
        Dim RowsAdded As Integer = 0
        ' One counter per target table; each counts rows copied into DBDataSet and only feeds
        ' ImportLog.
        Dim RowNotesAdded As Integer = 0
        Dim SplitsAdded As Integer = 0
        Dim SplitTargetsAdded As Integer = 0
        Dim StrokesAdded As Integer = 0
        Dim RacesAdded As Integer = 0
        Dim RaceRowsAdded As Integer = 0
        Dim VenueRacesAdded As Integer = 0
        Dim VenueRaceBoatsAdded As Integer = 0
        Dim VenueRaceErgsAdded As Integer = 0
        Dim VisualThemesAdded As Integer = 0
        Dim VisualsAdded As Integer = 0

        'Read Datastream into DataSet
        Dim ReaderSettings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}
        ' DTD processing is prohibited and no resolver is set, so the readers do not fetch
        ' external content while loading either file.
        Try
            SystemxlsStream = New FileStream(FileName & ".xls", FileMode.Open)
            SystemxmlStream = New FileStream(FileName & ".xml", FileMode.Open)
            ' The schema must be read first so the tables and column types exist before ReadXml
            ' loads the data; the numeric arithmetic on IDs below depends on those types.
            SystemFileDS.ReadXmlSchema(XmlReader.Create(SystemxlsStream, ReaderSettings))
            SystemFileDS.ReadXml(XmlReader.Create(SystemxmlStream, ReaderSettings))
        Finally
            'Close Datastream
            If SystemxlsStream IsNot Nothing Then SystemxlsStream.Close()
            If SystemxmlStream IsNot Nothing Then SystemxmlStream.Close()
        End Try

        'Create Data Adapters
        Dim RaceDA As New OleDbDataAdapter("Select * FROM Race", DBConnection)
        Dim RaceRowDA As New OleDbDataAdapter("SELECT * FROM RaceRow", DBConnection)
        Dim RowDA As New OleDbDataAdapter("SELECT * FROM Row", DBConnection)
        Dim RowNoteDA As New OleDbDataAdapter("SELECT * FROM RowNote", DBConnection)
        Dim SplitDA As New OleDbDataAdapter("SELECT * FROM Split", DBConnection)
        Dim SplitTargetDA As New OleDbDataAdapter("SELECT * FROM SplitTarget", DBConnection)
        Dim StrokeDA As New OleDbDataAdapter("SELECT * FROM Stroke", DBConnection)
        Dim VenueRaceDA As New OleDbDataAdapter("SELECT * FROM VenueRace", DBConnection)
        Dim VenueRaceBoatDA As New OleDbDataAdapter("SELECT * FROM VenueRaceBoat", DBConnection)
        Dim VenueRaceErgDA As New OleDbDataAdapter("SELECT * FROM VenueRaceErg", DBConnection)
        Dim VisualThemeDA As New OleDbDataAdapter("SELECT * FROM VisualTheme", DBConnection)
        Dim VisualDA As New OleDbDataAdapter("SELECT * FROM Visual", DBConnection)

        'Create DataSet
        Dim DBDataSet As New DataSet

        'Create Command Builders
        Dim cbRaceDA As New OleDbCommandBuilder(RaceDA)
        Dim cbRaceRowDA As New OleDbCommandBuilder(RaceRowDA)
        Dim cbRowDA As New OleDbCommandBuilder(RowDA)
        Dim cbRowNoteDA As New OleDbCommandBuilder(RowNoteDA)
        ' For Split, SplitTarget and Stroke the builder wraps table and column names in square
        ' brackets in the SQL it generates.
        Dim cbSplitDA As New OleDbCommandBuilder(SplitDA) With {.QuotePrefix = "[", .QuoteSuffix = "]"}
        Dim cbSplitTargetDA As New OleDbCommandBuilder(SplitTargetDA) With {.QuotePrefix = "[", .QuoteSuffix = "]"}
        Dim cbStrokeDA As New OleDbCommandBuilder(StrokeDA) With {.QuotePrefix = "[", .QuoteSuffix = "]"}
        Dim cbVenueRaceDA As New OleDbCommandBuilder(VenueRaceDA)
        Dim cbVenueRaceBoatDA As New OleDbCommandBuilder(VenueRaceBoatDA)
        Dim cbVenueRaceErgDA As New OleDbCommandBuilder(VenueRaceErgDA)
        Dim cbVisualThemeDA As New OleDbCommandBuilder(VisualThemeDA)
        Dim cbVisualDA As New OleDbCommandBuilder(VisualDA)

        'Specify Insert Commands
        Dim insRaceDA As OleDbCommand = cbRaceDA.GetInsertCommand
        ' The insert commands are fetched now so each one can be given the transaction before any
        ' Update runs.
        Dim insRaceRowDA As OleDbCommand = cbRaceRowDA.GetInsertCommand
        Dim insRowDA As OleDbCommand = cbRowDA.GetInsertCommand
        Dim insRowNoteDA As OleDbCommand = cbRowNoteDA.GetInsertCommand
        Dim insSplitDA As OleDbCommand = cbSplitDA.GetInsertCommand
        Dim insSplitTargetDA As OleDbCommand = cbSplitTargetDA.GetInsertCommand
        Dim insStrokeDA As OleDbCommand = cbStrokeDA.GetInsertCommand
        Dim insVenueRaceDA As OleDbCommand = cbVenueRaceDA.GetInsertCommand
        Dim insVenueRaceBoatDA As OleDbCommand = cbVenueRaceBoatDA.GetInsertCommand
        Dim insVenueRaceErgDA As OleDbCommand = cbVenueRaceErgDA.GetInsertCommand
        Dim insVisualThemeDA As OleDbCommand = cbVisualThemeDA.GetInsertCommand
        Dim insVisualDA As OleDbCommand = cbVisualDA.GetInsertCommand

        'Fill DataSet
        RaceDA.Fill(DBDataSet, "Race")
        ' Every existing row of each table is loaded. RowExists compares against these rows, and
        ' ImportRow appends new rows to the same tables. The connection is still closed, so each
        ' Fill opens and closes it.
        RaceRowDA.Fill(DBDataSet, "RaceRow")
        RowDA.Fill(DBDataSet, "Row")
        RowNoteDA.Fill(DBDataSet, "RowNote")
        SplitDA.Fill(DBDataSet, "Split")
        SplitTargetDA.Fill(DBDataSet, "SplitTarget")
        StrokeDA.Fill(DBDataSet, "Stroke")
        VenueRaceDA.Fill(DBDataSet, "VenueRace")
        VenueRaceBoatDA.Fill(DBDataSet, "VenueRaceBoat")
        VenueRaceErgDA.Fill(DBDataSet, "VenueRaceErg")
        VisualThemeDA.Fill(DBDataSet, "VisualTheme")
        VisualDA.Fill(DBDataSet, "Visual")

        'Start Transaction
        DBConnection.Open()
        ' The connection is opened explicitly here, so it stays open for the transaction and every
        ' Update below.
        Dim DBTransaction As OleDbTransaction = DBConnection.BeginTransaction
        ' OleDb will not run a command on a connection with a pending transaction unless that
        ' command's Transaction is set, so each insert command is enlisted here.
        insRaceDA.Transaction = DBTransaction
        insRaceRowDA.Transaction = DBTransaction
        insRowDA.Transaction = DBTransaction
        insRowNoteDA.Transaction = DBTransaction
        insSplitDA.Transaction = DBTransaction
        insSplitTargetDA.Transaction = DBTransaction
        insStrokeDA.Transaction = DBTransaction
        insVenueRaceDA.Transaction = DBTransaction
        insVenueRaceBoatDA.Transaction = DBTransaction
        insVenueRaceErgDA.Transaction = DBTransaction
        insVisualThemeDA.Transaction = DBTransaction
        insVisualDA.Transaction = DBTransaction

        Try
            'Import into Database

            'Row
            Dim NextRowID As Integer = CInt(objdb.GetNextID("Row", "RowID"))

            'Race
            If SystemFileDS.Tables.Contains("Race") = True Then
                ' NextRowID is an offset, not a counter: every file RowID r becomes r + NextRowID.
                ' With NextRowID 500, file row 3 becomes 503, and so do RaceRow.RowID 3 and any
                ' RaceRow.ParentID 3, so the links survive.
                Dim RaceRow, RaceRowRow As DataRow
                ' Races, unlike Rows, get consecutive new IDs starting from the database's next
                ' RaceID, one per imported race.
                Dim NextRaceID As Integer = CInt(objdb.GetNextID("Race", "RaceID"))
                ' Records each RaceRow already rewritten. A rewritten RaceID can equal the file ID
                ' of a later race: with races 1 and 5 in the file and NextRaceID 5, the rows of
                ' race 1 become RaceID 5 and would be taken again for race 5 without this set.
                Dim MovedRaceRows As New System.Collections.Generic.HashSet(Of DataRow)
                ' The table being checked also holds races imported earlier in this loop, so
                ' RowExists sees those as well as the database's own.
                For Each RaceRow In SystemFileDS.Tables("Race").Rows
                    'Check that the Race does not exist (Date + Description combination is unique)
                    If objdb.RowExists(DBDataSet.Tables("Race"), RaceRow, New String() {"RaceDate", "Description"}) = False Then
                        'Check if the file contains RaceRow
                        If SystemFileDS.Tables.Contains("RaceRow") = True Then
                            For Each RaceRowRow In SystemFileDS.Tables("RaceRow").Rows
                                ' This compares against the race's file ID, so it must run before
                                ' RaceRow("RaceID") is rewritten below.
                                If RaceRowRow("RaceID") = RaceRow("RaceID") AndAlso Not MovedRaceRows.Contains(RaceRowRow) Then
                                    MovedRaceRows.Add(RaceRowRow)
                                    RaceRowRow("RaceID") = NextRaceID
                                    ' Offset the same way as the Row IDs, so the link holds once
                                    ' the Row section applies the same offset.
                                    RaceRowRow("RowID") += NextRowID
                                    'Check to see if raceRow is a parent RaceRow
                                    If CInt(RaceRowRow("ParentID")) > 0 Then
                                        ' A ParentID of 0 marks no parent and is kept as 0 rather
                                        ' than offset.
                                        RaceRowRow("ParentID") += NextRowID
                                    End If
                                    ' ImportRow copies the row with its current values and row
                                    ' state; Update later inserts the Added rows from DBDataSet.
                                    DBDataSet.Tables("RaceRow").ImportRow(RaceRowRow)
                                    RaceRowsAdded += 1
                                End If
                            Next
                        End If
                        'Import RaceRow
                        RaceRow("RaceID") = NextRaceID
                        ' The race itself is copied after its RaceRows, once its new ID is set.
                        DBDataSet.Tables("Race").ImportRow(RaceRow)
                        RacesAdded += 1
                        ' The counter moves only when a race is imported, so skipped races use up
                        ' no IDs.
                        NextRaceID += 1
                    End If
                Next
            End If
            ' The log gets one line per table with its count, even when the count is 0.
            ImportLog &= String.Format("RACES ADDED: {0}{1}", RacesAdded, vbCrLf)
            ImportLog &= String.Format("RACEROWS ADDED: {0}{1}", RaceRowsAdded, vbCrLf)

            If SystemFileDS.Tables.Contains("Row") = True Then
                Dim RowRow, RowNoteRow, SplitRow, SplitTargetRow, StrokeRow As DataRow
                ' One set serves all four child tables; it stops a child from being offset twice
                ' when RowID + NextRowID equals a later file RowID. With NextRowID 10 and rows 2
                ' and 12, a note of row 2 becomes 12 and would match row 12 again.
                Dim MovedRowChildren As New System.Collections.Generic.HashSet(Of DataRow)
                For Each RowRow In SystemFileDS.Tables("Row").Rows
                    'Check that the Row does not exist 
                    If objdb.RowExists(DBDataSet.Tables("Row"), RowRow, New String() {"RowDate", "TotalTime", "Name"}) = False Then
                        '------------------
                        'Import RowNote
                        '------------------
                        If SystemFileDS.Tables.Contains("RowNote") = True Then
                            For Each RowNoteRow In SystemFileDS.Tables("RowNote").Rows
                                ' Children are matched on the Row's file ID, so all four child
                                ' loops must run before the Row's own RowID is offset.
                                If RowNoteRow("RowID") = RowRow("RowID") AndAlso Not MovedRowChildren.Contains(RowNoteRow) Then
                                    MovedRowChildren.Add(RowNoteRow)
                                    RowNoteRow("RowID") += NextRowID
                                    DBDataSet.Tables("RowNote").ImportRow(RowNoteRow)
                                    RowNotesAdded += 1
                                End If
                            Next
                        End If
                        '------------------
                        'Import Split
                        '------------------
                        If SystemFileDS.Tables.Contains("Split") = True Then
                            For Each SplitRow In SystemFileDS.Tables("Split").Rows
                                If SplitRow("RowID") = RowRow("RowID") AndAlso Not MovedRowChildren.Contains(SplitRow) Then
                                    MovedRowChildren.Add(SplitRow)
                                    SplitRow("RowID") += NextRowID
                                    DBDataSet.Tables("Split").ImportRow(SplitRow)
                                    SplitsAdded += 1
                                End If
                            Next
                        End If
                        '------------------
                        'Import SplitTarget
                        '------------------
                        If SystemFileDS.Tables.Contains("SplitTarget") = True Then
                            For Each SplitTargetRow In SystemFileDS.Tables("SplitTarget").Rows
                                If SplitTargetRow("RowID") = RowRow("RowID") AndAlso Not MovedRowChildren.Contains(SplitTargetRow) Then
                                    MovedRowChildren.Add(SplitTargetRow)
                                    SplitTargetRow("RowID") += NextRowID
                                    DBDataSet.Tables("SplitTarget").ImportRow(SplitTargetRow)
                                    SplitTargetsAdded += 1
                                End If
                            Next
                        End If
                        '------------------
                        'Import Stroke
                        '------------------
                        If SystemFileDS.Tables.Contains("Stroke") = True Then
                            For Each StrokeRow In SystemFileDS.Tables("Stroke").Rows
                                If StrokeRow("RowID") = RowRow("RowID") AndAlso Not MovedRowChildren.Contains(StrokeRow) Then
                                    MovedRowChildren.Add(StrokeRow)
                                    StrokeRow("RowID") += NextRowID
                                    DBDataSet.Tables("Stroke").ImportRow(StrokeRow)
                                    StrokesAdded += 1
                                End If
                            Next
                        End If
                        'Import Row
                        RowRow("RowID") += NextRowID
                        ' Row IDs are not counted up one by one; each imported row keeps its file
                        ' ID plus the fixed offset.
                        DBDataSet.Tables("Row").ImportRow(RowRow)
                        RowsAdded += 1
                    End If
                Next
            End If
            ImportLog &= String.Format("ROWS ADDED: {0}{1}", RowsAdded, vbCrLf)
            ImportLog &= String.Format("ROWNOTES ADDED: {0}{1}", RowNotesAdded, vbCrLf)
            ImportLog &= String.Format("SPLITS ADDED: {0}{1}", SplitsAdded, vbCrLf)
            ImportLog &= String.Format("SPLITTARGETS ADDED: {0}{1}", SplitTargetsAdded, vbCrLf)
            ImportLog &= String.Format("STROKES ADDED: {0}{1}", StrokesAdded, vbCrLf)

            ' Venue races get consecutive new IDs like races; their boats and ergs keep their own
            ' IDs from the file, and only their VenueRaceID is changed.
            Dim NextVenueRaceID As Integer = CInt(objdb.GetNextID("VenueRace", "VenueRaceID"))

            'Import Venue Race
            If SystemFileDS.Tables.Contains("VenueRace") = True Then
                Dim VenueRaceRow, VenueRaceBoatRow, VenueRaceErgRow As DataRow
                ' This set does the same job as MovedRaceRows, for VenueRaceBoat and VenueRaceErg
                ' rows whose new VenueRaceID equals a later venue race's file ID.
                Dim MovedVenueRaceChildren As New System.Collections.Generic.HashSet(Of DataRow)
                For Each VenueRaceRow In SystemFileDS.Tables("VenueRace").Rows
                    'Check that the VenueRace does not exists
                    If objdb.RowExists(DBDataSet.Tables("VenueRace"), VenueRaceRow, New String() {"Modified", "Description"}) = False Then
                        If SystemFileDS.Tables.Contains("VenueRaceBoat") = True Then
                            For Each VenueRaceBoatRow In SystemFileDS.Tables("VenueRaceBoat").Rows
                                If VenueRaceBoatRow("VenueRaceID") = VenueRaceRow("VenueRaceID") AndAlso Not MovedVenueRaceChildren.Contains(VenueRaceBoatRow) Then
                                    MovedVenueRaceChildren.Add(VenueRaceBoatRow)
                                    VenueRaceBoatRow("VenueRaceID") = NextVenueRaceID
                                    DBDataSet.Tables("VenueRaceBoat").ImportRow(VenueRaceBoatRow)
                                    VenueRaceBoatsAdded += 1
                                End If
                            Next
                        End If
                        If SystemFileDS.Tables.Contains("VenueRaceErg") = True Then
                            For Each VenueRaceErgRow In SystemFileDS.Tables("VenueRaceErg").Rows
                                If VenueRaceErgRow("VenueRaceID") = VenueRaceRow("VenueRaceID") AndAlso Not MovedVenueRaceChildren.Contains(VenueRaceErgRow) Then
                                    MovedVenueRaceChildren.Add(VenueRaceErgRow)
                                    VenueRaceErgRow("VenueRaceID") = NextVenueRaceID
                                    DBDataSet.Tables("VenueRaceErg").ImportRow(VenueRaceErgRow)
                                    VenueRaceErgsAdded += 1
                                End If
                            Next
                        End If
                        ' This is rewritten only after both child loops, because they match on the
                        ' venue race's file ID.
                        VenueRaceRow("VenueRaceID") = NextVenueRaceID
                        DBDataSet.Tables("VenueRace").ImportRow(VenueRaceRow)
                        ' The counter moves only for imported venue races.
                        NextVenueRaceID += 1
                        VenueRacesAdded += 1
                    End If
                Next
            End If
            ImportLog &= String.Format("VENUERACES ADDED: {0}{1}", VenueRacesAdded, vbCrLf)
            ImportLog &= String.Format("VENUERACEBOATS ADDED: {0}{1}", VenueRaceBoatsAdded, vbCrLf)
            ImportLog &= String.Format("VENUERACEERGS ADDED: {0}{1}", VenueRaceErgsAdded, vbCrLf)

            'Import Visual Theme
            'Get next ID to use (VisualTheme and Visual)
            Dim NextVisualID As Integer = CInt(objdb.GetNextID("Visual", "VisualID"))
            ' Each imported theme uses one new Visual ID. Every Visual carrying the theme's
            ' original VisualID is copied to that ID, and the theme is pointed at it.
            Dim NextVisualThemeID As Integer = CInt(objdb.GetNextID("VisualTheme", "VisualThemeID"))
            ' Visual IDs and VisualTheme IDs are counted separately. NextVisualID moves once per
            ' imported theme even when the file has no Visual for it.
            If SystemFileDS.Tables.Contains("VisualTheme") = True Then
                Dim VisualThemeRow, VisualRow As DataRow
                For Each VisualThemeRow In SystemFileDS.Tables("VisualTheme").Rows
                    'Check that the VisualTheme does not exist
                    If objdb.RowExists(DBDataSet.Tables("VisualTheme"), VisualThemeRow, New String() {"Description"}) = False Then
                        If SystemFileDS.Tables.Contains("Visual") = True Then
                            For Each VisualRow In SystemFileDS.Tables("Visual").Rows
                                ' Matched on the theme's file VisualID; the theme's own VisualID
                                ' is only changed after this loop.
                                If VisualRow("VisualID") = VisualThemeRow("VisualID") Then
                                    ' The file's row keeps its ID, so a visual that two themes
                                    ' share is copied for each, and a new ID matches no later theme.
                                    DBDataSet.Tables("Visual").ImportRow(VisualRow)
                                    ' ImportRow appends at the end, so the last row is the copy
                                    ' just added; only the copy gets the new ID.
                                    DBDataSet.Tables("Visual").Rows(DBDataSet.Tables("Visual").Rows.Count - 1)("VisualID") = NextVisualID
                                    VisualsAdded += 1
                                End If
                            Next
                        End If
                        'Import Visual Theme Row
                        VisualThemeRow("VisualThemeID") = NextVisualThemeID
                        'Amend VisualTheme's VisualID value
                        VisualThemeRow("VisualID") = NextVisualID
                        ' The theme is stored with the new Visual ID that its copied Visuals were
                        ' given just above.
                        DBDataSet.Tables("VisualTheme").ImportRow(VisualThemeRow)
                        VisualThemesAdded += 1
                        NextVisualThemeID += 1
                        NextVisualID += 1
                    End If
                Next
            End If
            ImportLog &= String.Format("VISUALTHEMES ADDED: {0}{1}", VisualThemesAdded, vbCrLf)
            ImportLog &= String.Format("VISUALS ADDED: {0}{1}", VisualsAdded, vbCrLf)

            'Update the database with the dataset
            RaceDA.Update(DBDataSet, "Race")
            ' Each Update sends the Added rows of one table through its insert command, inside the
            ' shared transaction; the rows loaded from the database are not written back.
            RaceRowDA.Update(DBDataSet, "RaceRow")
            RowDA.Update(DBDataSet, "Row")
            RowNoteDA.Update(DBDataSet, "RowNote")
            SplitDA.Update(DBDataSet, "Split")
            SplitTargetDA.Update(DBDataSet, "SplitTarget")
            StrokeDA.Update(DBDataSet, "Stroke")
            VenueRaceDA.Update(DBDataSet, "VenueRace")
            VenueRaceBoatDA.Update(DBDataSet, "VenueRaceBoat")
            VenueRaceErgDA.Update(DBDataSet, "VenueRaceErg")
            VisualThemeDA.Update(DBDataSet, "VisualTheme")
            VisualDA.Update(DBDataSet, "Visual")

            ' The commit is reached only if every table's Update succeeds.
            DBTransaction.Commit()

        Catch ex As Exception
            ' The exception is rethrown after the rollback. A failed import writes nothing,
            ' and the import log is dropped.
            DBTransaction.Rollback()
            Throw
        Finally
            ' Runs on success and on failure, after the commit or rollback, so the connection
            ' opened for the transaction is always closed.
            DBConnection.Close()
        End Try

    End Sub

End Class
