' Provides three DataGrid column styles that edit session-interval cells through a hosted control:
' a time picker, a pace box and a date-time picker. Each style keeps one hidden picker as a child
' of its grid. Edit places the picker over the cell and loads it from the shared interval
' DataTable. Commit writes the picker's text to the grid's source and a value taken from the
' picker to that table. Abort restores the value saved at Edit, and Paint draws only the source's
' text. Edit must run before Commit, because Edit sets the editing flag and the saved value.
Option Strict Off
Option Explicit On
Public Class DataGridTimePicker
    Inherits TimePicker
#Region "Control Properties"
    Public isInEditOrNavigateMode As Boolean = True
#End Region
End Class

''' <summary>
''' Hosts a DataGridTimePicker for a column whose interval-table cells hold seconds. The table value
''' feeds the picker's Seconds, and the picker's Text is what the grid's own source receives.
''' </summary>
Public Class DataGridTimePickerColumnStyle
    Inherits DataGridColumnStyle

    Private formula As New clsFormula
    ''' <summary>
    ''' Horizontal inset for the editing picker and for the measured width. At 0 the picker covers
    ''' the cell edge to edge.
    ''' </summary>
    Private xMargin As Integer = 0       ' left and right margin
    ''' <summary>
    ''' Pixel strip left clear above the painted text, and added twice to the preferred height.
    ''' </summary>
    Private yMargin As Integer = 1      ' top margin
    Private TimePicker As DataGridTimePicker
    ''' <summary>
    ''' Cell value captured by Edit. RollBack puts it back into the picker on Esc or on a failed
    ''' commit.
    ''' </summary>
    Private OldVal As Decimal
    ''' <summary>
    ''' Set by Edit and cleared by EndEdit. Commit writes nothing while it is False.
    ''' </summary>
    Private InEdit As Boolean = False        ' editing flag
    ''' <summary>
    ''' Table supplied by the caller and indexed by grid row number and MappingName. The same rowNum
    ''' addresses both this table and the grid's CurrencyManager, so both must list rows in the same
    ''' order.
    ''' </summary>
    Private objSessionInterval As DataTable
    ''' <summary>
    ''' The picker starts hidden and limited to the given seconds range. It has no parent until
    ''' SetDataGridInColumn supplies a grid.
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

