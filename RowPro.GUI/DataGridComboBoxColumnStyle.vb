''' <summary>
''' Combo-box editing for a grid column whose values are also kept in a second DataTable,
''' objSessionInterval, at the same row index as the grid. Edit places the DataGridComboBox over the
''' cell, remembers the cell's text and selects the item matching the session table's value. Commit
''' writes the shown text into the cell and the selected value into the session table, while Abort
''' or a failing Commit puts back the remembered text. SetDataGridInColumn makes the combo a child
''' of the grid, which its Enter handler needs in order to read the current row. On entering the
''' first grid row with exactly eight items, the combo drops its last list row and appends a copy on
''' Leave.
''' </summary>
Public Class DataGridComboBox
    Inherits System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Copy of the last list row's first two columns, held from Enter to Leave; Nothing when no row
    ''' was removed.
    ''' </summary>
    Private removedItem As DataRow
    Public isInEditOrNavigateMode As Boolean = True

    Private Sub DataGridComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        'We want to remove default empty row added by DataGrid
        If CType(sender.parent, System.Windows.Forms.DataGrid).CurrentCell.RowNumber = 0 And Me.Items.Count = 8 Then
            ' NewRow gives a detached row with the table's columns; only the first two are copied,
            ' and the others keep their defaults.
            removedItem = CType(Me.DataSource, DataTable).NewRow
            removedItem(0) = CType(Me.DataSource, DataTable).Rows(Me.Items.Count - 1).Item(0) 'Header ID
            removedItem(1) = CType(Me.DataSource, DataTable).Rows(Me.Items.Count - 1).Item(1) 'Description
            ' Removing the row from the bound table drops it from the list, leaving seven items
            ' while the combo has focus.
            CType(Me.DataSource, DataTable).Rows.RemoveAt(Me.Items.Count - 1)
        End If
    End Sub

    Private Sub DataGridComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        If removedItem IsNot Nothing Then
            ' Rows.Add appends, so the copy returns to the last position; it is a new row object,
            ' not the one removed.
            CType(Me.DataSource, DataTable).Rows.Add(removedItem)
            ' Cleared so that a second Leave adds nothing.
            removedItem = Nothing
        End If
    End Sub
End Class

