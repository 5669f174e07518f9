''' <summary>
''' Lets a DataGrid column edit its cells through one hidden numeric up-down control, and paints the
''' cells as plain text otherwise. SetDataGridInColumn places the control in the grid's Controls.
''' The grid then calls Edit to position, load and show the control over a cell, and Commit or Abort
''' to finish. Commit writes the value both to the bound row and to the same-index row of a
''' separately held DataTable, while Abort restores the text captured in Edit. InEdit is set at the
''' end of Edit and cleared by EndEdit, and it decides whether Commit writes anything.
''' </summary>
Public Class DataGridNumericUpDownColumnStyle
    Inherits DataGridColumnStyle
    Private xMargin As Integer = 0
    ''' <summary>
    ''' Height of the strip painted above the text, and how far the text is pushed down, in the
    ''' four-argument PaintText.
    ''' </summary>
    Private yMargin As Integer = 1
    Private NumericUpDown As New DataGridNumericUpDown
    ''' <summary>
    ''' Editor text as loaded in Edit; RollBack puts it back.
    ''' </summary>
    Private OldVal As String = String.Empty
    ''' <summary>
    ''' Read in Edit and written in Commit using the grid's row number, so its rows must line up
    ''' with the bound source.
    ''' </summary>
    Private objSessionInterval As DataTable
    Private InEdit As Boolean = False

    ''' <summary>
    ''' The editor stays hidden until Edit; by default it accepts 0 to 999999 in steps of 10.
    ''' </summary>
    Public Sub New(ByVal SessionColumn As DataTable, Optional ByVal Minimum As Integer = 0, Optional ByVal Maximum As Integer = 999999, Optional ByVal Increment As Integer = 10)
        objSessionInterval = SessionColumn

        With NumericUpDown
            .Visible = False
            .Maximum = Maximum
            .Minimum = Minimum
            .Increment = Increment
        End With
    End Sub

    Protected Overloads Overrides Sub Abort(ByVal RowNum As Integer)
        RollBack()
        HideNumericUpDown()
        EndEdit()
    End Sub

    Protected Overloads Overrides Function Commit(ByVal DataSource As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer) As Boolean
        HideNumericUpDown()
        If Not InEdit Then
            Return True
        End If
        Try
            Dim newValue As Object = NumericUpDown.Value
            If NullText.Equals(newValue) Then
                newValue = Convert.DBNull
            End If
            SetColumnValueAtRow(DataSource, RowNum, newValue)
            objSessionInterval.Rows.Item(RowNum).Item(MappingName) = newValue
        Catch ex As Exception
            RollBack()
            ' Returning here skips EndEdit, so InEdit stays True and the edit remains open.
            Return False
        End Try
        EndEdit()
        Return True
    End Function

    Protected Overloads Overrides Sub ConcedeFocus()
        ' Only hides the control; InEdit and the pending value stay as they are.
        NumericUpDown.Visible = False
    End Sub

    Protected Overloads Overrides Sub Edit(ByVal Source As System.Windows.Forms.CurrencyManager, ByVal Rownum As Integer, ByVal Bounds As System.Drawing.Rectangle, ByVal [ReadOnly] As Boolean, ByVal InstantText As String, ByVal CellIsVisible As Boolean)
        NumericUpDown.Text = String.Empty
        Dim CurrentBounds As Rectangle = Bounds
        If CellIsVisible Then
            ' With xMargin at 0 the rectangle is unchanged; a margin of 2 would shift it right by
            ' 2 and narrow it by 4.
            Bounds.Offset(xMargin, 0)
            Bounds.Width -= xMargin * 2

            NumericUpDown.Bounds = Bounds

            NumericUpDown.Visible = True
        Else
            NumericUpDown.Bounds = CurrentBounds
            NumericUpDown.Visible = False
        End If

        ' The start value comes from the session table, not from Source, and the cell must hold
        ' something castable to Decimal.
        NumericUpDown.Value = CType(objSessionInterval.Rows.Item(Rownum).Item(MappingName), Decimal)
        ' Captured after loading, so RollBack restores the stored value rather than the cleared
        ' text.
        OldVal = NumericUpDown.Text

        If (Not InstantText Is Nothing) Then
            ' A key typed to start the edit replaces the stored value and must parse as a number.
            NumericUpDown.Value = CType(InstantText, Decimal)
        End If

        NumericUpDown.RightToLeft = Me.DataGridTableStyle.DataGrid.RightToLeft

        NumericUpDown.Focus()
        Dim len As Integer = NumericUpDown.Text.Length
        NumericUpDown.Select(len, 0)

        If NumericUpDown.Visible Then Me.DataGridTableStyle.DataGrid.Invalidate(CurrentBounds)

        InEdit = True
    End Sub

    Protected Overloads Overrides Function GetMinimumHeight() As Integer
        Return 8
    End Function

    ''' <summary>
    ''' Counts lines by searching for CR-LF pairs; a one-line value such as 12.5 finds none, so the
    ''' loop runs once and the result is one FontHeight.
    ''' </summary>
    Protected Overloads Overrides Function GetPreferredHeight(ByVal g As System.Drawing.Graphics, ByVal Value As Object) As Integer
        Dim pos As Integer = 0
        Dim LineNumber As Integer = 0
        Dim Text As String = GetText(Value)
        Do While (pos <> -1)
            pos = Text.IndexOf(vbCrLf, pos + 1)
            LineNumber += 1
        Loop
        Return LineNumber * FontHeight
    End Function

    Protected Overloads Overrides Function GetPreferredSize(ByVal g As System.Drawing.Graphics, ByVal Value As Object) As System.Drawing.Size
        ' The text size is rounded up; a 30.2 by 13.6 measurement with solid grid lines gives 31 +
        ' 0 + 1 = 32 wide and 14 high.
        Dim Size As Size = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))
        Size.Width += xMargin * 2 + DataGridTableGridLineWidth
        Return Size
    End Function

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer)
        Paint(g, Bounds, Source, RowNum, False)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal AlignToRight As Boolean)
        ' Cells are painted from the bound source, whereas Edit loads from the session table.
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, Text, AlignToRight)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal BackBrush As System.Drawing.Brush, ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
    End Sub

    Protected Overloads Overrides Sub SetDataGridInColumn(ByVal Value As System.Windows.Forms.DataGrid)
        MyBase.SetDataGridInColumn(Value)

        ' Moves the control out of a previous grid; a Nothing Value only detaches it.
        If Not NumericUpDown.Parent Is Value AndAlso Not NumericUpDown.Parent Is Nothing Then
            NumericUpDown.Parent.Controls.Remove(NumericUpDown)
        End If

        If Not (Value Is Nothing) Then
            Value.Controls.Add(NumericUpDown)
        End If
    End Sub

    Protected Overloads Overrides Sub UpdateUI(ByVal Source As System.Windows.Forms.CurrencyManager, ByVal RowNum As Integer, ByVal InstantText As String)
        NumericUpDown.Text = GetText(GetColumnValueAtRow(Source, RowNum))
        ' A pending keystroke wins over the bound value.
        If (Not InstantText Is Nothing) Then NumericUpDown.Text = InstantText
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
        If (Value Is DBNull.Value) Then
            Return NullText
        ElseIf (Value Is Nothing) Then
            Return String.Empty
        Else
            Return Value.ToString
        End If
    End Function

    Private Sub HideNumericUpDown()
        ' Focus goes back to the grid first, so it does not stay on a hidden control.
        If NumericUpDown.Focused Then Me.DataGridTableStyle.DataGrid.Focus()
        NumericUpDown.Visible = False
    End Sub

    Private Sub RollBack()
        NumericUpDown.Text = OldVal
    End Sub

    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, ByVal Bounds As System.Drawing.Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        ' The brushes are built here from the table style colours, so this overload disposes them.
        Dim BackBrush As System.Drawing.Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim ForeBrush As System.Drawing.Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)
        ' Example: bounds (10,20,80,18) give a text area (10,21,80,17) and a strip (10,20,80,1)
        ' filled with the back colour and no text.
        Bounds.Offset(0, yMargin)
        Bounds.Height -= yMargin

        PaintText(g, New Rectangle(Bounds.X, Bounds.Y - yMargin, Bounds.Width, yMargin), "", BackBrush, ForeBrush, AlignToRight)
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
        BackBrush.Dispose()
        ForeBrush.Dispose()
    End Sub

    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, ByVal TextBounds As System.Drawing.Rectangle, ByVal Text As String, ByVal BackBrush As System.Drawing.Brush, ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)
        ' DrawString lays the text out in this copy of the rectangle as passed in.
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

        ' Or keeps the right-to-left flag set above while adding NoWrap.
        Format.FormatFlags = Format.FormatFlags Or StringFormatFlags.NoWrap

        g.FillRectangle(BackBrush, TextBounds)
        TextBounds.Offset(0, yMargin)
        TextBounds.Height -= yMargin
        g.DrawString(Text, Me.DataGridTableStyle.DataGrid.Font, ForeBrush, ClipBounds, Format)

        Format.Dispose()
    End Sub
End Class