#Region "necessary functions"
    ''' <summary>
    ''' Restores the saved value first so the picker shows the original. It then hides the picker
    ''' and clears the edit flag with a repaint.
    ''' </summary>
    Protected Overloads Overrides Sub Abort(ByVal rowNum As Integer)
        ' user hit Esc
        RollBack()
        HideTimePicker()
        EndEdit()
    End Sub
    ''' <summary>
    ''' The picker is hidden before the edit check, so every commit removes it. On success the
    ''' display text goes to the grid's source and Seconds goes to the interval table. On any
    ''' exception the picker is rolled back, False is returned and InEdit stays True.
    ''' </summary>
    Protected Overloads Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
        HideTimePicker()
        If Not InEdit Then
            ' not in edit mode, therefore nothing to commit
            Return True
        Else
            Try
                Dim Value As Object = TimePicker.Seconds
                If Me.NullText.Equals(Value) Then Value = Convert.DBNull
                SetColumnValueAtRow(dataSource, rowNum, TimePicker.Text)
                objSessionInterval.Rows(rowNum).Item(Me.MappingName) = Value
            Catch ex As Exception
                RollBack()
                Return False
            End Try
            EndEdit()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Only hides the picker. It neither commits nor clears InEdit, so a later Commit still writes
    ''' the picker's value.
    ''' </summary>
    Protected Overloads Overrides Sub ConcedeFocus()
        TimePicker.Visible = False
    End Sub
    ''' <summary>
    ''' Clears the text, saves the old value and lays the picker over the cell when the cell is
    ''' visible. For an off-screen cell the picker is still sized and loaded but kept hidden.
    ''' Invalidate repaints the cell area beneath the picker.
    ''' </summary>
    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal Rownum As Integer, ByVal bounds As Rectangle, ByVal [ReadOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        TimePicker.Text = String.Empty
        Dim r As Rectangle = bounds
        OldVal = objSessionInterval.Rows(Rownum).Item(Me.MappingName)
        If cellIsVisible Then
            ' With xMargin 2, a cell at X 10 and width 100 would give a picker at X 12 and width
            ' 96. At 0 both stay unchanged.
            bounds.Offset(xMargin, 0)
            bounds.Width -= xMargin * 2
            TimePicker.Bounds = bounds
            TimePicker.Visible = True
        Else
            TimePicker.Bounds = r
            TimePicker.Visible = False
        End If
        TimePicker.Seconds = OldVal
        TimePicker.RightToLeft = Me.DataGridTableStyle.DataGrid.RightToLeft
        TimePicker.Focus()
        If TimePicker.Visible Then DataGridTableStyle.DataGrid.Invalidate(r)
        ' Set after the picker is loaded, so Commit and Abort know an edit is open.
        InEdit = True
    End Sub
    Protected Overloads Overrides Function GetMinimumHeight() As Integer
        Return 8
    End Function
    ''' <summary>
    ''' Plain text without a line break counts as one line. With a 13-pixel font: 1 * 13 + 1 * 2 = 15.
    ''' </summary>
    Protected Overloads Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal Value As Object) As Integer
        ' Counts lines by searching for CRLF from just past each previous hit. The loop runs at
        ' least once, so empty text counts as one line. With one CRLF and a 13-pixel font, the
        ' first search finds it and the second returns -1, giving 2 * 13 + 1 * 2 = 28.
        Dim lines As Integer = 0
        Dim pos As Integer = -1
        Dim s As String = GetText(Value)
        Do
            pos = s.IndexOf(vbCrLf, pos + 1)
            lines += 1
        Loop While pos <> -1
        Return lines * Me.TimePicker.Font.Height + yMargin * 2
    End Function
    Protected Overloads Overrides Function GetPreferredSize(ByVal g As Graphics, ByVal Value As Object) As Size
        ' The measured text is rounded up, then gets both margins plus one pixel for solid grid
        ' lines. Text measuring 40.3 by 12.6 becomes 41 by 13, then 42 wide with solid lines.
        Dim extends As Size = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))
        extends.Width += xMargin * 2 + DataGridTableGridLineWidth
        Return extends
    End Function
    ''' <summary>
    ''' Forwards the call with left-to-right alignment.
    ''' </summary>
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer)
        Paint(g, Bounds, Source, RowNum, False)
    End Sub
    ''' <summary>
    ''' Draws the grid source's value, not the interval table's, in the table style's own colours.
    ''' </summary>
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))

        PaintText(g, Bounds, Text, AlignToRight)
    End Sub
    ''' <summary>
    ''' Uses the brushes the grid passes in instead of the table style colours.
    ''' </summary>
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal BackBrush As Brush, ByVal ForeBrush As Brush, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
    End Sub
    ''' <summary>
    ''' Moves the picker from any previous grid to the new one. Passing Nothing just detaches it.
    ''' </summary>
    Protected Overloads Overrides Sub SetDataGridInColumn(ByVal Value As DataGrid)
        MyBase.SetDataGridInColumn(Value)
        If TimePicker.Parent IsNot Value AndAlso TimePicker.Parent IsNot Nothing Then
            TimePicker.Parent.Controls.Remove(TimePicker)
        End If
        If Value IsNot Nothing Then
            Value.Controls.Add(TimePicker)
        End If
    End Sub
    ''' <summary>
    ''' Reads the interval table rather than Source, and ignores InstantText.
    ''' </summary>
    Protected Overloads Overrides Sub UpdateUI(ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal InstantText As String)
        ' Loads the picker from the stored seconds in the interval table.
        TimePicker.Seconds = CType(objSessionInterval.Rows(RowNum).Item(Me.MappingName), Decimal)
    End Sub
