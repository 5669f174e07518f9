''' <summary>
''' Lets a DataGrid column edit pace values through one hidden DataGridPacePicker, and paints the
''' cells as plain text otherwise. SetDataGridInColumn parents the picker to the grid. Edit reads
''' the stored Decimal from a separately held DataTable, loads it into Time and shows the picker
''' over the cell. Commit writes the picker's text to the bound row and its Time to the same-index
''' table row, and Abort or a failed Commit puts Time back to the value read in Edit. InEdit is set
''' last in Edit and cleared by EndEdit, and it decides whether Commit writes.
''' </summary>
Public Class DataGridPacePickerColumnStyle
    Inherits DataGridColumnStyle

    Dim formula As New clsFormula

    Private xMargin As Integer = 0
    Private yMargin As Integer = 1
    Private PacePicker As DataGridPacePicker
    ''' <summary>
    ''' The stored time read in Edit; RollBack writes it back into Time.
    ''' </summary>
    Private OldVal As Decimal
    Private InEdit As Boolean = False
    ''' <summary>
    ''' Indexed by the grid's row number in Edit, Commit and UpdateUI, so its rows must line up with
    ''' the bound source.
    ''' </summary>
    Private objSessionInterval As DataTable

    ''' <summary>
    ''' The limits arrive in seconds and become the picker's MinTime and MaxTime; a zero time is
    ''' refused and two decimal places are shown.
    ''' </summary>
    Public Sub New(ByRef SessionInterval As DataTable, ByVal MinSeconds As Decimal, ByVal MaxSeconds As Decimal)
        objSessionInterval = SessionInterval

        PacePicker = New DataGridPacePicker
        With PacePicker
            .Visible = False
            .MinTime = MinSeconds
            .MaxTime = MaxSeconds
            .Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .DecimalPlaces = 2
            .AllowZeroTime = False

            .txtDisplay.Top -= 2
        End With

    End Sub

    Protected Overloads Overrides Sub Abort(ByVal RowNum As Integer)
        RollBack()
        HidePacePicker()
        EndEdit()
    End Sub

    Protected Overloads Overrides Function Commit(ByVal DataSource As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer) As Boolean
        HidePacePicker()
        If Not InEdit Then
            Return True
        End If
        Try
            Dim newValue As Object = PacePicker.Time
            If NullText.Equals(newValue) Then
                newValue = Convert.DBNull
            End If

            ' The bound source receives the displayed text while the session table receives the
            ' numeric Time, so the two hold different forms of one value.
            SetColumnValueAtRow(DataSource, RowNum, PacePicker.Text)
            objSessionInterval.Rows.Item(RowNum).Item(MappingName) = newValue

        Catch ex As Exception
            RollBack()
            ' Skipping EndEdit leaves InEdit True, so the edit stays open.
            Return False
        End Try
        EndEdit()
        Return True
    End Function

    Protected Overloads Overrides Sub ConcedeFocus()
        PacePicker.Visible = False
    End Sub

    Protected Overloads Overrides Sub Edit(ByVal Source As System.Windows.Forms.CurrencyManager, ByVal Rownum As Integer, ByVal Bounds As System.Drawing.Rectangle, ByVal [ReadOnly] As Boolean, ByVal InstantText As String, ByVal CellIsVisible As Boolean)
        PacePicker.Text = String.Empty
        Dim CurrentBounds As Rectangle = Bounds
        ' Read before the picker is shown; the cell must hold something castable to Decimal.
        OldVal = CType(objSessionInterval.Rows.Item(Rownum).Item(MappingName), Decimal)
        If CellIsVisible Then
            Bounds.Offset(xMargin, 0)
            Bounds.Width -= xMargin * 2

            PacePicker.Bounds = Bounds

            PacePicker.Visible = True
        Else
            PacePicker.Bounds = CurrentBounds
            PacePicker.Visible = False
        End If

        PacePicker.Time = OldVal
        PacePicker.RightToLeft = Me.DataGridTableStyle.DataGrid.RightToLeft

        PacePicker.Focus()
        ' The whole display is selected so typing replaces it; InstantText plays no part in this
        ' editor.
        PacePicker.SelectAll()

        If PacePicker.Visible Then Me.DataGridTableStyle.DataGrid.Invalidate(CurrentBounds)

        InEdit = True

    End Sub

    Protected Overloads Overrides Function GetMinimumHeight() As Integer
        Dim iMinimumHeight As Integer = 21

        ' A fixed 21 pixels, whatever the content.
        Return 21

    End Function

    ''' <summary>
    ''' Counts lines by searching for CR-LF from index 0; for "1:50" &amp; vbCrLf &amp; "2:00" the
    ''' first search finds 4 and the second finds none, so LineNumber is 2 and the result is twice
    ''' the font height plus yMargin.
    ''' </summary>
    Protected Overloads Overrides Function GetPreferredHeight(ByVal g As System.Drawing.Graphics, ByVal Value As Object) As Integer
        Dim pos As Integer = -1
        Dim LineNumber As Integer = 0
        Dim Text As String = GetText(Value)
        Do
            pos = Text.IndexOf(vbCrLf, pos + 1)
            LineNumber += 1
        Loop While (pos <> -1)
        Return Me.DataGridTableStyle.DataGrid.Font.Height * LineNumber + yMargin
    End Function

    Protected Overloads Overrides Function GetPreferredSize(ByVal g As System.Drawing.Graphics, ByVal Value As Object) As System.Drawing.Size
        ' The width adds the margins (0 here) and one pixel when grid lines are solid.
        Dim Size As Size = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))
        Size.Width += xMargin * 2 + DataGridTableGridLineWidth
        Return Size
    End Function

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer)
        Paint(g, Bounds, Source, RowNum, False)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal AlignToRight As Boolean)
        ' Painting reads the bound source, which Commit fills with the picker's text.
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, Text, AlignToRight)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal BackBrush As System.Drawing.Brush, ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
    End Sub

    Protected Overloads Overrides Sub SetDataGridInColumn(ByVal Value As System.Windows.Forms.DataGrid)
        MyBase.SetDataGridInColumn(Value)

        ' Detaches the picker from any earlier grid; with Nothing it is just removed.
        If Not PacePicker.Parent Is Value AndAlso Not PacePicker.Parent Is Nothing Then
            PacePicker.Parent.Controls.Remove(PacePicker)
        End If

        If Not (Value Is Nothing) Then
            Value.Controls.Add(PacePicker)
        End If
    End Sub

    ''' <summary>
    ''' InstantText is ignored here. The picker only reloads the stored time into Time.
    ''' </summary>
    Protected Overloads Overrides Sub UpdateUI(ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal InstantText As String)
        ' Source is not read; the value comes from the session table row.
        PacePicker.Time = CType(objSessionInterval.Rows.Item(RowNum).Item(MappingName), Decimal)
    End Sub

    Private ReadOnly Property DataGridTableGridLineWidth() As Integer
        Get
            If Me.DataGridTableStyle.GridLineStyle = DataGridLineStyle.Solid Then
                Return 1
            Else
                Return 0
            End If
        End Get
    End Property

    Private Overloads Sub EndEdit()
        InEdit = False
        Invalidate()
    End Sub

    Private Overloads Function GetText(ByVal Value As Object) As String
        ' DBNull shows as NullText, Nothing as an empty string, and anything else via ToString.
        If (Value Is DBNull.Value) Then
            Return NullText
        ElseIf (Value Is Nothing) Then
            Return String.Empty
        Else
            Return Value.ToString
        End If
    End Function

    Private Sub HidePacePicker()
        ' Returns focus to the grid before hiding, so it is not left on an invisible control.
        If PacePicker.Focused Then Me.DataGridTableStyle.DataGrid.Focus()
        PacePicker.Visible = False
    End Sub

    Private Sub RollBack()
        PacePicker.Time = OldVal
    End Sub

    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        Dim BackBrush As System.Drawing.Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim ForeBrush As System.Drawing.Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)
        Bounds.Offset(0, yMargin)
        Bounds.Height -= yMargin

        ' Fills the 1-pixel strip above the text with the back colour; bounds (0,0,60,21) give a
        ' strip (0,0,60,1) and a text area (0,1,60,20).
        PaintText(g, New Rectangle(Bounds.X, Bounds.Y - yMargin, Bounds.Width, yMargin), "", BackBrush, ForeBrush, AlignToRight)
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
        BackBrush.Dispose()
        ForeBrush.Dispose()

    End Sub

    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, ByVal TextBounds As System.Drawing.Rectangle, ByVal Text As String, ByVal BackBrush As System.Drawing.Brush, ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)
        ' DrawString uses this copy of the rectangle as it was passed in.
        Dim ClipBounds As RectangleF = TextBounds
        Dim Format As New StringFormat
        If AlignToRight Then Format.FormatFlags = StringFormatFlags.DirectionRightToLeft

        Select Case Alignment
            Case HorizontalAlignment.Left
                Format.Alignment = StringAlignment.Near

            Case HorizontalAlignment.Right
                Format.Alignment = StringAlignment.Far

            Case HorizontalAlignment.Center
                Format.Alignment = StringAlignment.Center
        End Select

        ' Or adds NoWrap without dropping a right-to-left flag.
        Format.FormatFlags = Format.FormatFlags Or StringFormatFlags.NoWrap

        g.FillRectangle(BackBrush, TextBounds)
        TextBounds.Offset(0, yMargin)
        TextBounds.Height -= yMargin
        g.DrawString(Text, Me.DataGridTableStyle.DataGrid.Font, ForeBrush, ClipBounds, Format)

        Format.Dispose()
    End Sub

End Class
