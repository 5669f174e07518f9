''' <summary>
''' Drop-down-list combo that lists visual themes, each drawn with a picture beside its description.
''' LoadData fills it only while it is empty. It queries the themes ordered by description,
''' optionally adds a row with ID 0 and the given label, adds one bitmap per row to imlThemes in
''' that order, then binds the table. The draw handler relies on that order and takes each item's
''' image from imlThemes at the item's own index.
''' </summary>
Public Class ThemeCombo
    Inherits System.Windows.Forms.ComboBox

    Private imlThemes As New ImageList

    Public Sub New()
        MyBase.New()
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Public Sub LoadData(Optional ByVal BlankLabel As String = Nothing)
        If Me.Items.Count = 0 Then
            Dim dsTheme As New DataSet, sql As String
            If IsNothing(BlankLabel) Then
                sql = "SELECT VisualThemeID, Description " & _
                    "FROM VisualTheme " & _
                    "ORDER BY Description"
            Else
                ' Quotes in the label are doubled so it stays one SQL literal. The DISTINCT select
                ' yields one blank row when VisualTheme has rows and none when it is empty.
                sql = "SELECT VisualThemeID, Description " & _
                    "FROM VisualTheme " & _
                    "UNION " & _
                    "SELECT DISTINCT 0, '" & BlankLabel.Replace("'", "''") & "' " & _
                    "FROM VisualTheme " & _
                    "ORDER BY Description"
            End If

            dsTheme = db.GetDataSet(dsTheme, sql, New RowPro.Database.clsDatabase.typParameters() {})

            For Each drw As DataRow In dsTheme.Tables(0).Rows
                Dim bmp As System.Drawing.Bitmap = _
                    clsUser.Visual.GetThemeImage(CInt(drw("VisualThemeID"))).DotNet.ExportBitmap
                imlThemes.Images.Add(bmp)
            Next
            Me.DataSource = dsTheme.Tables(0)
            Me.DisplayMember = "Description"
            Me.ValueMember = "VisualThemeID"
        End If
    End Sub

    Private Sub ThemeCombo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
        If e.Index > -1 Then
            ' Items are row views of the bound table, so column 1 is Description.
            Dim strItem As String = CType(sender, ComboBox).Items.Item(e.Index).Row.Item(1).ToString

            e.Graphics.FillRectangle(Brushes.White, e.Bounds)
            ' Text starts at twice the image width from the control's left edge, so a 16-pixel
            ' image puts it at x 32.
            e.Graphics.DrawString(strItem, CType(sender, ComboBox).Font, Brushes.Black, _
                imlThemes.Images(e.Index).Width * 2, e.Bounds.Y)
            e.Graphics.DrawImage(imlThemes.Images(e.Index), e.Bounds.X, e.Bounds.Y)

            ' A focused item is drawn again over the highlight colour, with white text.
            If CBool(e.State And DrawItemState.Focus) Then
                e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
                e.Graphics.DrawString(strItem, CType(sender, ComboBox).Font, Brushes.White, _
                    imlThemes.Images(e.Index).Width * 2, e.Bounds.Y)
                e.Graphics.DrawImage(imlThemes.Images(e.Index), e.Bounds.X, e.Bounds.Y)
            End If
        End If
    End Sub
End Class