#End Region

#Region "Private Functions"
    Private ReadOnly Property DataGridTableGridLineWidth() As Integer
        Get
            ' One pixel for solid grid lines, otherwise zero. It is used only for the preferred
            ' width.
            Return If(Me.DataGridTableStyle.GridLineStyle = DataGridLineStyle.Solid, 1, 0)
        End Get
    End Property
    ''' <summary>
    ''' Clears the flag and repaints the column so the committed or restored value is drawn.
    ''' </summary>
    Private Sub EndEdit()
        InEdit = False
        Invalidate()
    End Sub
    ''' <summary>
    ''' DBNull shows NullText, Nothing shows an empty string, and anything else shows its ToString.
    ''' </summary>
    Private Function GetText(ByVal Value As Object) As String
        If Value Is Convert.DBNull Then
            Return Me.NullText
        Else
            If Not Value Is Nothing Then
                Return Value.ToString
            Else
                Return String.Empty
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns focus to the grid before hiding, when the picker holds focus, so keyboard input
    ''' stays with the grid.
    ''' </summary>
    Private Sub HideTimePicker()
        If TimePicker.Focused Then
            DataGridTableStyle.DataGrid.Focus()
        End If
        TimePicker.Visible = False
    End Sub
    ''' <summary>
    ''' Resets only the picker. The table and the grid's source are untouched.
    ''' </summary>
    Private Sub RollBack()
        TimePicker.Seconds = OldVal
    End Sub
    ''' <summary>
    ''' Creates and disposes its own brushes from the table style colours. Bounds shift down by
    ''' yMargin, the strip above is filled by drawing empty text, and the text goes below. A cell at
    ''' Y 0 with height 20 gives a strip at Y 0, height 1, and text at Y 1, height 19.
    ''' </summary>
    Private Sub PaintText(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        Dim BackBrush As Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim ForeBrush As Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)
        Bounds.Offset(0, yMargin)
        Bounds.Height -= yMargin
        ' Clear area.
        PaintText(g, _
                  New Rectangle(Bounds.X, Bounds.Y - yMargin, Bounds.Width, yMargin), _
                  String.Empty, BackBrush, ForeBrush, AlignToRight)
        ' Draw text.
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
        BackBrush.Dispose()
        ForeBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the background, then draws the text without wrapping. The text is aligned by the
    ''' column's Alignment and drawn right to left when AlignToRight is True.
    ''' </summary>
    Private Sub PaintText(ByVal g As Graphics, ByVal TextBounds As Rectangle, ByVal Text As String, ByVal BackBrush As Brush, ByVal ForeBrush As Brush, ByVal AlignToRight As Boolean)
        ' We need the text box's text bounds for fixed margins.
        Dim rect As Rectangle = TextBounds
        Dim rectF As New RectangleF(rect.X, rect.Y, rect.Width, rect.Height)
        ' But we need it as a rectangle for DrawString.
        Dim StrFormat As New StringFormat
        If AlignToRight Then StrFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Select Case Me.Alignment
            Case HorizontalAlignment.Left : StrFormat.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Center : StrFormat.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right : StrFormat.Alignment = StringAlignment.Far
        End Select
        ' Or keeps the right-to-left flag set above.
        StrFormat.FormatFlags = StrFormat.FormatFlags Or StringFormatFlags.NoWrap    ' NOWRAP
        ' Draw background.
        g.FillRectangle(BackBrush, rect)
        ' Adjust rectangle for margins.
        rect.Offset(0, yMargin)
        rect.Height -= yMargin
        ' Draw text.
        g.DrawString(Text, Me.DataGridTableStyle.DataGrid.Font, ForeBrush, rectF, StrFormat)
        StrFormat.Dispose()
    End Sub
#End Region
End Class

