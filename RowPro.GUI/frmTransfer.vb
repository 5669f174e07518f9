''' <summary>
''' Lets the user pick a target user and either copy or move the rows selected in a list view to
''' that user. ShowDialog stores the selection and the mode in fields, fills the user combo through
''' LoadUserList, sets the captions for the mode and shows the form. The transfer button then walks
''' the stored rows. Copy duplicates each row, its splits and its strokes under a new id and links
''' the copy to the chosen user, while Move repoints the existing UserRow link. ShowDialog must
''' receive the rows before the button is clicked, because the click handler reads only the stored
''' fields.
''' </summary>
Public Class frmTransfer
    Inherits RowPro.Controls.Template

    Public Enum TransferType
        Copy
        Move
    End Enum

    ''' <summary>
    ''' Selected items passed to ShowDialog; each item's Tag holds the row id that btnTransfer_Click
    ''' converts.
    ''' </summary>
    Dim objRows As System.Windows.Forms.ListView.SelectedListViewItemCollection
    Dim objTransferType As TransferType

    ''' <summary>
    ''' Shadows the base ShowDialog so the rows, the mode and the mode-specific captions are in
    ''' place before the modal form appears.
    ''' </summary>
    Public Function ShowDialog(ByVal Rows As System.Windows.Forms.ListView.SelectedListViewItemCollection, _
                      ByVal TransferType As TransferType) As DialogResult
        objRows = Rows
        objTransferType = TransferType

        LoadUserList()

        Select Case objTransferType
            Case TransferType.Copy
                Me.Text = MLString.ml_string(1992, "Copy Rows To Another User") '"Copy Rows To Another User"
                Me.lblDescription.Text = MLString.ml_string(1993, "Use this function to Copy Rows from one User to another.  This will copy the rows to the selected User as well as change the user details of the rows.") '"Use this function to Copy Rows from one User to another.  This will copy the rows to the selected User as well as change the user details of the rows."
                Me.btnTransfer.Text = MLString.ml_string(1994, "Copy") '"Copy"
            Case TransferType.Move
                Me.Text = MLString.ml_string(534, "Transfer Rows Between Users") '"Transfer Rows Between Users"
                Me.lblDescription.Text = MLString.ml_string(536, "Use this function to Transfer Rows from one User to another.  This will move the rows to the selected User as well as change the user details of the rows.") '"Use this function to Transfer Rows from one User to another.  This will move the rows to the selected User as well as change the user details of the rows."
                Me.btnTransfer.Text = MLString.ml_string(535, "Transfer") '"Transfer"
        End Select

        Return MyBase.ShowDialog()
    End Function

    Public Sub LoadUserList()
        Dim enuOrigin As User.UserOrigin

        ' blnRowingLog widens the list to users of both origins; otherwise only RowPro users are
        ' offered.
        If blnRowingLog Then
            enuOrigin = User.UserOrigin.RowProAndLogbook
        Else
            enuOrigin = User.UserOrigin.RowPro
        End If

        Me.comUserList.DataSource = clsUser.GetUserList(False, enuOrigin)

        ' With ValueMember set to UserID, SelectedValue returns the chosen user's id, which both
        ' branches bind as @UserID.
        Me.comUserList.DisplayMember = "Login"
        Me.comUserList.ValueMember = "UserID"
        Me.comUserList.Select()

    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        Dim objRow As ListViewItem
        Dim objDBConnection As OleDb.OleDbConnection
        Dim objDBCommand As OleDb.OleDbCommand
        Dim intNewRowID As Integer
        Dim intRowID As Integer

        For Each objRow In objRows
            ' Each row gets its own connection, which the Finally closes and disposes even if a
            ' command throws; the exception still leaves the loop, so later rows are not
            ' processed.
            objDBConnection = New OleDb.OleDbConnection(db.DBConnectionString)
            Try
            objDBCommand = New OleDb.OleDbCommand("", objDBConnection)
            objDBConnection.Open()

            Select Case objTransferType
                Case TransferType.Copy
                    ' The new id is fetched first so that one value keys the copied row, its
                    ' UserRow link, its splits and its strokes.
                    intNewRowID = db.GetNextID("Row", "RowID")
                    ' Copy expects four leading characters before the number in the Tag; for
                    ' example, a 9-character tag keeps its last 5 characters, which CInt converts.
                    intRowID = CInt(Microsoft.VisualBasic.Right(objRow.Tag, Len(objRow.Tag) - 4))

                    objDBCommand.CommandText = db.sqlCopyRow

                    'Add parameters
                    objDBCommand.Parameters.Add("@NewRowID", OleDb.OleDbType.Integer).Value = intNewRowID
                    ' OleDb binds parameters by position, not name, so the Add order must match
                    ' the placeholder order in the SQL text.
                    objDBCommand.Parameters.Add("@RowID", OleDb.OleDbType.Integer).Value = intRowID

                    objDBCommand.ExecuteNonQuery()
                    ' The command object is reused for the next statement, so leftover parameters
                    ' must be removed or they would be bound to it as well.
                    objDBCommand.Parameters.Clear()

                    'Create a new userrow for the row
                    objDBCommand.CommandText = db.sqlCreateUserRow

                    'Add parameters
                    objDBCommand.Parameters.Add("@UserID", OleDb.OleDbType.Integer).Value = Me.comUserList.SelectedValue
                    objDBCommand.Parameters.Add("@RowID", OleDb.OleDbType.Integer).Value = intNewRowID

                    objDBCommand.ExecuteNonQuery()
                    objDBCommand.Parameters.Clear()

                    'Copy Splits
                    objDBCommand.CommandText = db.sqlCopySplits

                    'Add parameters
                    objDBCommand.Parameters.Add("@NewRowID", OleDb.OleDbType.Integer).Value = intNewRowID
                    objDBCommand.Parameters.Add("@RowID", OleDb.OleDbType.Integer).Value = intRowID

                    objDBCommand.ExecuteNonQuery()
                    objDBCommand.Parameters.Clear()

                    'Copy Strokes
                    objDBCommand.CommandText = db.sqlCopyStrokes

                    'Add parameters
                    objDBCommand.Parameters.Add("@NewRowID", OleDb.OleDbType.Integer).Value = intNewRowID
                    objDBCommand.Parameters.Add("@RowID", OleDb.OleDbType.Integer).Value = intRowID

                    objDBCommand.ExecuteNonQuery()
                    objDBCommand.Parameters.Clear()

                    Exit Select

                Case TransferType.Move
                    ' Unlike Copy, Move converts the whole Tag as the row id.
                    intRowID = CInt(objRow.Tag)

                    ' Only the user link changes; the row, its splits and its strokes keep their
                    ' RowID.
                    objDBCommand.CommandText = "UPDATE UserRow SET UserID = @UserID WHERE RowID = @RowId"

                    'Add parameters
                    objDBCommand.Parameters.Add("@UserID", OleDb.OleDbType.Integer).Value = Me.comUserList.SelectedValue
                    objDBCommand.Parameters.Add("@RowID", OleDb.OleDbType.Integer).Value = intRowID
                    objDBCommand.ExecuteNonQuery()
                    objDBCommand.Parameters.Clear()

                    Exit Select

            End Select

            Finally
            objDBConnection.Close()
            objDBConnection.Dispose()
            End Try
        Next
    End Sub

End Class
