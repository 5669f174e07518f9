''' <summary>
''' Date-time picker that carries the edit-or-navigate flag, defaulting to True. A part typed past
''' MinDate..MaxDate, a held up-down button stepping past it, or a day past it from the drop-down
''' calendar leaves the value at the nearest end, as Windows' picker does.
''' </summary>
Public Class DataGridDateTimePicker
    Inherits System.Windows.Forms.DateTimePicker

    Public isInEditOrNavigateMode As Boolean = True

    ''' <summary>
    ''' The range the owner set, saved when WndProc widens MinDate and MaxDate and written back by
    ''' CloseRange; OnValueChanged clamps to these while a held button or the calendar is active.
    ''' </summary>
    Private Min, Max As Date
    ''' <summary>
    ''' Opened is True while the range is widened. Held marks a mouse press in up-down mode and
    ''' Dropped an open calendar; while either is True the range stays widened after WndProc
    ''' returns, until OnMouseUp or OnGotFocus closes it.
    ''' </summary>
    Private Opened, Held, Dropped As Boolean

    ' Mono's picker sets a typed or stepped part through Value, which throws ArgumentOutOfRangeException
    ' past the range. It steps a held up-down button from a timer, and its drop-down calendar sets the
    ' day that it steps to or that is clicked, both outside WndProc. So the range is opened while a
    ' message is handled, the button is held or the calendar is down: setting it back brings a typed
    ' value within it, and a held button or the calendar stops at its end, as Windows' picker does.
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Only the outermost call widens and later restores the range. A message handled inside
        ' another one finds Opened already True, so it neither overwrites Min and Max with the
        ' widened limits nor closes the range early.
        Dim Opening As Boolean = Not Opened
        If Opening Then Min = MinDate : Max = MaxDate : MinDate = MinimumDateTime : MaxDate = MaximumDateTime : Opened = True
        Try
            MyBase.WndProc(m)
        Finally
            ' Finally restores the range even when the base handler throws. OnMouseDown and the
            ' DropDown handler run inside MyBase.WndProc, so Held or Dropped is already set here
            ' for the message that starts a hold or opens the calendar, and the range is left
            ' open.
            If Opening AndAlso Not (Held OrElse Dropped) Then CloseRange()
        End Try
    End Sub

    Private Sub CloseRange()
        ' Restoring the limits makes the picker move a value outside them to the nearest end.
        ' OnMouseUp and OnGotFocus clear Held or Dropped before calling this, so a ValueChanged
        ' raised by that move goes straight to the base handler.
        Opened = False : MaxDate = Max : MinDate = Min
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' True only in up-down mode, where a press may be on the buttons that go on stepping after
        ' this message ends.
        Held = ShowUpDown
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The base handler runs first, with the range still widened, before the hold ends and the
        ' range is put back.
        MyBase.OnMouseUp(e)
        If Held Then Held = False : CloseRange()
    End Sub

    ' Mono raises DropDown from the picker's own messages and no CloseUp: the calendar, when it closes,
    ' gives the focus back to the picker.
    Private Sub DropDownOpensRange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DropDown
        Dropped = True
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        ' Only the first focus gain after a drop-down closes the range; focus arriving with no
        ' calendar open changes nothing.
        If Dropped Then Dropped = False : CloseRange()
    End Sub

    Protected Overrides Sub OnValueChanged(ByVal e As System.EventArgs)
        ' Out-of-range values are caught here only during a hold or an open calendar; a value
        ' typed inside WndProc passes on as is, and CloseRange pulls it into range. Example: range
        ' 01:00 to 02:00, the held up button steps to 02:01, and Value is set to 02:00; that set
        ' raises ValueChanged again, now in range, so handlers see 02:00 and never 02:01.
        If (Held OrElse Dropped) AndAlso (Value < Min OrElse Value > Max) Then
            Value = If(Value < Min, Min, Max)
            ' A synthetic left-button release ends the hold through the same path as a real one,
            ' clearing Held and restoring the range.
            If Held Then OnMouseUp(New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
        Else
            MyBase.OnValueChanged(e)
        End If
    End Sub
End Class

''' <summary>
''' Edits a time cell with the picker while mirroring it into objSessionInterval as seconds. Edit
''' reads the seconds from that table, and Commit writes the picker's formatted text into the grid
''' cell and the converted seconds into the table. Both index the table by grid row number, so its
''' rows must stay in the grid's order.
''' </summary>
Public Class DataGridDateTimePickerColumnStyle
    Inherits System.Windows.Forms.DataGridColumnStyle

    Private formula As New clsFormula
    ''' <summary>
    ''' With xMargin 0 the picker is exactly as wide as the cell; yMargin is the one-pixel band
    ''' painted above the text and added to the preferred height.
    ''' </summary>
    Private xMargin As Integer = 0
    Private yMargin As Integer = 1
    Private DateTimePicker As DataGridDateTimePicker
    ''' <summary>
    ''' Seconds read at Edit and put back into the picker by RollBack; it is 0 until the first Edit.
    ''' </summary>
    Private OldVal As Integer
    ''' <summary>
    ''' Commit writes only while this is True. Edit sets it last and EndEdit clears it; a failed
    ''' Commit leaves it True.
    ''' </summary>
    Private InEdit As Boolean = False
    Private objSessionInterval As DataTable

    ''' <summary>
    ''' MinDate is set before MaxDate, so MinDate must not be past the picker's default MaxDate, and
    ''' MaxDate must not be before MinDate, or a setter throws. These limits are the range the
    ''' picker saves and restores around its messages.
    ''' </summary>
    Public Sub New(ByRef SessionInterval As DataTable, ByVal CustomFormat As String, _
        ByVal MinDate As DateTime, ByVal MaxDate As DateTime)
        objSessionInterval = SessionInterval
        DateTimePicker = New DataGridDateTimePicker()
        With DateTimePicker
            .Visible() = False
            .MinDate = MinDate
            .MaxDate = MaxDate
            .CustomFormat = CustomFormat
            .Format = System.Windows.Forms.DateTimePickerFormat.Custom
            .ShowUpDown = True
        End With
    End Sub
    '###################################################################################################################
    Protected Overrides Sub Abort(ByVal RowNum As Integer)
        ' The picker goes back to the saved seconds before it is hidden; then the edit ends. The
        ' cell and objSessionInterval are not touched.
        RollBack()
        HideDateTimePicker()
        EndEdit()
    End Sub
    '###################################################################################################################
    Protected Overrides Function Commit(ByVal DataSource As System.Windows.Forms.CurrencyManager, _
            ByVal RowNum As Integer) As Boolean
        ' Hides on every Commit, even outside an edit, and hands focus back to the grid if the
        ' picker held it.
        HideDateTimePicker()

        If InEdit = False Then
            Return True
        End If

        Try
            Dim newValue As Object = DateTimePicker.Value
            If NullText.Equals(newValue) Then 'Me.NullText is some Text
                newValue = Convert.DBNull
                Console.WriteLine("NullText:", NullText.ToString)
            End If
            ' The cell gets the text in the picker's CustomFormat, not the Date; Paint later shows
            ' that text.
            SetColumnValueAtRow(DataSource, RowNum, DateTimePicker.Text)

            ' Any exception from either write, such as a RowNum past the table's last row, goes to
            ' the Catch.
            objSessionInterval.Rows(RowNum).Item(MappingName) = formula.DatetoSeconds(CDate(newValue))
        Catch e As Exception
            ' The picker returns to OldVal and False goes back to the grid; EndEdit is skipped, so
            ' InEdit stays True.
            RollBack()
            Return False
        End Try

        EndEdit()
        Return True
    End Function
    '###################################################################################################################
    Protected Overrides Sub ConcedeFocus()
        ' Only hides the picker; the edit stays open and nothing is written or rolled back.
        DateTimePicker.Visible() = False
    End Sub
    '###################################################################################################################
    Protected Overrides Sub Edit(ByVal Source As System.Windows.Forms.CurrencyManager, _
            ByVal Rownum As Integer, ByVal Bounds As System.Drawing.Rectangle, _
            ByVal [ReadOnly] As Boolean, ByVal InstantText As String, ByVal CellIsVisible As Boolean)
        'Clear the prepopulated value in DateTimePicker.  We will set it as needed.
        DateTimePicker.Text = String.Empty

        Dim oldBounds As Rectangle = Bounds
        ' The starting value comes from objSessionInterval at the same row index, not from the
        ' grid cell; CInt throws if that item is DBNull or not numeric.
        OldVal = CInt(objSessionInterval.Rows(Rownum).Item(MappingName))

        If CellIsVisible Then
            ' With xMargin 2, a cell at x 10 and 100 wide would put the picker at x 12 and 96
            ' wide; with 0 it matches the cell.
            Bounds.Offset(xMargin, 0)
            Bounds.Width -= xMargin * 2
            DateTimePicker.Bounds = Bounds
            DateTimePicker.Visible = True
        Else
            DateTimePicker.Bounds = oldBounds
            DateTimePicker.Visible = False
        End If

        ' This runs outside WndProc, so the range is not widened. The seconds must convert to a
        ' time within the constructor's MinDate..MaxDate, or the Value setter throws.
        DateTimePicker.Value = formula.SecondstoDate(OldVal)

        DateTimePicker.RightToLeft = Me.DataGridTableStyle.DataGrid.RightToLeft

        DateTimePicker.Focus()

        If DateTimePicker.Visible Then
            Me.DataGridTableStyle.DataGrid.Invalidate(oldBounds)
        End If

        ' Set last, so an exception earlier in Edit leaves Commit with nothing to write.
        InEdit = True
    End Sub
    '###################################################################################################################
    Protected Overrides Function GetMinimumHeight() As Integer
        'The minimium height is 7.  To allow for more space (and so it looks right),
        'we initialize the control 8 (see constructor above).
        Return 8
    End Function
    '###################################################################################################################
    Protected Overrides Function GetPreferredHeight(ByVal g As System.Drawing.Graphics, _
            ByVal Value As Object) As Integer

        'This is based on number of lines in the string -- not currently using this method in Day Grid.
        Dim pos As Integer = -1
        ' Counts one line per vbCrLf plus one. For "a" & vbCrLf & "b" a break is found at 1 and
        ' none from 2, so Count is 2 and the height is two font heights plus yMargin. An empty
        ' string counts as one line.
        Dim Count As Integer = 0
        Dim strText As String = GetText(Value)

        Do
            pos = strText.IndexOf(vbCrLf, pos + 1)
            Count += 1
        Loop While Not (pos = -1)
        Return Count * Me.DataGridTableStyle.DataGrid.Font.Height + yMargin
    End Function
    '###################################################################################################################
    Protected Overrides Function GetPreferredSize(ByVal g As System.Drawing.Graphics, _
            ByVal Value As Object) As System.Drawing.Size
        'same service as measurestring()
        Dim sz As New Size
        sz = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))

        ' Adds both margins and one pixel for a solid grid line; a measured 57.3 rounds up to 58
        ' and becomes 59.
        sz.Width += xMargin * 2 + DataGridTableGridLineWidth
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

        ' Paints the cell's own value, which after a commit is the formatted text, not the seconds
        ' in objSessionInterval.
        Dim strText As String = GetText(Me.GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, strText, AlignToRight)
    End Sub
    '###################################################################################################################
    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, _
            ByVal Bounds As System.Drawing.Rectangle, ByVal Source As System.Windows.Forms.CurrencyManager, _
            ByVal RowNum As Integer, ByVal BackBrush As System.Drawing.Brush, _
            ByVal ForeBrush As System.Drawing.Brush, ByVal AlignToRight As Boolean)

        Dim strText As String = GetText(Me.GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, strText, BackBrush, ForeBrush, AlignToRight)
    End Sub
    '###################################################################################################################
    Protected Overrides Sub SetDataGridInColumn(ByVal Value As System.Windows.Forms.DataGrid)
        ' Base call first; then the picker moves to the new grid's Controls. It is removed only
        ' from a different parent, and a Nothing grid just detaches it.
        MyBase.SetDataGridInColumn(Value)

        If DateTimePicker.Parent IsNot Value AndAlso DateTimePicker.Parent IsNot Nothing Then
            DateTimePicker.Parent.Controls.Remove(DateTimePicker)
        End If

        If Value IsNot Nothing Then
            Value.Controls.Add(DateTimePicker)
        End If
    End Sub
    '###################################################################################################################
    Protected Overrides Sub UpdateUI(ByVal Source As System.Windows.Forms.CurrencyManager, _
            ByVal RowNum As Integer, ByVal InstantText As String)

        ' Only a numeric cell value is read as seconds; text, such as what Commit writes, leaves
        ' the picker as it is.
        If IsNumeric(GetColumnValueAtRow(Source, RowNum)) Then
            'convert integer time to datetime
            DateTimePicker.Value = formula.SecondstoDate(CInt(GetColumnValueAtRow(Source, RowNum)))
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
    Private Sub HideDateTimePicker()
        ' Focus goes back to the grid before the picker hides, so keyboard input stays with the
        ' grid.
        If DateTimePicker.Focused Then Me.DataGridTableStyle.DataGrid.Focus()
        DateTimePicker.Visible = False
    End Sub
    '###################################################################################################################
    Private Sub RollBack()
        ' Restores only the picker's value; the cell and objSessionInterval are left as they are.
        DateTimePicker.Value() = formula.SecondstoDate(OldVal)
    End Sub
    '###################################################################################################################
    Private Overloads Sub PaintText(ByVal g As System.Drawing.Graphics, _
             ByVal Bounds As System.Drawing.Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        Dim back As Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim fore As Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)

        ' Splits the cell: at Y 20 with height 16, the text goes at Y 21 with height 15, and the
        ' first call fills the band at Y 20 with the back colour.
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

        ' Maps the column's Alignment onto the format; with right-to-left text, Near is the right
        ' edge.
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