Public Class DataGridComboBoxColumnStyle
    Inherits System.Windows.Forms.DataGridColumnStyle

    Private xMargin As Integer = 0
    Private yMargin As Integer = 1
    Private Combo As DataGridComboBox
    ''' <summary>
    ''' Set only by the constructor that takes column positions.
    ''' </summary>
    Private _DisplayMember, _ValueMember As String
    Private OldVal As Integer = 0
    ''' <summary>
    ''' Cell text taken at Edit; RollBack puts it back into the combo.
    ''' </summary>
    Private OldText As String = String.Empty
    ''' <summary>
    ''' Commit writes only while True. Edit sets it last and EndEdit clears it; a failed Commit
    ''' leaves it True.
    ''' </summary>
    Private InEdit As Boolean = False
    ''' <summary>
    ''' Indexed by grid row number, so its rows must be in the grid's order.
    ''' </summary>
    Private objSessionInterval As DataTable
    '###################################################################################################################
    Public Sub New(ByRef SessionInterval As DataTable, _
        ByRef DataSource As DataTable, ByVal DisplayMember As Integer, ByVal ValueMember As Integer)
        objSessionInterval = SessionInterval
        Combo = New DataGridComboBox()
        ' Column positions become the strings DataColumn.ToString gives, which DisplayMember and
        ' ValueMember take as names.
        _DisplayMember = DataSource.Columns.Item(DisplayMember).ToString
        _ValueMember = DataSource.Columns.Item(ValueMember).ToString
        With Combo
            .Visible() = False
            .DataSource = DataSource
            .DisplayMember = _DisplayMember
            .ValueMember = _ValueMember
            .Height = 8      'to be larger thn GetMinimumHeight()
        End With
    End Sub
    '###################################################################################################################
    Public Sub New(ByRef SessionInterval As DataTable, _
        ByRef DataSource As DataTable, ByVal DisplayMember As String, ByVal ValueMember As String)
        ' Takes member names directly; _DisplayMember and _ValueMember stay Nothing here.
        objSessionInterval = SessionInterval
        Combo = New DataGridComboBox()
        With Combo
            .Visible() = False
            .DataSource = DataSource
            .DisplayMember = DisplayMember
            .ValueMember = ValueMember
            .Height = 8
        End With
    End Sub
    '###################################################################################################################
    Protected Overrides Sub Abort(ByVal RowNum As Integer)
        ' Only the combo's text is restored; the cell and objSessionInterval keep what they hold.
        RollBack()
        HideComboBox()
        EndEdit()
    End Sub
    '###################################################################################################################
    Protected Overrides Function Commit( _
        ByVal DataSource As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer) As Boolean

        ' Hides on every Commit, even outside an edit, handing focus back to the grid first if the
        ' combo had it.
        HideComboBox()
        If InEdit = False Then Return True

        Try
            Dim newValue As Object = Combo.SelectedValue  'hack for funky behavior with combobox reported in kb article 313318
            If NullText.Equals(newValue) Then newValue = Convert.DBNull
            ' The cell gets the display text and the session table the value. For an item shown by
            ' its description with ID 3, the cell holds the description and the table row holds 3.
            SetColumnValueAtRow(DataSource, RowNum, Combo.Text)
            objSessionInterval.Rows(RowNum).Item(MappingName) = newValue

        Catch e As Exception
            ' The text returns to OldText and False goes back to the grid; EndEdit is skipped, so
            ' InEdit stays True.
            RollBack()
            Return False
        End Try
        EndEdit()
        Return True

    End Function
    '###################################################################################################################
    Protected Overrides Sub ConcedeFocus()
        ' Only hides the combo; the edit stays open and nothing is written.
        Combo.Visible() = False
    End Sub
    '###################################################################################################################
    Protected Overrides Sub Edit(ByVal Source As System.Windows.Forms.CurrencyManager, ByVal Rownum As Integer, _
        ByVal Bounds As System.Drawing.Rectangle, ByVal [ReadOnly] As Boolean, ByVal InstantText As String, _
        ByVal CellIsVisible As Boolean)

        'Clear the prepopulated value in Combo.  We will set it as needed.

        Combo.Text = String.Empty

        Dim oldBounds As Rectangle = Bounds
        ' Read through GetText, so a DBNull cell is remembered as NullText.
        OldText = GetText(Me.GetColumnValueAtRow(Source, Rownum))

        If CellIsVisible Then
            Bounds.Offset(xMargin, 0)
            Bounds.Width = Bounds.Width - xMargin * 2

            Combo.Bounds = Bounds  'sets it in the correct position

            Combo.Visible() = True
        Else
            Combo.Bounds = oldBounds
            Combo.Visible() = False
        End If

        ' The selection follows the value in objSessionInterval, not the cell's text.
        Combo.SelectedValue() = objSessionInterval.Rows(Rownum).Item(MappingName)
        If InstantText IsNot Nothing Then
            ' A key typed to start the edit replaces the selected text.
            Combo.SelectedText() = InstantText
        End If

        Combo.RightToLeft() = Me.DataGridTableStyle.DataGrid.RightToLeft

        Combo.Focus()

        ' With no typed text the whole text is selected, so the next keystroke replaces it.
        If InstantText Is Nothing Then
            Combo.SelectAll()
        Else
            'Setting the Combo.Text property doesn't seem to put the cursor at the end of
            'the line when tabbing.  We do it manually.
            Dim indexEnd As Integer = Combo.Text.Length()
            Combo.Select(indexEnd, 0)

        End If

        If Combo.Visible() Then
            Me.DataGridTableStyle.DataGrid.Invalidate(oldBounds)
        End If

        ' Set last, so an exception earlier in Edit leaves Commit with nothing to write.
        InEdit = True
    End Sub
    '###################################################################################################################
    Protected Overrides Function GetMinimumHeight() As Integer
        '### The minimium height is 7.  To allow for more space (and so it looks right),
        'we initialize the control 8 (see constructor above).
        Return 8
    End Function
    '###################################################################################################################
    Protected Overrides Function GetPreferredHeight( _
        ByVal g As System.Drawing.Graphics, ByVal Value As Object) As Integer
        'This is based on number of lines in the string -- not currently using this method in Day Grid.

        Dim pos As Integer = -1
        Dim Count As Integer = 0
        Dim strText As String = GetText(Value)

        ' One line per vbCrLf plus one: two breaks give three font heights plus yMargin, and an
        ' empty string counts as one line.
        Do
            pos = strText.IndexOf(vbCrLf, pos + 1)
            Count = Count + 1
        Loop While Not (pos = -1)
        Return Count * Me.DataGridTableStyle.DataGrid.Font.Height + yMargin

    End Function
    '###################################################################################################################
    Protected Overrides Function GetPreferredSize(ByVal g As System.Drawing.Graphics, _
            ByVal Value As Object) As System.Drawing.Size
        'same service as measurestring()
        Dim sz As New Size
        ' Size.Ceiling rounds the measured size up; no margin or grid line is added here.
        sz = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))

        Return sz
    End Function
    '###################################################################################################################
    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
             ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, _
             ByVal RowNum As Integer)
        Paint(g, Bounds, Source, RowNum, False)
    End Sub
    '###################################################################################################################
    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
            ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, _
            ByVal RowNum As Integer, ByVal AlignToRight As Boolean)

        ' Paints the cell's value, the display text Commit wrote, not the value in
        ' objSessionInterval.
        Dim strText As String = GetText(Me.GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, strText, AlignToRight)
    End Sub
    '###################################################################################################################
    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
            ByVal Bounds As System.Drawing.Rectangle, _
            ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, _
            ByVal BackBrush As System.Drawing.Brush, _
            ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)

        Dim strText As String = GetText(Me.GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, strText, BackBrush, ForeBrush, AlignToRight)
    End Sub
    '###################################################################################################################
    Protected Overrides Sub SetDataGridInColumn(ByVal Value As System.Windows.Forms.DataGrid)
        ' Base call first; then the combo moves to the new grid. It is removed only from a
        ' different parent, and a Nothing grid just detaches it.
        MyBase.SetDataGridInColumn(Value)

        If Combo.Parent IsNot Value AndAlso Combo.Parent IsNot Nothing Then
            Combo.Parent.Controls.Remove(Combo)
        End If

        If Value IsNot Nothing Then
            Value.Controls.Add(Combo)
            ' The combo's list binding then goes through the same BindingContext as the grid.
            Combo.BindingContext = Value.BindingContext
        End If
    End Sub
    '###################################################################################################################
    Protected Overrides Sub UpdateUI(ByVal Source As System.Windows.Forms.CurrencyManager, _
            ByVal RowNum As Integer, ByVal InstantText As String)

        ' The cell text is loaded first; InstantText, when given, replaces it whole.
        Combo.Text = GetText(Me.GetColumnValueAtRow(Source, RowNum))

        If InstantText IsNot Nothing Then
            Combo.Text() = InstantText
        End If
    End Sub
    '###################################################################################################################
    '### Private methods
    '###################################################################################################################
    Private ReadOnly Property DataGridTableGridLineWidth() As Integer
        Get
            '### A hack because there is no way to get at this from .NET
            If Me.DataGridTableStyle.GridLineStyle = DataGridLineStyle.Solid Then
                Return 1
            Else
                Return 0
            End If
        End Get
    End Property
    '###################################################################################################################
    Private Sub EndEdit()
        InEdit = False
        Invalidate()
    End Sub
    '###################################################################################################################
    Private Function GetText(ByVal Value As Object) As String
        If Value Is System.DBNull.Value Then
            Return NullText
        ElseIf Value IsNot Nothing Then
            Return Value.ToString
        Else
            Return String.Empty
        End If
    End Function
    '###################################################################################################################
    Private Sub HideComboBox()
        ' Focus returns to the grid before the combo hides, so keyboard input stays with the grid.
        If Combo.Focused Then Me.DataGridTableStyle.DataGrid.Focus()
        Combo.Visible() = False
    End Sub
    '###################################################################################################################
    Private Sub RollBack()
        ' Restores the text only; the grid cell and objSessionInterval are untouched.
        Combo.Text() = OldText
    End Sub
    '###################################################################################################################
    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, _
            ByVal Bounds As System.Drawing.Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        Dim back As Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim fore As Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)

        ' The text gets the cell minus its top pixel: Y 20 with height 16 becomes Y 21 with height
        ' 15, and the first call fills the band at Y 20 with the back colour.
        Bounds.Offset(0, yMargin)
        Bounds.Height -= yMargin

        PaintText(g, New Rectangle(Bounds.X, Bounds.Y - yMargin, Bounds.Width, yMargin), "", back, fore, AlignToRight)
        PaintText(g, Bounds, Text, back, fore, AlignToRight)
        ' Brushes made here are disposed here; the overload below never disposes brushes it is
        ' given.
        back.Dispose()
        fore.Dispose()
    End Sub
    '###################################################################################################################
    Private Overloads Sub PaintText(ByVal g As Graphics, ByVal TextBounds As Rectangle, ByVal Text As String, _
            ByVal BackBrush As Brush, ByVal ForeBrush As Brush, ByVal AlignToRight As Boolean)
        Dim rect As RectangleF = TextBounds
        Dim format As New StringFormat()

        'Apply StringFormat options
        If AlignToRight Then
            format.FormatFlags = _
                StringFormatFlags.DirectionRightToLeft
        End If

        Select Case Alignment
            Case HorizontalAlignment.Left
                format.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Right
                format.Alignment = StringAlignment.Far
            Case HorizontalAlignment.Center
                format.Alignment = StringAlignment.Center
        End Select

        ' ORed in so a right-to-left flag set above is kept; text stays on one line and is clipped
        ' at the rectangle.
        format.FormatFlags = format.FormatFlags Or StringFormatFlags.NoWrap

        g.FillRectangle(BackBrush, TextBounds)
        TextBounds.Offset(0, yMargin)
        TextBounds.Height -= yMargin

        g.DrawString(Text, Me.DataGridTableStyle.DataGrid.Font, ForeBrush, rect, format)
        format.Dispose()
    End Sub

End Class
