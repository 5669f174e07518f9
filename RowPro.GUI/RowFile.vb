Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports RowPro.Database


''' <summary>
''' Moves single workout rows between the local OLE DB database and files or a web service.
''' RowfileDS is the shared reader: for one RowID it fills a dsRowFile with the RowFile, Log,
''' Stroke, Visual, Rower and Session tables. WriteXMLRowfile, WriteCSVRowfile and SendRowFileToWeb
''' each write that dataset out in their own way, and ExportToCSV also writes the query result of
''' WriteCSVRowingLog. In the other direction, OpenRowfile reads an XML rowfile and OpenERowFile
''' parses a key=value workout summary into the same table shape; both pass it to SaveRowfile, which
''' stores the row, splits, strokes, user link, stats and notes in one transaction. Saving and
''' exporting depend on shared state from db, clsUser and blnRowingLog, and the class derives from
''' TimeZone, so it carries that type's required overrides.
''' </summary>
Public Class RowFile
	Inherits TimeZone

	''' <summary>
	''' Writes the row with AriadRowID in the Database represented by db to an XML file as a .Rowfile ready to send 
	''' </summary>
	''' <param name="RowId">The RowID to be stored in the RowFile</param>
	''' <param name="filename"></param>
	''' <remarks></remarks>
	Function WriteXMLRowfile(ByVal RowId As Integer, ByVal filename As String, ByVal Password As String, Optional ByVal HideHR As Boolean = True) As Boolean
		Dim ds As dsRowFile
		Dim bolResult As Boolean = False
		Try
			' UserId is left at 0, so the Rower table's C2UID column is 0 in the written file;
			' HideHR defaults to True, which puts 0 in place of the split and stroke heart rate
			' columns.
			ds = RowfileDS(db.DBConnectionString, RowId, Password, 0, HideHR)
			' FileMode.Create replaces any existing file at this path rather than appending to it.
			Dim objStreamWriter As New FileStream(filename, FileMode.Create)
			' WriteXml writes each of the six tables as XML elements, which is the form
			' OpenRowfile reads back with ReadXml.
			ds.WriteXml(objStreamWriter)
			objStreamWriter.Close()
			bolResult = True
			ds.Dispose()
		Catch oleError As OleDb.OleDbException
			MessageBox(oleError.Message)
		End Try
		Return bolResult
	End Function

	''' <summary>
	''' Writes the row with AriadRowID in the Database represented by db to a CSV file as a .RowsCSV file ready to export to Excel
	''' </summary>
	''' <param name="RowId">The RowID to be exported</param>
	''' <param name="filename"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Function WriteCSVRowfile(ByVal RowId As Integer, ByVal filename As String, ByVal Password As String, ByVal HideHR As Boolean) As Boolean
		Dim ds As dsRowFile
		Dim bolResult As Boolean = False
		Try
			' Builds the same dataset as the XML export, but ExportToCSV writes each table as a
			' header line, its data lines and a blank line, one table after another in a single
			' file.
			ds = RowfileDS(db.DBConnectionString, RowId, Password, 0, HideHR)
			ExportToCSV(filename, ds)
			bolResult = True
			ds.Dispose()
		Catch oleError As OleDb.OleDbException
			MessageBox(oleError.Message)
		End Try
		Return bolResult
	End Function

	Function WriteCSVRowingLog(ByVal RowId As Integer, ByVal filename As String, ByVal Password As String, Optional ByVal HideHR As Boolean = True) As Boolean
		Dim ds As New DataSet
		Dim strSQL As String
		Dim bolResult As Boolean = False

		' DISTINCT is needed because the LEFT JOIN to Stroke yields one line per stroke; it folds
		' them back to one line per row. TotTime is built from TotalTime in milliseconds: 425370
		' gives Fix(425.37) = 425 seconds passed to TimeSerial, then Right('0000425370',3) =
		' '370', divided by 100 and truncated gives '.3'. WarmUpDown, WarmUp and WarmDown read the
		' Split rows with SplitID 0 and -1, which SaveRowfile assigns to split types 2 and 3.
		' Origins 3 and 4 take the training type from SessionType, others from the training plan.
		Try
			' get a recordset of all rows in the Log 
			strSQL = "SELECT DISTINCT Row.RowID, Row.RowDate, SessionOrigin.Description AS Category, " & _
				"IIF(Row.SessionOriginID = 3 OR Row.SessionOriginID = 4, SessionType.ShortName, TrainingPlanSession.TrainingType) " & _
				"AS TrainingType, '2000x10r1000' as Format, " & _
				"Row.RowerTypeID, Row.EventTypeID, TimeSerial(0,0,Fix([TotalTime]/1000)) & '.' & Fix(Right(('0000' & [TotalTime]),3)/100) AS TotTime, Row.TotalTime/1000 AS TotalTime, Row.TotalDistance, " & _
				"Row.AveragePace, 30 as AverageWatts, Row.TotalCalories, IIf(Row.UploadStatusID=0,'','C2') " & _
				"AS UploadStatusID, " & _
				"Row.RowPermissionID, IIf(IsNull([Stroke].[RowID]),'','SD') AS Stroke, " & _
				"IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) & '/' & " & _
				"IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmUpDown, " & _
				"IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = 0)) AS WarmUp, " & _
				"IIf(IsNull((Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)),0,(Select Distance FROM Split WHERE Split.RowID = Row.RowID AND Split.SplitID = -1)) AS WarmDown " & _
				"FROM (TrainingPlanSession RIGHT JOIN (SessionOrigin RIGHT JOIN ((([Row] LEFT JOIN TrainingPlanSessionRow ON Row.RowID = TrainingPlanSessionRow.RowID) " & _
				"LEFT JOIN Stroke ON Row.RowID = Stroke.RowID) RIGHT JOIN UserRow ON Row.RowID = UserRow.RowID) ON SessionOrigin.SessionOriginID = Row.SessionOriginID) " & _
				"ON TrainingPlanSession.TrainingPlanSessionID = TrainingPlanSessionRow.TrainingPlanSessionID) LEFT JOIN SessionType ON Row.SessionTypeID = SessionType.SessionTypeId " & _
				"WHERE UserRow.UserID =" & clsUser.UserID & " " & clsRowingLogFilter.GetSQLString() & " ORDER BY Row.RowDate ASC"

			' Whatever db.GetDataSet returns is passed straight to ExportToCSV, so every column of
			' the SELECT becomes a CSV column in the same order.
			ExportToCSV(filename, db.GetDataSet(ds, strSQL))
			bolResult = True
			ds.Dispose()
		Catch oleError As OleDb.OleDbException
			MessageBox(oleError.Message)
		End Try

		Return bolResult
	End Function

	''' <summary>
	''' Uploads the row with AriadRowID in the Database represented by db to the Web Service so it can be used online
	''' </summary>
	''' <param name="RowId">The RowID to be uploaded</param>
	''' <remarks></remarks>
	Function SendRowFileToWeb(ByVal RowId As Integer, ByVal Password As String, ByVal UserId As Integer) As Boolean
		Dim ds As dsRowFile
		Dim myRowfile As New MyRowFile
		Dim bolResult As Boolean = False

		' add a long time out here so that you have enough time to upload the row
		myRowfile.Timeout = 90000 ' 1.5 mins

		' Here UserId is passed on into the Rower table's C2UID column, while HideHR keeps its
		' default of True.
		ds = RowfileDS(db.DBConnectionString, RowId, Password, UserId)
		' The local row is marked as uploaded only when Log returns True; on a False return
		' UploadStatusId is left as it was and the function returns False.
		If myRowfile.Log(ds) Then
			Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(db.DBConnectionString)
			' Setting UploadStatusId to 1 is what makes WriteCSVRowingLog show 'C2' for this row
			' in the exported log.
			Dim cmdupdate As OleDb.OleDbCommand = New OleDb.OleDbCommand("UPDATE Row SET UploadStatusId = 1 WHERE RowId = @RowId", cn)
			cmdupdate.Parameters.Add(New OleDb.OleDbParameter("@RowId", RowId))

			Try
				cn.Open()
				cmdupdate.ExecuteNonQuery()
				cn.Close()
				bolResult = True
			Catch ex As Exception
				' A failure here is raised again as VB error number 1 with the source
				' SendRowFileToWeb, which happens after the upload itself has already succeeded.
				Err.Raise(1, "SendRowFileToWeb", ex.Message)
			End Try
		End If
		Return bolResult
	End Function

	' for exporting to CSV
	Sub ExportToCSV(ByVal path As String, ByVal ds As DataSet)
		' Empty before the first field of each line and the culture's list separator afterwards,
		' so no line starts with a separator. In a culture whose list separator is ';', the output
		' is separated by semicolons.
		Dim strSep As String
		Dim t As DataTable
		Dim c As DataColumn
		Dim r As DataRow
		Dim o As Object

		' False overwrites any existing file, and Encoding.Default writes text in the system's
		' ANSI code page.
		Dim sw As New StreamWriter(path, False, Encoding.Default)

		For Each t In ds.Tables

			' header.
			strSep = ""
			For Each c In t.Columns
				sw.Write(strSep)
				sw.Write(c.ColumnName)
				strSep = CultureInfo.CurrentCulture.TextInfo.ListSeparator
			Next
			sw.WriteLine()

			' rows.
			For Each r In t.Rows
				strSep = ""
				For Each o In r.ItemArray
					sw.Write(strSep)
					' Strings are quoted and any inner quote is doubled, so the value He said "hi"
					' is written as "He said ""hi""".
					If TypeOf o Is String Then
						sw.Write(""""c)
						sw.Write(CStr(o).Replace("""", """"""))
						sw.Write(""""c)
					Else
						' A DBNull value writes nothing, which leaves that field empty between its
						' separators.
						If Not IsDBNull((o)) Then
							' format numeric values
							If IsNumeric(o) Then
								' Replace turns the value into its string form and swaps any '.'
								' for the culture's currency decimal separator, so a value that
								' prints as 2.5 is written as 2,5 where that separator is ','.
								o = Replace(o, ".", CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)
							End If
						End If
						sw.Write(o)
					End If
					strSep = CultureInfo.CurrentCulture.TextInfo.ListSeparator
				Next
				sw.WriteLine()
			Next

			' The extra empty line marks where one table ends and the next table's header begins.
			sw.WriteLine()
		Next

		sw.Close()

	End Sub

	''' <summary>
	''' All six queries reuse one adapter and its single RowId parameter, changing only CommandText
	''' between Fill calls. Fill opens the closed connection for each query and closes it again
	''' afterwards.
	''' </summary>
	Private Function RowfileDS(ByVal ConnectionString As String, ByVal RowId As Integer, ByVal Password As String, Optional ByVal UserId As Integer = 0, Optional ByVal HideHR As Boolean = True) As dsRowFile
		Dim ds As New dsRowFile
		Dim CN As New OleDb.OleDbConnection(ConnectionString)
		Dim DA As New OleDb.OleDbDataAdapter
		Dim RowDate As Date
		Dim LocalityDate As Date
		Dim UTCOffset As TimeSpan
		Dim tz As TimeZone
		Dim strHR As String

		' set up the basic connections
		DA.SelectCommand = New OleDb.OleDbCommand("", CN)

		' add all parameters
		DA.SelectCommand.Parameters.Add("RowId", OleDb.OleDbType.Integer).Value = RowId

		' select a row with this exact id
		DA.SelectCommand.CommandText = "SELECT Date() as [Date], RowNote.[Value] as [Comment], '" & Replace(Password, "'", "''") & "' as [Password], [Row].RowID as [ID] FROM [Row] LEFT OUTER JOIN RowNote ON ([Row].RowID = RowNote.RowId AND RowNote.TypeID = 0) WHERE [Row].RowID = @RowId"
		' The RowFile table gets today's date, the row's type 0 note as Comment, the password as a
		' literal and the RowID. Any single quote in the password is doubled so it stays inside
		' the SQL literal, for example ab'c becomes ab''c.
		DA.Fill(ds, "Rowfile")
		' if this row is to be made private then remove all heart rate information
		If HideHR Then
			' strHR is spliced into the split and stroke queries as either the column name HR or
			' the literal 0.
			strHR = "0"
		Else
			strHR = "HR"
		End If
		' Ordering by SplitId keeps the splits in the order SaveRowfile needs when it numbers them
		' again on import.
		DA.SelectCommand.CommandText = "SELECT SplitTypeID as Type, Time, Distance, StrokeRate as SPM, Pace as AvgPace, " & strHR & " as EndHR, Calories as Cals, Watts as AvgWatts, AverageHR as AvgHR " & _
		 "FROM Split WHERE RowID=@RowId ORDER BY SplitId"
		DA.Fill(ds, "Log")
		DA.SelectCommand.CommandText = "SELECT StrokeTime as [Time], StrokeDistance as Distance, DutyCycle, StrokeRate as SPM, Pace, " & strHR & " as HR, Calories as Cals, Watts FROM Stroke WHERE RowID=@RowId ORDER BY StrokeId"
		DA.Fill(ds, "Stroke")
		DA.SelectCommand.CommandText = "SELECT HairColour as Hair, SkinColour as Skin, ShirtColour as Shirt, ShortsColour as Shorts, BoatColour as Boat, OarImage as Oar FROM Row WHERE RowID=@RowId"
		DA.Fill(ds, "Visual")
		' UserId is concatenated into the SQL as a number, so each Rower row carries it as C2UID.
		DA.SelectCommand.CommandText = "SELECT RowerTypeID as Type, Name, DOB as Birthdate, Gender, Weight, " & UserId & " as C2UID FROM Row WHERE RowID=@RowId"
		DA.Fill(ds, "Rower")
		' create the session data
		DA.SelectCommand.CommandText = "SELECT SessionOriginID as Origin, EventTypeID as Unit, RowDate as [Date], TotalDistance, TotalTime, AveragePace as AvgPace, TotalCalories as TotalCals, " & _
			"AverageHR AS AvgHR, LastHR, DutyCycle, SessionTypeId as Type, Format, CBOOL(IIF(ISNULL(RowNote.[Value]), 0, RowNote.[Value])) AS [Slide], 0 AS Offset FROM [Row] LEFT OUTER JOIN RowNote ON ([Row].RowID = RowNote.RowId AND RowNote.TypeID = 4) WHERE [Row].RowID = @RowId"
		' Slide comes from the type 4 note converted to Boolean, where a missing note gives 0 and
		' therefore False. Offset is selected as 0 and filled in by the loop below.
		DA.Fill(ds, "Session")

		tz = TimeZone.CurrentTimeZone
		For Each R As DataRow In ds.Tables("Session").Rows
			RowDate = R("Date")
			' The offset is taken at the converted local time so that daylight saving on the row's
			' date is counted. Only whole hours are kept, so an offset of +5:30 is stored as 5.
			LocalityDate = tz.ToLocalTime(RowDate)
			UTCOffset = tz.GetUtcOffset(LocalityDate)
			R("Offset") = UTCOffset.Hours
		Next
		DA.SelectCommand.Parameters.Clear()

		' The result is assigned before the connection is released; the connection was never
		' opened explicitly here, because Fill managed it.
		RowfileDS = ds

		CN.Close()
		CN.Dispose()

	End Function

	''' <summary>
	''' Loads a .Rowfile and adds it to the Database represented by db
	''' </summary>
	''' <param name="filename">The filename of the rowfile</param>
	''' <remarks></remarks>
	Sub OpenRowfile(ByVal filename As String)
		Dim ds As dsRowFile = New dsRowFile
		Dim intAttempts As Integer
		Dim strPassword As String

		' load the data set from the file
		Dim objStreamWriter As New FileStream(filename, FileMode.Open)

		intAttempts = 0
		Try
			' The Finally block closes the file even when the XML cannot be read, and in that case
			' the exception propagates with nothing saved.
			ds.ReadXml(objStreamWriter)
		Finally
			objStreamWriter.Close()
		End Try

		' restrict the number of times that you can have a try prompt...
		strPassword = ds.Tables("RowFile").Rows(0)("Password")
		' An empty stored password skips the prompt entirely and saves at once.
		If strPassword <> "" Then
			' Enter a password...
			Dim p As String = InputBox(MLString.ml_string(1342, "Enter the Rowfile password"), MLString.ml_string(340, "Password"))
			' The user gets three tries in all. A wrong first entry gives attempts = 1 and a
			' second prompt, a wrong second entry gives 2 and a third prompt, and a wrong third
			' entry gives 3 and leaves without saving. An empty entry, which is also what Cancel
			' returns, leaves at once.
			Do While p <> strPassword
				intAttempts = intAttempts + 1
				If intAttempts >= 3 Or p = "" Then Exit Sub
				MessageBox(MLString.ml_string(1344, "Incorrect Password"), MLString.ml_string(1341, "The password you have entered is incorrect!"), MessageBoxStyle.Exclamation)
				p = InputBox(MLString.ml_string(1343, "Enter the password"), MLString.ml_string(340, "Password"))
			Loop
			' if we have finally got the correct password then save the rowfile
			SaveRowfile(ds, True)
		Else
			' True lets SaveRowfile file the row under the competitor log when the rower's name
			' differs from the current user's name.
			SaveRowfile(ds, True)
		End If

		ds.Dispose()

	End Sub

	''' <summary>
	''' Converts an e-Row Work Summary csv file to a Rowfile and adds it to the Database represented by db
	''' </summary>
	''' <param name="filename">The filename of the e-Row Work Summary file</param>
	''' <remarks></remarks>
	Function OpenERowFile(ByVal filename As String) As String
		' Parses the file one line at a time into a fresh dataset. Each key updates the current
		' session row or split row, and a rest split is held in dtCurrentRow until the next
		' interval begins. The rower's name is returned once the row has been saved.
		Dim ds As dsRowFile = New dsRowFile
		Dim s As String
		Dim i As Integer
		Dim datPace As Decimal
		Dim dtCurrentRow As DataRow = Nothing
		Dim strKey As String
		Dim strValue As String
		' dtSession holds the RowFile table, while dtSessiona below is the Session table, the one
		' that carries totals and pace.
		Dim dtSession As DataTable = ds.Tables("RowFile")
		Dim dtUser As DataTable = ds.Tables("Rower")
		Dim dtLog As DataTable
		Dim dtStroke As DataTable
		Dim strName As String
		Dim dtSplit As DataTable
		Dim objStreamReader As FileStream
		Dim dtVisual As DataTable = ds.Tables("Visual")
		Dim dtSessiona As DataTable = ds.Tables("Session")
		Dim intSet As Integer
		Dim intRep As Integer
		Dim intInterval As Integer
		Dim intSplit As Integer
		Dim sr As StreamReader
		Dim pObj As New clsPace

		dtStroke = ds.Tables("Stroke")
		dtSplit = ds.Tables("Log")

		objStreamReader = New FileStream(filename, FileMode.Open)
		intSet = 0
		intInterval = 0
		intRep = 0
		intSplit = 0

		sr = New StreamReader(objStreamReader)

		Try
		' Peek returns -1 only at the end of the stream, so every line is read, including a last
		' line that has no newline.
		Do While sr.Peek <> -1
			s = sr.ReadLine()

			' ignore blank lines
			If Len(Trim(s)) > 0 Then
				' find the position of the seperator
				i = InStr(s, "=")
				' InStr is 1-based, so for duration=distance it gives i = 9, making the key
				' "duration" and the value "distance". A non-blank line without '=' aborts the
				' import, and the Finally block still closes the file.
				If i = 0 Then Err.Raise(1, "RowFile.OpenERowFile", MLString.ml_string(1340, "Invalid e-Row workout summary file!"))

				' extract the key name
				strKey = s.Substring(0, i - 1)
				strValue = s.Substring(i)

				' from here on deal with each item
				Select Case strKey.ToLower()
					Case "title"
						' do nothing here, we are not using the title
					Case "date"
						' The date has to come before the first interval line, because each
						' interval copies dtSession.Rows(0)'s Date into the session row.
						dtSession.Rows.Add(dtSession.NewRow())
						dtSession.Rows(0)("Date") = CDate(strValue)
					Case "filename"
						' do nothing here, we are not using the filename (a text comment is provided just in case we want to use this in future...)
					Case "version"
						' Files with a version below 200 are rejected before any data is saved.
						If CInt(strValue) < 200 Then
							Err.Raise(2, "RowFile.OpenERowFile", MLString.ml_string(1339, "The e-Row workout summary file must be version 4 or above!"))
						End If
					Case "interval"
						' add the values for any open row
						If Not IsNothing(dtCurrentRow) Then
							' A pending rest split is added only now, so it falls after the splits
							' of the interval it followed.
							dtSplit.Rows.Add(dtCurrentRow)
							dtCurrentRow = Nothing
						End If

						' set up a new intervvl
						If intInterval = 0 Then
							' Only the first interval creates the session row; its totals start at
							' 0 so that each final line can add to them.
							dtSessiona.Rows.Add(dtSessiona.NewRow)
							dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalTime") = 0
							dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalDistance") = 0
						End If

						If intInterval = 1 Then
							' if it is not a normal row set the distance/pace
							dtSplit.Rows(0).Item("time") = dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalTime")
							dtSplit.Rows(0).Item("distance") = dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalDistance")
							' avgPace is stored in seconds per metre, and multiplying by 500 gives
							' seconds per 500 m for ConvertPace, so 0.21 becomes 105.
							datPace = dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("avgPace") * 500
							dtSplit.Rows(0).Item("avgPace") = dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("avgPace")
							dtSplit.Rows(0).Item("avgWatts") = pObj.ConvertPace(datPace, clsPace.Watts, clsPace.per500m)
							dtSplit.Rows(0).Item("Cals") = pObj.ConvertPace(datPace, clsPace.Calories, clsPace.per500m)
							' add the spm from the last one
							dtSplit.Rows(0).Item("SPM") = dtSplit.Rows(dtSplit.Rows.Count - 2).Item("SPM")
							' add the HR from the last one
							dtSplit.Rows(0).Item("EndHR") = dtSplit.Rows(dtSplit.Rows.Count - 2).Item("EndHR")

							' remove all other splits
							For i = dtSplit.Rows.Count - 2 To 1 Step -1
								' Runs when the previous interval number was 1: split 0 takes the
								' session totals and the SPM and EndHR of the row before the last,
								' then every row between the first and the last is removed.
								dtSplit.Rows.RemoveAt(i)
							Next
						End If
						intInterval = CInt(strValue)

						dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Date") = dtSession.Rows(0).Item("Date")
						' These values are the same for every import. Origin 3 makes
						' WriteCSVRowingLog take this row's training type from SessionType.
						dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Origin") = 3
						dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Type") = 10
						dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Format") = "e-Row"

					Case "set"
						' cannot support more than one set so just save the first one
						If intSet = 0 Then intSet = CInt(strValue)
						' The first set number is kept, and any later different set number marks
						' the session Type as 9; rep below follows the same rule.
						If intSet <> CInt(strValue) Then dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Type") = 9
					Case "rep"
						' cannot support repeats so just save the first one
						If intRep = 0 Then intRep = CInt(strValue)
						If intRep <> CInt(strValue) Then dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Type") = 9
					Case "rest"
						' set up an empty split top of the existing one
						dtCurrentRow = dtSplit.NewRow()
						' The rest length is given in seconds and stored in milliseconds, so
						' rest=60 adds 60000 both to this split and to the session TotalTime.
						dtCurrentRow("time") = CDbl(strValue) * 1000
						dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalTime") += CDbl(strValue) * 1000
						dtCurrentRow("distance") = 0
						dtCurrentRow("avgPace") = 0
						dtCurrentRow("avgWatts") = 0
						dtCurrentRow("Cals") = 0
						dtCurrentRow("SPM") = 0
						dtCurrentRow("EndHR") = 0
						dtCurrentRow("type") = 0
					Case "duration"
						' The value distance sets Unit 1 and any other value sets 2; SaveRowfile
						' stores Unit as EventTypeID.
						If strValue.ToLower = "distance" Then
							dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Unit") = 1
						Else
							dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("Unit") = 2
						End If
					Case "rower"
						' The first rower line creates the single Rower row with Type 3. A later
						' line with a different name aborts the whole import with error 3.
						If dtUser.Rows.Count = 0 Then
							dtUser.Rows.Add(dtUser.NewRow)
							dtUser.Rows(0).Item("Type") = 3
							strName = strValue
							dtUser.Rows(0).Item("Name") = strValue
						End If
						If dtUser.Rows(0).Item("Name") <> strValue Then
							Err.Raise(3, "RowFile.OpenERowFile", MLString.ml_string(1338, "This Rowfile contains records for more than one rower and cannot be imported!"))
						End If
					Case "rowernumber"
					Case "split"
						' if this is the first split or the first segment of a single session then add a fresh row
						If intSplit = 0 Or intInterval = 1 Then
							dtSplit.Rows.Add(dtSplit.NewRow)
						End If
						intSplit += 1
						' set all split details
						dtSplit.Rows(dtSplit.Rows.Count - 1).Item("type") = 1
						' The value holds six tab-separated fields followed by the heart rate.
						' Each pass cuts the text at the next tab, so "a<tab>b" yields "a" and
						' leaves "b". Interval 1 takes time and distance from fields 1 and 2,
						' other intervals from fields 3 and 4.
						For i = 1 To 6
							Dim p As Integer = InStr(strValue, Chr(9))
							Select Case i
								Case 1
									If intInterval = 1 Then dtSplit.Rows(dtSplit.Rows.Count - 1).Item("time") = CDbl(strValue.Substring(0, p - 1)) * 1000
								Case 2
									If intInterval = 1 Then dtSplit.Rows(dtSplit.Rows.Count - 1).Item("distance") = strValue.Substring(0, p - 1)
								Case 3
									If intInterval <> 1 Then dtSplit.Rows(dtSplit.Rows.Count - 1).Item("time") = CDbl(strValue.Substring(0, p - 1)) * 1000
								Case 4
									If intInterval <> 1 Then dtSplit.Rows(dtSplit.Rows.Count - 1).Item("distance") = strValue.Substring(0, p - 1)
								Case 5
									datPace = strValue.Substring(0, p - 1)
									' Field 5 is the pace in seconds per 500 m, stored per metre,
									' so 105 is stored as 0.21; watts and calories are derived
									' from it.
									dtSplit.Rows(dtSplit.Rows.Count - 1).Item("avgPace") = datPace / 500
									dtSplit.Rows(dtSplit.Rows.Count - 1).Item("avgWatts") = pObj.ConvertPace(datPace, clsPace.Watts, clsPace.per500m)
									dtSplit.Rows(dtSplit.Rows.Count - 1).Item("Cals") = pObj.ConvertPace(datPace, clsPace.Calories, clsPace.per500m)
								Case 6
									dtSplit.Rows(dtSplit.Rows.Count - 1).Item("SPM") = strValue.Substring(0, p - 1)
							End Select
							strValue = strValue.Substring(p)
						Next
						dtSplit.Rows(dtSplit.Rows.Count - 1).Item("EndHR") = strValue
					' Adds this interval's time and distance to the session totals. Outside
					' interval 1 the pace comes from those totals, for example 840000 ms over 4000
					' m gives 0.21 s/m, which is 105 s per 500 m. When intInterval is above 1, the
					' same fields also overwrite the current split row.
					Case "final"
						' set up the basic session data...
						intSplit = 0
						dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("DutyCycle") = 33
						For i = 1 To 4
							Dim p As Integer = InStr(strValue, Chr(9))
							Select Case i
								Case 1
									dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalTime") += CDbl(strValue.Substring(0, p - 1)) * 1000
								Case 2
									dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalDistance") += CDbl(strValue.Substring(0, p - 1))
								Case 3
									If intInterval = 1 Then
										datPace = strValue.Substring(0, p - 1)
										dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("avgPace") = datPace / 500
									Else
										dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("avgPace") = dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalTime") / 1000 / dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalDistance")
										datPace = dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("avgPace") * 500
									End If
									dtSessiona.Rows(dtSessiona.Rows.Count - 1).Item("TotalCals") = pObj.ConvertPace(datPace, clsPace.Calories, clsPace.per500m)
								Case 4
							End Select
							If intInterval > 1 Then
								Select Case i
									Case 1
										dtSplit.Rows(dtSplit.Rows.Count - 1).Item("Time") = CDbl(strValue.Substring(0, p - 1)) * 1000
									Case 2
										dtSplit.Rows(dtSplit.Rows.Count - 1).Item("Distance") = CDbl(strValue.Substring(0, p - 1))
									Case 3
										dtSplit.Rows(dtSplit.Rows.Count - 1).Item("AvgPace") = datPace / 500
										dtSplit.Rows(dtSplit.Rows.Count - 1).Item("AvgWatts") = pObj.ConvertPace(datPace, clsPace.Watts, clsPace.per500m)
										dtSplit.Rows(dtSplit.Rows.Count - 1).Item("Cals") = pObj.ConvertPace(datPace, clsPace.Calories, clsPace.per500m)
									Case 4
										dtSplit.Rows(dtSplit.Rows.Count - 1).Item("SPM") = strValue.Substring(0, p - 1)
								End Select
							End If
							strValue = strValue.Substring(p)
						Next
						If intInterval > 1 Then dtSplit.Rows(dtSplit.Rows.Count - 1).Item("EndHR") = strValue
				End Select
			End If
		Loop

		' A rest line after the last interval would otherwise never be added to the split table.
		If Not IsNothing(dtCurrentRow) Then
			dtSplit.Rows.Add(dtCurrentRow)
			dtCurrentRow = Nothing
		End If

		' add the user the family is saved under back in the file
		dtUser.Rows(0).Item("Birthdate") = clsUser.Birthday
		' The summary file names only the rower, so birthdate, gender, weight and the visual
		' settings come from clsUser. dtUser.Rows(0) exists only if the file had a rower line.
		dtUser.Rows(0).Item("Gender") = clsUser.Gender
		dtUser.Rows(0).Item("Weight") = clsUser.Weight

		' set up the visual
		Dim rv As DataRow = dtVisual.NewRow()
		rv("Hair") = clsUser.Visual.Hair
		rv("Skin") = clsUser.Visual.Skin
		rv("Shirt") = clsUser.Visual.Shirt
		rv("Shorts") = clsUser.Visual.Shorts
		rv("Boat") = clsUser.Visual.Boat
		rv("Oar") = clsUser.Visual.OarEmblem
		dtVisual.Rows.Add(rv)
		Finally
			' The Finally block closes the reader and the file even when Err.Raise or a conversion
			' aborts parsing, and in that case nothing is saved.
			sr.Close()
			objStreamReader.Close()
		End Try

		' False keeps the import out of the competitor log whatever the rower's name is.
		SaveRowfile(ds, False)

		ds.Dispose()
		OpenERowFile = strName
	End Function

	Public Sub OpenDatabaseRow(ByVal DatabaseName As String)
		Dim strConn As String
		Dim ds As dsRowFile = New dsRowFile
		strConn = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<DATABASE_PASSWORD>", DatabaseName)
		SaveRowfile(ds)
		ds.Dispose()
	End Sub

	''' <summary>
	''' Stores one dataset as a new row inside a single ReadCommitted transaction: the Row record,
	''' its splits, its strokes, the UserRow link, the stats update and any notes. Any exception
	''' rolls everything back and is thrown again; the success message appears only after the
	''' commit. Each table must have at least one row where Rows(0) is read.
	''' </summary>
	Friend Sub SaveRowfile(ByVal lvobjDataset As DataSet, Optional ByVal lvblnCompetitorRow As Boolean = True)
		Dim lviSplitNo As Integer
		Dim lvsblnDifferentCreator As Boolean
		Dim lviRowID As Integer
		Dim dtrRow As DataRow

		Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(db.DBConnectionString)
		' UploadStatusID 0 and RowPermissionID 1 are fixed for every imported row. OleDbCommand
		' binds parameters by position, so the Add calls below must keep the order of the
		' placeholders in this SELECT.
		Dim cmdInsert As OleDb.OleDbCommand = New OleDb.OleDbCommand("INSERT INTO [Row] (RowID, RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID, Format, Name, DOB, Gender, Weight, HairColour, SkinColour, ShirtColour, ShortsColour, BoatColour, OarImage, UploadStatusID, RowPermissionID)  " & _
		 "SELECT @RowID, @RowerTypeID, @SessionOriginID, @EventTypeID, @SessionTypeID, @Format, @Name, @Birthday, @Gender, @Weight, @HairColour, @SkinColour, @ShirtColour, @ShortsColour, @BoatColour, @OarImage, 0, 1 ", cn)

		Dim transaction As RowPro.OleDb.OleDbTransaction

		cn.Open()
		transaction = cn.BeginTransaction(IsolationLevel.ReadCommitted)
		' One command object carries the transaction, and every later statement reuses it by
		' changing CommandText and its parameters.
		cmdInsert.Transaction = transaction

		Try
		' The new RowID is fetched inside the transaction's Try block, so any failure from here on
		' is rolled back.
		lviRowID = db.GetNextID("Row", "RowID")
		' in all of these cases if a blank comes in treat it as a zero
		'  RowerTypeID, SessionOriginID, EventTypeID, SessionTypeID
		cmdInsert.Parameters.Add("RowID", OleDb.OleDbType.Integer).Value = lviRowID
		cmdInsert.Parameters.Add("RowerTypeID", lvobjDataset.Tables("Rower").Rows(0).Item("Type"))
		cmdInsert.Parameters.Add("SessionOriginID", IIf(IsError(lvobjDataset.Tables("Session").Rows(0).Item("Origin")), 0, lvobjDataset.Tables("Session").Rows(0).Item("Origin")))
		cmdInsert.Parameters.Add("EventTypeID", lvobjDataset.Tables("Session").Rows(0).Item("Unit"))
		cmdInsert.Parameters.Add("SessionTypeID", lvobjDataset.Tables("Session").Rows(0).Item("Type"))
		cmdInsert.Parameters.Add("Format", lvobjDataset.Tables("Session").Rows(0).Item("Format"))

		' When blnRowingLog is set, the name, body and visual values come from clsUser rather than
		' from the file.
		If blnRowingLog Then
			cmdInsert.Parameters.Add("Name", clsUser.Fullname)
			cmdInsert.Parameters.Add("Birthday", clsUser.Birthday)
			cmdInsert.Parameters.Add("Gender", clsUser.Gender)
			cmdInsert.Parameters.Add("Weight", clsUser.Weight)
			cmdInsert.Parameters.Add("HairColor", clsUser.Visual.Hair)
			cmdInsert.Parameters.Add("SkinColor", clsUser.Visual.Skin)
			cmdInsert.Parameters.Add("ShirtColor", clsUser.Visual.Shirt)
			cmdInsert.Parameters.Add("ShortColor", clsUser.Visual.Shorts)
			cmdInsert.Parameters.Add("BoatColor", clsUser.Visual.Boat)
			cmdInsert.Parameters.Add("OarImage", clsUser.Visual.OarEmblem)
		Else
			cmdInsert.Parameters.Add("Name", lvobjDataset.Tables("Rower").Rows(0).Item("Name"))
			cmdInsert.Parameters.Add("Birthday", lvobjDataset.Tables("Rower").Rows(0).Item("Birthdate"))
			cmdInsert.Parameters.Add("Gender", lvobjDataset.Tables("Rower").Rows(0).Item("Gender"))
			cmdInsert.Parameters.Add("Weight", lvobjDataset.Tables("Rower").Rows(0).Item("Weight"))

			cmdInsert.Parameters.Add("HairColor", lvobjDataset.Tables("Visual").Rows(0).Item("Hair"))
			cmdInsert.Parameters.Add("SkinColor", lvobjDataset.Tables("Visual").Rows(0).Item("Skin"))
			cmdInsert.Parameters.Add("ShirtColor", lvobjDataset.Tables("Visual").Rows(0).Item("Shirt"))
			cmdInsert.Parameters.Add("ShortColor", lvobjDataset.Tables("Visual").Rows(0).Item("Shorts"))
			cmdInsert.Parameters.Add("BoatColor", lvobjDataset.Tables("Visual").Rows(0).Item("Boat"))
			cmdInsert.Parameters.Add("OarImage", lvobjDataset.Tables("Visual").Rows(0).Item("Oar"))
		End If
		lvsblnDifferentCreator = (lvobjDataset.Tables("Rower").Rows(0).Item("Name") <> clsUser.Fullname)
		If Not lvblnCompetitorRow Then lvsblnDifferentCreator = False
		cmdInsert.ExecuteNonQuery()

		' insert each of the log rows
		lviSplitNo = 0
		' The split parameters are again positional for db.sqlCreateSplit, and only their values
		' change inside the loop.
		cmdInsert.Parameters.Clear()
		cmdInsert.Parameters.Add("RowId", OleDb.OleDbType.Integer).Value = lviRowID
		cmdInsert.Parameters.Add("SplitID", OleDb.OleDbType.Integer).Value = lviSplitNo
		cmdInsert.Parameters.Add("Type", OleDb.OleDbType.Integer)
		cmdInsert.Parameters.Add("Time", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("Distance", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("SPM", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("AvgPace", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("EndHR", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("Cals", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("AvgWatts", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("AvgHR", OleDb.OleDbType.Integer)
		cmdInsert.CommandText = db.sqlCreateSplit
		For Each dtrRow In lvobjDataset.Tables("Log").Rows
			' Type 3 becomes SplitID -1, type 2 becomes 0, and every other type is numbered 1, 2,
			' 3 in table order. Types 2, 1, 1, 3 therefore give SplitIDs 0, 1, 2, -1.
			If dtrRow.Item("Type") = 3 Then
				cmdInsert.Parameters.Item("SplitID").Value = -1
			ElseIf dtrRow.Item("Type") = 2 Then
				cmdInsert.Parameters.Item("SplitID").Value = 0
			Else
				lviSplitNo = lviSplitNo + 1
				cmdInsert.Parameters.Item("SplitID").Value = lviSplitNo
			End If
			cmdInsert.Parameters.Item("Type").Value = dtrRow.Item("Type")
			cmdInsert.Parameters.Item("Time").Value = dtrRow.Item("Time")
			cmdInsert.Parameters.Item("Distance").Value = dtrRow.Item("Distance")
			cmdInsert.Parameters.Item("SPM").Value = dtrRow.Item("SPM")
			cmdInsert.Parameters.Item("AvgPace").Value = dtrRow.Item("AvgPace")
			cmdInsert.Parameters.Item("EndHR").Value = dtrRow.Item("EndHR")
			cmdInsert.Parameters.Item("Cals").Value = dtrRow.Item("Cals")
			cmdInsert.Parameters.Item("AvgWatts").Value = dtrRow.Item("AvgWatts")
			' GetValue supplies 0 when the Log table has no AvgHR column at all.
			cmdInsert.Parameters.Item("AvgHR").Value = GetValue(lvobjDataset.Tables("Log"), "AvgHR", dtrRow, 0)
			cmdInsert.ExecuteNonQuery()
		Next

		' insert each of the stroke rows
		cmdInsert.Parameters.Clear()
		cmdInsert.Parameters.Add("RowId", OleDb.OleDbType.Integer).Value = lviRowID
		cmdInsert.Parameters.Add("StrokeID", OleDb.OleDbType.Integer).Value = 0
		cmdInsert.Parameters.Add("Time", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("Distance", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("DutyCycle", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("SPM", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("Pace", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("HR", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("Cals", OleDb.OleDbType.Double)
		cmdInsert.Parameters.Add("Watts", OleDb.OleDbType.Double)
		cmdInsert.CommandText = db.sqlCreateStroke
		For Each dtrRow In lvobjDataset.Tables("Stroke").Rows
			' StrokeID starts at 0 and is raised before each insert, so the strokes are numbered
			' 1, 2, 3 in table order.
			cmdInsert.Parameters.Item("StrokeID").Value += 1
			cmdInsert.Parameters.Item("Time").Value = dtrRow.Item("Time")
			cmdInsert.Parameters.Item("Distance").Value = dtrRow.Item("Distance")
			cmdInsert.Parameters.Item("DutyCycle").Value = dtrRow.Item("DutyCycle")
			cmdInsert.Parameters.Item("SPM").Value = dtrRow.Item("SPM")
			cmdInsert.Parameters.Item("Pace").Value = dtrRow.Item("Pace")
			cmdInsert.Parameters.Item("HR").Value = dtrRow.Item("HR")
			cmdInsert.Parameters.Item("Cals").Value = dtrRow.Item("Cals")
			cmdInsert.Parameters.Item("Watts").Value = dtrRow.Item("Watts")
			cmdInsert.ExecuteNonQuery()
		Next

		cmdInsert.Parameters.Clear()
		cmdInsert.CommandText = db.sqlCreateUserRow
		' A competitor row is linked to the value of clsSessionA.LogType.CompetitorLog instead of
		' the current user's ID.
		If lvsblnDifferentCreator And Not blnRowingLog Then
			' if the rower is not the same as the creator of the file then add it as a competitor row
			cmdInsert.Parameters.Add("UserID", OleDb.OleDbType.Integer).Value = clsSessionA.LogType.CompetitorLog
		Else
			cmdInsert.Parameters.Add("UserID", OleDb.OleDbType.Integer).Value = clsUser.UserID
		End If
		cmdInsert.Parameters.Add("RowId", OleDb.OleDbType.Integer).Value = lviRowID
		cmdInsert.ExecuteNonQuery()

		' update the row's stats
		cmdInsert.CommandText = db.sqlUpdateRowStats
		cmdInsert.Parameters.Clear()
		' set up the session row data
		cmdInsert.Parameters.Add("@RowDate", OleDb.OleDbType.Date).Value = lvobjDataset.Tables("Session").Rows(0).Item("Date")
		cmdInsert.Parameters.Add("@TotalTime", OleDb.OleDbType.Numeric).Value = lvobjDataset.Tables("Session").Rows(0).Item("TotalTime")
		cmdInsert.Parameters.Add("@TotalDistance", OleDb.OleDbType.Double).Value = lvobjDataset.Tables("Session").Rows(0).Item("TotalDistance")
		cmdInsert.Parameters.Add("@AveragePace", OleDb.OleDbType.Double).Value = lvobjDataset.Tables("Session").Rows(0).Item("AvgPace")
		cmdInsert.Parameters.Add("@TotalCalories", OleDb.OleDbType.Double).Value = lvobjDataset.Tables("Session").Rows(0).Item("TotalCals")
		cmdInsert.Parameters.Add("@AverageHR", OleDb.OleDbType.Numeric).Value = GetValue(lvobjDataset.Tables("Session"), "AvgHR", lvobjDataset.Tables("Session").Rows(0), 0)
		cmdInsert.Parameters.Add("@LastHR", OleDb.OleDbType.Numeric).Value = GetValue(lvobjDataset.Tables("Session"), "LastHR", lvobjDataset.Tables("Session").Rows(0), 0)
		cmdInsert.Parameters.Add("@DutyCycle", OleDb.OleDbType.Numeric).Value = lvobjDataset.Tables("Session").Rows(0).Item("DutyCycle")
		cmdInsert.Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = lviRowID
		cmdInsert.ExecuteNonQuery()

		' A comment is stored only when it is neither null nor empty, as a type 0 note, which is
		' the type RowfileDS reads back as Comment.
		If Not IsDBNull(lvobjDataset.Tables("RowFile").Rows(0).Item("Comment")) Then
			If lvobjDataset.Tables("RowFile").Rows(0).Item("Comment") <> "" Then
				cmdInsert.Parameters.Clear()
				cmdInsert.Parameters.Add("RowID", OleDb.OleDbType.Integer).Value = lviRowID
				cmdInsert.Parameters.Add("NoteValue", OleDb.OleDbType.VarChar, 250).Value = lvobjDataset.Tables("RowFile").Rows(0).Item("Comment")
				cmdInsert.CommandText = "Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,0,@NoteValue)"
				cmdInsert.ExecuteNonQuery()
			End If
		End If

		' Slide is stored as a type 4 note with the value True, which RowfileDS reads back through
		' CBOOL.
		If Not IsDBNull(lvobjDataset.Tables("Session").Rows(0).Item("Slide")) Then
			If lvobjDataset.Tables("Session").Rows(0).Item("Slide") Then
				cmdInsert.Parameters.Clear()
				cmdInsert.Parameters.Add("RowID", OleDb.OleDbType.Integer).Value = lviRowID
				cmdInsert.Parameters.Add("NoteValue", OleDb.OleDbType.VarChar, 250).Value = True
				cmdInsert.CommandText = "Insert into RowNote(RowID, TypeId, [Value]) Values(@RowId,4,@NoteValue)"
				cmdInsert.ExecuteNonQuery()
			End If
		End If

		transaction.Commit()
		cmdInsert.Dispose()
		Catch
			' Rolls back every insert made so far and throws the original exception again; the
			' Finally block still closes the connection.
			transaction.Rollback()
			Throw
		Finally
			cn.Close()
		End Try

		' The message follows the same test that chose the UserRow owner, so it tells the user
		' which log received the row.
		If lvsblnDifferentCreator And Not blnRowingLog Then
			MessageBox(MLString.ml_string(1335, "Row Imported"), MLString.ml_string(1336, "The row has been successfully imported! As The user name on the imported row was different to your user name the imported row has been placed in the Competitor Log."), MessageBoxStyle.Information)
		Else
			MessageBox(MLString.ml_string(1335, "Row Imported"), MLString.ml_string(1337, "The row has been successfully imported into your Rowing Log!"), MessageBoxStyle.Information)
		End If
	End Sub

	''' <summary>
	''' Lets optional columns be read from datasets that may not define them. A column that exists
	''' is returned as it is, even when it holds DBNull; only a missing column gives DefaultValue.
	''' </summary>
	Function GetValue(ByVal Table As DataTable, ByVal Column As String, ByVal DataRow As DataRow, ByVal DefaultValue As Object) As Object
		If Table.Columns.Contains(Column) Then
			Return DataRow(Column)
		Else
			Return DefaultValue
		End If
	End Function


	''' <summary>
	''' TimeZone declares this member and the three below as MustOverride, so a class that inherits
	''' from it has to supply them. RowfileDS uses TimeZone.CurrentTimeZone, not these members.
	''' </summary>
	Public Overrides ReadOnly Property DaylightName() As String
		Get
		End Get
	End Property

	Public Overrides Function GetDaylightChanges(ByVal year As Integer) As System.Globalization.DaylightTime

	End Function

	Public Overrides Function GetUtcOffset(ByVal time As Date) As System.TimeSpan

	End Function

	Public Overrides ReadOnly Property StandardName() As String
		Get
		End Get
	End Property


End Class
