Imports RowPro.OleDb
Imports System.IO

Partial Public Class clsDatabase

    'Private member variables

#Region "Connection and DB Name code"
    Private Sub GetConnection()
        'this function just makes sure the connection string is set.
        If strDBConnectionString = "" Then
            ' The string is built once and then cached, so a later change to strDBName is not
            ' picked up here.
            strDBConnectionString = String.Format(Provider, GetFullDBName)
        End If
    End Sub

    Private Function GetConnectionString(ByVal DBName As String) As String
        Return String.Format(Provider, DBName)
    End Function

    Public Function GetFullDBName() As String
        Dim strFullName As String
        Dim strDirectory As String = "."

        strFullName = strDBName

        'This checks to see if the name is already a full path and name or if it needs to have the app.path appended.
        If Left$(strDirectory, 1) = "." Or strDirectory = "" Then
            ' The file name is appended directly, so strApplicationDirectory must end with a
            ' backslash. For example, "App\" & "data.rpb" gives "App\data.rpb".
            strDirectory = strApplicationDirectory & strFullName
        Else
            strDirectory = strDirectory & strFullName
        End If

        Try
            ' When the database file is missing, the blank template is copied into place so a
            ' first run opens a file instead of failing.
            If Not File.Exists(strDirectory) Then
                File.Copy(strApplicationDirectory & "Backups\Blank.rpb", strDirectory)
            End If
        Catch ex As Exception
            ' The error is raised again with the original message and source, but the original
            ' exception type is not kept.
            Err.Raise(Err.Number, ex.Source, ex.Message, ex.HelpLink)
        End Try

        Return strDirectory
    End Function

    Public Function GetFullDBPath() As String
        Dim strDirectory As String

        ' Starting with "." always selects the application directory branch below.
        strDirectory = "." 'to prevent trailling "\"

        'This checks to see if the name is already a full path and name or if it needs to have the app.path appended.
        If Left$(strDirectory, 1) = "." Then
            strDirectory = strApplicationDirectory
        Else
            strDirectory = strDirectory
        End If
        Return strDirectory

    End Function

    'Pass a SQL Expression to this function if you are expecting a long integer as the return value
    Public Function GetLong(ByVal strSQLExpression As String) As Long
        Dim dbConnection As New OleDbConnection(DBConnectionString)
        Dim dbCommand As New OleDbCommand(strSQLExpression, dbConnection)
        Dim objValue As Object

        dbConnection.Open()

        Try
            objValue = dbCommand.ExecuteScalar
        Finally
            dbConnection.Close()
            dbConnection.Dispose()
        End Try
        ' DBNull and non-numeric results both give 0, so a 0 result cannot be told apart from a
        ' real zero.
        If objValue Is DBNull.Value Then
            GetLong = 0
        ElseIf IsNumeric(objValue) Then
            ' CInt narrows the value to Integer range, so a value past about 2.1 billion raises
            ' OverflowException even though Long is returned.
            GetLong = CInt(objValue)
        Else
            GetLong = 0
        End If
    End Function

    'Pass a SQL Expression to this function if you are expecting an integer as the return value
    Public Function GetInteger(ByVal strSQLExpression As String, ByVal ParamArray arrParameters() As typParameters) As Integer
        Dim dbConnection As New OleDbConnection(DBConnectionString)
        Dim dbCommand As New OleDbCommand(strSQLExpression, dbConnection)
        Dim intCommand As Integer
        Dim objValue As Object

        If UBound(arrParameters) <> -1 Then
            ' Slot 0 is never filled by AddParameterToArray, so parameters are read from index 1
            ' up to the upper bound. OleDb binds parameters by position, so their order must match
            ' the order of the markers in the SQL.
            For intCommand = 1 To UBound(arrParameters)
                dbCommand.Parameters.Add(arrParameters(intCommand).Parameter, OleDbType.VarChar).Value = arrParameters(intCommand).Value
            Next
        End If

        dbConnection.Open()

        Try
            objValue = dbCommand.ExecuteScalar
        Finally
            dbConnection.Close()
            dbConnection.Dispose()
        End Try

        ' DBNull and non-numeric results both give 0.
        If objValue Is DBNull.Value Then
            GetInteger = 0
        ElseIf IsNumeric(objValue) Then
            GetInteger = objValue
        Else
            GetInteger = 0
        End If
    End Function

    'Pass a SQL Expression to this function if you are expecting a string as the return value
    Public Function GetString(ByVal strSQLExpression As String) As String
        Dim dbConnection As New OleDbConnection(DBConnectionString)
        Dim dbCommand As New OleDbCommand(strSQLExpression, dbConnection)
        Dim objValue As Object

        dbConnection.Open()

        objValue = dbCommand.ExecuteScalar
        ' DBNull, or no row, becomes an empty string.
        If objValue Is DBNull.Value Then
            GetString = ""
        Else
            GetString = Convert.ToString(objValue)
        End If

        dbConnection.Close()
        dbConnection.Dispose()
    End Function

    'Returns the next ID value for any table as long as you have an integer primary key
    'Failure to have a correctly framed primary key will result in DB errors
    Public Function GetNextID(ByVal strTable As String, ByVal strField As String) As Long
        Dim strSQL As String

        ' This returns one more than the largest key, or 1 when the table is empty. For example, a
        ' max of 41 gives 42.
        strSQL = "SELECT IIf(IsNull(Max([" & strTable & "]![" & strField & "])),1,Max([" & strTable & "]![" & strField & "])+1) AS NextID FROM [" & strTable & "]"

        GetNextID = GetLong(strSQL)
    End Function

    Public Function GetTableCount(ByVal strTable As String, Optional ByVal strCondition As String = " ") As Long
        Dim strSQL As String

        ' The condition is appended as it stands, so it must carry its own WHERE. The default " "
        ' leaves the query unfiltered.
        strSQL = "SELECT Count(*) FROM [" & strTable & "] " & strCondition

        GetTableCount = GetLong(strSQL)
    End Function

    Public Function GetDate(ByVal strSQLExpression As String) As Date
        Dim dbConnection As New OleDbConnection(DBConnectionString)
        Dim dbCommand As New OleDbCommand(strSQLExpression, dbConnection)

        dbConnection.Open()

        GetDate = dbCommand.ExecuteScalar

        dbConnection.Close()
        dbConnection.Dispose()
    End Function

    'Pass a DataSet to this function so it can filled using a SQL string
    'This uses the adapter.fill property of the dataadapter object in order
    'to use each one of the recordsets in the dataset.
    Public Function GetDataSet(ByVal objDataSet As DataSet, ByVal strSQL As String, ByVal ParamArray arrParameters() As typParameters) As DataSet
        Dim dbConnection As New OleDbConnection(DBConnectionString)
        Dim dbAdapter As New OleDbDataAdapter()
        Dim strTable As String = ""
        Dim intCommand As Integer
        Dim intHit As Integer

        dbAdapter.SelectCommand = New OleDbCommand(strSQL, dbConnection)

        If Not IsNothing(arrParameters) Then
            If UBound(arrParameters) <> -1 Then
                ' Starts at 1 for the same reason as the other readers: slot 0 of the parameter
                ' array is never filled.
                For intCommand = 1 To UBound(arrParameters)
                    dbAdapter.SelectCommand.Parameters.Add(arrParameters(intCommand).Parameter, OleDbType.VarChar).Value = arrParameters(intCommand).Value
                Next
            End If
        End If

        intHit = InStr(strSQL, "FROM ", CompareMethod.Text)
        If intHit <> 0 Then
            ' This takes the text between "FROM " and the next space as the DataSet table name.
            ' "SELECT * FROM Race WHERE x" gives "Race", but "FROM (Race INNER ..." gives "(Race",
            ' so callers of such queries read Tables(0).
            strTable = Mid$(strSQL, intHit + 5, InStr(intHit + 5, strSQL, " ", CompareMethod.Text) - intHit - 5)
        End If
        ' Constraint checks are turned off so that Fill can add rows to a DataSet that already
        ' holds tables without raising constraint errors.
        objDataSet.EnforceConstraints = False

        dbConnection.Open()

        Try
            dbAdapter.Fill(objDataSet, strTable)
        Finally
            dbConnection.Close()
            dbConnection.Dispose()
        End Try

        Return objDataSet
    End Function