''' <summary>
''' Pace-box control used as the cell editor.
''' </summary>
Public Class DataGridPacePicker

    Inherits ctlPaceBox

    '--------------------------------------------------------------------------------------\
    '   Note:   Added Property isInEditNavigateMode to track whether the user is navigating
    '           to move on to the next cell or hitting escape to leave editing MOde
#Region "Control Properties"
    Public isInEditOrNavigateMode As Boolean = True
#End Region
End Class

''' <summary>
''' Follows the same editing flow as the time column, but around a pace box. Values pass through
''' Time, the font is fixed, and Edit selects the current text.
''' </summary>
Public Class DataGridPacePickerColumnStyle

    Inherits DataGridColumnStyle

    Private formula As New clsFormula
    Private xMargin As Integer = 0       ' left and right margin
    Private yMargin As Integer = 1      ' top margin
    Private PacePicker As DataGridPacePicker
    ''' <summary>
    ''' Pace value saved by Edit for RollBack.
    ''' </summary>
    Private OldVal As Decimal
    Private InEdit As Boolean = False        ' editing flag
    Private objSessionInterval As DataTable
    ''' <summary>
    ''' The seconds bounds become the pace box's time limits. Two decimal places are shown and a
    ''' zero time is refused.
    ''' </summary>
    Public Sub New(ByRef SessionInterval As DataTable, ByVal MinSeconds As Decimal, ByVal MaxSeconds As Decimal)
        objSessionInterval = SessionInterval
        PacePicker = New DataGridPacePicker
        With PacePicker
            .Visible = False
            .MinTime = MinSeconds
            .MaxTime = MaxSeconds
            .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .DecimalPlaces = 2
            .AllowZeroTime = False
            ' Lifts the inner display box two pixels within the control.
            .txtdisplay.top = .txtdisplay.top - 2
        End With
    End Sub

