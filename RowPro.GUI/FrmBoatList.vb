''' <summary>
''' Lists pace boats in a sortable list view, opens one in the studio dialog to create or edit it,
''' and deletes boats whose owner matches the current user. Hidden labels hold shared state:
''' LblSortCol and LblSort keep the sort column index and direction, and LblBoatId and LblBoatIndex
''' keep the selected boat's database id and list position. LoadBoatList reads these labels to build
''' the ORDER BY and to reselect a row. The mouse and selection handlers write them, and the dialog
''' and delete paths read and then clear them.
''' </summary>
Public Class FrmBoatList

    ''' <summary>
    ''' Maps a column index (0 to 4) to the field name appended to the query's ORDER BY. Its order
    ''' must match the subitems built in LoadBoatList.
    ''' </summary>
    Private gvstrOrderBy(4) As String

    Private Sub FrmBoatList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        gvstrOrderBy(0) = "UserName"
        gvstrOrderBy(1) = "Name"
        gvstrOrderBy(2) = "Type"
        gvstrOrderBy(3) = "Duration"
        gvstrOrderBy(4) = "Modified"

        LoadBoatList()

    End Sub

    ''' <summary>
    ''' Rebuilds the list. Asking again for the column already sorted flips the direction, and a
    ''' different column starts ascending. For example, if the list is sorted by column 1 ASC,
    ''' column 1 gives DESC and column 3 gives column 3 ASC.
    ''' </summary>
    Private Sub LoadBoatList(Optional ByVal OrderColumn As Integer = 0)

        btnEdit.Enabled = False
        btnDelete.Enabled = False
        Me.PicBoat.Image = Nothing

        ' LblSortCol must hold numeric text for this integer comparison to convert.
        If OrderColumn = LblSortCol.Text Then
            If LblSort.Text = "ASC" Then
                LblSort.Text = "DESC"
            Else
                LblSort.Text = "ASC"
            End If
        Else
            LblSort.Text = "ASC"
            LblSortCol.Text = CStr(OrderColumn)
        End If

        LsvBoats.Items.Clear()
        Dim objConnection As New OleDb.OleDbConnection(modInit.db.DBConnectionString)
        Dim objCommand As New OleDb.OleDbCommand("", objConnection)
        Dim objDataReader As OleDb.OleDbDataReader

        Dim objLineItem As ListViewItem

        ' The query text carries a <UserCriteria> placeholder. It is emptied to show every user's
        ' boats, or replaced with a filter on the current user's id. Sort field and direction are
        ' appended before the replace.
        If ShowAll.Checked = True Then
            objCommand.CommandText = Replace(modInit.db.sqlGetPaceBoats & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "")
        Else
            objCommand.CommandText = Replace(modInit.db.sqlGetPaceBoats & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "AND [User].UserId = " & clsUser.UserID)
        End If
        objConnection.Open()
        Try

        objDataReader = objCommand.ExecuteReader
        Do While objDataReader.Read = True
            ' Subitems follow gvstrOrderBy's order. VisualId becomes the image key, which is
            ' parsed back to an integer when the selection changes.
            objLineItem = New ListViewItem(New String() {CStr(objDataReader("UserName")), CStr(objDataReader("Name")), CStr(objDataReader("Type")), CStr(objDataReader("Duration")), CStr(objDataReader("Modified"))}, objDataReader("VisualId").ToString)
            objLineItem.Tag = objDataReader("BoatId")
            LsvBoats.Items.AddRange(New ListViewItem() {objLineItem})
            ' Reselects the row whose id is stored in LblBoatId, so a selection survives a
            ' re-sort.
            If CStr(objDataReader("BoatId")) = LblBoatId.Text Then
                LsvBoats.Items(LsvBoats.Items.Count - 1).Selected = True
            End If
        Loop

        Finally
        objConnection.Close()
        objConnection.Dispose()
        End Try


    End Sub

    Private Sub FrmBoatList_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Call LaunchContextHelp("Pace_Boat_Studio")
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        BoatDialog()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Me.BoatDialog(CInt(LblBoatId.Text))
    End Sub

    ''' <summary>
    ''' Shows the studio modally with the boat id, which is 0 for a new boat, and then reloads.
    ''' Emptying LblSort makes the toggle in LoadBoatList land on ASC for the current column.
    ''' Emptying LblBoatId leaves no row reselected.
    ''' </summary>
    Sub BoatDialog(Optional ByVal BoatId As Integer = 0)

        Dim objPaceBoatStudio As New frmPaceBoatStudio
        objPaceBoatStudio.ShowDialog(BoatId)
        objPaceBoatStudio.Dispose()

        LblBoatId.Text = ""
        LblSort.Text = ""
        LoadBoatList(CInt(LblSortCol.Text))
    End Sub

    Private Sub LsvBoats_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvBoats.ItemActivate
        Call BoatDialog(CInt(LsvBoats.SelectedItems(0).Tag))
    End Sub

    Private Sub LsvBoats_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvBoats.ColumnClick
        LoadBoatList(e.Column)
    End Sub

    ''' <summary>
    ''' GetItemAt returns Nothing when the click misses every row. The exception this raises is
    ''' handled in Catch, which clears the stored selection and disables both buttons.
    ''' </summary>
    Private Sub LsvBoats_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvBoats.MouseUp
        Try
            If LsvBoats.GetItemAt(e.X, e.Y).Selected Then
                LblBoatId.Text = CStr(LsvBoats.GetItemAt(e.X, e.Y).Tag)
                LblBoatIndex.Text = CStr(LsvBoats.GetItemAt(e.X, e.Y).Index)
            End If
            btnEdit.Enabled = LsvBoats.GetItemAt(e.X, e.Y).Selected
            ' The first subitem is the user name, so only the owner's own boats can be deleted.
            btnDelete.Enabled = LsvBoats.GetItemAt(e.X, e.Y).Selected AndAlso (LsvBoats.GetItemAt(e.X, e.Y).SubItems.Item(0).Text = clsUser.Fullname)
        Catch
            LblBoatId.Text = ""
            LblBoatIndex.Text = ""
            btnEdit.Enabled = False
            btnDelete.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Deletes splits, then the visual, then the boat, all with one BoatId parameter inside one
    ''' transaction. If any step throws, Commit is skipped. The row is then removed by its stored
    ''' index without reloading.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objConnection As New OleDb.OleDbConnection(modInit.db.DBConnectionString)
        Dim intChange As Integer
        Dim objCommand As New OleDb.OleDbCommand(modInit.db.sqlDeleteBoatSplits, objConnection)

        btnDelete.Enabled = False
        btnEdit.Enabled = False
        objConnection.Open()
        Try
        objCommand.Transaction = objConnection.BeginTransaction

        objCommand.Parameters.Add("BoatId", LblBoatId.Text)

        intChange = objCommand.ExecuteNonQuery
        objCommand.CommandText = modInit.db.sqlDeleteBoatVisual
        intChange = objCommand.ExecuteNonQuery
        objCommand.CommandText = modInit.db.sqlDeleteBoat
        intChange = objCommand.ExecuteNonQuery
        objCommand.Parameters.Clear()
        objCommand.Transaction.Commit()
        'Remove deleted boat from boat List
        LsvBoats.Items.RemoveAt(CInt(LblBoatIndex.Text))
        LblBoatIndex.Text = ""
        LblBoatId.Text = ""
        Finally
        objConnection.Close()
        objConnection.Dispose()
        End Try
    End Sub

    Private Sub ShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAll.CheckedChanged
        ' Pre-flip LblSort so the reload on the same column keeps the current direction.
        If LblSort.Text = "ASC" Then LblSort.Text = "" Else LblSort.Text = "ASC"
        ' If the direction was ASC, the label becomes empty and LoadBoatList sets ASC again. If it
        ' was DESC, the label becomes ASC and the toggle restores DESC.
        LoadBoatList(CInt(LblSortCol.Text))
    End Sub

    ''' <summary>
    ''' When nothing is selected, only the picture is cleared; the labels keep their last values.
    ''' </summary>
    Private Sub LsvBoats_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvBoats.SelectedIndexChanged
        If LsvBoats.SelectedItems.Count > 0 Then
            Dim objPaceVisual As New Visual
            objPaceVisual.VisualId = CInt(LsvBoats.SelectedItems(0).ImageKey)
            ' A selection moved with the keyboard is stored as a click stores it.
            LblBoatId.Text = CStr(LsvBoats.SelectedItems(0).Tag)
            LblBoatIndex.Text = CStr(LsvBoats.SelectedItems(0).Index)
            btnEdit.Enabled = True
            btnDelete.Enabled = (LsvBoats.SelectedItems(0).SubItems(0).Text = clsUser.Fullname)
        Else
            Me.PicBoat.Image = Nothing
        End If
    End Sub

    Private Sub FrmBoatList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        btnClose.Select()
    End Sub

End Class
