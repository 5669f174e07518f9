''' <summary>
''' Shows a training plan as a calendar grid of day controls inside a panel, flanked by a
''' week-number column on the left and a weekly-total column on the right. On load, the form's Tag
''' supplies the plan ID. DrawTrainingPlan uses it to read the plan's start date, length, optional
''' days and per-day sessions from the database, then places each day by its weekday offset.
''' SetDayHeader aligns the weekday labels to the same column widths and shades optional days.
''' Printing passes the same Tag to a report viewer.
''' </summary>
Public Class frmTrainingPlanView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " DrawTrainingPlan "

    Private Sub frmTrainingPlanView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tag must already hold the plan ID before the form loads; the panel keeps its own copy.
        Me.pnlTrainingPlan.Tag = Me.Tag
        Call DrawTrainingPlan(Me.Tag)
        ' Drawing runs synchronously, so the loading form stays up until every day control is
        ' placed.
        frmLoading.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.ActiveForm.Close()
    End Sub

    Private Sub SetDayHeader(ByVal DayCtrl As Label, ByVal DayNum As Integer, ByVal OptionalDays As String)
        Dim NewPlanDay As New uclTrainingPlanDay
        ' The throwaway day control only supplies the column width, so headers line up with day
        ' cells; with width 100, DayNum 3 gives x = 60 + 2*100 = 260.
        DayCtrl.Location = New System.Drawing.Point(60 + (DayNum - 1) * NewPlanDay.Size.Width, 10)
        DayCtrl.Size = New System.Drawing.Size(NewPlanDay.Size.Width, 20)
        ' InStr treats DayNum as a digit within OptionalDays, so "67" shades the Saturday and
        ' Sunday headers.
        If InStr(OptionalDays, DayNum) > 0 Then DayCtrl.BackColor = Color.LightGray
    End Sub

    'DrawTrainingPlan
    'Parameter - intTrainingPlanID - a unique training plan ID returned from the database
    Private Sub DrawTrainingPlan(ByVal intTrainingPlanID As Integer)
        Dim cmd As OleDb.OleDbCommand
        Dim dtStartDateOfTrainingPlan As Date
        Dim day As Integer
        Dim StartDateDay As Object
        Dim intTotalDaysInTrainingPlan As Integer
        Dim total As Integer
        Dim intWeekCount As Integer
        intWeekCount = 1
        Dim EventTypeID As conEventType
        Dim strOptionalDays As String

        Cursor.Current = Cursors.WaitCursor

        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(DBConnectionString)

        cmd = New OleDb.OleDbCommand(sqlStartDateOfTrainingPlan, cn)
        cmd.Parameters.Clear()
        cmd.Parameters.Add("@TrainingPlanID", OleDb.OleDbType.Numeric).Value = intTrainingPlanID
        cn.Open()

        dtStartDateOfTrainingPlan = cmd.ExecuteScalar
        ' Gives 0 for Monday through 6 for Sunday, the grid column of the plan's first day.
        StartDateDay = Weekday(dtStartDateOfTrainingPlan, FirstDayOfWeek.Monday) - 1

        ' The same command and its @TrainingPlanID parameter are reused for each query; OleDb
        ' binds parameters by position, so the plan ID stays first and Day second.
        cmd.CommandText = sqlTotalDaysInTrainingPlan
        intTotalDaysInTrainingPlan = cmd.ExecuteScalar

        ' Null optional days come back as an empty string, since assigning DBNull to a String
        ' would throw.
        cmd.CommandText = "SELECT IIF(ISNULL(OptionalDays),'',OptionalDays) AS OptionalDays from TrainingPlan where TrainingPlanID=@TrainingPlanID"
        strOptionalDays = cmd.ExecuteScalar

        cmd.CommandText = sqlTrainingDayInfo
        cmd.Parameters.Add("Day", OleDb.OleDbType.Numeric).Value = 1

        Dim dr As OleDb.OleDbDataReader

        Dim NewPlanDay As uclTrainingPlanDay
        Dim NewPlanWeek As uclTrainingPlanWeek
        ' The end date is start plus total days minus one; a 28-day plan from 1 Mar ends 28 Mar.
        Me.Text = "RowPro Training Plan for " & clsUser.FirstNames & " " & clsUser.Surname & _
            " (" & Format(dtStartDateOfTrainingPlan, "d MMM yyyy") & " - " & Format(DateAdd(DateInterval.Day, intTotalDaysInTrainingPlan - 1, dtStartDateOfTrainingPlan), "d MMM yyyy") & ")"
        NewPlanDay = New uclTrainingPlanDay
        NewPlanWeek = New uclTrainingPlanWeek

        ' Insert day header
        Call SetDayHeader(LabMonday, 1, strOptionalDays)
        Call SetDayHeader(LabTuesday, 2, strOptionalDays)
        Call SetDayHeader(LabWednesday, 3, strOptionalDays)
        Call SetDayHeader(LabThursday, 4, strOptionalDays)
        Call SetDayHeader(LabFriday, 5, strOptionalDays)
        Call SetDayHeader(LabSaturday, 6, strOptionalDays)
        Call SetDayHeader(LabSunday, 7, strOptionalDays)
        LabTotal.Location = New System.Drawing.Point(70 + 7 * NewPlanDay.Size.Width, 10)
        LabTotal.Size = New System.Drawing.Size(NewPlanWeek.Size.Width, 20)
        LabWeek.Location = New System.Drawing.Point(10, 10)
        LabWeek.Size = New System.Drawing.Size(NewPlanWeek.Size.Width, 20)

        For day = 1 To intTotalDaysInTrainingPlan
            NewPlanDay = New uclTrainingPlanDay
            cmd.Parameters("Day").Value = day
            dr = cmd.ExecuteReader
            With NewPlanDay
                ' A day may return several rows: later rows overwrite the labels, but every row
                ' adds to the weekly total.
                While dr.Read()
                    .BackColor = Color.FromArgb(dr("Color"))
                    .lblRest.Visible = False
                    .lblRest.BringToFront()
                    .lblSessionType.Text = dr("TrainingType")
                    .lblRowType.Text = dr("Duration") & IIf(dr("EventTypeID") = 1, "m", "min")
                    .lblTotalTime.Text = IIf(dr("IntervalReps") = 0, "", dr("RowDescription"))

                    ' The first row read after a reset fixes the unit for the whole week; it is
                    ' cleared again when the week's total is written.
                    If EventTypeID = 0 Then EventTypeID = dr("EventTypeID")
                    If EventTypeID = conEventType.Distance Then
                        If dr("EventTypeID") = 1 Then
                            total += dr("Duration")
                        Else
                            ' In a distance week, rows whose EventTypeID is not 1 are scaled by
                            ' 222 before adding; rows with EventTypeID 1 add their raw duration.
                            total += dr("Duration") * 222
                        End If
                    Else
                        total += dr("Duration")
                    End If

                End While
                dr.Close()
                ' The cell index is day + StartDateDay - 1, with column = index Mod 7 and row =
                ' index \ 7; with a Wednesday start (2), day 6 gives index 7, which is column 0,
                ' row 1.
                .Location = New System.Drawing.Point(60 + (((day + StartDateDay - 1) Mod 7) * .Size.Width), 36 + (((day + StartDateDay - 1) \ 7) * .Size.Height))
                .Tag = day

                ' A week-number control starts each Monday row, and also the first row when the
                ' plan begins mid-week.
                If (((day + StartDateDay - 1) Mod 7 = 0) Or (day = 1)) Then
                    'Week Number
                    NewPlanWeek = New uclTrainingPlanWeek
                    With NewPlanWeek
                        .BackColor = colTrainingPlanWeek
                        .lblWeekNo.Text = intWeekCount
                        If day = 1 Then
                            ' For day 1 the offset is -StartDateDay, so the label shows that
                            ' week's Monday; a Wednesday start goes back two days.
                            .lblWeekInfo.Text = Format(DateAdd(DateInterval.Day, (day - StartDateDay - 1), dtStartDateOfTrainingPlan), "d MMM")
                        Else
                            .lblWeekInfo.Text = Format(DateAdd(DateInterval.Day, day - 1, dtStartDateOfTrainingPlan), "d MMM")
                        End If

                        .Location = New System.Drawing.Point(10, 36 + (((day + StartDateDay - 1) \ 7) * NewPlanDay.Size.Height))

                    End With
                    pnlTrainingPlan.Controls.Add(NewPlanWeek)
                End If

                'Weekly Total
                If (((day + StartDateDay - 1) Mod 7 = 6) Or (day = intTotalDaysInTrainingPlan)) Then
                    NewPlanWeek = New uclTrainingPlanWeek
                    With NewPlanWeek
                        .BackColor = colTrainingPlanWeekTotal
                        .lblWeekNo.Text = intWeekCount
                        .lblWeekInfo.Text = total
                        .Location = New System.Drawing.Point(70 + 7 * NewPlanDay.Size.Width, 36 + (((day + StartDateDay - 1) \ 7) * NewPlanDay.Size.Height))
                    End With
                    ' Clearing the total and unit here keeps each week's sum separate.
                    total = 0
                    EventTypeID = 0
                    intWeekCount = intWeekCount + 1
                    pnlTrainingPlan.Controls.Add(NewPlanWeek)
                End If

            End With
            pnlTrainingPlan.Controls.Add(NewPlanDay)
            ' The child index follows the day number, which sets the day's order among the panel's
            ' controls.
            pnlTrainingPlan.Controls.SetChildIndex(NewPlanDay, day)
        Next
        cn.Close()
        Cursor.Current = Cursors.Default

    End Sub

#End Region

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim fPrint As New frmReportViewer
        ' The plan ID comes from Tag, as when the form was drawn.
        fPrint.PrintPlan(Me.Tag, 1)
    End Sub

End Class
