Public Class FrmSessionList
    ''' <summary>
    ''' Maps each ListView column index to the field name appended to the session query's ORDER BY;
    ''' the upper bound of 4 gives five entries, matching the five columns built in LoadSessionList.
    ''' </summary>
    Dim gvstrOrderBy(4) As String
    Private Sub FrmSessionList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gvstrOrderBy(0) = "UserName"
        gvstrOrderBy(1) = "Name"
        gvstrOrderBy(2) = "Type"
        gvstrOrderBy(3) = "Duration"
        gvstrOrderBy(4) = "Modified"
        LoadSessionList()
    End Sub

    ''' <summary>
    ''' Sort state lives in the hidden labels: asking for the column already in LblSortCol flips
    ''' LblSort, and any other column resets it to ASC. For example, with LblSortCol "2" and LblSort
    ''' "ASC", column 2 gives DESC and column 3 gives ASC with LblSortCol "3". Edit and Delete are
    ''' disabled until a row is chosen again.
    ''' </summary>
    Private Sub LoadSessionList(Optional ByVal OrderColumn As Integer = 0)
        btnEdit.Enabled = False
        btnDelete.Enabled = False
        If OrderColumn = CInt(LblSortCol.Text) Then
            If LblSort.Text = "ASC" Then
                LblSort.Text = "DESC"
            Else
                LblSort.Text = "ASC"
            End If
        Else
            LblSort.Text = "ASC"
            LblSortCol.Text = CStr(OrderColumn)
        End If
        LsvSessions.Items.Clear()
        Dim conn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmd As New OleDb.OleDbCommand("", conn)
        Dim dr As OleDb.OleDbDataReader
        Dim lviSession As ListViewItem
        ' The query text has column name, direction and semicolon appended, so sqlGetSessions must
        ' end where an ORDER BY field can follow; its <UserCriteria> marker is either removed or
        ' replaced with a filter on the current user's id.
        If ChkShowAll.Checked = True Then
            cmd.CommandText = Replace(db.sqlGetSessions & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "")
        Else
            cmd.CommandText = Replace(db.sqlGetSessions & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "AND [User].UserId = " & CStr(clsUser.UserID))
        End If
        Try
        conn.Open()
        dr = cmd.ExecuteReader
        Do While dr.Read
            ' The SessionId is kept as the item's ImageKey, and the edit, activate and delete
            ' handlers read it back from there. Sub-items follow the same order as gvstrOrderBy,
            ' so a column index names both.
            lviSession = New ListViewItem(New String() {CStr(dr.Item("UserName")), CStr(dr.Item("Name")), CStr(dr.Item("Type")), CStr(dr.Item("Duration")), CStr(dr.Item("Modified"))}, dr.Item("SessionId").ToString)
            LsvSessions.Items.AddRange(New System.Windows.Forms.ListViewItem() {lviSession})
            ' Reselects the session recorded in LblSessionId, compared as text, so a choice
            ' survives a re-sort.
            If CStr(dr.Item("SessionId")) = LblSessionId.Text Then
                LsvSessions.Items(LsvSessions.Items.Count - 1).Selected = True
            End If
        Loop
        Finally
        conn.Close()
        conn.Dispose()
        End Try
    End Sub

    Private Sub FrmSessionList_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        LaunchContextHelp("Custom_Row_Studio")
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call SessionDialog()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Call SessionDialog(CInt(LblSessionId.Text))
    End Sub

    ''' <summary>
    ''' Session 0 means a new session. Afterwards the stored id is cleared and LblSort is set empty.
    ''' LoadSessionList then sees the same column with a direction other than ASC, so the list is
    ''' rebuilt ascending on the current column.
    ''' </summary>
    Public Sub SessionDialog(Optional ByVal SessionId As Integer = 0)
        Dim sesForm As New frmCustomSessionStudio
        If SessionId = 0 Then
            sesForm.ShowDialog(Me)
        Else
            sesForm.ShowDialog(SessionId)
        End If
        sesForm.Dispose()
        LblSessionId.Text = ""
        LblSort.Text = ""
        LoadSessionList(CInt(LblSortCol.Text))
    End Sub

    Private Sub LsvSessions_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvSessions.ItemActivate
        Call SessionDialog(CInt(LsvSessions.SelectedItems(0).ImageKey))
    End Sub

    Private Sub LsvSessions_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvSessions.ColumnClick
        ' ColumnClick gives the zero-based column index, which indexes gvstrOrderBy directly.
        Call LoadSessionList(CInt(e.Column.ToString))
    End Sub

    Private Sub LsvSessions_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvSessions.MouseUp
        Try
            ' Releasing the mouse over empty space makes GetItemAt return Nothing, so the next
            ' access throws. The Catch then clears the stored id and index and disables both
            ' buttons.
            If LsvSessions.GetItemAt(e.X, e.Y).Selected Then
                LblSessionId.Text = LsvSessions.GetItemAt(e.X, e.Y).ImageKey
                LblSessionIndex.Text = CStr(LsvSessions.GetItemAt(e.X, e.Y).Index)
            End If
            btnEdit.Enabled = LsvSessions.GetItemAt(e.X, e.Y).Selected
            ' Delete is allowed only when the row's first column matches the current user's
            ' Fullname.
            btnDelete.Enabled = LsvSessions.GetItemAt(e.X, e.Y).Selected AndAlso (LsvSessions.GetItemAt(e.X, e.Y).SubItems(0).Text = clsUser.Fullname)
        Catch ex As Exception
            LblSessionId.Text = ""
            LblSessionIndex.Text = ""
            btnEdit.Enabled = False
            btnDelete.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' All three deletes reuse the one SessionId parameter and transaction, removing intervals and
    ''' work levels before the session row. If any statement throws, Commit is skipped, the
    ''' connection is closed and the exception leaves the method.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim conn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmd As New OleDb.OleDbCommand(db.sqlDeleteSessionIntervals, conn)
        Dim intRows As Integer
        btnDelete.Enabled = False
        btnEdit.Enabled = False
        Try
        conn.Open()
        cmd.Transaction = conn.BeginTransaction
        cmd.Parameters.Add("SessionId", LblSessionId.Text)
        intRows = cmd.ExecuteNonQuery
        cmd.CommandText = db.sqlDeleteSessionWorkLevels
        intRows = cmd.ExecuteNonQuery
        cmd.CommandText = db.sqlDeleteSession
        intRows = cmd.ExecuteNonQuery
        cmd.Parameters.Clear()
        cmd.Transaction.Commit()
        Finally
        conn.Close()
        conn.Dispose()
        End Try
        ' Removes the row at the index stored at selection time rather than reloading, so the list
        ' keeps its order and other rows stay where they are.
        LsvSessions.Items.RemoveAt(CInt(LblSessionIndex.Text))
        LblSessionIndex.Text = ""
        LblSessionId.Text = ""
    End Sub

    Private Sub ChkShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowAll.CheckedChanged
        ' Pre-flip LblSort so the reload on the same column keeps the current direction.
        If LblSort.Text = "ASC" Then LblSort.Text = "" Else LblSort.Text = "ASC"
        Call LoadSessionList(CInt(LblSortCol.Text))
    End Sub

    Private Sub LsvSessions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvSessions.SelectedIndexChanged
        ' A selection moved with the keyboard is stored as a click stores it.
        If LsvSessions.SelectedItems.Count > 0 Then
            LblSessionId.Text = LsvSessions.SelectedItems(0).ImageKey
            LblSessionIndex.Text = CStr(LsvSessions.SelectedItems(0).Index)
            btnEdit.Enabled = True
            btnDelete.Enabled = (LsvSessions.SelectedItems(0).SubItems(0).Text = clsUser.Fullname)
        End If
    End Sub

    Private Sub FrmSessionList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Each time the form is activated, focus is moved to the Close button.
        btnClose.Select()
    End Sub
End Class
