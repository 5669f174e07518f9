' Wraps the program's Jet database so the rest of the code can run SQL with one call.
' GetFullDBName decides where Rowing.mdb lives and creates it from a template if it is missing.
' GetConnection turns that path into a connection string and caches it in DBConnectionString. The
' Get helpers open a short-lived connection from that cached string and return one scalar value or
' a filled DataSet. Parameter lists are built with AddParameterToArray and read back by GetInteger
' and GetDataSet.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.IO

Partial Friend Class clsDatabase

    ''' <summary>
    ''' The string is built only on the first call and cached, so later changes to the configured
    ''' folder are not picked up.
    ''' </summary>
    Public Function GetConnection() As String

        If DBConnectionString = "" Then
            'OPEN A READ/WRITE CONNECTION TO THE DATABASE:
            DBConnectionString = _
                            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                             GetFullDBName() & _
                             ";Jet OLEDB:Database Password=<db-password>"
        End If

        GetConnection = DBConnectionString

    End Function

    Public Function GetFullDBName() As String

        Dim strDB As String = Config.RowProDB

        ' A blank setting, or one starting with "." (a relative path), puts the database beside
        ' the executable. Otherwise the setting is treated as a folder, so "D:\Data" gives
        ' "D:\Data\Rowing.mdb".
        If Left(strDB, 1) = "." Or strDB = "" Then
            strDB = Application.StartupPath & "\Rowing.mdb"
        Else
            strDB = strDB & "\Rowing.mdb"
        End If

        Try
            ' Overwrite is False and the copy runs only when the file is absent, so a first run
            ' gets a fresh database from the blank template in the backups folder.
            If System.IO.File.Exists(strDB) = False Then
                System.IO.File.Copy(dirBackups & "\Blank.rpb", strDB, False)
            End If
            GetFullDBName = strDB

        Catch exError As Exception
            ' After the error is shown, the function returns Nothing because GetFullDBName is
            ' never assigned on this path.
            DisplayError("DB Connection", exError, True)
        End Try

    End Function

    ''' <summary>
    ''' Applies the same folder rule as GetFullDBName but returns only the folder, and it neither
    ''' checks for nor creates the file.
    ''' </summary>
    Public Function GetFullDBPath() As String

        Dim strDB As String = Config.RowProDB
        If Left(strDB, 1) = "." Or strDB = "" Then
            strDB = Application.StartupPath
        Else
            strDB = strDB
        End If

        GetFullDBPath = strDB

    End Function

    ''' <summary>
    ''' Reads DBConnectionString directly, so it relies on GetConnection having already built it.
    ''' </summary>
    Public Function GetLong(ByVal strSQLExpression As String) As Long

        Dim objConnection As New OleDbConnection(DBConnectionString)
        Dim objCommand As New OleDbCommand(strSQLExpression, objConnection)
        Dim lngResult As Long

        ' Finally closes and disposes the connection even when Open or the conversion throws, and
        ' the exception still reaches the caller.
        Try
            objConnection.Open()
            lngResult = CLng(objCommand.ExecuteScalar)
        Finally
            objConnection.Close()
            objConnection.Dispose()
        End Try

        GetLong = lngResult

    End Function

    Public Function GetInteger(ByVal strSQLExpression As String, ByVal ParamArray arrParameters() As typParameters) As Integer

        Dim objConnection As New OleDbConnection(DBConnectionString)
        Dim objCommand As New OleDbCommand(strSQLExpression, objConnection)
        Dim intResult As Integer
        Dim i As Integer

        'ADD PARAMENTERS TO THE QUERY:
        If UBound(arrParameters) <> -1 Then
            ' Starts at 1 because AddParameterToArray leaves slot 0 empty. OLE DB binds parameters
            ' by position, so the order of adding must match the order of the ? placeholders.
            For i = 1 To UBound(arrParameters)
                objCommand.Parameters.Add(arrParameters(i).Parameter, OleDbType.VarChar).Value = arrParameters(i).Value
            Next
        End If

        Try
            objConnection.Open()
            intResult = CInt(objCommand.ExecuteScalar)
        Finally
            objConnection.Close()
            objConnection.Dispose()
        End Try

        GetInteger = intResult

    End Function


    Public Function GetString(ByVal strSQLExpression As String) As String

        Dim objConnection As New OleDbConnection(DBConnectionString)
        Dim objCommand As New OleDbCommand(strSQLExpression, objConnection)
        Dim strResult As String

        ' ExecuteScalar returns the first column of the first row, which is then converted to the
        ' return type.
        objConnection.Open()
        strResult = CStr(objCommand.ExecuteScalar)
        objConnection.Close()
        objConnection.Dispose()

        GetString = strResult

    End Function

    Public Function GetNextID(ByVal strTable As String, ByVal strField As String) As Long

        Dim lngID As Long
        Dim strSQL As String

        ' For table "Sessions" and field "ID", an empty table makes Max null and yields 1, while a
        ' highest ID of 7 yields 8.
        strSQL = "SELECT IIf(IsNull(Max([" & strTable & "]![" & strField & "])),1,Max([" & strTable & "]![" & strField & "])+1) AS NextTrainingPlanSessionID FROM [" & strTable & "]"

        lngID = GetLong(strSQL)

        GetNextID = lngID

    End Function

    Public Function GetTableCount(ByVal strTable As String, Optional ByVal strCondition As String = " ") As Long

        Dim strSQL As String
        
        ' strCondition is appended verbatim, for example "WHERE UserID = 3". The default single
        ' space counts every row.
        strSQL = "SELECT Count(*) FROM [" & strTable & "] " & strCondition
        GetTableCount = GetLong(strSQL)

    End Function

    Public Function GetDate(ByVal strSQLExpression As String) As Date

        Dim objConnection As New OleDbConnection(DBConnectionString)
        Dim objCommand As New OleDbCommand(strSQLExpression, objConnection)
        Dim dateResult As Date

        objConnection.Open()
        dateResult = CDate(objCommand.ExecuteScalar)
        objConnection.Close()
        objConnection.Dispose()

        GetDate = dateResult

    End Function

    Public Function GetDataSet(ByVal objDataSet As DataSet, _
                               ByVal strSQL As String, _
                               ByVal ParamArray arrParameters() As typParameters) As DataSet

        Dim objConnection As New OleDbConnection(DBConnectionString)
        Dim objDataAdapter As New OleDbDataAdapter
        Dim lngIndexOf As Integer
        Dim i As Integer
        Dim strTable As String

        'OPEN AND POPULATE THE DATASET:
        objDataAdapter.SelectCommand = New OleDbCommand(strSQL, objConnection)

        'ADD PARAMENTERS TO THE QUERY:
        If Not IsNothing(arrParameters) Then
            If UBound(arrParameters) <> -1 Then
                For i = 1 To UBound(arrParameters)
                    objDataAdapter.SelectCommand.Parameters.Add(arrParameters(i).Parameter, OleDbType.VarChar).Value = arrParameters(i).Value
                Next
            End If
        End If

        ' For "SELECT * FROM Sessions WHERE ID=1", the text between "FROM " and the next space
        ' gives "Sessions". With no later space, the name runs to the end of the string.
        lngIndexOf = InStr(strSQL, "FROM ", CompareMethod.Text)
        If lngIndexOf <> 0 Then
            Dim lngSpace As Integer = InStr(lngIndexOf + 5, strSQL, " ", CompareMethod.Text)
            If lngSpace = 0 Then lngSpace = Len(strSQL) + 1
            strTable = Mid(strSQL, lngIndexOf + 5, lngSpace - (lngIndexOf + 5))
        End If

        Try
            objConnection.Open()
            ' The rows go into a DataTable named after the extracted name, so callers can find
            ' them by that name in the returned DataSet.
            objDataAdapter.Fill(objDataSet, strTable)
        Finally
            objConnection.Close()
            objConnection.Dispose()
        End Try

        GetDataSet = objDataSet

    End Function

    ''' <summary>
    ''' The array is passed ByRef, so the caller's own array grows as well as being returned.
    ''' </summary>
    Public Function AddParameterToArray(ByRef arrParameters() As typParameters, _
                                        ByVal strParameter As String, _
                                        ByVal objValue As Object, _
                                        ByVal intType As Integer) As System.Array


        If IsNothing(arrParameters) Then
            ' ReDim(1) creates slots 0 and 1, so the first parameter lands in slot 1 and slot 0
            ' stays empty, matching the loops that start at 1.
            ReDim arrParameters(1)
        Else
            ReDim Preserve arrParameters(UBound(arrParameters) + 1)
        End If

        arrParameters(UBound(arrParameters)).Parameter = strParameter
        ' The value is stored as a string, and GetInteger and GetDataSet bind every parameter as
        ' VarChar.
        arrParameters(UBound(arrParameters)).Value = CStr(objValue)
        arrParameters(UBound(arrParameters)).Type = intType

        AddParameterToArray = arrParameters

    End Function

    ''' <summary>
    ''' The caller supplies the command with its connection already open, and this method neither
    ''' opens nor closes it.
    ''' </summary>
    Public Sub ExecuteNonQuery(ByRef objCommand As OleDbCommand)

        Try
            objCommand.ExecuteNonQuery()
        Catch exError As Exception
            Dim strMessage As String

            strMessage = "An error has ocurred while executing the following statement:" & vbCrLf & vbCrLf
            strMessage = strMessage & objCommand.CommandText

            If objCommand.Parameters.Count > 0 Then
                strMessage = strMessage & vbCrLf & vbCrLf & _
                    "with the following parameters:" & vbCrLf & vbCrLf

                For i As Integer = 0 To objCommand.Parameters.Count - 1
                    strMessage = strMessage + _
                        objCommand.Parameters(i).ParameterName & " :- " & _
                        objCommand.Parameters(i).Value & vbCrLf
                Next
            End If

            ' The original exception is replaced by error number 1, whose message lists the SQL
            ' and each parameter as "name :- value".
            Err.Raise(1, "ExecuteNonQuery", strMessage)
        End Try

    End Sub

End Class
