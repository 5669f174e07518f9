Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.Win32

Partial Class clsDatabase

    '--------------------------------------------------------------------
    'NAME:  DeleteKeyAndColumn
    ' INPUT: PrimaryKeyTable  ForeignKeyTable  ColumnName
    'OUTPUT: NONE
    'RETURN: NONE
    '--------------------------------------------------------------------
    'PURPOSE:   Deletes a column and its associated key or index
    '--------------------------------------------------------------------
    '9-DEC-2001 Added
    '--------------------------------------------------------------------
    Private Sub DeleteKeyAndColumn(ByVal PrimaryKeyTable As String, ByVal ForeignKeyTable As String, ByVal ColumnName As String)

        Dim objCatalog As New ADOX.Catalog
        Dim objIndex As New ADOX.Index
        Dim objKey As New ADOX.Key

        ' Nothing is rolled back. If a later step fails, the index or key deletions already made
        ' stay, and the caller is not told.
        Try
            objCatalog.ActiveConnection = GetConnection()

            'Column may have primary index (maybe non-unique, although should always be associated with a key)
            For i As Integer = objCatalog.Tables(ForeignKeyTable).Indexes.Count - 1 To 0 Step -1
                objIndex = objCatalog.Tables(ForeignKeyTable).Indexes(i)
                ' Indexes are matched by name, not by the columns they cover.
                If objIndex.Name = ColumnName Then
                    objCatalog.Tables(ForeignKeyTable).Indexes.Delete(objIndex.Name)
                End If
            Next

            'Column may have foreign key
            For i As Integer = objCatalog.Tables(ForeignKeyTable).Keys.Count - 1 To 0 Step -1
                objKey = objCatalog.Tables(ForeignKeyTable).Keys(i)
                'Looking for foreign keys to delete
                If objKey.Type = ADOX.KeyTypeEnum.adKeyForeign And objKey.RelatedTable = PrimaryKeyTable Then
                    ' Every foreign key on this table that points at PrimaryKeyTable is removed,
                    ' whichever column it uses.
                    objCatalog.Tables(ForeignKeyTable).Keys.Delete(objKey.Name)
                End If
            Next

            'Column definition can now be deleted
            objCatalog.Tables(ForeignKeyTable).Columns.Delete(ColumnName)
        Catch ex As Exception
            'Error returned if a RowKey which has no relationship is created in the Target table
        Finally
            objCatalog = Nothing
        End Try
    End Sub

End Class
