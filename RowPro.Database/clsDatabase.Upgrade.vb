Imports RowPro.OleDb
Imports System.IO

Partial Public Class clsDatabase

    ''' <summary>
    ''' The RowProGeneral.DBVersion of the tables and rows this code works with; the blank
    ''' database (Backups\Blank.rpb) carries it.
    ''' </summary>
    Public Const DatabaseVersion As Integer = 2205

    ''' <summary>
    ''' Brings an older database up to DatabaseVersion. Tables and columns that the blank database
    ''' has and this one lacks are added, rows of the blank database whose key is missing here
    ''' (lookups, user 0, the default session, set pieces, templates) are copied in, and DBVersion is
    ''' set. With Backup, the file is first copied to Backups\Rowing-(old version).rpb. A database
    ''' already at DatabaseVersion is left as it is.
    ''' </summary>
    Public Sub UpgradeDatabase(ByVal Backup As Boolean)
        Dim strDB As String = GetFullDBName()
        Dim strBlank As String = strApplicationDirectory & "Backups\Blank.rpb"
        Dim intVersion As Integer = 0

        Try
            ' Any exception here, not only a missing table, leaves intVersion at 0, and the whole
            ' upgrade then runs against this file.
            intVersion = GetInteger("SELECT MAX(DBVersion) FROM RowProGeneral")
        Catch ex As Exception
            ' No RowProGeneral table: the version is taken as 0.
        End Try
        ' An equal or newer version returns before the backup and before any schema step, so a
        ' file written by newer code is not touched.
        If intVersion >= DatabaseVersion Then Exit Sub

        ' The True argument overwrites an earlier backup of the same version. For example, version
        ' 2100 is copied to Backups\Rowing-2100.rpb, and a version of 0 is copied to Rowing-0.rpb.
        If Backup Then File.Copy(strDB, strApplicationDirectory & "Backups\Rowing-" & intVersion & ".rpb", True)

        Dim catBlank As New ADOX.Catalog
        Dim catDB As New ADOX.Catalog
        catBlank.ActiveConnection = GetConnectionString(strBlank)
        catDB.ActiveConnection = DBConnectionString

        Dim dbConnection As New OleDbConnection(DBConnectionString)
        Dim dbCommand As New OleDbCommand("", dbConnection)
        dbConnection.Open()
        Try
            ' Each table in the blank database is handled in order: find its match here, create it
            ' or add its missing columns, then copy its seed rows. Names are compared
            ' case-insensitively.
            For Each tblBlank As ADOX.Table In catBlank.Tables
                Dim tblDB As ADOX.Table = Nothing
                For Each tbl As ADOX.Table In catDB.Tables
                    If LCase(tbl.Name) = LCase(tblBlank.Name) Then tblDB = tbl
                Next
                If tblDB Is Nothing Then
                    ' A new table receives every column of the blank table, its autonumbers and
                    ' its primary key in a single statement.
                    ExecuteNonQuery(dbCommand, CreateTableSQL(tblBlank))
                Else
                    For Each col As ADOX.Column In tblBlank.Columns
                        Dim blnFound As Boolean = False
                        For Each colDB As ADOX.Column In tblDB.Columns
                            If LCase(colDB.Name) = LCase(col.Name) Then blnFound = True
                        Next
                        ' Columns added to an existing table pass False, so an autonumber column
                        ' arrives as LONG. Existing columns are never altered or dropped, so type
                        ' changes in the blank database do not carry over.
                        If Not blnFound Then ExecuteNonQuery(dbCommand, "ALTER TABLE [" & tblBlank.Name & "] ADD COLUMN " & ColumnSQL(col, False))
                    Next
                End If
                ' Rows are copied only after this table's schema step, so the INSERT can name the
                ' columns just added. The RowProGeneral row is written below instead.
                If LCase(tblBlank.Name) <> "rowprogeneral" Then CopyMissingRows(dbConnection, tblBlank, strBlank)
            Next

            ' RowProGeneral holds one row; a new one starts NextUserID after the users present.
            If GetInteger("SELECT COUNT(*) FROM RowProGeneral") = 0 Then
                dbCommand.CommandText = "INSERT INTO RowProGeneral (DBVersion, NextUserID) VALUES (@DBVersion, @NextUserID)"
                ' OleDb binds parameters by position, so they are added in the order their names
                ' appear in the SQL text.
                dbCommand.Parameters.Add("@DBVersion", OleDbType.Integer).Value = DatabaseVersion
                dbCommand.Parameters.Add("@NextUserID", OleDbType.Integer).Value = GetNextID("User", "UserID")
            Else
                dbCommand.CommandText = "UPDATE RowProGeneral SET DBVersion = @DBVersion"
                dbCommand.Parameters.Add("@DBVersion", OleDbType.Integer).Value = DatabaseVersion
            End If
            ' If any earlier step fails, DBVersion is not written and the next call tries again.
            ' On that retry, tables, columns and keys that already exist are skipped.
            dbCommand.ExecuteNonQuery()
            dbCommand.Parameters.Clear()
        Finally
            dbConnection.Close()
            dbConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A column in Jet's DDL: name, type and default; an autonumber column as COUNTER.
    ''' </summary>
    Private Function ColumnSQL(ByVal col As ADOX.Column, ByVal AllowCounter As Boolean) As String
        Dim strType As String
        ' Maps ADOX types to Jet DDL type names. For example, adVarWChar with DefinedSize 50 gives
        ' TEXT(50). Unlisted types, such as adInteger, fall to Case Else.
        Select Case col.Type
            Case ADOX.DataTypeEnum.adSmallInt : strType = "SHORT"
            Case ADOX.DataTypeEnum.adUnsignedTinyInt : strType = "BYTE"
            Case ADOX.DataTypeEnum.adSingle : strType = "SINGLE"
            Case ADOX.DataTypeEnum.adDouble : strType = "DOUBLE"
            Case ADOX.DataTypeEnum.adCurrency : strType = "CURRENCY"
            Case ADOX.DataTypeEnum.adNumeric : strType = "DECIMAL"
            Case ADOX.DataTypeEnum.adDate : strType = "DATETIME"
            Case ADOX.DataTypeEnum.adBoolean : strType = "BIT"
            Case ADOX.DataTypeEnum.adVarWChar : strType = "TEXT(" & col.DefinedSize & ")"
            Case ADOX.DataTypeEnum.adLongVarWChar : strType = "MEMO"
            Case ADOX.DataTypeEnum.adLongVarBinary : strType = "LONGBINARY"
            Case Else
                ' COUNTER is used only when the caller allows it and the column's Autoincrement
                ' property is set. Otherwise the type is LONG.
                strType = IIf(AllowCounter And col.Properties("Autoincrement").Value, "COUNTER", "LONG")
        End Select
        ' The blank column's default is appended as it stands. For example, a default of 0 gives
        ' "[Name] SHORT DEFAULT 0".
        If Not IsNothing(col.Properties("Default").Value) Then strType &= " DEFAULT " & col.Properties("Default").Value
        Return "[" & col.Name & "] " & strType
    End Function

    ''' <summary>
    ''' Builds the table from all blank columns plus a PrimaryKey constraint; keys other than the
    ''' primary key are not created. For example, ID (autonumber) with key ID and Name TEXT(50) give
    ''' CREATE TABLE [T] ([ID] COUNTER, [Name] TEXT(50), CONSTRAINT PrimaryKey PRIMARY KEY ([ID])).
    ''' </summary>
    Private Function CreateTableSQL(ByVal tbl As ADOX.Table) As String
        Dim strSQL As String = ""
        For Each col As ADOX.Column In tbl.Columns
            strSQL &= IIf(strSQL = "", "", ", ") & ColumnSQL(col, True)
        Next
        For Each key As ADOX.Key In tbl.Keys
            If key.Type = ADOX.KeyTypeEnum.adKeyPrimary Then
                Dim strKey As String = ""
                For Each col As ADOX.Column In key.Columns
                    strKey &= IIf(strKey = "", "", ", ") & "[" & col.Name & "]"
                Next
                strSQL &= ", CONSTRAINT PrimaryKey PRIMARY KEY (" & strKey & ")"
            End If
        Next
        Return "CREATE TABLE [" & tbl.Name & "] (" & strSQL & ")"
    End Function

    ''' <summary>
    ''' Inserts the rows of the blank database's table whose primary key this database lacks.
    ''' Tables without a primary key are left alone.
    ''' </summary>
    Private Sub CopyMissingRows(ByVal dbConnection As OleDbConnection, ByVal tbl As ADOX.Table, ByVal BlankDB As String)
        ' The primary key column names, in key order, drive both the key query and KeyText.
        Dim colKey As New Collection
        For Each key As ADOX.Key In tbl.Keys
            If key.Type = ADOX.KeyTypeEnum.adKeyPrimary Then
                For Each col As ADOX.Column In key.Columns
                    colKey.Add(col.Name)
                Next
            End If
        Next
        If colKey.Count = 0 Then Exit Sub

        Dim dtBlank As New DataTable
        Dim daBlank As New OleDbDataAdapter("SELECT * FROM [" & tbl.Name & "]", GetConnectionString(BlankDB))
        daBlank.Fill(dtBlank)
        If dtBlank.Rows.Count = 0 Then Exit Sub

        ' The keys present here, as text.
        Dim strKeyList As String = ""
        For Each strKey As String In colKey
            strKeyList &= IIf(strKeyList = "", "", ", ") & "[" & strKey & "]"
        Next
        Dim dtKeys As New DataTable
        ' Only the key columns are read, through the connection UpgradeDatabase already opened.
        Dim daKeys As New OleDbDataAdapter("SELECT " & strKeyList & " FROM [" & tbl.Name & "]", dbConnection)
        daKeys.Fill(dtKeys)
        Dim htKeys As New Hashtable
        For Each dr As DataRow In dtKeys.Rows
            ' The Hashtable serves as a set, so duplicate key texts collapse into one entry.
            htKeys(KeyText(dr, colKey)) = True
        Next

        Dim strColumns As String = ""
        Dim strValues As String = ""
        For Each dc As DataColumn In dtBlank.Columns
            strColumns &= IIf(strColumns = "", "", ", ") & "[" & dc.ColumnName & "]"
            ' Parameter names mirror column names. Both this loop and the value loop walk
            ' dtBlank.Columns, which keeps the positional binding aligned.
            strValues &= IIf(strValues = "", "", ", ") & "@" & dc.ColumnName
        Next
        ' All inserts for this table commit together. A failed insert rolls back this table's rows
        ' and rethrows, so UpgradeDatabase stops before it sets DBVersion.
        Dim dbTransaction As OleDbTransaction = dbConnection.BeginTransaction()
        Dim dbCommand As New OleDbCommand("INSERT INTO [" & tbl.Name & "] (" & strColumns & ") VALUES (" & strValues & ")", dbConnection, dbTransaction)
        Try
            For Each dr As DataRow In dtBlank.Rows
                ' Rows are compared by key alone, so an existing row keeps its values even where
                ' the blank row's other columns differ.
                If Not htKeys.ContainsKey(KeyText(dr, colKey)) Then
                    ' Each row's values are bound fresh, so the previous row's parameters are
                    ' removed first.
                    dbCommand.Parameters.Clear()
                    For Each dc As DataColumn In dtBlank.Columns
                        dbCommand.Parameters.AddWithValue("@" & dc.ColumnName, dr(dc))
                    Next
                    dbCommand.ExecuteNonQuery()
                End If
            Next
            dbTransaction.Commit()
        Catch ex As Exception
            dbTransaction.Rollback()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Joins each lower-cased key value followed by a tab, so a composite key compares as one
    ''' string. For example, the keys 3 and "Row" give "3&lt;tab&gt;row&lt;tab&gt;", and a key
    ''' differing only in case matches.
    ''' </summary>
    Private Function KeyText(ByVal dr As DataRow, ByVal colKey As Collection) As String
        Dim strText As String = ""
        For Each strKey As String In colKey
            strText &= LCase(CStr(dr(strKey))) & vbTab
        Next
        Return strText
    End Function

End Class
