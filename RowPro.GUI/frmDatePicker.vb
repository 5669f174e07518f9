''' <summary>
''' Dialog with a 42-cell month grid. Set SelectedDate before showing it, and read SelectedDate once
''' DialogResult is OK.
''' </summary>
Public Class frmDatePicker

    ''' <summary>
    ''' Cell size in pixels. It matches the 32 by 24 size of uclCalButton.
    ''' </summary>
    Const conWidth As Integer = 32
    Const conHeight As Integer = 24

    Dim datSelectedDate As DateTime
    ''' <summary>
    ''' This is the Sunday on or before the 1st of the displayed month. Cell N shows this date plus
    ''' N - 1 days.
    ''' </summary>
    Dim datFirstCalendarDay As DateTime

    Public Sub New()
        'call form representation function
        InitializeComponent()
    End Sub

    Public Property SelectedDate() As DateTime
        Get
            SelectedDate = datSelectedDate
        End Get
        Set(ByVal NewDateTime As DateTime)
            'create form variables that relates to the passed Date and Time
            datSelectedDate = NewDateTime
            ' Kept in step here because GetDayOfMonth reads it while the cells are built on Load.
            datFirstCalendarDay = GetFirstCalendarDay(datSelectedDate)
        End Set
    End Property

    Private Sub frmDatePicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This function initialises the form and displays the current month
        Dim intDay As Integer
        Dim intDayOfWeek As Integer
        'disable showing form in taskbar
        Me.ShowInTaskbar = False
        'get date values and
        lblDate.Text = Format(datSelectedDate, "dddd, d MMMM yyyy")
        intDayOfWeek = Weekday(datSelectedDate)
        ' Six weeks of seven days fit any month: at most six leading days plus 31 days gives 37
        ' cells.
        For intDay = 1 To 42
            'create variables
            Dim objNewCalButton As New uclCalButton(Me)
            With objNewCalButton
                ' Tag is the 1-based cell index that all later lookups use. Tag Mod 7 is 1 in the
                ' Sunday column and 0 in the Saturday column.
                .Tag = intDay
                .lblDay.Text = GetDayOfMonth(intDay)
                .Width = conWidth
                .Height = conHeight
                .Font = New System.Drawing.Font("Arial", 8)
                'highlights weekends thus change font of day of week if saturday or sunday
                Select Case intDay Mod 7
                    Case 0, 1
                        .lblDay.ForeColor = Color.Gray
                    Case Else
                        .lblDay.ForeColor = Color.Black
                End Select
                'Some fancy maths to work out the position of the calendar
                .Left = (((intDay - 1) Mod 7) + 0) * conWidth + 12
                .Top = Math.Ceiling(((intDay - 1) \ 7) + 1) * conHeight + 12
            End With
            'add date values to group
            grpMonth.Controls.Add(objNewCalButton)
        Next intDay
        'change display according to selected Date and Time
        Call ChangeDateDisplay()
    End Sub

    ''' <summary>
    ''' Redraws the grid for the month of datSelectedDate. The matching cell is highlighted through
    ''' SelectDay, which calls back into ChangeDateSelected to clear the other cells.
    ''' </summary>
    Public Sub ChangeDateDisplay()
        Dim objControl As Control
        Dim objCalButton As uclCalButton
        ' This must run before the loop because GetDayOfMonth uses it for the leading days.
        datFirstCalendarDay = GetFirstCalendarDay(datSelectedDate)
        'cycle through date values
        For Each objControl In grpMonth.Controls
            'checks to see if control is instance of uclCalButton
            If TypeOf objControl Is uclCalButton Then
                'assign objCalButton to an objControl
                objCalButton = objControl
                'Show day of month
                objCalButton.lblDay.Text = GetDayOfMonth(objControl.Tag)
                'Is this the currently selected day?
                If objControl.Tag = (DateDiff(DateInterval.Day, datFirstCalendarDay, datSelectedDate) + 1) Then objCalButton.SelectDay(False)
            End If
        Next objControl
        'Show the currently selected Date and Time
        lblDate.Text = Format(datSelectedDate, "dddd, d MMMM yyyy")
        'pass focus back to select button
        btnSelect.Focus()
    End Sub

    ''' <summary>
    ''' Called by a cell with its Tag. It resets the colours of every other cell and derives the
    ''' date from the cell position.
    ''' </summary>
    Public Sub ChangeDateSelected(ByVal intDay As Integer, Optional ByVal blnClose As Boolean = False)
        'change selected Date and Time to the day passed in intDay
        Dim intOldSelectedDay As Integer
        Dim objControl As Control
        Dim objCalButton As uclCalButton
        'cycle through date controls
        For Each objControl In grpMonth.Controls
            'checks to see if control is instance of uclCalButton
            If TypeOf objControl Is uclCalButton Then
                'assign objCalButton to an objControl
                objCalButton = objControl
                'change dates according to day of month
                If objControl.Tag <> intDay Then
                    'Set background and foreground colours
                    objCalButton.lblDay.BackColor = Color.FromKnownColor(KnownColor.Info)
                    Select Case objControl.Tag Mod 7
                        Case 0, 1 'Weekend
                            objCalButton.lblDay.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
                        Case Else
                            objCalButton.lblDay.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                    End Select
                    objCalButton.Selected = False
                Else
                    intOldSelectedDay = objControl.Tag
                End If
            End If
        Next objControl
        ' The date is the first calendar day plus the cell index minus 1. For March 2024 the grid
        ' starts on Sunday 25 February, so cell 9 gives 4 March.
        datSelectedDate = DateAdd(DateInterval.Day, intOldSelectedDay - 1, datFirstCalendarDay)
        lblDate.Text = Format(datSelectedDate, "dddd, d MMMM yyyy")
        ' Setting DialogResult closes a form shown with ShowDialog.
        If blnClose = True Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Public Function GetDayOfMonth(ByVal intDay) As String
        'this function iterates the Date and Time into the correct day of the month and adhering to the month's respective limits
        Dim intDayOfWeek As Integer
        Dim intDaysInMonth As Integer
        ' The weekday of the 1st, with Sunday as 1, is also the index of the cell that holds day
        ' 1.
        intDayOfWeek = Weekday(CDate(Format(datSelectedDate, "1-MMM-yyyy")))
        ' The last day of the month, taken as the day before the 1st of the next month.
        intDaysInMonth = Day(DateAdd(DateInterval.Day, -1, CDate("1-" & Format(DateAdd(DateInterval.Month, 1, datSelectedDate), "MMM") & "-" & Format(datSelectedDate, "yyyy"))))
        ' Cells before the 1st count on from the first calendar day, and cells past the last day
        ' restart at 1. For March 2024, day 1 is in cell 6 and there are 31 days, so cell 1 shows
        ' 25, cell 36 shows 31 and cell 37 shows 1.
        Select Case intDay
            Case Is < intDayOfWeek
                GetDayOfMonth = (Day(datFirstCalendarDay) + intDay) - 1
            Case Is >= (intDayOfWeek + intDaysInMonth)
                GetDayOfMonth = intDay - (intDayOfWeek + intDaysInMonth) + 1
            Case Else
                GetDayOfMonth = intDay - intDayOfWeek + 1
        End Select
    End Function

    Public Function GetFirstCalendarDay(ByVal datDate As DateTime) As DateTime
        'this function gets the first day of the calendar
        Dim datMonthStart As DateTime
        Dim intDayOfWeek As Integer
        'gets the first day of the month
        datMonthStart = CDate(Format(datDate, "1-MMM-yyyy"))
        intDayOfWeek = Weekday(datMonthStart)
        'make sure the first day is a sunday
        Select Case intDayOfWeek
            Case vbSunday
                GetFirstCalendarDay = datMonthStart
            Case Else
                ' Steps back Weekday - 1 days, so a Friday 1st (6) moves back 5 days to the
                ' Sunday.
                GetFirstCalendarDay = DateAdd(DateInterval.Day, 1 - Weekday(datMonthStart), datMonthStart)
        End Select
    End Function

    Private Sub btnMonthReduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonthReduce.Click
        ' DateAdd keeps the day but clips it to the new month's length, so 31 January plus one
        ' month gives the last day of February.
        datSelectedDate = DateAdd(DateInterval.Month, -1, datSelectedDate)
        Call ChangeDateDisplay()
    End Sub
    Private Sub btnMonthIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonthIncrease.Click
        datSelectedDate = DateAdd(DateInterval.Month, 1, datSelectedDate)
        Call ChangeDateDisplay()
    End Sub
    Private Sub btnYearReduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYearReduce.Click
        datSelectedDate = DateAdd(DateInterval.Year, -1, datSelectedDate)
        Call ChangeDateDisplay()
    End Sub
    Private Sub btnYearIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYearIncrease.Click
        datSelectedDate = DateAdd(DateInterval.Year, 1, datSelectedDate)
        Call ChangeDateDisplay()
    End Sub
    Private Sub btnYearReduce10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYearReduce10.Click
        datSelectedDate = DateAdd(DateInterval.Year, -10, datSelectedDate)
        Call ChangeDateDisplay()
    End Sub
    Private Sub btnYearIncrease10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYearIncrease10.Click
        datSelectedDate = DateAdd(DateInterval.Year, 10, datSelectedDate)
        Call ChangeDateDisplay()
    End Sub

End Class
