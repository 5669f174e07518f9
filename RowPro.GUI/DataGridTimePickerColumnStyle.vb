''' <summary>
''' Lets a DataGrid column edit times in seconds through one hidden DataGridTimePicker shown with
''' up-down buttons, and paints the cells as plain text otherwise. After SetDataGridInColumn parents
''' the picker to the grid, Edit reads the stored Decimal from a separately held DataTable into
''' Seconds and shows the picker over the cell. Commit writes the picker's text to the bound row and
''' Seconds to the same-index table row. Abort or a failed Commit restores the Seconds read in Edit.
''' Commit writes only while InEdit is True, which Edit sets last and EndEdit clears.
''' </summary>
Public Class DataGridTimePickerColumnStyle
    Inherits DataGridColumnStyle

    Dim formula As New clsFormula

    Private xMargin As Integer = 0
    Private yMargin As Integer = 1
    Private TimePicker As DataGridTimePicker
    ''' <summary>
    ''' Seconds read from the session table in Edit; RollBack restores it.
    ''' </summary>
    Private OldVal As Decimal
    Private InEdit As Boolean = False
    ''' <summary>
    ''' Rows are addressed by the grid's row number, so they must line up with the bound source.
    ''' </summary>
    Private objSessionInterval As DataTable

    ''' <summary>
    ''' MinSeconds and MaxSeconds bound the picker, which starts hidden.
    ''' </summary>
    Public Sub New(ByRef SessionInterval As DataTable, ByVal MinSeconds As Decimal, ByVal MaxSeconds As Decimal)
        objSessionInterval = SessionInterval

        TimePicker = New DataGridTimePicker
        With TimePicker
            .Visible = False
            .MinSeconds = MinSeconds
            .MaxSeconds = MaxSeconds
            .ShowUpDown = True
        End With

    End Sub

    Protected Overloads Overrides Sub Abort(ByVal RowNum As Integer)
        RollBack()
        HideTimePicker()
        EndEdit()
    End Sub

    Protected Overloads Overrides Function Commit(ByVal DataSource As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer) As Boolean
        ' Hidden before the InEdit check, so focus returns to the grid in every case.
        HideTimePicker()
        If Not InEdit Then
            Return True
        End If
        Try
            Dim newValue As Object = TimePicker.Seconds
            If NullText.Equals(newValue) Then
                newValue = Convert.DBNull
            End If

            ' The displayed text goes to the bound source and the numeric Seconds to the session
            ' table, so the two keep different forms of one value.
            SetColumnValueAtRow(DataSource, RowNum, TimePicker.Text)
            objSessionInterval.Rows.Item(RowNum).Item(MappingName) = newValue

        Catch ex As Exception
            RollBack()
            ' Returning before EndEdit keeps InEdit True and the edit open.
            Return False
        End Try
        EndEdit()
        Return True
    End Function

    Protected Overloads Overrides Sub ConcedeFocus()
        TimePicker.Visible = False
    End Sub

    Protected Overloads Overrides Sub Edit(ByVal Source As System.Windows.Forms.CurrencyManager, ByVal Rownum As Integer, ByVal Bounds As System.Drawing.Rectangle, ByVal [ReadOnly] As Boolean, ByVal InstantText As String, ByVal CellIsVisible As Boolean)
        TimePicker.Text = String.Empty
        Dim CurrentBounds As Rectangle = Bounds
        ' Captured before the picker is shown; the cell must hold a value castable to Decimal.
        OldVal = CType(objSessionInterval.Rows.Item(Rownum).Item(MappingName), Decimal)
        If CellIsVisible Then
            Bounds.Offset(xMargin, 0)
            Bounds.Width -= xMargin * 2

            TimePicker.Bounds = Bounds

            TimePicker.Visible = True
        Else
            TimePicker.Bounds = CurrentBounds
            TimePicker.Visible = False
        End If

        ' InstantText is not applied; the picker always opens on the stored seconds.
        TimePicker.Seconds = OldVal
        TimePicker.RightToLeft = Me.DataGridTableStyle.DataGrid.RightToLeft

        TimePicker.Focus()

        If TimePicker.Visible Then Me.DataGridTableStyle.DataGrid.Invalidate(CurrentBounds)

        InEdit = True

    End Sub

    Protected Overloads Overrides Function GetMinimumHeight() As Integer
        ' A fixed 8-pixel minimum, independent of content.
        Return 8
    End Function

    ''' <summary>
    ''' One line plus one per CR-LF; a single-line value such as 90 gives LineNumber 1, so with a
    ''' 13-pixel font the result is 13 + 1 = 14.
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
        ' The text size is rounded up, then widened by both margins and by one pixel for solid
        ' grid lines.
        Dim Size As Size = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))
        Size.Width += xMargin * 2 + DataGridTableGridLineWidth
        Return Size
    End Function

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer)
        Paint(g, Bounds, Source, RowNum, False)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal AlignToRight As Boolean)
        ' Painting reads the bound source, which Commit fills with TimePicker.Text.
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, Text, AlignToRight)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal BackBrush As System.Drawing.Brush, ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
    End Sub

    Protected Overloads Overrides Sub SetDataGridInColumn(ByVal Value As System.Windows.Forms.DataGrid)
        MyBase.SetDataGridInColumn(Value)

        ' Removes the picker from an earlier grid before adding it to Value; Nothing just detaches
        ' it.
        If Not TimePicker.Parent Is Value AndAlso Not TimePicker.Parent Is Nothing Then
            TimePicker.Parent.Controls.Remove(TimePicker)
        End If

        If Not (Value Is Nothing) Then
            Value.Controls.Add(TimePicker)
        End If
    End Sub

    ''' <summary>
    ''' InstantText is ignored. The stored seconds are loaded back into Seconds.
    ''' </summary>
    Protected Overloads Overrides Sub UpdateUI(ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal InstantText As String)
        ' Source is not consulted; the session table row supplies the value.
        TimePicker.Seconds = CType(objSessionInterval.Rows.Item(RowNum).Item(MappingName), Decimal)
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
        ' Repaints the column so the committed or restored value shows.
        Invalidate()
    End Sub

    Private Overloads Function GetText(ByVal Value As Object) As String
        ' DBNull maps to NullText, Nothing to an empty string, and the rest to ToString.
        If (Value Is DBNull.Value) Then
            Return NullText
        ElseIf (Value Is Nothing) Then
            Return String.Empty
        Else
            Return Value.ToString
        End If
    End Function

    Private Sub HideTimePicker()
        ' Moves focus to the grid before hiding, so focus is not left on a hidden control.
        If TimePicker.Focused Then Me.DataGridTableStyle.DataGrid.Focus()
        TimePicker.Visible = False
    End Sub

    Private Sub RollBack()
        TimePicker.Seconds = OldVal
    End Sub

    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        Dim BackBrush As System.Drawing.Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim ForeBrush As System.Drawing.Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)
        ' Bounds (5,40,70,20) become a text area (5,41,70,19), with a 1-pixel strip at (5,40,70,1)
        ' filled by the empty-text call.
        Bounds.Offset(0, yMargin)
        Bounds.Height -= yMargin

        PaintText(g, New Rectangle(Bounds.X, Bounds.Y - yMargin, Bounds.Width, yMargin), "", BackBrush, ForeBrush, AlignToRight)
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
        ' The brushes were created in this overload, so it disposes them.
        BackBrush.Dispose()
        ForeBrush.Dispose()
    End Sub

    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, ByVal TextBounds As System.Drawing.Rectangle, ByVal Text As String, ByVal BackBrush As System.Drawing.Brush, ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)
        ' DrawString lays the text out in this copy of the incoming rectangle.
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

        ' Or adds NoWrap while keeping any right-to-left flag.
        Format.FormatFlags = Format.FormatFlags Or StringFormatFlags.NoWrap

        g.FillRectangle(BackBrush, TextBounds)
        TextBounds.Offset(0, yMargin)
        TextBounds.Height -= yMargin
        g.DrawString(Text, Me.DataGridTableStyle.DataGrid.Font, ForeBrush, ClipBounds, Format)

        Format.Dispose()
    End Sub

End Class
