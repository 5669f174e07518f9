''' <summary>
''' Lists pace boats from an OLE DB database in a ListView, sorted by a clickable column, and lets
''' the user open, create or delete them. Hidden labels hold shared state: LblSortCol and LblSort
''' keep the current column index and direction, while LblBoatId and LblBoatIndex keep the selected
''' boat's id and row. Selection handlers fill those labels and the edit and delete paths read them.
''' Every reload goes through LoadBoatList, which re-selects the boat whose id is still in
''' LblBoatId.
''' </summary>
Public Class FrmBoatList

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Maps a ListView column index (0 to 4) to the database column used for ordering, so its order
    ''' must match the list's column order.
    ''' </summary>
    Private gvstrOrderBy(4) As String

    Private Sub FrmBoatList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gvstrOrderBy(0) = "UserName"
        gvstrOrderBy(1) = "Name"
        gvstrOrderBy(2) = "Type"
        gvstrOrderBy(3) = "Duration"
        gvstrOrderBy(4) = "Modified"
        LoadBoatList()
    End Sub

    Private Sub LoadBoatList(Optional ByVal OrderColumn As Integer = 0)


        BtnEdit.Enabled = False
        BtnDelete.Enabled = False
        PicBoat.Image = Nothing

        ' Clicking the same column again flips the direction, while a new column starts ascending.
        ' Example: sorted by column 1 ASC, a click on column 1 gives DESC, and a click on column 3
        ' gives column 3 ASC. An empty LblSort on the same column also becomes ASC. LblSortCol
        ' must hold a number or CDbl throws.
        If OrderColumn = CDbl(LblSortCol.Text) Then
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

        Dim xcnn As New OleDb.OleDbConnection(DBConnectionString)
        Dim xcmd As New OleDb.OleDbCommand("", xcnn)
        If ShowAll.Checked Then
            ' The query text is completed by appending the sort column and direction. Its
            ' <UserCriteria> placeholder is then either removed, to show every user's boats, or
            ' replaced with a filter on the current user's id.
            xcmd.CommandText = Replace(db.sqlGetPaceBoats & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "")
        Else
            xcmd.CommandText = Replace(db.sqlGetPaceBoats & gvstrOrderBy(OrderColumn) & " " & LblSort.Text & ";", "<UserCriteria>", "AND [User].UserId = " & clsUser.UserID)
        End If
        xcnn.Open()
        Try
        Using xrdr As OleDb.OleDbDataReader = xcmd.ExecuteReader
        Dim lvi As System.Windows.Forms.ListViewItem
        While xrdr.Read
            ' Each row shows the five columns in gvstrOrderBy's order, uses VisualId as the image
            ' index and keeps BoatId in Tag for edit and delete.
            lvi = New System.Windows.Forms.ListViewItem(New String() {CStr(xrdr("UserName")), CStr(xrdr("Name")), CStr(xrdr("Type")), CStr(xrdr("Duration")), CStr(xrdr("Modified"))}, CInt(xrdr("VisualId")))
            lvi.Tag = xrdr("BoatId")
            LsvBoats.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi})

            ' Keeps the previous selection across a reload by matching the stored boat id.
            If CStr(xrdr("BoatId")) = LblBoatId.Text Then
                LsvBoats.Items(LsvBoats.Items.Count - 1).Selected = True
            End If
        End While
        End Using
        Finally
        xcnn.Close()
        xcnn.Dispose()
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' F1 opens context help, and the key still passes on to the base handling.
        If keyData = Keys.F1 Then LaunchContextHelp("PaceBoatStudio")
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        BoatDialog()
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        BoatDialog(CInt(LblBoatId.Text))
    End Sub

    Sub BoatDialog(Optional ByVal BoatId As Integer = 0)
        Dim fpbs As New frmPaceBoatStudio
        fpbs.ShowDialog(BoatId)
        fpbs.Dispose()

        ' The selection is cleared and LblSort emptied so that LoadBoatList, given the unchanged
        ' column, turns the empty direction into ASC while reloading to show any changes.
        LblBoatId.Text = ""
        LblSort.Text = ""
        LoadBoatList(CInt(LblSortCol.Text))

    End Sub

    Private Sub LsvBoats_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvBoats.ItemActivate
        If LsvBoats.SelectedItems.Count > 0 Then BoatDialog(CInt(LsvBoats.SelectedItems(0).Tag))
    End Sub

    Private Sub LsvBoats_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LsvBoats.ColumnClick
        LoadBoatList(e.Column)
    End Sub

    Private Sub LsvBoats_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvBoats.MouseUp
        Try
            ' GetItemAt returns Nothing when the click misses every row. The resulting exception
            ' lands in the Catch, which clears the selection state and disables both buttons.
            If LsvBoats.GetItemAt(e.X, e.Y).Selected Then
                LblBoatId.Text = CStr(LsvBoats.GetItemAt(e.X, e.Y).Tag)
                LblBoatIndex.Text = CStr(LsvBoats.GetItemAt(e.X, e.Y).Index)
            End If

            BtnEdit.Enabled = LsvBoats.GetItemAt(e.X, e.Y).Selected
            ' Delete is only enabled when the first column (UserName) equals the current user's
            ' full name.
            BtnDelete.Enabled = LsvBoats.GetItemAt(e.X, e.Y).Selected AndAlso (LsvBoats.GetItemAt(e.X, e.Y).SubItems(0).Text = clsUser.Fullname)

        Catch
            LblBoatId.Text = ""
            LblBoatIndex.Text = ""
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End Try
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click

        Dim xcnn As New OleDb.OleDbConnection(DBConnectionString)
        Dim xcmd As New OleDb.OleDbCommand(db.sqlDeleteBoatSplits, xcnn)
        Dim xInt As Integer

        BtnDelete.Enabled = False
        BtnEdit.Enabled = False
        Try
        xcnn.Open()
        ' The three deletes share one transaction and the one BoatId parameter, with splits and
        ' visual removed before the boat itself. If a statement throws, Commit is skipped, the
        ' error propagates after the connection closes, and the list row stays.
        xcmd.Transaction = xcnn.BeginTransaction
        xcmd.Parameters.Add("BoatId", LblBoatId.Text)
        xInt = xcmd.ExecuteNonQuery  'Delete assoc boat splits if they exist
        xcmd.CommandText = db.sqlDeleteBoatVisual
        xInt = xcmd.ExecuteNonQuery  'Delete assoc boat visual
        xcmd.CommandText = db.sqlDeleteBoat
        xInt = xcmd.ExecuteNonQuery
        xcmd.Transaction.Commit()
        Finally
        xcnn.Close()
        xcnn.Dispose()
        End Try

        xcmd.Parameters.Clear()

        ' Removes the row at the index stored on selection instead of reloading the list.
        LsvBoats.Items.RemoveAt(CInt(LblBoatIndex.Text))

        LblBoatIndex.Text = ""
        LblBoatId.Text = ""

    End Sub

    Private Sub ShowAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowAll.CheckedChanged
        ' Flipping here cancels the flip LoadBoatList makes for the same column, so the direction
        ' stays as it was while the user filter changes.
        If LblSort.Text = "ASC" Then LblSort.Text = "DESC" Else LblSort.Text = "ASC"
        LoadBoatList(CInt(LblSortCol.Text))
    End Sub

    Private Sub LsvBoats_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvBoats.SelectedIndexChanged
        If LsvBoats.SelectedItems.Count > 0 Then
            Dim v As New Visual
            v.VisualId = LsvBoats.SelectedItems(0).ImageIndex
            LblBoatId.Text = CStr(LsvBoats.SelectedItems(0).Tag)
            LblBoatIndex.Text = CStr(LsvBoats.SelectedItems(0).Index)
            BtnEdit.Enabled = True
            BtnDelete.Enabled = (LsvBoats.SelectedItems(0).SubItems(0).Text = clsUser.Fullname)
        Else
            PicBoat.Image = Nothing
        End If
    End Sub

    Private Sub FrmBoatList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Each activation moves focus to the Close button.
        BtnClose.Select()
    End Sub

End Class