#Region "User Functions"
    Protected Overloads Overrides Sub Abort(ByVal rowNum As Integer)
        ' user hit Esc
        RollBack()
        HidePacePicker()
        EndEdit()
    End Sub
    ''' <summary>
    ''' Writes PacePicker.Text to the grid's source and Time to the interval table. A failure
    ''' restores the saved pace and returns False without ending the edit.
    ''' </summary>
    Protected Overloads Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
        HidePacePicker()
        If Not InEdit Then
            ' not in edit mode, therefore nothing to commit
            Return True
        Else
            Try
                Dim Value As Object = PacePicker.Time
                If Me.NullText.Equals(Value) Then Value = Convert.DBNull
                'pass the value
                SetColumnValueAtRow(dataSource, rowNum, PacePicker.Text)
                objSessionInterval.Rows(rowNum).Item(Me.MappingName) = Value
            Catch ex As Exception
                RollBack()
                Return False
            End Try
            EndEdit()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Hides the pace box without committing, and InEdit remains set.
    ''' </summary>
    Protected Overloads Overrides Sub ConcedeFocus()
        PacePicker.Visible = False
    End Sub
    ''' <summary>
    ''' Matches the time column's Edit, plus SelectAll after focusing.
    ''' </summary>
    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal Rownum As Integer, ByVal bounds As Rectangle, ByVal [ReadOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        PacePicker.Text = String.Empty
        Dim r As Rectangle = bounds
        OldVal = objSessionInterval.Rows(Rownum).Item(Me.MappingName)
        If cellIsVisible Then
            bounds.Offset(xMargin, 0)
            bounds.Width -= xMargin * 2
            PacePicker.Bounds = bounds
            PacePicker.Visible = True
        Else
            PacePicker.Bounds = r
            PacePicker.Visible = False
        End If
        PacePicker.Time = OldVal
        PacePicker.RightToLeft = Me.DataGridTableStyle.DataGrid.RightToLeft
        PacePicker.Focus()
        ' Selects the whole entry so typed input overwrites the shown pace.
        PacePicker.SelectAll()
        If PacePicker.Visible Then DataGridTableStyle.DataGrid.Invalidate(r)
        InEdit = True
    End Sub
    ''' <summary>
    ''' Rows in this column are at least 21 pixels high, against 8 in the other two columns.
    ''' </summary>
    Protected Overloads Overrides Function GetMinimumHeight() As Integer
        Dim MinimumHeigthTest As Integer = 21
        Dim MinimumHeight As Integer = 21
        Return MinimumHeight
    End Function
    ''' <summary>
    ''' Counts CRLF-separated lines, at least one, times the fixed font's height, plus 2.
    ''' </summary>
    Protected Overloads Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal Value As Object) As Integer
        Dim lines As Integer = 0
        Dim pos As Integer = -1
        Dim s As String = GetText(Value)
        Do
            pos = s.IndexOf(vbCrLf, pos + 1)
            lines += 1
        Loop While pos <> -1
        Return lines * Me.PacePicker.Font.Height + yMargin * 2
    End Function
    Protected Overloads Overrides Function GetPreferredSize(ByVal g As Graphics, ByVal Value As Object) As Size
        Dim extends As Size = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))
        extends.Width += xMargin * 2 + DataGridTableGridLineWidth
        Return extends
    End Function
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer)
        Paint(g, Bounds, Source, RowNum, False)
    End Sub
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))

        PaintText(g, Bounds, Text, AlignToRight)
    End Sub
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal BackBrush As Brush, ByVal ForeBrush As Brush, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))

        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
    End Sub
    ''' <summary>
    ''' Reparents the pace box to the new grid, detaching it when Value is Nothing.
    ''' </summary>
    Protected Overloads Overrides Sub SetDataGridInColumn(ByVal Value As DataGrid)
        MyBase.SetDataGridInColumn(Value)
        If PacePicker.Parent IsNot Value AndAlso PacePicker.Parent IsNot Nothing Then
            PacePicker.Parent.Controls.Remove(PacePicker)
        End If
        If Value IsNot Nothing Then
            Value.Controls.Add(PacePicker)
        End If
    End Sub
    ''' <summary>
    ''' Reloads Time from the interval table, and InstantText is ignored.
    ''' </summary>
    Protected Overloads Overrides Sub UpdateUI(ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal InstantText As String)
        ' Loads the picker from the stored value in the interval table.
        PacePicker.Time = CType(objSessionInterval.Rows(RowNum).Item(Me.MappingName), Decimal)
    End Sub
#End Region

