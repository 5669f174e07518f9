Option Strict On
Option Explicit On
Public Class FrmSessionList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the sort column names, indexed by list view column number, so the order must match the
    ''' five columns built from the reader below.
    ''' </summary>
    Private gvstrOrderBy(4) As String

    Private Sub FrmSessionList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gvstrOrderBy(0) = "UserName"
        gvstrOrderBy(1) = "Name"
        gvstrOrderBy(2) = "Type"
        gvstrOrderBy(3) = "Duration"
        gvstrOrderBy(4) = "Modified"

        Call LoadSessionList()
    End Sub

    ''' <summary>
    ''' The labels hold the sort state between calls. Asking again for the column already in
    ''' LblSortCol flips LblSort between ASC and DESC, and a new column starts at ASC. For example,
    ''' clicking column 3 twice sorts by Duration ASC and then by Duration DESC.
    ''' </summary>
    Private Sub LoadSessionList(Optional ByVal OrderColumn As Integer = 0)
        BtnEdit.Enabled = False
        BtnDelete.Enabled = False

        If OrderColumn = CType(LblSortCol.Text, Integer) Then
            If LblSort.Text = "ASC" Then
                LblSort.Text = "DESC"
            Else
                LblSort.Text = "ASC"
            End If
        Else
            LblSort.Text = "ASC"
            LblSortCol.Text = OrderColumn.ToString
        End If

        LsvSessions.Items.Clear()

        Dim objConn As New OleDb.OleDbConnection(DBConnectionString)
        Dim objCmd As New OleDb.OleDbCommand("", objConn)
        Dim objRs As OleDb.OleDbDataReader = Nothing
        Dim objItem As ListViewItem

        ' The query appends the ORDER BY column and direction to db.sqlGetSessions, then fills the
        ' <UserCriteria> placeholder: with nothing when all sessions are shown, or with a filter
        ' on the current user's id otherwise.
        If ChkShowAll.Checked Then
            objCmd.CommandText = _
                Replace(db.sqlGetSessions & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "")

        Else
            objCmd.CommandText = _
                        Replace(db.sqlGetSessions & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "AND [User].UserId = " & clsUser.UserID)
        End If

        Try
        objConn.Open()

        objRs = objCmd.ExecuteReader
        Do While objRs.Read
            ' The second constructor argument is the item's image index. Here it carries
            ' SessionId, which the selection and activation handlers read back through ImageIndex.
            objItem = New ListViewItem( _
                New String() {CType(objRs("UserName"), String), CType(objRs("Name"), String), CType(objRs("Type"), String), CType(objRs("Duration"), String), CType(objRs("Modified"), String)}, _
                    CType(objRs("SessionId"), Integer) _
                    )

            LsvSessions.Items.AddRange(New ListViewItem() {objItem})

            ' Reselects the row whose id is still stored in LblSessionId, so a selection survives
            ' a re-sort or filter change.
            If CType(objRs("SessionId"), String) = LblSessionId.Text Then
                LsvSessions.Items(LsvSessions.Items.Count - 1).Selected = True
            End If
        Loop
        Finally
            ' The reader is closed before its connection. The reader stays Nothing if Open or
            ' ExecuteReader threw.
            If objRs IsNot Nothing Then objRs.Close()
            objConn.Close()
            objConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' F1 opens help, and the key is still passed to the base class so normal key handling goes on.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F1 Then
            LaunchContextHelp("CustomRowStudio")
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        Call SessionDialog()
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        Call SessionDialog(CType(LblSessionId.Text, Integer))
    End Sub

    ''' <summary>
    ''' A SessionId of 0 opens the studio for a new session; any other value goes to the ShowDialog
    ''' overload that takes an id.
    ''' </summary>
    Public Sub SessionDialog(Optional ByVal SessionId As Integer = 0)
        Dim objDlgSessionStudio As New frmCustomSessionStudio

        If SessionId = 0 Then
            objDlgSessionStudio.ShowDialog(Me)
        Else
            objDlgSessionStudio.ShowDialog(SessionId)
        End If
        objDlgSessionStudio.Dispose()

        ' Clearing LblSort makes the same-column toggle in LoadSessionList turn "" into ASC, so
        ' the list always reloads ascending on the current column with nothing reselected.
        LblSessionId.Text = ""
        LblSort.Text = ""
        Call LoadSessionList(CType(LblSortCol.Text, Integer))
    End Sub

    Private Sub LsvSessions_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvSessions.ItemActivate
        ' ImageIndex holds the session id set when the list was loaded.
        If LsvSessions.SelectedItems.Count > 0 Then Call SessionDialog(LsvSessions.SelectedItems(0).ImageIndex)
    End Sub

    Private Sub LsvSessions_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvSessions.ColumnClick
        Call LoadSessionList(CType(e.Column.ToString, Integer))
    End Sub

    ''' <summary>
    ''' GetItemAt returns Nothing when the click is not over a row. The resulting exception lands in
    ''' the Catch, which clears the stored selection and disables both buttons.
    ''' </summary>
    Private Sub LsvSessions_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvSessions.MouseUp
        Try
            If LsvSessions.GetItemAt(e.X, e.Y).Selected Then
                LblSessionId.Text = LsvSessions.GetItemAt(e.X, e.Y).ImageIndex.ToString
                LblSessionIndex.Text = LsvSessions.GetItemAt(e.X, e.Y).Index.ToString
            End If
            BtnEdit.Enabled = LsvSessions.GetItemAt(e.X, e.Y).Selected
            ' Delete is enabled only for a selected session whose first column, the user name,
            ' equals the current user's full name.
            BtnDelete.Enabled = LsvSessions.GetItemAt(e.X, e.Y).Selected AndAlso (LsvSessions.GetItemAt(e.X, e.Y).SubItems(0).Text = clsUser.Fullname)

        Catch ex As Exception
            LblSessionId.Text = ""
            LblSessionIndex.Text = ""
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Three deletes (intervals, work levels, then the session) share one command, one SessionId
    ''' parameter and one transaction. If any step throws, Commit is never reached and Finally still
    ''' closes the connection.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Dim intResult As Integer
        Dim objConn As New OleDb.OleDbConnection(DBConnectionString)
        Dim objCmd As New OleDb.OleDbCommand(db.sqlDeleteSessionIntervals, objConn)

        BtnDelete.Enabled = False
        BtnEdit.Enabled = False

        Try
        objConn.Open()
        objCmd.Transaction = objConn.BeginTransaction
        objCmd.Parameters.Add("SessionId", LblSessionId.Text)
        intResult = objCmd.ExecuteNonQuery
        objCmd.CommandText = db.sqlDeleteSessionWorkLevels
        intResult = objCmd.ExecuteNonQuery
        objCmd.CommandText = db.sqlDeleteSession
        intResult = objCmd.ExecuteNonQuery
        objCmd.Parameters.Clear()
        objCmd.Transaction.Commit()
        Finally
            objConn.Close()
            objConn.Dispose()
        End Try

        ' Removes only the deleted row, by its stored index, instead of reloading the list.
        LsvSessions.Items.RemoveAt(CType(LblSessionIndex.Text, Integer))

        LblSessionIndex.Text = ""
        LblSessionId.Text = ""
    End Sub

    Private Sub ChkShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowAll.CheckedChanged
        ' Pre-flip LblSort so the reload on the same column keeps the current direction.
        If LblSort.Text = "ASC" Then LblSort.Text = "" Else LblSort.Text = "ASC"
        ' For example, ASC becomes "" and toggles back to ASC, while DESC becomes ASC and toggles
        ' back to DESC.
        Call LoadSessionList(CType(LblSortCol.Text, Integer))
    End Sub

    Private Sub LsvSessions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvSessions.SelectedIndexChanged
        ' A selection moved with the keyboard is stored as a click stores it.
        If LsvSessions.SelectedItems.Count > 0 Then
            LblSessionId.Text = LsvSessions.SelectedItems(0).ImageIndex.ToString
            LblSessionIndex.Text = LsvSessions.SelectedItems(0).Index.ToString
            BtnEdit.Enabled = True
            BtnDelete.Enabled = (LsvSessions.SelectedItems(0).SubItems(0).Text = clsUser.Fullname)
        End If
    End Sub

    Private Sub FrmSessionList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form is activated, focus moves to the Close button.
        BtnClose.Select()
    End Sub

End Class