#End Region

#Region "Datatable Row Manipulation Code"

    Public Function RowExists(ByVal Table As DataTable, _
                              ByVal Row As DataRow, _
                              ByVal ParamArray MatchField() As String) As Boolean

        ' A table row matches only when every listed field is equal. With no fields given, Match
        ' stays False and the result is False.
        For Each Item As DataRow In Table.Rows
            Dim Match As Boolean = False
            For Each Field As String In MatchField
                Dim curValue As Object = Nothing
                Select Case True
                    ' The incoming value is converted to the type found in the table row so the
                    ' two compare by that type. Any other type is compared as a string.
                    Case TypeOf Item.Item(Field) Is DateTime, TypeOf Item.Item(Field) Is Date
                        curValue = CDate(Row(Field))
                    Case TypeOf Item.Item(Field) Is Int32, TypeOf Item.Item(Field) Is Int64
                        curValue = CInt(Row(Field))
                    Case TypeOf Item.Item(Field) Is Single, TypeOf Item.Item(Field) Is Decimal
                        curValue = CDec(Row(Field))
                    Case Else
                        curValue = CStr(Row(Field))
                End Select
                If Item(Field) = curValue Then
                    Match = True
                Else
                    Match = False
                    Exit For
                End If
            Next
            If Match Then Return True
        Next

        Return False
    End Function
