''' <summary>
''' Shows one day of a training plan as a dialog. The ShowDialog overload reads the day from the
''' database, fills the uclTrainingPlanDay panel and the form's labels, and saves the session
''' figures in the form-level fields. The print handler later reads those fields and rebuilds the
''' session as warm-up, work, easy and warm-down rows for frmReportViewer. The overload must be used
''' instead of the plain ShowDialog, because only it loads the data before calling the base
''' ShowDialog with frmMain as owner. An optional countdown closes the form by itself, and the
''' show-more button swaps the form between two heights.
''' </summary>
Public Class frmTrainingPlanDayDetails

    Dim objTrainingPlanDay As New uclTrainingPlanDay
    Dim gvstrHRBand As String
    Dim gvstrSRRange As String
    Dim gvintIntervals As Integer
    Dim gvintRestDuration As Integer ' rest duration in seconds
    ''' <summary>
    ''' When printing, this is subtracted from the remaining session length: as is for event type 1,
    ''' and divided by 60 for type 2, whose lengths are shown in minutes.
    ''' </summary>
    Dim gvintIntervalDuration As Integer
    Dim gvintSessionDuration As Integer
    ''' <summary>
    ''' Type 1 labels durations with "m" and any other value with "min", but FormatDuration only
    ''' formats types 1 and 2.
    ''' </summary>
    Dim gvintEvenTypeId As Integer
    Dim gvintFocusId As Integer
    ''' <summary>
    ''' Set by ShowDialog before the form loads, so the Load handler can expand the form straight
    ''' away.
    ''' </summary>
    Dim gvboolShowMore As Boolean

    Dim formula As New clsFormula
    ''' <summary>
    ''' Ticks left before the form closes itself, taken from clsUser.AutoAdvance.
    ''' </summary>
    Private intCountdown As Integer

    ''' <summary>
    ''' Shows the count first and decrements after, so the form closes on the tick that shows 0;
    ''' with AutoAdvance 3 the button reads 3, 3, 2, 1, 0 and the form closes on the fourth tick.
    ''' </summary>
    Private Sub tmrCountdown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCountdown.Tick
        btnClose.Text = "Close (" & intCountdown & ")"
        If intCountdown = 0 Then
            tmrCountdown.Stop()
            Me.Close()
        Else
            intCountdown = intCountdown - 1
        End If
    End Sub

    ''' <summary>
    ''' Each row the reader returns overwrites the same fields and labels, so with several rows the
    ''' last one wins; the reader and connection are closed in Finally even if reading a row fails.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal PlanId As Integer, ByVal PlanDay As Integer, Optional ByVal ShowMore As Boolean = False) As System.Windows.Forms.DialogResult

        Dim cn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim cmd As New OleDb.OleDbCommand(sqlTrainingDayInfo, cn)
        Dim rdr As OleDb.OleDbDataReader = Nothing

        gvboolShowMore = ShowMore

        ' OleDb binds parameters by position, so these must be added in the order the placeholders
        ' appear in sqlTrainingDayInfo.
        cmd.Parameters.Clear()
        cmd.Parameters.Add("@TemplateID", OleDb.OleDbType.Numeric).Value = PlanId
        cmd.Parameters.Add("@Day", OleDb.OleDbType.Numeric).Value = PlanDay

        cn.Open()
        Try
        rdr = cmd.ExecuteReader()
        Do While rdr.Read()

            With objTrainingPlanDay
                ' Set Backcolor and the LblTotalTime (which is the rowtype and duration in meters.
                gvintEvenTypeId = rdr("EventTypeID")
                ' The stored integer is read as a packed ARGB colour value.
                .BackColor = Color.FromArgb(rdr("Color"))
                .lblRest.Visible = False

                gvintRestDuration = rdr("IntervalRest")
                ' Raise the recovery panel
                .lblRest.BringToFront()
                .lblSessionType.Text = rdr("TrainingType")

                gvintIntervalDuration = rdr("IntervalDuration")
                ' A Duration of 2000 with event type 1 shows "2000m", and 30 with any other type
                ' shows "30min".
                .lblRowType.Text = rdr("Duration") & IIf(gvintEvenTypeId = 1, "m", "min")
                gvintSessionDuration = rdr("Duration")


                ' Sessions with zero interval reps get an empty total-time label instead of the
                ' row description.
                .lblTotalTime.Text = IIf(rdr("IntervalReps") = 0, "", rdr("RowDescription"))
                gvintIntervals = rdr("IntervalReps")
                gvstrHRBand = IIf(rdr("HRBand") Is System.DBNull.Value, "", rdr("HRBand"))
                gvstrSRRange = rdr("SRRange")

            End With
            ' The test is true for zero reps too, so any non-negative rep count gets a pattern
            ' description and image.
            If rdr("IntervalReps") >= 0 Then
                LblPattern.Text = rdr("RowDescription")
                setPatternImage(rdr("TrainingType"), rdr("IntervalReps"))
            End If
            PanDay.Controls.Add(objTrainingPlanDay)


            gvintFocusId = rdr("TrainingFocusID")

            ' Scheduled date is StartDate plus Day - 1 days, so day 1 falls on the start date and
            ' day 8 a week later; the print handler uses it as the day's date.
            Me.Tag = Format(DateAdd(DateInterval.Day, rdr("Day") - 1, rdr("StartDate")), "d MMMM, yyyy")

            LblDetails.Text = rdr("Details")
            LblTips.Text = rdr("Tips")

            LblEmphasis.Text = IIf(rdr("Emphasis") Is System.DBNull.Value, "", rdr("Emphasis"))
            If rdr("HRBand") Is System.DBNull.Value Then
                LblHRBand.Text = " "
                lblHRBandEasy.Text = " "
            Else
                LblHRBand.Text = clsUser.Heartrates.LowerHR(CStr(rdr("HRBand"))) & " - " & clsUser.Heartrates.UpperHR(CStr(rdr("HRBand")))
                ' The easy heart-rate range only applies when there is rest between intervals.
                If gvintRestDuration = 0 Then
                    lblHRBandEasy.Text = ""
                Else
                    lblHRBandEasy.Text = clsUser.Heartrates.LowerHR("LS") & " - " & clsUser.Heartrates.UpperHR("LS")
                End If
            End If

            ' Week number from the plan day: days 1 to 7 give week 1, and day 15 gives (14 \ 7) +
            ' 1 = 3.
            Dim intWeek As Integer = (rdr("Day") - 1) \ 7 + 1
            ' get the mental effort
            Dim strMentalEffort As String = Mid(rdr("MentalEffort"), intWeek, 1)
            ' MentalEffort holds one letter per week; when the week is past the end of the string,
            ' Mid returns an empty string and the label is cleared.
            If strMentalEffort = "L" Then
                lblMentalEffort.Text = MLString.ml_string(1289, "Low")
                LblDetails.Text = LblDetails.Text & vbCrLf & MLString.ml_string(1288, "Mentally - relax and don't work at it, just go through the motions and let it happen.")
            ElseIf strMentalEffort = "M" Then
                lblMentalEffort.Text = MLString.ml_string(741, "Medium")
                LblDetails.Text = LblDetails.Text & vbCrLf & MLString.ml_string(1287, "Mentally - be diligent, but take your time and don’t push it too hard.")
            ElseIf strMentalEffort = "H" Then
                lblMentalEffort.Text = MLString.ml_string(181, "Hard")
                LblDetails.Text = LblDetails.Text & vbCrLf & MLString.ml_string(1286, "Mentally - you need to be very focused, and starting to push yourself.")
            Else
                lblMentalEffort.Text = ""
            End If

            ' get the meso cycle
            Dim strMesoCycle As String = Mid(rdr("MesoCycle"), intWeek, 1)
            ' MesoCycle also holds one letter per week; letters other than B and R leave the week
            ' label and tips as they were.
            If strMesoCycle = "B" Then
                LblWeek.Text = MLString.ml_string(1285, "Build")
                LblTips.Text = LblTips.Text & vbCrLf & MLString.ml_string(1284, "This is a Build week where the workload and intensity are higher to create performance improvements, so put in the work to get the results.")
            ElseIf strMesoCycle = "R" Then
                LblWeek.Text = MLString.ml_string(648, "Recovery")
                LblTips.Text = LblTips.Text & vbCrLf & MLString.ml_string(1283, "This is a Recovery week where the workload is lower to allow your body to recover from the previous ""build"" weeks, so don’t push yourself.")
            End If


            If rdr("HRBand") Is System.DBNull.Value Then
                lblPaceBand.Text = ""
                lblPaceBandEasy.Text = ""
            ElseIf clsUser.Heartrates.UpperPace(CStr(rdr("HRBand"))) = 0 Then
                lblPaceBand.Text = ""
                lblPaceBandEasy.Text = ""
            Else
                ' Paces are millisecond values turned into display text by MillisecondsToString.
                lblPaceBand.Text = (formula.MillisecondsToString(CDec(clsUser.Heartrates.LowerPace(CStr(rdr("HRBand")))), 0)) & " - " & (formula.MillisecondsToString(CDec(clsUser.Heartrates.UpperPace(CStr(rdr("HRBand")))), 0))
                If gvintRestDuration = 0 Then
                    lblPaceBandEasy.Text = ""
                Else
                    lblPaceBandEasy.Text = (formula.MillisecondsToString(CDec(clsUser.Heartrates.LowerPace("LS")), 0)) & " - " & (formula.MillisecondsToString(CDec(clsUser.Heartrates.UpperPace("LS")), 0))
                End If
            End If

            ' Whether StrokeRate is null decides if the stroke labels are shown, but their text
            ' comes from SRRange and EasyRange.
            If rdr("StrokeRate") Is System.DBNull.Value Then
                LblStrokeBand.Text = ""
                lblStrokeBandEasy.Text = ""
            Else
                LblStrokeBand.Text = rdr("SRRange")
                If gvintRestDuration = 0 Then
                    lblStrokeBandEasy.Text = ""
                Else
                    lblStrokeBandEasy.Text = rdr("EasyRange")
                End If
            End If
            If gvintEvenTypeId = 1 Then
                ' Distance workout
                LblTitle.Text = Format(rdr("Duration"), "#,##0") & "m " & rdr("Title")
            Else
                LblTitle.Text = rdr("Duration") & "min " & rdr("Title")
            End If
            ' The bare title, without the duration prefix, is kept for the work rows of the
            ' printed table.
            LblTitle.Tag = rdr("Title")
            Me.Text = MLString.ml_string(1282, "RowPro Training Plan Session scheduled ") & Format(DateAdd(DateInterval.Day, rdr("Day") - 1, rdr("StartDate")), "d MMMM, yyyy")

        Loop
        Finally
        If rdr IsNot Nothing Then rdr.Close()
        cn.Close()
        End Try

        ' The countdown only runs when AutoAdvance is positive; otherwise the form stays open
        ' until closed.
        If clsUser.AutoAdvance > 0 Then
            intCountdown = clsUser.AutoAdvance
            tmrCountdown.Enabled = True
            btnClose.Text = "Close (" & intCountdown & ")"
        End If

        Return Me.ShowDialog(frmMain)

    End Function
    ''' <summary>
    ''' Loads ProfileST{reps}.bmp for type "ST" and Profile{reps}.bmp for any other type from
    ''' dirProfiles; for example "ST" with 4 reps looks for ProfileST4.bmp.
    ''' </summary>
    Private Sub setPatternImage(ByVal Type As String, ByVal reps As Integer)
        ' Used for intervals and simple templates
        Select Case Type
            Case "ST"
                ' The pattern stays empty when the Profiles folder has no bitmap for this rep
                ' count.
                PicPattern.Image = If(IO.File.Exists(IO.Path.Combine(dirProfiles, "ProfileST" & reps & ".bmp")), Image.FromFile(IO.Path.Combine(dirProfiles, "ProfileST" & reps & ".bmp")), Nothing)
            Case Else
                PicPattern.Image = If(IO.File.Exists(IO.Path.Combine(dirProfiles, "Profile" & reps & ".bmp")), Image.FromFile(IO.Path.Combine(dirProfiles, "Profile" & reps & ".bmp")), Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' Looks up the easy stroke range for the day's training focus, then fills a dsPlanDay with one
    ''' PlanDay row and a series of Interval rows, all keyed 1, and passes it to the report viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' First find the easy SRRange for the training focus (either now or what the user is training to)
        Dim cn As New OleDb.OleDbConnection(db.DBConnectionString)
        ' The query builds the text "lower - upper" in SQL from the SRBand row marked 'M' for the
        ' day's focus.
        Dim cmdGetEasy As New OleDb.OleDbCommand("Select SRLower & ' - ' & SRUpper From SRBand Where SRBand='M' and TrainingFocusID = @FocusId", cn)
        cmdGetEasy.Parameters.Clear()
        cmdGetEasy.Parameters.Add("@FocusId", OleDb.OleDbType.Numeric).Value = gvintFocusId
        cn.Open()
        Dim strEasyRange As String = cmdGetEasy.ExecuteScalar
        cn.Close()

        ' we will generate a print with a table
        Dim frmPrint As New frmReportViewer

        Dim dsPrint As New dsPlanDay
        Dim drNext As DataRow
        ' Add day
        drNext = dsPrint.Tables("PlanDay").NewRow
        ' The PlanDay columns are filled by index, so this order must match the dsPlanDay schema;
        ' columns 11 to 13 are left blank.
        drNext(0) = 1
        drNext(1) = Me.Tag
        drNext(2) = LblTitle.Text
        drNext(3) = LblEmphasis.Text
        drNext(4) = lblMentalEffort.Text
        drNext(5) = LblWeek.Text
        drNext(6) = LblDetails.Text
        drNext(7) = LblTips.Text


        drNext(8) = LblStrokeBand.Text
        drNext(9) = lblPaceBand.Text
        drNext(10) = LblHRBand.Text
        drNext(11) = ""
        drNext(12) = ""
        drNext(13) = ""

        drNext(14) = objTrainingPlanDay.lblRowType.Text
        drNext(15) = objTrainingPlanDay.lblTotalTime.Text
        drNext(16) = objTrainingPlanDay.lblSessionType.Text


        drNext(17) = gvintIntervals

        dsPrint.Tables("PlanDay").Rows.Add(drNext)
        ' Add interval 1
        drNext = dsPrint.Tables("Interval").NewRow
        drNext(0) = 1
        drNext(1) = ""
        drNext(2) = ""
        drNext(3) = ""
        drNext(4) = ""
        drNext(5) = ""
        dsPrint.Tables("Interval").Rows.Add(drNext)
        ' work it out & print  
        Dim r As Integer
        Dim intDuration As Integer
        InsertInterval(dsPrint, "", "", "Warm-up", "", "")
        intDuration = gvintSessionDuration
        ' A session with no interval reps still prints one work row; this also sets the field to 1
        ' for the rest of the form's life.
        If gvintIntervals = 0 Then gvintIntervals = 1
        For r = 1 To gvintIntervals
            InsertInterval(dsPrint, r, FormatDuration(intDuration), LblTitle.Tag, gvstrSRRange, clsUser.Heartrates.LowerHR(gvstrHRBand) & "-" & clsUser.Heartrates.UpperHR(gvstrHRBand))
            ' For distance (type 1) rest subtracts nothing, so a 2000m session of 4 reps of 500
            ' lists 2,000, 1,500, 1,000 and 500, and each easy row repeats the distance left after
            ' its work row.
            intDuration = intDuration - IIf(gvintEvenTypeId = 2, gvintIntervalDuration / 60, gvintIntervalDuration)
            If gvintRestDuration > 0 Then
                InsertInterval(dsPrint, r, FormatDuration(intDuration), "Easy", strEasyRange, clsUser.Heartrates.LowerHR("LS") & "-" & clsUser.Heartrates.UpperHR("LS"))
                intDuration = intDuration - IIf(gvintEvenTypeId = 2, gvintRestDuration / 60, 0)
            End If
        Next
        ' The warm-down row always shows a remaining length of 0.
        InsertInterval(dsPrint, "", FormatDuration(0), "Warm-down", "", "")
        frmPrint.PrintPlanDay(dsPrint)
        frmPrint.Dispose()

    End Sub
    ''' <summary>
    ''' Adds one row to the Interval table; stroke rate and heart rate are only written when Number
    ''' is "1", so only the first work row and its easy row carry them.
    ''' </summary>
    Private Sub InsertInterval(ByVal DS As DataSet, ByVal Number As String, ByVal Distance As String, ByVal Description As String, ByVal SPM As String, ByVal HR As String)

        Dim drNext As DataRow
        drNext = DS.Tables("Interval").NewRow
        drNext(0) = 1
        drNext(1) = Number
        drNext(2) = Distance
        drNext(3) = Description
        If Number = "1" Then
            drNext(4) = SPM
            drNext(5) = HR
        End If
        DS.Tables("Interval").Rows.Add(drNext)

    End Sub
    ''' <summary>
    ''' Type 1 gives a grouped number such as "2,000", and type 2 a minute count such as "25min";
    ''' any other type leaves the result as Nothing.
    ''' </summary>
    Private Function FormatDuration(ByVal Duration As Integer) As Object

        Select Case gvintEvenTypeId
            Case 1
                FormatDuration = Format(Duration, "#,##0")
            Case 2
                FormatDuration = Format(Duration, "0") & "min"
        End Select

    End Function

    ''' <summary>
    ''' BtnShow.Tag holds the other height, and each click swaps it with the current one; with a
    ''' 300-pixel form and a Tag of 500, the click sets "hide more" and grows the form to 500, and
    ''' the next click restores 300.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        If BtnShow.Tag > Me.Size.Height Then
            BtnShow.Text = MLString.ml_string(1281, "hide more")
        Else
            BtnShow.Text = MLString.ml_string(657, "show more")
        End If
        Dim intHinge As Integer = BtnShow.Tag
        BtnShow.Tag = Me.Size.Height
        Me.Size = New Size(Me.Size.Width, intHinge)

    End Sub

    Private Sub frmTrainingPlanDayDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Moves the form up by half of the height it can gain, plus 15, so the larger size stays
        ' about centred; a Tag of 485 with a height of 300 moves it up 100 pixels.
        Me.Top = Me.Top - ((BtnShow.Tag - Me.Size.Height + 15) / 2)
        ' When ShowMore was requested, the form expands at once by running the same toggle as the
        ' button.
        If gvboolShowMore Then
            BtnShow_Click(Me, e)
        End If
    End Sub
End Class