#Region "Private Functions"
    Private ReadOnly Property DataGridTableGridLineWidth() As Integer
        Get
            Return If(Me.DataGridTableStyle.GridLineStyle = DataGridLineStyle.Solid, 1, 0)
        End Get
    End Property
    Private Sub EndEdit()
        InEdit = False
        Invalidate()
    End Sub
    Private Function GetText(ByVal Value As Object) As String
        If Value Is Convert.DBNull Then
            Return Me.NullText
        Else
            If Not Value Is Nothing Then
                Return Value.ToString
            Else
                Return String.Empty
            End If
        End If
    End Function
    ''' <summary>
    ''' Focus goes back to the grid first when the pace box has it, and then the box is hidden.
    ''' </summary>
    Private Sub HidePacePicker()
        If PacePicker.Focused Then
            DataGridTableStyle.DataGrid.Focus()
        End If
        PacePicker.Visible = False
    End Sub
    ''' <summary>
    ''' Restores only the pace box, leaving stored data unchanged.
    ''' </summary>
    Private Sub RollBack()
        PacePicker.Time = OldVal
    End Sub
    ''' <summary>
    ''' Paints with brushes made and disposed here: a yMargin-high background strip at the top, then
    ''' the text one pixel lower.
    ''' </summary>
    Private Sub PaintText(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        Dim BackBrush As Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim ForeBrush As Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)
        Bounds.Offset(0, yMargin)
        Bounds.Height -= yMargin
        ' Clear area.
        PaintText(g, _
                  New Rectangle(Bounds.X, Bounds.Y - yMargin, Bounds.Width, yMargin), _
                  String.Empty, BackBrush, ForeBrush, AlignToRight)
        ' Draw text.
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
        BackBrush.Dispose()
        ForeBrush.Dispose()
    End Sub
    Private Sub PaintText(ByVal g As Graphics, ByVal TextBounds As Rectangle, ByVal Text As String, ByVal BackBrush As Brush, ByVal ForeBrush As Brush, ByVal AlignToRight As Boolean)
        ' We need the text box's text bounds for fixed margins.
        Dim rect As Rectangle = TextBounds
        Dim rectF As New RectangleF(rect.X, rect.Y, rect.Width, rect.Height)
        ' But we need it as a rectangle for DrawString.
        Dim StrFormat As New StringFormat
        If AlignToRight Then StrFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Select Case Me.Alignment
            Case HorizontalAlignment.Left : StrFormat.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Center : StrFormat.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right : StrFormat.Alignment = StringAlignment.Far
        End Select
        StrFormat.FormatFlags = StrFormat.FormatFlags Or StringFormatFlags.NoWrap    ' NOWRAP
        ' Draw background.
        g.FillRectangle(BackBrush, rect)
        ' Adjust rectangle for margins.
        rect.Offset(0, yMargin)
        rect.Height -= yMargin
        ' Draw text.
        g.DrawString(Text, Me.DataGridTableStyle.DataGrid.Font, ForeBrush, rectF, StrFormat)
        StrFormat.Dispose()
    End Sub
#End Region
End Class