#End Region

#Region "Database Autmation Code"
    'This passes a SQL statement and an array of of values to be used as parameters
    'This adds a parameter to the parameter array of the command
    'This is used for procedures which include dynamic updates and inserts which use parameters
    Public Function GetDataReader(ByVal strSQL As String, ByVal ParamArray arrParameters() As typParameters) As OleDbDataReader
        Dim dbConnection As New OleDbConnection(DBConnectionString)
        Dim dbCommand As New OleDbCommand(strSQL, dbConnection)
        Dim intCommand As Integer

        If Not (IsNothing(arrParameters)) Then
            If UBound(arrParameters) <> -1 Then
                ' Starts at 1 because slot 0 of the parameter array is never filled. Parameters
                ' bind by position, not by name.
                For intCommand = 1 To UBound(arrParameters)
                    dbCommand.Parameters.Add(arrParameters(intCommand).Parameter, OleDbType.VarChar).Value = arrParameters(intCommand).Value
                Next
            End If
        End If

        dbConnection.Open()
        ' Closing the returned reader also closes its connection, so the caller must close the
        ' reader.
        GetDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    'This adds a parameter to the parameter array
    'It resizes the array by adding 1 to the current size and assigns the new value
    Public Function AddParameterToArray(ByRef arrParameters() As typParameters, ByVal strParameter As String, ByVal objValue As Object, ByVal intType As Integer) As Array
        If IsNothing(arrParameters) Then
            ' ReDim to 1 gives slots 0 and 1, and the first value goes into slot 1, so slot 0 is
            ' always left empty. The readers of this array therefore start at index 1.
            ReDim arrParameters(1)
        Else
            ReDim Preserve arrParameters(UBound(arrParameters) + 1)
        End If

        arrParameters(UBound(arrParameters)).Parameter = strParameter
        arrParameters(UBound(arrParameters)).Value = objValue
        arrParameters(UBound(arrParameters)).Type = intType
        AddParameterToArray = arrParameters
    End Function

    Public Sub ExecuteNonQuery(ByRef objCommand As OleDbCommand)
        'this traps the error in order to show which parameters have been loaded into the command
        'separate from the SQL statement.  
        Try
            objCommand.ExecuteNonQuery()
        Catch ex As Exception
            Dim strError As String
            strError = "An error has ocurred while executing the following statement:" & vbCrLf & vbCrLf
            strError = strError & objCommand.CommandText
            If objCommand.Parameters.Count > 0 Then
                strError = strError & vbCrLf & vbCrLf & "with the following parameters:" & vbCrLf & vbCrLf
                For x As Integer = 0 To objCommand.Parameters.Count - 1
                    strError += objCommand.Parameters(x).ParameterName & " :- " & objCommand.Parameters(x).Value & vbCrLf
                Next
            End If


            ' The message lists the SQL and each parameter's name and value, so the failing
            ' statement can be reproduced. The original exception is replaced by error number 1.
            Err.Raise(1, "ExecuteNonQuery", strError)

        End Try
    End Sub

    Public Sub ExecuteNonQuery(ByRef Command As OleDbCommand, ByVal SQL As String)
        Command.CommandText = SQL
        ' Unlike the other overload, this one lets errors pass through unwrapped.
        Command.ExecuteNonQuery()
    End Sub

    ''' <summary>
    '''     Resizes a database column while preserving data.  Should only
    '''     be used to widen columns in order to conform to datagridview.
    '''     Using this function to narrow a field or to change datatype
    '''     can cause data to be lost as data that does not conform will
    '''     not be copied.  Use for conversion of Text fields to Memo
    '''     fields or to widen a field or numeric field.
    ''' </summary>
    ''' <param name="Command">
    '''     The OleDbCommand to execute the commands through.
    ''' </param>
    ''' <param name="TableName">The name of the table containing the column to resize</param>
    ''' <param name="ColumnName">The name of the column to resize</param>
    ''' <param name="NewFormat">The new format for the column.
    ''' (i.e. "Memo", "Text(100)", "decimal(2,3)", ...)</param>
    ''' <remarks>Should be called from within a transaction.  Is only for use with Access tables and is not supported by the ADO standards.</remarks>
    Private Sub ResizeColumn(ByRef Command As OleDbCommand, _
                             ByVal TableName As String, _
                             ByVal ColumnName As String, _
                             ByVal NewFormat As String)
        'Creates a temporary copy of the column
        ExecuteNonQuery(Command, "ALTER TABLE [" & TableName & "] ADD tmp" & ColumnName & " " & NewFormat)

        'Copies data to the temp column
        ExecuteNonQuery(Command, "UPDATE [" & TableName & "] SET tmp" & ColumnName & " = [" & ColumnName & "] ")

        'Deletes original column
        DeleteColumn(TableName, ColumnName)

        'Re-Creates the original column
        ExecuteNonQuery(Command, "ALTER TABLE [" & TableName & "] ADD [" & ColumnName & "] " & NewFormat)

        'Reloads the data from the temp column
        ExecuteNonQuery(Command, "UPDATE [" & TableName & "] SET [" & ColumnName & "] = tmp" & ColumnName & " ")

        'Removes the temp column
        DeleteColumn(TableName, "tmp" & ColumnName)
    End Sub

    Private Sub DeleteColumn(ByVal TableName As String, _
                             ByVal ColumnName As String, _
                             Optional ByVal ForeignKeyTables As String() = Nothing)

        ' This uses the cached connection string, which is only filled after GetConnection has
        ' run.
        Dim catVendor As New ADOX.Catalog
        Dim ind As New ADOX.Index
        Dim key As New ADOX.Key
        Dim blnHasColumn As Boolean = False
        Try
            catVendor.ActiveConnection = strDBConnectionString
            ' In the related tables, indexes named after the column and foreign keys that point
            ' back at TableName are removed before the column itself.
            If Not IsNothing(ForeignKeyTables) Then
                For Each RelatedTable As String In ForeignKeyTables
                    For Each ind In catVendor.Tables(RelatedTable).Indexes
                        If LCase(ind.Name) = LCase(ColumnName) Then
                            catVendor.Tables(RelatedTable).Indexes.Delete(ind.Name)
                        End If
                    Next
                    For Each key In catVendor.Tables(RelatedTable).Keys
                        If key.Type = ADOX.KeyTypeEnum.adKeyForeign And LCase(key.RelatedTable) = LCase(TableName) Then
                            catVendor.Tables(RelatedTable).Keys.Delete(key.Name)
                        End If
                    Next
                Next
            End If
            ' Jet will not drop a column that is still part of a key or index, so those are
            ' deleted first.
            For Each key In catVendor.Tables(TableName).Keys
                blnHasColumn = False
                For Each col As ADOX.Column In key.Columns
                    If LCase(col.Name) = LCase(ColumnName) Then
                        blnHasColumn = True
                    End If
                Next
                If blnHasColumn Then catVendor.Tables(TableName).Keys.Delete(key.Name)
            Next
            For Each ind In catVendor.Tables(TableName).Indexes
                blnHasColumn = False
                For Each col As ADOX.Column In ind.Columns
                    If LCase(col.Name) = LCase(ColumnName) Then
                        blnHasColumn = True
                    End If
                Next
                If blnHasColumn Then catVendor.Tables(TableName).Indexes.Delete(ind.Name)
            Next

            catVendor.Tables(TableName).Columns.Delete(ColumnName)
        Catch ex As Exception
            ' Failures are shown in a message box and not raised, so the caller carries on.
            MsgBox("Error-" & ex.Message())
        Finally
            catVendor = Nothing
        End Try

    End Sub

    Public Sub CompactRepair(ByVal OldDB As String, ByVal NewDB As String)
        Dim JetEngine As New JRO.JetEngine
        ' Both file names are wrapped in the same provider string and password. Jet requires the
        ' target file not to exist yet and the source not to be open.
        JetEngine.CompactDatabase(GetConnectionString(OldDB), GetConnectionString(NewDB))
    End Sub
