''' <summary>
''' Lists the saved visual themes with thumbnails and opens the theme studio to add or edit one, or
''' deletes one. LoadThemeList rebuilds the list view and its image list together, so item n shows
''' image n. The selected theme's VisualThemeId is kept in LblBoatId and its list position in
''' LblBoatIndex. Clicks and selection changes write these labels, and Edit and Delete read them, so
''' both buttons are disabled whenever the labels may be stale.
''' </summary>
Public Class frmThemeList
    Inherits RowPro.Controls.Template
    Dim gvstrOrderBy(4) As String
    ''' <summary>
    ''' Assigned as the list view's SmallImageList. Its image indices follow the order in which
    ''' themes are read.
    ''' </summary>
    Dim imlThemes As New ImageList()

    Private Sub FrmBoatList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LsvThemes.SmallImageList = imlThemes
        ' The image list copies a picture on Add only once its handle exists, so the handle is
        ' made here and LoadThemeList can dispose each bitmap after adding it.
        Dim hImages As IntPtr = imlThemes.Handle
        LoadThemeList()

    End Sub

    ''' <summary>
    ''' Both buttons are disabled first because clearing the items drops any selection. Items and
    ''' images are added in the same pass with CurInt as the image index, so the first theme by
    ''' Description uses image 0 and the second uses image 1.
    ''' </summary>
    Private Sub LoadThemeList()


        btnEdit.Enabled = False
        btnDelete.Enabled = False

        LsvThemes.Items.Clear()

        Dim CurItem As ListViewItem
        Dim CurInt As Integer
        Dim cmdThemes As OleDb.OleDbCommand
        Dim dtrThemes As OleDb.OleDbDataReader
        Dim cnnThemes As New OleDb.OleDbConnection(db.DBConnectionString)

        cmdThemes = New OleDb.OleDbCommand("SELECT * FROM VisualTheme ORDER BY Description", cnnThemes)
        Try
        cnnThemes.Open()
        imlThemes.Images.Clear()

        CurInt = 0

        'get filtered list
        dtrThemes = cmdThemes.ExecuteReader
        Do Until dtrThemes.Read = False
            Dim b As Bitmap
            b = clsUser.Visual.GetThemeImage(dtrThemes.Item("VisualThemeID")).DotNet.ExportBitmap
            imlThemes.Images.Add(b)
            b.Dispose()
            ' Column 0 holds Description and column 1 holds VisualId. The row's VisualThemeId is
            ' kept in Tag for Edit, Delete and activation.
            CurItem = New ListViewItem(New String() {dtrThemes.Item("Description"), dtrThemes.Item("VisualId")}, CurInt)
            CurItem.Tag = dtrThemes.Item("VisualThemeId")
            LsvThemes.Items.AddRange(New ListViewItem() {CurItem})
            If CType(dtrThemes.Item("VisualId"), String) = LblBoatId.Text Then LsvThemes.Items(LsvThemes.Items.Count - 1).Selected = True
            CurInt += 1
        Loop
        Finally
        cnnThemes.Close()
        cnnThemes.Dispose()
        End Try
    End Sub

    Private Sub FrmBoatList_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        LaunchContextHelp("Pace_Boat_Studio")
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ColorStudio(0)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ColorStudio(Me.LblBoatId.Text)
    End Sub

    ''' <summary>
    ''' New passes VisualThemeId 0. Once ShowTheme returns, the studio form is disposed, the stored
    ''' selection is cleared and the list is reloaded from the database so the changes show.
    ''' </summary>
    Sub ColorStudio(Optional ByVal VisualThemeId As Integer = 0)

        Dim frmThemeStudio As New frmRowerStudio
        frmThemeStudio.ShowTheme(VisualThemeId)
        frmThemeStudio.Dispose()
        LblBoatId.Text = ""
        LoadThemeList()
    End Sub


    Private Sub LsvThemes_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvThemes.ItemActivate
        If LsvThemes.SelectedItems.Count > 0 Then Me.ColorStudio(LsvThemes.SelectedItems(0).Tag)
    End Sub

    ''' <summary>
    ''' GetItemAt returns Nothing when the click lands on empty space, so reading Selected throws.
    ''' The Catch then clears the stored selection and disables Edit and Delete.
    ''' </summary>
    Private Sub LsvThemes_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvThemes.MouseUp
        'check for null selection

        Try
            'check to see if this is a valid selection
            If LsvThemes.GetItemAt(e.X, e.Y).Selected Then
                LblBoatId.Text = LsvThemes.GetItemAt(e.X, e.Y).Tag
                LblBoatIndex.Text = LsvThemes.GetItemAt(e.X, e.Y).Index
                btnEdit.Enabled = True
                btnDelete.Enabled = True
            Else
                btnEdit.Enabled = False
                btnDelete.Enabled = False
            End If
        Catch
            'i don't know how this can throw an exception, but it sure seems to...
            LblBoatId.Text = ""
            LblBoatIndex.Text = ""
            btnEdit.Enabled = False
            btnDelete.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' The VisualTheme constructor loads the row and its Visual so that Delete can remove both.
    ''' Only this one list item is removed, without a reload. The image list keeps all its images,
    ''' so the remaining items' image indices still line up.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objTheme As New VisualTheme(Me.LblBoatId.Text)
        objTheme.Delete()
        LsvThemes.Items.RemoveAt(Me.LblBoatIndex.Text)
        LblBoatIndex.Text = ""
        LblBoatId.Text = ""
        btnEdit.Enabled = False
        btnDelete.Enabled = False
    End Sub

    Private Sub LsvBoats_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvThemes.SelectedIndexChanged
        If (LsvThemes.SelectedItems.Count > 0) Then
            Dim objVisual As New Visual
            objVisual.VisualId = LsvThemes.SelectedItems(0).SubItems(1).Text
            ' A selection moved with the keyboard is stored as a click stores it.
            LblBoatId.Text = LsvThemes.SelectedItems(0).Tag
            LblBoatIndex.Text = LsvThemes.SelectedItems(0).Index
            btnEdit.Enabled = True
            btnDelete.Enabled = True
        End If
    End Sub

    Private Sub FrmBoatList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'set focus
        btnClose.Select()
    End Sub

End Class