''' <summary>
''' Date-time control used as the cell editor.
''' </summary>
Public Class DataGridDateTimePicker
    Inherits DateTimePicker
#Region "Control Properties"
    Public isInEditOrNavigateMode As Boolean = True
#End Region
End Class

''' <summary>
''' Edits a numeric interval-table cell through a DateTimePicker. Edit and RollBack turn the stored
''' value into a Date with formula.SecondstoDate. Commit turns the picked Date back with
''' formula.DatetoSeconds.
''' </summary>
Public Class DataGridDateTimePickerColumnStyle
    Inherits DataGridColumnStyle

    ''' <summary>
    ''' Converter used in both directions between stored values and Date.
    ''' </summary>
    Private formula As New clsFormula
    Private xMargin As Integer = 0       ' left and right margin
    Private yMargin As Integer = 1      ' top margin
    Private DateTimePicker As DataGridDateTimePicker
    ''' <summary>
    ''' Integer, unlike the Decimal in the other two columns, so the table value is converted to
    ''' Integer when Edit assigns it.
    ''' </summary>
    Private OldVal As Integer
    Private InEdit As Boolean = False        ' editing flag
    Private objSessionInterval As DataTable
    ''' <summary>
    ''' Shows the picker as a spin control with the given custom format, limited to MinDate through
    ''' MaxDate.
    ''' </summary>
    Public Sub New(ByRef SessionInterval As DataTable, ByVal CustomFormat As String, ByVal MinDate As Date, ByVal MaxDate As Date)
        objSessionInterval = SessionInterval
        DateTimePicker = New DataGridDateTimePicker
        With DateTimePicker
            .Visible = False
            .MinDate = MinDate
            .MaxDate = MaxDate
            .CustomFormat = CustomFormat
            .Format = DateTimePickerFormat.Custom
            .ShowUpDown = True
        End With
    End Sub

#Region "necessary Functions"
    Protected Overloads Overrides Sub Abort(ByVal rowNum As Integer)
        ' user hit Esc
        RollBack()
        HideDateTimePicker()
        EndEdit()
    End Sub
    ''' <summary>
    ''' The grid's source gets the formatted picker text, while the table gets the picked Date
    ''' converted by DatetoSeconds. Any exception rolls back and returns False.
    ''' </summary>
    Protected Overloads Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
        HideDateTimePicker()
        If Not InEdit Then
            ' not in edit mode, therefore nothing to commit
            Return True
        Else
            Try
                Dim Value As Object = DateTimePicker.Value
                If Me.NullText.Equals(Value) Then Value = Convert.DBNull
                SetColumnValueAtRow(dataSource, rowNum, DateTimePicker.Text)
                objSessionInterval.Rows(rowNum).Item(Me.MappingName) = formula.DatetoSeconds(CType(Value, Date))
            Catch ex As Exception
                RollBack()
                Return False
            End Try
            EndEdit()
            Return True
        End If
    End Function
    Protected Overloads Overrides Sub ConcedeFocus()
        DateTimePicker.Visible = False
    End Sub
    ''' <summary>
    ''' Saves the table value as OldVal, then sets the picker's Value from it after sizing, so the
    ''' picker opens at the stored time.
    ''' </summary>
    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal Rownum As Integer, ByVal bounds As Rectangle, ByVal [ReadOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        DateTimePicker.Text = String.Empty
        Dim r As Rectangle = bounds
        OldVal = objSessionInterval.Rows(Rownum).Item(Me.MappingName)
        If cellIsVisible Then
            bounds.Offset(xMargin, 0)
            bounds.Width -= xMargin * 2
            DateTimePicker.Bounds = bounds
            DateTimePicker.Visible = True
        Else
            DateTimePicker.Bounds = r
            DateTimePicker.Visible = False
        End If
        ' A converted Date outside MinDate to MaxDate makes the DateTimePicker throw when Value is
        ' set.
        DateTimePicker.Value = formula.SecondstoDate(OldVal)
        DateTimePicker.RightToLeft = Me.DataGridTableStyle.DataGrid.RightToLeft
        DateTimePicker.Focus()
        If DateTimePicker.Visible Then DataGridTableStyle.DataGrid.Invalidate(r)
        InEdit = True
    End Sub
    Protected Overloads Overrides Function GetMinimumHeight() As Integer
        Return 8
    End Function
    ''' <summary>
    ''' Lines are counted by CRLF, at least one. Two lines in a 13-pixel font give 28.
    ''' </summary>
    Protected Overloads Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal Value As Object) As Integer
        Dim lines As Integer = 0
        Dim pos As Integer = -1
        Dim s As String = GetText(Value)
        Do
            pos = s.IndexOf(vbCrLf, pos + 1)
            lines += 1
        Loop While pos <> -1
        Return lines * Me.DateTimePicker.Font.Height + yMargin * 2
    End Function
    Protected Overloads Overrides Function GetPreferredSize(ByVal g As Graphics, ByVal Value As Object) As Size
        Dim extends As Size = Size.Ceiling(g.MeasureString(GetText(Value), Me.DataGridTableStyle.DataGrid.Font))
        extends.Width += xMargin * 2 + DataGridTableGridLineWidth
        Return extends
    End Function
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer)
        Paint(g, Bounds, Source, RowNum, False)
    End Sub
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))

        PaintText(g, Bounds, Text, AlignToRight)
    End Sub
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal BackBrush As Brush, ByVal ForeBrush As Brush, ByVal AlignToRight As Boolean)
        Dim Text As String = GetText(GetColumnValueAtRow(Source, RowNum))

        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
    End Sub
    ''' <summary>
    ''' Keeps the picker a child of whichever grid holds the column.
    ''' </summary>
    Protected Overloads Overrides Sub SetDataGridInColumn(ByVal Value As DataGrid)
        MyBase.SetDataGridInColumn(Value)
        If DateTimePicker.Parent IsNot Value AndAlso DateTimePicker.Parent IsNot Nothing Then
            DateTimePicker.Parent.Controls.Remove(DateTimePicker)
        End If
        If Value IsNot Nothing Then
            Value.Controls.Add(DateTimePicker)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other two columns, this reads the grid's source rather than the interval table
    ''' before converting to a Date.
    ''' </summary>
    Protected Overloads Overrides Sub UpdateUI(ByVal Source As CurrencyManager, ByVal RowNum As Integer, ByVal InstantText As String)
        DateTimePicker.Value = formula.SecondstoDate(GetColumnValueAtRow(Source, RowNum))
    End Sub
#End Region

#Region "Private Functions"
    Private ReadOnly Property DataGridTableGridLineWidth() As Integer
        Get
            Return If(Me.DataGridTableStyle.GridLineStyle = DataGridLineStyle.Solid, 1, 0)
        End Get
    End Property
    Private Sub EndEdit()
        InEdit = False
        Invalidate()
    End Sub
    Private Function GetText(ByVal Value As Object) As String
        If Value Is Convert.DBNull Then
            Return Me.NullText
        Else
            If Not Value Is Nothing Then
                Return Value.ToString
            Else
                Return String.Empty
            End If
        End If
    End Function
    ''' <summary>
    ''' Hands focus to the grid before hiding the picker, when the picker holds focus.
    ''' </summary>
    Private Sub HideDateTimePicker()
        If DateTimePicker.Focused Then
            DataGridTableStyle.DataGrid.Focus()
        End If
        DateTimePicker.Visible = False
    End Sub
    ''' <summary>
    ''' Converts OldVal back to a Date for the picker, leaving data untouched.
    ''' </summary>
    Private Sub RollBack()
        DateTimePicker.Value = formula.SecondstoDate(OldVal)
    End Sub
    ''' <summary>
    ''' Clears the top margin strip and draws the text below it, using brushes created for this
    ''' call.
    ''' </summary>
    Private Sub PaintText(ByVal g As Graphics, ByVal Bounds As Rectangle, ByVal Text As String, ByVal AlignToRight As Boolean)
        Dim BackBrush As Brush = New SolidBrush(Me.DataGridTableStyle.BackColor)
        Dim ForeBrush As Brush = New SolidBrush(Me.DataGridTableStyle.ForeColor)
        Bounds.Offset(0, yMargin)
        Bounds.Height -= yMargin
        ' Clear area.
        PaintText(g, _
                  New Rectangle(Bounds.X, Bounds.Y - yMargin, Bounds.Width, yMargin), _
                  String.Empty, BackBrush, ForeBrush, AlignToRight)
        ' Draw text.
        PaintText(g, Bounds, Text, BackBrush, ForeBrush, AlignToRight)
        BackBrush.Dispose()
        ForeBrush.Dispose()
    End Sub
    Private Sub PaintText(ByVal g As Graphics, ByVal TextBounds As Rectangle, ByVal Text As String, ByVal BackBrush As Brush, ByVal ForeBrush As Brush, ByVal AlignToRight As Boolean)
        ' We need the text box's text bounds for fixed margins.
        Dim rect As Rectangle = TextBounds
        Dim rectF As New RectangleF(rect.X, rect.Y, rect.Width, rect.Height)
        ' But we need it as a rectangle for DrawString.
        Dim StrFormat As New StringFormat
        If AlignToRight Then StrFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Select Case Me.Alignment
            Case HorizontalAlignment.Left : StrFormat.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Center : StrFormat.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right : StrFormat.Alignment = StringAlignment.Far
        End Select
        StrFormat.FormatFlags = StrFormat.FormatFlags Or StringFormatFlags.NoWrap    ' NOWRAP
        ' Draw background.
        g.FillRectangle(BackBrush, rect)
        ' Adjust rectangle for margins.
        rect.Offset(0, yMargin)
        rect.Height -= yMargin
        ' Draw text.
        g.DrawString(Text, Me.DataGridTableStyle.DataGrid.Font, ForeBrush, rectF, StrFormat)
        StrFormat.Dispose()
    End Sub
#End Region
End Class
