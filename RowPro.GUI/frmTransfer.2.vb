' Reassigns selected rows to another user. The ShowDialog overload stores the caller's selected
' list items and fills the user combo box before showing the form. Clicking transfer writes the
' chosen user's ID to each row, keyed by the row ID held in each item's Tag.
Option Strict Off
Option Explicit On
Public Class frmTransfer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Assigned only by the ShowDialog overload, which must run before the transfer click iterates
    ''' it.
    ''' </summary>
    Private objRows As System.Windows.Forms.ListView.SelectedListViewItemCollection

    Public Overloads Function ShowDialog(ByVal Rows As System.Windows.Forms.ListView.SelectedListViewItemCollection) As System.Windows.Forms.DialogResult
        objRows = Rows
        LoadUserList()
        Return Me.ShowDialog
    End Function

    Public Sub LoadUserList()
        With Me.comUserList
            .DataSource = clsUser.GetUserList(False, RowProEngine.User.UserOrigin.RowPro)
            .DisplayMember = "Login"
            ' SelectedValue therefore yields the UserID written by the update.
            .ValueMember = "UserID"
            .Select()
        End With
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        Dim objRow As System.Windows.Forms.ListViewItem
        Dim objConn As OleDb.OleDbConnection
        Dim objCommand As OleDb.OleDbCommand

        For Each objRow In objRows
            objConn = New OleDb.OleDbConnection(DBConnectionString)
            objCommand = New OleDb.OleDbCommand("UPDATE UserRow SET UserID = @UserID WHERE RowID = @RowId", objConn)

            objConn.Open()
            ' OleDb binds parameters by position, not name, so UserID must be added before RowID.
            objCommand.Parameters.Add("UserID", Me.comUserList.SelectedValue)
            objCommand.Parameters.Add("RowID", objRow.Tag)
            objCommand.ExecuteNonQuery()
            objCommand.Parameters.Clear()
            objConn.Close()
            objConn.Dispose()
        Next
    End Sub
End Class
