Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports vb = Microsoft.VisualBasic


''' <summary>
''' Holds the export, upload and import paths for a single rowing session. RowfileDS gathers a
''' session from the database into a dsRowFile, which is then written to XML or CSV or sent to the
''' web service. OpenRowfile and OpenERowFile fill a dsRowFile from a file, and SaveRowfile stores
''' it as a new row. Because the class inherits TimeZone, it must override the four abstract members
''' at the end. The offset calculation in RowfileDS uses the shared TimeZone.CurrentTimeZone rather
''' than this instance.
''' </summary>
Public Class RowFile
    Inherits TimeZone

    ''' <summary>
    ''' Writes a single session as the XML form of the dsRowFile that RowfileDS builds. UserId is
    ''' passed as 0, so the Rower table's C2UID column is 0. HideHR defaults to True, which replaces
    ''' heart-rate columns with zeros.
    ''' </summary>
    Public Function WriteXMLRowfile(ByVal RowId As Integer, ByVal filename As String, ByVal Password As String, Optional ByVal HideHR As Boolean = True) As Boolean

        Dim blnResults As Boolean = False
        Dim lvobjDataset As dsRowFile

        Try
            ' Only an OleDbException is caught below. File errors from creating or writing the
            ' stream propagate to the caller instead of returning False.
            lvobjDataset = RowfileDS(DBConnectionString, RowId, Password, 0, HideHR)

            ' FileMode.Create overwrites an existing file of the same name rather than appending
            ' to it.
            Dim fs As New System.IO.FileStream(filename, System.IO.FileMode.Create)
            lvobjDataset.WriteXml(fs)
            fs.Close()
            blnResults = True
            lvobjDataset.Dispose()

        Catch ex As OleDbException
            ' A database error is shown to the user, and blnResults stays False because the
            ' assignment after WriteXml is never reached.
            vb.MsgBox(ex.Message)
        End Try

        ' Returns True only when the dataset was built and the whole file was written without an
        ' exception.
        Return blnResults

    End Function

    ''' <summary>
    ''' Does the same as WriteXMLRowfile but produces CSV through ExportToCSV. Each table of the
    ''' dataset becomes its own block with a header line. Unlike the XML writer, HideHR must be
    ''' passed explicitly.
    ''' </summary>
    Public Function WriteCSVRowfile(ByVal RowId As Integer, ByVal filename As String, ByVal Password As String, ByVal HideHR As Boolean) As Boolean

        Dim blnResults As Boolean = False
        Dim lvobjDataset As dsRowFile

        Try
            ' UserId 0 here makes the Rower block's C2UID column 0 in the exported file.
            lvobjDataset = RowfileDS(DBConnectionString, RowId, Password, 0, HideHR)

            ExportToCSV(filename, lvobjDataset)

            blnResults = True
            lvobjDataset.Dispose()

        Catch ex As OleDbException
            vb.MsgBox(ex.Message)
        End Try

        Return blnResults

    End Function

    ''' <summary>
    ''' Exports the current user's rowing log as one CSV table, with one line per session in RowDate
    ''' order. The rows are limited by whatever extra WHERE clauses clsRowingLogFilter supplies. The
    ''' HideHR and RowId arguments are not read by this method.
    ''' </summary>
    Public Function WriteCSVRowingLog(ByVal RowId As Integer, ByVal filename As String, ByVal Password As String, Optional ByVal HideHR As Boolean = True) As Boolean

        Dim lvobjDS As New DataSet
        Dim blnResults As Boolean = False
        Dim strSQL As String

        'Get logged rows SQL statement
        Try

            ' TotTime formats milliseconds as time plus tenths. For TotalTime = 125430,
            ' Fix(125.43) = 125 seconds gives TimeSerial 2 minutes 5 seconds, and
            ' Right('0000125430',3) = '430' becomes Fix(4.3) = 4, so the result is that time
            ' followed by '.4'. The '0000' prefix keeps Right valid for totals under 100 ms.
            ' WarmUpDown joins the distances of the splits with SplitID 0 and -1, each defaulting
            ' to 0 when absent. UploadStatusID 0 shows blank, and any other value shows 'C2'.
            strSQL = "SELECT DISTINCT " & _
            "Row.RowID, Row.RowDate, SessionOrigin.Description AS Category, IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, " & _
            "TrainingPlanSession.TrainingType) AS TrainingType, " & _
            "'2000x10r1000' as Format, " & _
            "Row.RowerTypeID, Row.EventTypeID, TimeSerial(0,0,Fix([TotalTime]/1000)) & '.' & Fix(Right(('0000' & [TotalTime]),3)/100) AS TotTime, " & _
            "Row.TotalTime/1000 AS TotalTime, Row.TotalDistance, " & _
            "Row.AveragePace, 30 as AverageWatts, Row.TotalCalories, IIf(Row.UploadStatusID=0,'','C2') AS UploadStatusID, " & _
            "Row.RowPermissionID, IIf(IsNull([Stroke].[RowID]),'','SD') AS Stroke, " & _
            "IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) & '/' & " & _
                "IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, " & _
            "IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp, " & _
                "IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown " & _
          "FROM (TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN ((([Row] LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) " & _
            "LEFT JOIN Stroke ON Row.RowID = Stroke.RowID) RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) " & _
            "ON SessionOrigin.SessionOriginID = Row.SessionOriginID) ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) " & _
          "LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId " & _
          "WHERE UserRow.UserID =" & clsUser.UserID & " " & _
           clsRowingLogFilter.GetSQLString & _
             " ORDER BY Row.RowDate ASC"

            ' db.GetDataSet fills lvobjDS with the query result, and that same dataset is handed
            ' straight to ExportToCSV. The file therefore holds a single table block.
            ExportToCSV(filename, db.GetDataSet(lvobjDS, strSQL))

            blnResults = True
            lvobjDS.Dispose()

        Catch ex As OleDbException
            vb.MsgBox(ex.Message)
        End Try

        Return blnResults

    End Function

    ''' <summary>
    ''' Uploads a session to the web service and, on success, marks the row as uploaded so the
    ''' rowing-log export shows it as 'C2'. Returns False when the service's Log call returns False.
    ''' Connection failures and update failures are raised as error number 1 with source
    ''' "SendRowFileToWeb".
    ''' </summary>
    Public Function SendRowFileToWeb(ByVal RowId As Integer, ByVal Password As String, ByVal UserId As Integer) As Boolean
        Dim ws As New SolvoNix.RowFile
        Dim conn As ConnectionMessage

        ' The internet check comes first, so no dataset is built and the service is never called
        ' when there is no connection.
        conn = Connection.InternetConnection(clsConnection.ConnectionType.Internet)

        If conn.Type = ConnectionMessage.MessageType.Success Then
            Dim blnResults As Boolean = False

            ' The timeout is in milliseconds, so the service call may run for up to a minute
            ' before failing.
            ws.Timeout = 60000
            ' The real UserId goes into the Rower table's C2UID column. HideHR:=True means
            ' uploaded splits and strokes carry 0 instead of heart-rate values.
            If ws.Log(RowfileDS(DBConnectionString, RowId, Password, UserId, HideHR:=True)) Then

                Dim sqlCon As New OleDbConnection(DBConnectionString)
                ' OleDb binds parameters by position, so the single added parameter fills the
                ' single placeholder whatever its name.
                Dim sqlCmd As New OleDbCommand("UPDATE Row SET UploadStatusId = 1 WHERE RowId = @RowId", sqlCon)

                sqlCmd.Parameters.Add(New OleDbParameter("@RowId", RowId))

                Try
                    sqlCon.Open()
                    sqlCmd.ExecuteNonQuery()
                    sqlCon.Close()

                    blnResults = True

                Catch ex As Exception
                    ' Any failure opening the connection or running the update is turned into
                    ' error 1. This happens even though the upload itself has already succeeded.
                    Err.Raise(1, "SendRowFileToWeb", ex.Message)
                End Try
            End If

            Return blnResults
        Else
            ' Without a successful connection, the message from the connection check becomes the
            ' error text.
            Err.Raise(1, "SendRowFileToWeb", conn.Message)
        End If

    End Function

    ''' <summary>
    ''' Writes every table of ds into one text file. Each table contributes a header line of column
    ''' names, then one line per row, then a blank line. The separator is the current culture's list
    ''' separator, so a culture using ';' produces semicolon-separated files.
    ''' </summary>
    Public Sub ExportToCSV(ByVal path As String, ByVal ds As DataSet)
        Dim colSep As String
        Dim nextLine As String
        Dim col As DataColumn
        Dim row As DataRow
        Dim itm As Object

        ' Passing False for append makes this overwrite any existing file. Encoding.Default writes
        ' in the system's ANSI code page rather than UTF-8.
        Dim writer As New StreamWriter(path, False, System.Text.Encoding.Default)
        For Each tbl As DataTable In ds.Tables
            colSep = ""

            ' first write a line with the columns name
            For Each col In tbl.Columns
                writer.Write(colSep)
                writer.Write(col.ColumnName)
                ' The separator is written before every column except the first, because colSep
                ' starts empty and is set only after the first name.
                colSep = CultureInfo.CurrentCulture.TextInfo.ListSeparator
            Next
            writer.WriteLine()

            ' then write all the rows
            For Each row In tbl.Rows
                nextLine = ""
                For Each itm In row.ItemArray
                    writer.Write(nextLine)
                    ' Strings are always wrapped in quotes with inner quotes doubled, so the text
                    ' He said "hi" is written as "He said ""hi""". This keeps separators inside
                    ' text from splitting the field.
                    If (TypeOf (itm) Is String) Then
                        writer.Write(""""c)
                        writer.Write(CStr(itm).Replace("""", """"""))
                        writer.Write(""""c)
                    Else
                        ' DBNull values skip the numeric handling and are written as whatever the
                        ' writer produces for DBNull, with no quotes.
                        If Not IsDBNull(itm) Then
                            If vb.IsNumeric(itm) Then
                                ' A numeric value is converted with CStr, and any '.' is then
                                ' swapped for the culture's currency decimal separator. In a
                                ' culture whose separator is ',', a string "2.5" would become
                                ' "2,5", matching a ';' list separator.
                                itm = vb.Replace(CStr(itm), ".", CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)
                            End If
                        End If
                        writer.Write(itm)
                    End If
                    ' Like the header, fields after the first are preceded by the separator
                    ' because nextLine is only set after a field is written.
                    nextLine = CultureInfo.CurrentCulture.TextInfo.ListSeparator
                Next
                writer.WriteLine()
            Next

            ' leave an empty line after each datatable
            writer.WriteLine()
        Next

        writer.Close()

    End Sub

    ''' <summary>
    ''' Builds a dsRowFile for one row by running six queries through one adapter. The queries fill
    ''' the Rowfile, Log, Stroke, Visual, Rower and Session tables, and all of them share the RowId
    ''' parameter. HideHR swaps heart-rate columns for a literal 0, and UserId is embedded as the
    ''' Rower table's C2UID column. The adapter opens and closes the connection itself on each Fill
    ''' because the connection is never opened here.
    ''' </summary>
    Private Function RowfileDS(ByVal ConnectionString As String, ByVal RowId As Integer, ByVal Password As String, Optional ByVal UserId As Integer = 0, Optional ByVal HideHR As Boolean = True) As dsRowFile
        Dim lvobjDataset As New dsRowFile
        Dim lvobjDBConnection As New OleDbConnection(ConnectionString)
        Dim lvobjAdapater As New OleDbDataAdapter
        Dim date_, locldate As Date
        Dim tSpan As TimeSpan
        Dim lvstrHR As String
        Dim tz As TimeZone

        'Add oledb command and connection
        lvobjAdapater.SelectCommand = New OleDbCommand("", lvobjDBConnection)
        ' This single RowId parameter is reused by every later query, which is why only
        ' CommandText changes between fills.
        lvobjAdapater.SelectCommand.Parameters.Add("RowId", OleDbType.Integer).Value = RowId

        'Fill rowfile table
        lvobjAdapater.SelectCommand.Parameters.Insert(0, New OleDbParameter("Password", OleDbType.VarWChar))
        ' OleDb parameters are positional. @Password appears before @RowId in the first query, so
        ' the Password parameter is inserted at index 0. A Nothing password is stored as an empty
        ' string, which OpenRowfile treats as "no password".
        lvobjAdapater.SelectCommand.Parameters("Password").Value = If(Password, "")
        ' The comment is the RowNote with TypeID 0, joined with LEFT OUTER so a row without a note
        ' still yields one Rowfile row with a null Comment. Date() is the database's current date,
        ' not the session date.
        lvobjAdapater.SelectCommand.CommandText = ("SELECT Date() as [Date], RowNote.[Value] as [Comment], @Password as [Password]" &
                                                   ", [Row].RowID as [ID] FROM [Row] LEFT OUTER JOIN RowNote ON ([Row].RowID = RowNote.RowId AND RowNote.TypeID = 0) WHERE [Row].RowID = @RowId")

        lvobjAdapater.Fill(lvobjDataset, "Rowfile")
        ' The later queries contain only @RowId, so the Password parameter must be removed.
        ' Otherwise it would be bound to that placeholder by position.
        lvobjAdapater.SelectCommand.Parameters.RemoveAt("Password")

        'Fill Rows table

        If HideHR Then
            ' When hiding heart rate, the literal 0 is spliced into the SELECT lists for EndHR and
            ' HR. The columns still exist but every value is 0.
            lvstrHR = "0"
        Else
            lvstrHR = "HR"
        End If

        lvobjAdapater.SelectCommand.CommandText = ("SELECT SplitTypeID as Type, Time, Distance, StrokeRate as SPM, Pace as AvgPace, " & lvstrHR & " as EndHR, Calories as Cals, Watts as AvgWatts, AverageHR as AvgHR FROM Split " &
                                                   "WHERE RowID=@RowId ORDER BY SplitId")

        ' Splits are ordered by SplitId, and SaveRowfile later renumbers them in this same order
        ' starting from 1.
        lvobjAdapater.Fill(lvobjDataset, "Log")

        'Fill stroke table
        lvobjAdapater.SelectCommand.CommandText = ("SELECT StrokeTime as [Time], StrokeDistance as Distance, DutyCycle, StrokeRate as SPM, Pace, " & lvstrHR & " as HR, Calories as Cals, Watts FROM Stroke " &
                                                   "WHERE RowID=@RowId ORDER BY StrokeId")

        ' Strokes are ordered by StrokeId and, like splits, are renumbered sequentially from 1 on
        ' import.
        lvobjAdapater.Fill(lvobjDataset, "Stroke")

        'fill visual table
        lvobjAdapater.SelectCommand.CommandText = ("SELECT HairColour as Hair, SkinColour as Skin, ShirtColour as Shirt, " &
                                       "ShortsColour as Shorts, BoatColour as Boat, OarImage as Oar FROM Row " &
                                       "WHERE RowID=@RowId")

        lvobjAdapater.Fill(lvobjDataset, "Visual")

        'Fill Rower table
        lvobjAdapater.SelectCommand.CommandText = ("SELECT RowerTypeID as Type, Name, DOB as Birthdate, Gender, Weight, " & UserId & " as C2UID FROM Row " &
                   "WHERE RowID=@RowId")
        ' The C2UID value is concatenated into the SQL as a number literal; for example, UserId 0
        ' yields "0 as C2UID".
        lvobjAdapater.Fill(lvobjDataset, "Rower")

        'Fill Session table
        lvobjAdapater.SelectCommand.CommandText = ("SELECT SessionOriginID as Origin, EventTypeID as Unit, RowDate as [Date], TotalDistance, TotalTime, AveragePace as AvgPace, " &
                                                   "TotalCalories as TotalCals, AverageHR AS AvgHR, LastHR, DutyCycle, SessionTypeId as Type, Format, " &
                                                   "CBOOL(IIF(ISNULL(RowNote.[Value]), 0, RowNote.[Value])) AS [Slide], 0 AS Offset " &
                                                   "FROM [Row] LEFT OUTER JOIN RowNote ON ([Row].RowID = RowNote.RowId AND RowNote.TypeID = 4) WHERE [Row].RowID = @RowId")

        ' Slide comes from the RowNote with TypeID 4. It reads as False when no such note exists,
        ' because the null value is replaced by 0 before CBOOL. SaveRowfile writes the matching
        ' TypeID 4 note back when Slide is True. Offset starts at 0 and is filled in below.
        lvobjAdapater.Fill(lvobjDataset, "Session")

        'Set the session offset value
        tz = TimeZone.CurrentTimeZone
        ' For each session, the stored date is treated as UTC, converted to local time, and the
        ' offset in effect at that local time is recorded. Only the whole hours of the offset are
        ' kept, so an offset of 5:30 is stored as 5.
        For Each row As DataRow In lvobjDataset.Tables("Session").Rows

            date_ = CType(row("Date"), Date)
            locldate = tz.ToLocalTime(date_)
            tSpan = tz.GetUtcOffset(locldate)
            row("Offset") = tSpan.Hours

        Next

        ' Clearing the parameters leaves the adapter's command empty before the connection is
        ' disposed.
        lvobjAdapater.SelectCommand.Parameters.Clear()

        lvobjDBConnection.Close()
        lvobjDBConnection.Dispose()
        Return lvobjDataset

    End Function

    ''' <summary>
    ''' Imports an XML row file written by WriteXMLRowfile. When the file carries a non-empty
    ''' password, the user gets at most three attempts. The row is saved only when the password
    ''' matches or is empty.
    ''' </summary>
    Public Sub OpenRowfile(ByVal filename As String)
        Dim lvobjDataset As New dsRowFile
        Dim strPassword As String
        Dim n As Integer
        Dim fileStream As New System.IO.FileStream(filename, IO.FileMode.Open)

        'Set counter
        n = 0

        'Add rows to dataset
        lvobjDataset.ReadXml(fileStream)
        fileStream.Close()

        'Get password
        strPassword = CStr(lvobjDataset.Tables("RowFile").Rows(0).Item("Password"))

        ' The password comes from the first RowFile row's Password column, which RowfileDS filled
        ' from the export's Password argument.
        If strPassword <> "" Then
            Dim strEnteredPassword As String

            strEnteredPassword = vb.InputBox("Enter the Rowfile password", "Password")

            ' Tracing the counter: the first wrong answer makes n = 1 and prompts again, the
            ' second makes n = 2 and prompts again, and the third makes n = 3 and exits. That
            ' gives three tries in total. An empty answer, including Cancel, exits at once without
            ' saving.
            Do Until strEnteredPassword = strPassword
                n = n + 1
                If n >= 3 Or strEnteredPassword = "" Then Exit Sub

                vb.MsgBox("The password you have entered is incorrect!", MsgBoxStyle.Critical, "Incorrect Password")
                strEnteredPassword = vb.InputBox("Enter the password", "Password")

            Loop

            ' This is reached only after the loop ends on a matching password. SaveRowfile's
            ' default competitor check then decides whether the row goes to the competitor log.
            Me.SaveRowfile(lvobjDataset)

        Else
            Me.SaveRowfile(lvobjDataset)
        End If

        lvobjDataset.Dispose()

    End Sub

    ''' <summary>
    ''' Parses a line-based eRow workout summary of key=value lines into a dsRowFile, saves it as a
    ''' row of the current user, and returns the rower name. The keys interval, set, rep, rest,
    ''' split and final build the Session and Log tables. rower fills the Rower table, and the
    ''' user's profile fills birthdate, gender, weight and visuals after parsing. s holds the value
    ''' of the last interval line, and it decides which split fields are used and how
    ''' single-interval sessions are collapsed.
    ''' </summary>
    Public Function OpenERowFile(ByVal filename As String) As String
        Dim lvobjDataset As New dsRowFile
        Dim lvobjRowFile As DataTable = lvobjDataset.Tables("RowFile")
        Dim lvobjVisual As DataTable = lvobjDataset.Tables("Visual")
        Dim lvobjSession As DataTable = lvobjDataset.Tables("Session")
        Dim lvobjRower As DataTable = lvobjDataset.Tables("Rower")
        Dim lvobjStroke As DataTable = lvobjDataset.Tables("Stroke")
        Dim lvobjRow As DataTable = lvobjDataset.Tables("Log")
        Dim fs As New System.IO.FileStream(filename, System.IO.FileMode.Open)
        Dim n As Integer, s As Integer, intNumOfSets As Integer, intNumOfReps As Integer, intNumOfSplits As Integer
        Dim intPos As Integer
        Dim intlinecount As Integer
        Dim strLine As String, strType As String, strValue As String
        Dim srReader As New System.IO.StreamReader(fs)
        Dim lvobjPace As New clsPace
        Dim dblDistance As Decimal
        Dim lvobjRestRow As DataRow

        'Properties
        Dim strRowerName As String 'Set when rower type is created. This value is returned as the result of the function


        'initialise
        intlinecount = 0
        ' s stays 0 until the first interval line, and that first interval is what creates the
        ' Session row that later keys write into.
        s = 0 'Row counter
        intNumOfSets = 0
        intNumOfReps = 0
        intNumOfSplits = 0

        'Read file
        Try
        ' Peek returns -1 at end of stream, so every line is read, including the last line without
        ' a trailing newline.
        Do While srReader.Peek <> -1
            strLine = srReader.ReadLine

            ' Blank or whitespace-only lines are skipped, while any other line without '=' aborts
            ' the import with error 1.
            If vb.Len(vb.Trim(strLine)) > 0 Then

                'Get the type of row detail
                intPos = vb.InStr(strLine, "=")
                If intPos = 0 Then
                    Err.Raise(1, "RowFile.OpenERowFile", "Invalid eRow workout summary file!")
                Else
                    ' InStr is 1-based, so intPos - 1 is the zero-based index of '='. For
                    ' "version=210", intPos is 8, giving a type of "version" and a value of "210".
                    strType = strLine.Substring(0, intPos - 1)
                    strValue = strLine.Substring(intPos)
                End If

                'Save the by type
                Select Case strType.ToLower
                    ' Lines with the keys title, filename and rowernumber are accepted but
                    ' ignored.
                    Case "title"
                    Case "date"
                        ' The date line must come before any interval line, because each interval
                        ' copies this RowFile date into the session.
                        lvobjRowFile.Rows.Add(lvobjRowFile.NewRow)
                        lvobjRowFile.Rows(0).Item("Date") = CDate(strValue)
                    Case "filename"
                    Case "version"
                        ' Versions below 200 are rejected with error 2.
                        If CInt(strValue) < 200 Then Err.Raise(2, "RowFile.OpenERowFile", "The eRow workout summary file must be version 4 or above!")
                    Case "interval"

                        'Set the rest row
                        If Not vb.IsNothing(lvobjRestRow) Then
                            ' A rest row is held back until the next interval or the end of the
                            ' file, so it is stored after the splits it follows.
                            lvobjRow.Rows.Add(lvobjRestRow)
                            lvobjRestRow = Nothing
                        End If

                        'Set the session data
                        If s = 0 Then
                            ' Only the first interval creates a Session row. Its totals start at 0
                            ' because the rest and final handlers add to them with +=.
                            lvobjSession.Rows.Add(lvobjSession.NewRow)
                            lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalTime") = 0
                            lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalDistance") = 0
                        End If

                        ' Reached when a new interval follows an interval numbered 1. Row 0 is
                        ' overwritten with the session totals, with pace converted back through
                        ' avgPace * 500; for example, an avgPace of 0.21 gives 105 for
                        ' ConvertPace. The rows between the first and the last are then deleted.
                        If s = 1 Then
                            'If there is only one split then this is summary split that will be replaced
                            lvobjRow.Rows(0).Item("time") = lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalTime")
                            lvobjRow.Rows(0).Item("distance") = lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalDistance")
                            dblDistance = CDec(lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("avgPace") * 500)
                            lvobjRow.Rows(0).Item("avgPace") = lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("avgPace")
                            lvobjRow.Rows(0).Item("avgWatts") = lvobjPace.ConvertPace(dblDistance, clsPace.Watts, clsPace.per500m)
                            lvobjRow.Rows(0).Item("Cals") = lvobjPace.ConvertPace(dblDistance, clsPace.Calories, clsPace.per500m)
                            ' SPM and EndHR are copied from the second-to-last row. When a rest
                            ' row has just been flushed, that is the last split before the rest.
                            lvobjRow.Rows(0).Item("SPM") = lvobjRow.Rows(lvobjRow.Rows.Count - 2).Item("SPM")
                            lvobjRow.Rows(0).Item("EndHR") = lvobjRow.Rows(lvobjRow.Rows.Count - 2).Item("EndHR")

                            ' The loop counts downwards so that removing a row does not shift the
                            ' indexes still to be removed. The first and last rows survive.
                            For n = lvobjRow.Rows.Count - 2 To 1 Step -1
                                lvobjRow.Rows.RemoveAt(n)
                            Next
                        End If

                        ' The interval number is read only after the collapse check above, so the
                        ' check sees the previous interval's value.
                        s = CInt(strValue)

                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Date") = lvobjRowFile.Rows(0).Item("Date")
                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Origin") = 3
                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Type") = 10
                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Format") = "e-Row"

                    Case "set"
                        ' The first set value seen is kept. Any later set line with a different
                        ' value changes the session Type from 10 to 9, and rep lines below do the
                        ' same.
                        If intNumOfSets = 0 Then intNumOfSets = CInt(strValue)
                        If intNumOfSets <> CInt(strValue) Then lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Type") = 9
                    Case "rep"
                        If intNumOfReps = 0 Then intNumOfReps = CInt(strValue)
                        If intNumOfReps <> CInt(strValue) Then lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Type") = 9
                    Case "rest"

                        'Add rest to the rest row
                        lvobjRestRow = lvobjRow.NewRow
                        ' Rest durations are in seconds and stored in milliseconds. For example,
                        ' rest=60 gives a rest row time of 60000 and adds 60000 to the session's
                        ' TotalTime.
                        lvobjRestRow.Item("time") = CDbl(strValue) * 1000

                        'Add rest to the session row
                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalTime") += (CDbl(strValue) * 1000)

                        lvobjRestRow.Item("distance") = 0
                        lvobjRestRow.Item("avgPace") = 0
                        lvobjRestRow.Item("avgWatts") = 0
                        lvobjRestRow.Item("Cals") = 0
                        lvobjRestRow.Item("SPM") = 0
                        lvobjRestRow.Item("EndHR") = 0
                        ' A rest row is marked with type 0 and all effort values set to 0, while
                        ' split rows get type 1.
                        lvobjRestRow.Item("type") = 0
                    Case "duration"
                        ' A duration value of "distance", compared without regard to case, sets
                        ' Unit 1; every other value sets Unit 2.
                        If strValue.ToLower = "distance" Then
                            lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Unit") = 1
                        Else
                            lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("Unit") = 2
                        End If
                    Case "rower"

                        'Add rower if a rower has not been added
                        If lvobjRower.Rows.Count = 0 Then

                            ' The first rower line creates the single Rower row with Type 3, and
                            ' its name becomes the function's return value.
                            lvobjRower.Rows.Add(lvobjRower.NewRow)
                            lvobjRower.Rows(0).Item("Type") = 3

                            ' Set the rower name
                            strRowerName = strValue

                            lvobjRower.Rows(0).Item("Name") = strValue

                        End If

                        'Check that all values in lvobjrower are 
                        If lvobjRower.Rows(0).Item("Name") <> strValue Then
                            ' Every rower line must repeat the first name, and a different name
                            ' aborts the import with error 3.
                            Err.Raise(3, "RowFile.OpenERowFile", "This Rowfile contains records for more than one rower and cannot be imported!")
                        End If

                    Case "rowernumber"

                    Case "split"

                        ' A new Log row is started for the first split after each final line, or
                        ' for every split when the interval number is 1. Otherwise each split
                        ' overwrites the same last row.
                        If intNumOfSplits = 0 Or s = 1 Then
                            lvobjRow.Rows.Add(lvobjRow.NewRow)
                        End If

                        intNumOfSplits += 1

                        ' Each split line holds tab-separated fields. Each pass takes the text
                        ' before the next tab and then drops it through the tab, so after six
                        ' passes only the seventh field, EndHR, remains.
                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("type") = 1

                        'Add the details of the split
                        For n = 1 To 6
                            'Get next close point
                            intPos = vb.InStr(strValue, vb.ControlChars.Tab)

                            'Add value to field
                            Select Case n
                                ' Fields 1 and 2 supply time and distance when the interval number
                                ' is 1, and fields 3 and 4 supply them otherwise. Only one pair is
                                ' written to the row.
                                Case 1

                                    If s = 1 Then
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("time") = CDbl(strValue.Substring(0, intPos - 1)) * 1000
                                    End If
                                Case 2

                                    If s = 1 Then
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("distance") = strValue.Substring(0, intPos - 1)
                                    End If

                                Case 3
                                    If s <> 1 Then
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("time") = CDbl(strValue.Substring(0, intPos - 1)) * 1000
                                    End If
                                Case 4
                                    If s <> 1 Then
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("distance") = strValue.Substring(0, intPos - 1)
                                    End If
                                Case 5
                                    'Get values
                                    dblDistance = CDec(strValue.Substring(0, intPos - 1))

                                    'Add values to field
                                    lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("avgPace") = dblDistance / 500
                                    ' The fifth field is stored in dblDistance and kept as avgPace
                                    ' divided by 500; for example, 110 becomes 0.22. The raw value
                                    ' goes to ConvertPace for watts and calories per 500 m.
                                    lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("avgWatts") = lvobjPace.ConvertPace(dblDistance, clsPace.Watts, clsPace.per500m)
                                    lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("Cals") = lvobjPace.ConvertPace(dblDistance, clsPace.Calories, clsPace.per500m)

                                Case 6
                                    lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("SPM") = strValue.Substring(0, intPos - 1)
                            End Select

                            'Remove data from string
                            strValue = strValue.Substring(intPos)
                        Next

                        ' What remains after six tab cuts, the text after the sixth tab, is the
                        ' heart rate at the end of the split.
                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("EndHR") = strValue

                    Case "final"

                        '   RowFile section
                        '
                        '   Tables              Values  Fields              Datatype        Values
                        '   -----------------   ------- ------------        ---------       -------
                        '1  SessionOrigin      3       SessionOriginID     Number (long)   3
                        '2  Row                 N/A     EventTypeID         Number         1
                        '3  Row                 N/A     TotalDistance       Number         Row Counters
                        '4  Row                 N/A     TotalTime           Number         ""
                        '5  Row                 N/A     AveragePace         Number         ""
                        '6  Row                 N/A     TotalCalories       Number         ""
                        '7  Row                 N/A     AverageHR           Number         0
                        '8  Row                 N/A     LastHR              Number         0
                        '9  Row                 N/A     DutyCycle           Number         33
                        '10 Row                 N/A     SessionTypeID       Number (long)  10
                        '11 RowNote             "e-Row" Format              Text           "e-Row"

                        intNumOfSplits = 0
                        ' Resetting the split count makes the next split line start a new Log row.
                        ' Every session imported this way has DutyCycle 33.
                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("DutyCycle") = 33

                        For n = 1 To 4
                            'Get next close point
                            intPos = vb.InStr(strValue, vb.ControlChars.Tab)

                            'Add value to field
                            Select Case n
                                Case 1
                                    ' The final line's time and distance are added to the session
                                    ' totals, so they accumulate on top of rest time and earlier
                                    ' finals.
                                    lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalTime") += CDbl(strValue.Substring(0, intPos - 1)) * 1000
                                Case 2
                                    lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalDistance") += CDbl(strValue.Substring(0, intPos - 1))
                                Case 3
                                    'Get distance value
                                    If s = 1 Then
                                        ' With interval number 1, the third field is used directly
                                        ' as the pace value and stored as avgPace divided by 500.
                                        dblDistance = CDec(strValue.Substring(0, intPos - 1))
                                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("avgPace") = dblDistance / 500
                                    Else
                                        ' For other intervals, pace is derived from the running
                                        ' totals. For example, 420000 ms over 2000 m gives 420 /
                                        ' 2000 = 0.21 seconds per metre, which is 105 per 500 m in
                                        ' dblDistance.
                                        lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("avgPace") = lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalTime") / 1000 / lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalDistance")
                                        dblDistance = CDec(lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("avgPace") * 500)
                                    End If

                                    ' Session calories come from the pace alone, through
                                    ' ConvertPace per 500 m.
                                    lvobjSession.Rows(lvobjSession.Rows.Count - 1).Item("TotalCals") = lvobjPace.ConvertPace(dblDistance, clsPace.Calories, clsPace.per500m)
                                Case 4

                            End Select

                            'Get the totaltime and loop through the splits
                            If s > 1 Then
                                ' For interval numbers above 1, the final line's fields also
                                ' overwrite the last Log row's time, distance, pace and stroke
                                ' rate.
                                Select Case n
                                    Case 1
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("Time") = CDbl(strValue.Substring(0, intPos - 1)) * 1000
                                    Case 2
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("Distance") = CDbl(strValue.Substring(0, intPos - 1))
                                    Case 3
                                        ' The row's pace and watts use dblDistance from the
                                        ' session calculation above. The last Log row therefore
                                        ' gets the cumulative session pace rather than a per-split
                                        ' figure.
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("AvgPace") = dblDistance / 500
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("AvgWatts") = lvobjPace.ConvertPace(dblDistance, clsPace.Watts, clsPace.per500m)
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("Cals") = lvobjPace.ConvertPace(dblDistance, clsPace.Calories, clsPace.per500m)
                                    Case 4
                                        lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("SPM") = strValue.Substring(0, intPos - 1)
                                End Select
                            End If

                            'Remove data from string
                            strValue = strValue.Substring(intPos)

                        Next

                        ' The remaining text after the fourth tab is taken as the end heart rate
                        ' only when the interval number is above 1.
                        If s > 1 Then
                            lvobjRow.Rows(lvobjRow.Rows.Count - 1).Item("EndHR") = strValue
                        End If

                End Select

            End If
        Loop

        'Add rest to the rest row
        If Not vb.IsNothing(lvobjRestRow) Then
            ' Flushes a rest row that came after the last interval so it is not lost at end of
            ' file.
            lvobjRow.Rows.Add(lvobjRestRow)
            lvobjRestRow = Nothing
        End If

        'Add remaining row and session values
        lvobjRower.Rows(0).Item("Birthdate") = clsUser.Birthday
        ' These assignments need the Rower row created by a rower line, because birthdate, gender
        ' and weight are not in the file.
        lvobjRower.Rows(0).Item("Gender") = clsUser.Gender
        lvobjRower.Rows(0).Item("Weight") = clsUser.Weight

        Dim drnew As DataRow
        'Add visual information
        drnew = lvobjVisual.NewRow
        ' The single Visual row is built from the current user's profile, because the eRow file
        ' carries no appearance data.
        drnew.Item("Hair") = clsUser.Visual.Hair
        drnew.Item("Skin") = clsUser.Visual.Skin
        drnew.Item("Shirt") = clsUser.Visual.Shirt
        drnew.Item("Shorts") = clsUser.Visual.Shorts
        drnew.Item("Boat") = clsUser.Visual.Boat
        drnew.Item("Oar") = clsUser.Visual.OarEmblem
        lvobjVisual.Rows.Add(drnew)

        Finally
            ' The reader and stream are closed even when parsing raises an error, and the error
            ' then propagates without saving anything.
            srReader.Close()
            fs.Close()
        End Try

        ' Passing False turns off the competitor check, so an eRow import is always attributed to
        ' the current user whatever rower name the file holds.
        Me.SaveRowfile(lvobjDataset, False)

        lvobjDataset.Dispose()

        ' Holds the name from the first rower line, or Nothing if the file had none.
        Return strRowerName

    End Function

    Public Sub OpenDatabaseRow(ByVal DatabaseName As String)

        Dim lvobjDataset As New dsRowFile
        Dim constrng As String
        constrng = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseName & ";Jet OLEDB:Database Password=<database-password>"
        Me.SaveRowfile(lvobjDataset)
        lvobjDataset.Dispose()

    End Sub

    ''' <summary>
    ''' Inserts a dataset shaped like dsRowFile as one new row in a single transaction. It writes
    ''' the Row record, its splits and strokes, the UserRow link, the summary stats, and optional
    ''' comment and slide notes. Each write reads row 0 of the RowFile, Rower, Visual and Session
    ''' tables, so those must each hold at least one row. A failure rolls everything back and
    ''' rethrows, and the success message is shown only after commit.
    ''' </summary>
    Friend Sub SaveRowfile(ByVal lvobjDataset As DataSet, Optional ByVal lvblnCompetitorRow As Boolean = True)
        Dim lvobjDBConnection As New OleDbConnection(DBConnectionString)
        ' UploadStatusID starts at 0 and RowPermissionID at 1. With OleDb the parameters below
        ' fill the @ placeholders purely by position, so their order must match this list even
        ' where names differ, such as HairColor against @HairColour.
        Dim lvobjDBCommand As New OleDbCommand("INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, Format, Name, DOB, Gender, Weight, HairColour, SkinColour, " & _
            "ShirtColour, ShortsColour, BoatColour, OarImage, UploadStatusID, RowPermissionID) " & _
            " SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, @SessionTypeID, @Format, @Name, @Birthday, @Gender, @Weight, @HairColour, @SkinColour, @ShirtColour, @ShortsColour, @BoatColour, @OarImage, 0, 1 ", lvobjDBConnection)
        Dim lvobjTransaction As OleDbTransaction
        Dim lvintRowId As Integer
        Dim lvblnCompetitor As Boolean
        Dim lvobjDataRow As DataRow

        'Open connection to database
        lvobjDBConnection.Open()

        ' The transaction is begun inside Try, so a failure in BeginTransaction leaves it Nothing,
        ' which the Catch and Finally blocks check.
        Try

        'initialise transaction
        lvobjTransaction = lvobjDBConnection.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        lvobjDBCommand.Transaction = lvobjTransaction

        ' The new RowID is taken from db.GetNextID before insertion and used as the key for every
        ' dependent insert below.
        lvintRowId = CInt(db.GetNextID("Row", "RowID"))

        'Parameters
        lvobjDBCommand.Parameters.Add("RowID", OleDbType.Integer).Value = lvintRowId
        ' SessionOriginID falls back to 0 only when IsError reports the stored value as an error.
        ' A missing column or row would still throw.
        lvobjDBCommand.Parameters.Add("RowerTypeID", lvobjDataset.Tables("Rower").Rows(0).Item("Type"))
        lvobjDBCommand.Parameters.Add("SessionOriginID", IIf(IsError(lvobjDataset.Tables("Session").Rows(0).Item("Origin")), 0, lvobjDataset.Tables("Session").Rows(0).Item("Origin")))
        lvobjDBCommand.Parameters.Add("EventTypeID", lvobjDataset.Tables("Session").Rows(0).Item("Unit"))
        lvobjDBCommand.Parameters.Add("SessionTypeID", lvobjDataset.Tables("Session").Rows(0).Item("Type"))
        lvobjDBCommand.Parameters.Add("Format", lvobjDataset.Tables("Session").Rows(0).Item("Format"))

        ' In rowing-log mode the rower identity and appearance come from the current user.
        ' Otherwise they are copied from the file's Rower and Visual tables.
        If blnRowingLog Then

            lvobjDBCommand.Parameters.Add("Name", clsUser.Fullname)
            lvobjDBCommand.Parameters.Add("Birthday", clsUser.Birthday)
            lvobjDBCommand.Parameters.Add("Gender", clsUser.Gender)
            lvobjDBCommand.Parameters.Add("Weight", clsUser.Weight)

            lvobjDBCommand.Parameters.Add("HairColor", clsUser.Visual.Hair)
            lvobjDBCommand.Parameters.Add("SkinColor", clsUser.Visual.Skin)
            lvobjDBCommand.Parameters.Add("ShirtColor", clsUser.Visual.Shirt)
            lvobjDBCommand.Parameters.Add("ShortColor", clsUser.Visual.Shorts)
            lvobjDBCommand.Parameters.Add("BoatColor", clsUser.Visual.Boat)
            lvobjDBCommand.Parameters.Add("OarImage", clsUser.Visual.OarEmblem)

        Else
            lvobjDBCommand.Parameters.Add("Name", lvobjDataset.Tables("Rower").Rows(0).Item("Name"))
            lvobjDBCommand.Parameters.Add("Birthday", lvobjDataset.Tables("Rower").Rows(0).Item("Birthdate"))
            lvobjDBCommand.Parameters.Add("Gender", lvobjDataset.Tables("Rower").Rows(0).Item("Gender"))
            lvobjDBCommand.Parameters.Add("Weight", lvobjDataset.Tables("Rower").Rows(0).Item("Weight"))
            lvobjDBCommand.Parameters.Add("HairColor", lvobjDataset.Tables("Visual").Rows(0).Item("Hair"))
            lvobjDBCommand.Parameters.Add("SkinColor", lvobjDataset.Tables("Visual").Rows(0).Item("Skin"))
            lvobjDBCommand.Parameters.Add("ShirtColor", lvobjDataset.Tables("Visual").Rows(0).Item("Shirt"))
            lvobjDBCommand.Parameters.Add("ShortColor", lvobjDataset.Tables("Visual").Rows(0).Item("Shorts"))
            lvobjDBCommand.Parameters.Add("BoatColor", lvobjDataset.Tables("Visual").Rows(0).Item("Boat"))
            lvobjDBCommand.Parameters.Add("OarImage", lvobjDataset.Tables("Visual").Rows(0).Item("Oar"))
        End If

        'Determine if the rower is the curent user
        lvblnCompetitor = lvobjDataset.Tables("Rower").Rows(0).Item("Name") <> clsUser.Fullname

        ' The competitor flag is true when the file's rower name differs from the user's full
        ' name. It is forced False when the caller disables the competitor check, as OpenERowFile
        ' does.
        If lvblnCompetitorRow = False Then lvblnCompetitor = False

        lvobjDBCommand.ExecuteNonQuery()
        lvobjDBCommand.Parameters.Clear()

        'Now add rows
        lvobjDBCommand.Parameters.Add("RowId", OleDbType.Integer).Value = lvintRowId
        ' SplitID starts at 0 and is incremented before each insert, so three Log rows are stored
        ' as SplitIDs 1, 2 and 3. Imported splits therefore never use the IDs 0 and -1 that the
        ' rowing-log export reads as warm-up and warm-down.
        lvobjDBCommand.Parameters.Add("SplitID", OleDbType.Integer).Value = 0
        lvobjDBCommand.Parameters.Add("Type", OleDbType.Integer)
        lvobjDBCommand.Parameters.Add("Time", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("Distance", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("SPM", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("AvgPace", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("EndHR", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("Cals", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("AvgWatts", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("AvgHR", OleDbType.Integer)
        ' The same command object is reused with new SQL and parameters. The Transaction property
        ' set earlier still applies, so every insert joins the one transaction.
        lvobjDBCommand.CommandText = db.sqlCreateSplit

        For Each lvobjDataRow In lvobjDataset.Tables("Log").Rows
            lvobjDBCommand.Parameters("SplitID").Value += 1
            lvobjDBCommand.Parameters("Type").Value = lvobjDataRow.Item("Type")
            lvobjDBCommand.Parameters("Time").Value = lvobjDataRow.Item("Time")
            lvobjDBCommand.Parameters("Distance").Value = lvobjDataRow.Item("Distance")
            lvobjDBCommand.Parameters("SPM").Value = lvobjDataRow.Item("SPM")
            lvobjDBCommand.Parameters("AvgPace").Value = lvobjDataRow.Item("AvgPace")
            lvobjDBCommand.Parameters("EndHR").Value = lvobjDataRow.Item("EndHR")
            lvobjDBCommand.Parameters("Cals").Value = lvobjDataRow.Item("Cals")
            lvobjDBCommand.Parameters("AvgWatts").Value = lvobjDataRow.Item("AvgWatts")
            ' GetValue supplies 0 when the Log table has no AvgHR column, so datasets lacking it
            ' still import. An existing column's null value is passed through unchanged.
            lvobjDBCommand.Parameters("AvgHR").Value = GetValue(lvobjDataset.Tables("Log"), "AvgHR", lvobjDataRow, 0)
            lvobjDBCommand.ExecuteNonQuery()
        Next

        lvobjDBCommand.Parameters.Clear()

        lvobjDBCommand.Parameters.Add("RowId", OleDbType.Integer).Value = lvintRowId
        ' Strokes are numbered from 1 in the same way as splits, following the order of the Stroke
        ' table.
        lvobjDBCommand.Parameters.Add("StrokeID", OleDbType.Integer).Value = 0
        lvobjDBCommand.Parameters.Add("Time", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("Distance", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("DutyCycle", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("SPM", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("Pace", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("HR", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("Cals", OleDbType.Double)
        lvobjDBCommand.Parameters.Add("Watts", OleDbType.Double)
        lvobjDBCommand.CommandText = db.sqlCreateStroke

        For Each lvobjDataRow In lvobjDataset.Tables("Stroke").Rows
            lvobjDBCommand.Parameters("StrokeID").Value += 1
            lvobjDBCommand.Parameters("Time").Value = lvobjDataRow.Item("Time")
            lvobjDBCommand.Parameters("Distance").Value = lvobjDataRow.Item("Distance")
            lvobjDBCommand.Parameters("DutyCycle").Value = lvobjDataRow.Item("DutyCycle")
            lvobjDBCommand.Parameters("SPM").Value = lvobjDataRow.Item("SPM")
            lvobjDBCommand.Parameters("Pace").Value = lvobjDataRow.Item("Pace")
            lvobjDBCommand.Parameters("HR").Value = lvobjDataRow.Item("HR")
            lvobjDBCommand.Parameters("Cals").Value = lvobjDataRow.Item("Cals")
            lvobjDBCommand.Parameters("Watts").Value = lvobjDataRow.Item("Watts")
            lvobjDBCommand.ExecuteNonQuery()
        Next

        lvobjDBCommand.Parameters.Clear()
        lvobjDBCommand.CommandText = db.sqlCreateUserRow

        ' A competitor row outside rowing-log mode is linked to UserID 0. Every other case links
        ' it to the current user, and the rowing-log export selects rows by this UserID.
        If lvblnCompetitor And blnRowingLog = False Then
            lvobjDBCommand.Parameters.Add("UserID", OleDbType.Integer).Value = 0
        Else
            lvobjDBCommand.Parameters.Add("UserID", OleDbType.Integer).Value = clsUser.UserID
        End If

        lvobjDBCommand.Parameters.Add("RowId", OleDbType.Integer).Value = lvintRowId
        lvobjDBCommand.ExecuteNonQuery()

        ' The stats update runs after the UserRow insert, and its last parameter, @RowID,
        ' identifies which row the session totals are written to.
        lvobjDBCommand.CommandText = db.sqlUpdateRowStats

        lvobjDBCommand.Parameters.Clear()

        'Add Parameters
        lvobjDBCommand.Parameters.Add("@RowDate", OleDbType.Date).Value = lvobjDataset.Tables("Session").Rows(0).Item("Date")
        lvobjDBCommand.Parameters.Add("@TotalTime", OleDbType.Numeric).Value = lvobjDataset.Tables("Session").Rows(0).Item("TotalTime")
        lvobjDBCommand.Parameters.Add("@TotalDistance", OleDbType.Double).Value = lvobjDataset.Tables("Session").Rows(0).Item("TotalDistance")
        lvobjDBCommand.Parameters.Add("@AveragePace", OleDbType.Double).Value = lvobjDataset.Tables("Session").Rows(0).Item("AvgPace")
        lvobjDBCommand.Parameters.Add("@TotalCalories", OleDbType.Double).Value = lvobjDataset.Tables("Session").Rows(0).Item("TotalCals")
        ' AvgHR and LastHR default to 0 when the Session table lacks those columns.
        lvobjDBCommand.Parameters.Add("@AverageHR", OleDbType.Numeric).Value = GetValue(lvobjDataset.Tables("Session"), "AvgHR", lvobjDataset.Tables("Session").Rows(0), 0)
        lvobjDBCommand.Parameters.Add("@LastHR", OleDbType.Numeric).Value = GetValue(lvobjDataset.Tables("Session"), "LastHR", lvobjDataset.Tables("Session").Rows(0), 0)
        lvobjDBCommand.Parameters.Add("@DutyCycle", OleDbType.Numeric).Value = lvobjDataset.Tables("Session").Rows(0).Item("DutyCycle")
        lvobjDBCommand.Parameters.Add("@RowID", OleDbType.Numeric).Value = lvintRowId
        lvobjDBCommand.ExecuteNonQuery()


        'Add comments if there are any
        If vb.IsDBNull(lvobjDataset.Tables("RowFile").Rows(0).Item("Comment")) = False Then
            ' A comment is stored only when it is neither null nor empty. It uses TypeId 0, the
            ' same note type RowfileDS reads back as the Comment column.
            If CBool(lvobjDataset.Tables("RowFile").Rows(0).Item("Comment") <> "") Then

                lvobjDBCommand.Parameters.Clear()
                lvobjDBCommand.Parameters.Add("RowID", OleDbType.Integer).Value = lvintRowId
                lvobjDBCommand.Parameters.Add("NoteValue", OleDbType.VarChar, 250).Value = lvobjDataset.Tables("RowFile").Rows(0).Item("Comment")
                lvobjDBCommand.CommandText = ("Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,0,@NoteValue)")
                lvobjDBCommand.ExecuteNonQuery()
            End If
        End If

        'Add slide
        If vb.IsDBNull(lvobjDataset.Tables("Session").Rows(0).Item("Slide")) = False Then
            If CBool(lvobjDataset.Tables("Session").Rows(0).Item("Slide")) Then

                lvobjDBCommand.Parameters.Clear()
                lvobjDBCommand.Parameters.Add("RowID", OleDbType.Integer).Value = lvintRowId
                lvobjDBCommand.Parameters.Add("NoteValue", OleDbType.VarChar, 250).Value = True
                ' Slide is recorded as a TypeId 4 note whose value is True. This matches the
                ' TypeID 4 join that RowfileDS turns back into the Slide column.
                lvobjDBCommand.CommandText = ("Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,4,@NoteValue)")
                lvobjDBCommand.ExecuteNonQuery()

            End If
        End If

        ' Nothing is visible in the database until this commit. Every earlier insert and update
        ' succeeds or fails together.
        lvobjTransaction.Commit()

        Catch
            ' Any error rolls back the partial row and is rethrown, so the success message below
            ' is never shown for a failed import.
            If lvobjTransaction IsNot Nothing Then lvobjTransaction.Rollback()
            Throw
        Finally
            ' The command and connection are disposed on both success and failure.
            If lvobjTransaction IsNot Nothing Then lvobjTransaction.Dispose()
            lvobjDBCommand.Dispose()
            lvobjDBConnection.Close()
            lvobjDBConnection.Dispose()
        End Try

        ' The competitor message appears only when the names differed, the check was enabled and
        ' rowing-log mode is off, which are the same conditions that linked the row to UserID 0.
        If lvblnCompetitor = True And blnRowingLog = False Then
            vb.MsgBox("The row has been successfully imported! As The user name on the imported row was different to your user name the imported row has been placed in the Competitor Log.", MsgBoxStyle.Information, "Row Imported")
        Else
            vb.MsgBox("The row has been successfully imported into your Rowing Log!", MsgBoxStyle.Information, "Row Imported")
        End If
    End Sub

    ''' <summary>
    ''' Reads a column value from DataRow when Table defines that column and otherwise returns
    ''' DefaultValue. This lets SaveRowfile accept datasets with optional columns such as AvgHR and
    ''' LastHR.
    ''' </summary>
    Public Function GetValue(ByVal Table As DataTable, ByVal Column As String, ByVal DataRow As DataRow, ByVal DefaultValue As Object) As Object
        If Table.Columns.Contains(Column) Then
            GetValue = DataRow.Item(Column)
        Else
            GetValue = DefaultValue
        End If
    End Function

    ''' <summary>
    ''' Overrides required because the class inherits the abstract TimeZone, and with empty bodies
    ''' each returns its type's default value.
    ''' </summary>
    Public Overrides ReadOnly Property DaylightName As String
        Get
        End Get
    End Property

    Public Overrides Function GetDaylightChanges(year As Integer) As DaylightTime
    End Function

    Public Overrides Function GetUtcOffset(time As Date) As TimeSpan
    End Function

    Public Overrides ReadOnly Property StandardName As String
        Get
        End Get
    End Property

End Class