#End Region

#Region "Database Specific Code"

    Public Sub UpdateRaceDurations()
        Dim dtRow As DataRow
        Dim dtSet As New DataSet
        Dim dbCommand As OleDbCommand
        Dim dbConnection As OleDbConnection = New OleDbConnection(DBConnectionString)

        ' This uses its own connection, because GetDataSet opens and closes a separate one.
        dbCommand = New OleDbCommand("UPDATE Race SET Duration = @Duration WHERE RaceID = @RaceID", dbConnection)

        ' Duration is set to the largest TotalDistance among the top-level rows (ParentID = 0) of
        ' each race. For example, rows of 2000 and 5000 give 5000. Races without such rows are not
        ' updated.
        dtSet = GetDataSet(dtSet, "SELECT Race.RaceID, MAX(Row.TotalDistance) AS Duration " & _
                                               "FROM (Race INNER JOIN RaceRow ON Race.RaceID = RaceRow.RaceID) INNER JOIN Row ON RaceRow.RowID = Row.RowID " & _
                                               "WHERE ParentID = 0 GROUP BY Race.RaceID ")

        dbConnection.Open()

        For Each dtRow In dtSet.Tables(0).Rows
            ' OleDb ignores parameter names and binds by order, so @Duration must be added before
            ' @RaceID to match the SQL text.
            dbCommand.Parameters.Add("@Duration", OleDbType.Integer).Value = CInt(dtRow.Item("Duration"))
            dbCommand.Parameters.Add("@RaceID", OleDbType.Integer).Value = CInt(dtRow.Item("RaceID"))
            dbCommand.ExecuteNonQuery()
            ' Clearing the parameters lets each row bind a fresh pair instead of piling them up on
            ' the shared command.
            dbCommand.Parameters.Clear()
        Next

        dbConnection.Close()
    End Sub

#End Region

End Class
