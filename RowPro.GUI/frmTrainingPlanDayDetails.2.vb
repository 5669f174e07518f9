' Loads one day of a training plan from the database into a modal detail dialog, and can then
' print the day or switch to a taller view. ShowDialog runs the query, fills the labels and an
' embedded day control, and keeps interval, rest, duration, band and focus values in form fields
' before showing the form. The print handler builds PlanDay and Interval rows from those fields
' and the label texts, so it depends on ShowDialog having run first. BtnShow's Tag holds the other
' form height to swap to, and the Load handler uses it to place the form and, if asked, open it
' expanded.
Imports System.Data.OleDb
Public Class frmTrainingPlanDayDetails
#Region "Declarations"
    ''' <summary>
    ''' Filled and added to PanDay inside the read loop; the print handler later reads its labels
    ''' back.
    ''' </summary>
    Dim objTrainingPlanDay As New uclTrainingPlanDay
    Dim gvstrHRBand As String
    Dim gvstrSRRange As String
    Dim gvintIntervals As Integer
    Dim gvintRestDuration As Integer
    Dim gvintIntervalDuration As Integer
    Dim gvintSessionDuration As Integer
    ''' <summary>
    ''' 1 means a distance session (metres, "m"); other values are shown as minutes, and 2 also
    ''' makes the printout convert seconds to minutes.
    ''' </summary>
    Dim gvintEvenTypeId As Integer
    Dim gvintFocusId As Integer
    Dim gvboolShowMore As Boolean
    Dim formula As New clsFormula
#End Region

    ''' <summary>
    ''' Every row read overwrites the same labels and fields and re-adds the same control, so if the
    ''' query returns several rows the last one wins.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal PlanId As Integer, ByVal PlanDay As Integer, Optional ByVal ShowMore As Boolean = False) As DialogResult
        Dim cnnConnection As New OleDbConnection(DBConnectionString)
        Dim cmdCommand As New OleDbCommand(sqlTrainingDayInfo, cnnConnection)
        Dim readerDataReader As OleDbDataReader
        Dim intWeekPosition As Integer
        Dim strMesoCycle As String
        Dim strMentalEffort As String
        gvboolShowMore = ShowMore
        cmdCommand.Parameters.Clear()
        cmdCommand.Parameters.Add("@TemplateID", OleDbType.Numeric).Value = PlanId
        cmdCommand.Parameters.Add("@Day", OleDbType.Numeric).Value = PlanDay
        ' The connection is opened before the Try, so an open failure is raised without reaching
        ' the Finally block.
        cnnConnection.Open()
        Try

        readerDataReader = cmdCommand.ExecuteReader
        While readerDataReader.Read
            With objTrainingPlanDay
                gvintEvenTypeId = readerDataReader.Item("EventTypeID")
                ' The Color column holds an ARGB integer.
                .BackColor = Color.FromArgb(readerDataReader.Item("Color"))
                .lblRest.Visible = False
                gvintRestDuration = readerDataReader.Item("IntervalRest")
                .lblRest.BringToFront()
                .lblSessionType.Text = readerDataReader.Item("TrainingType")
                gvintIntervalDuration = readerDataReader.Item("IntervalDuration")
                .lblRowType.Text = readerDataReader.Item("Duration") & IIf(gvintEvenTypeId = 1, "m", "min")
                gvintSessionDuration = readerDataReader.Item("Duration")
                ' The total-time label stays blank when the session has no interval repeats.
                .lblTotalTime.Text = IIf(readerDataReader.Item("IntervalReps") = 0, "", readerDataReader.Item("RowDescription"))
                gvintIntervals = readerDataReader.Item("IntervalReps")
                gvstrHRBand = IIf(readerDataReader.Item("HRBand") Is DBNull.Value, "", readerDataReader.Item("HRBand"))
                gvstrSRRange = readerDataReader.Item("SRRange")
            End With
            ' The pattern image file is chosen by the training type and the repeat count (see
            ' setPatternImage).
            If readerDataReader.Item("IntervalReps") >= 0 Then
                LblPattern.Text = readerDataReader.Item("RowDescription")
                setPatternImage(readerDataReader.Item("TrainingType"), readerDataReader.Item("IntervalReps"))
            End If

            PanDay.Controls.Add(objTrainingPlanDay)
            gvintFocusId = readerDataReader.Item("TrainingFocusID")
            ' The session date is StartDate plus (Day - 1) days, so Day 1 is the start date itself
            ' and Day 8 is one week later.
            Tag = Format(DateAdd(DateInterval.Day, (readerDataReader.Item("Day") - 1), readerDataReader.Item("StartDate")), "d MMMM, yyyy")
            LblDetails.Text = readerDataReader.Item("Details")
            LblTips.Text = readerDataReader.Item("Tips")
            LblEmphasis.Text = IIf(readerDataReader.Item("Emphasis") Is DBNull.Value, "", readerDataReader.Item("Emphasis"))
            If readerDataReader.Item("HRBand") Is DBNull.Value Then
                LblHRBand.Text = " "
                lblHRBandEasy.Text = " "
            Else
                LblHRBand.Text = clsUser.Heartrates.LowerHR(readerDataReader.Item("HRBand")) _
                   & " - " & clsUser.Heartrates.UpperHR(readerDataReader.Item("HRBand"))
                ' The easy heart-rate band, taken from the "LS" band, is shown only when the
                ' intervals have rest between them.
                If gvintRestDuration = 0 Then
                    lblHRBandEasy.Text = ""
                Else
                    lblHRBandEasy.Text = clsUser.Heartrates.LowerHR("LS") _
                       & " - " & clsUser.Heartrates.UpperHR("LS")
                End If
            End If
            ' Converts the plan day to a 1-based week number: days 1 to 7 give 1, day 8 gives 2,
            ' and day 15 gives (14 \ 7) + 1 = 3.
            intWeekPosition = ((readerDataReader.Item("Day") - 1) \ 7) + 1
            ' MentalEffort and MesoCycle hold one letter per week; Mid returns an empty string
            ' when the week is past the end, which falls to the Else branch.
            strMentalEffort = Mid(readerDataReader.Item("MentalEffort"), intWeekPosition, 1)
            If strMentalEffort = "L" Then
                lblMentalEffort.Text = "Low"
                LblDetails.Text &= vbCrLf & "Mentally - relax and don't work at it, just go through the motions and let it happen."
            ElseIf strMentalEffort = "M" Then
                lblMentalEffort.Text = "Medium"
                LblDetails.Text &= vbCrLf & "Mentally - be diligent, but take your time and don’t push it too hard."
            ElseIf strMentalEffort = "H" Then
                lblMentalEffort.Text = "Hard"
                LblDetails.Text &= vbCrLf & "Mentally - you need to be very focused, and starting to push yourself."
            Else
                lblMentalEffort.Text = ""
            End If

            strMesoCycle = Mid(readerDataReader.Item("MesoCycle"), intWeekPosition, 1)
            ' Letters other than B and R leave LblWeek and the tips unchanged.
            If strMesoCycle = "B" Then
                LblWeek.Text = "Build"
                LblTips.Text &= vbCrLf & "This is a Build week where the workload and intensity are higher to create performance improvements, so put in the work to get the results."
            ElseIf strMesoCycle = "R" Then
                LblWeek.Text = "Recovery"
                LblTips.Text &= vbCrLf & "This is a Recovery week where the workload is lower to allow your body to recover from the previous ""build"" weeks, so don’t push yourself."
            End If
            If readerDataReader.Item("HRBand") Is DBNull.Value Then
                lblPaceBand.Text = ""
                lblPaceBandEasy.Text = ""
            ElseIf clsUser.Heartrates.UpperPace(readerDataReader.Item("HRBand")) = 0 Then
                lblPaceBand.Text = ""
                lblPaceBandEasy.Text = ""
            Else
                lblPaceBand.Text = formula.MillisecondsToString(clsUser.Heartrates.LowerPace(readerDataReader.Item("HRBand")), 0) _
                   & " - " & formula.MillisecondsToString(clsUser.Heartrates.UpperPace(readerDataReader.Item("HRBand")), 0)
                If gvintRestDuration = 0 Then
                    lblPaceBandEasy.Text = ""
                Else
                    lblPaceBandEasy.Text = formula.MillisecondsToString(clsUser.Heartrates.LowerPace("LS"), 0) _
                       & " - " & formula.MillisecondsToString(clsUser.Heartrates.UpperPace("LS"), 0)
                End If
            End If

            ' The null test is on StrokeRate, but the text shown comes from SRRange and EasyRange.
            If readerDataReader.Item("StrokeRate") Is DBNull.Value Then
                LblStrokeBand.Text = ""
                lblStrokeBandEasy.Text = ""
            Else
                LblStrokeBand.Text = readerDataReader.Item("SRRange")
                If gvintRestDuration = 0 Then
                    lblStrokeBandEasy.Text = ""
                Else
                    lblStrokeBandEasy.Text = readerDataReader.Item("EasyRange")
                End If
            End If

            If gvintEvenTypeId = 1 Then
                LblTitle.Text = Format(readerDataReader.Item("Duration"), "#,##0") & "m " & readerDataReader.Item("Title")
                LblTitle.Tag = readerDataReader.Item("Title")

            Else
                LblTitle.Text = readerDataReader.Item("Duration") & "min " & readerDataReader.Item("Title")
                LblTitle.Tag = readerDataReader.Item("Title")
            End If
            Me.Text = "RowPro Training Plan Session scheduled " & Format(DateAdd(DateInterval.Day, (readerDataReader.Item("Day") - 1), readerDataReader.Item("StartDate")), "d MMMM, yyyy")
        End While
        Finally
            ' The reader is still Nothing if ExecuteReader failed, hence the check.
            If readerDataReader IsNot Nothing Then readerDataReader.Close()
            cnnConnection.Close()
        End Try
        ' Calls the base parameterless ShowDialog once all labels are filled.
        Return Me.ShowDialog()
    End Function

    ''' <summary>
    ''' Builds the bitmap path under the Profiles folder beside the executable; for example type
    ''' "ST" with 4 repeats loads ProfileST4.bmp. Image.FromFile throws if the file is missing.
    ''' </summary>
    Private Sub setPatternImage(ByVal Type As String, ByVal reps As Integer)
        Select Case Type
            Case "ST"
                PicPattern.Image = Image.FromFile(Application.StartupPath & "\Profiles\ProfileST" & reps & ".bmp")
            Case Else
                PicPattern.Image = Image.FromFile(Application.StartupPath & "\Profiles\Profile" & reps & ".bmp")
        End Select
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim intPrint As Integer
        Dim intInterval As Integer
        Dim cnnConnection As New OleDbConnection(DBConnectionString)
        ' Fetches the medium stroke-rate range for this session's focus, used for the easy rows in
        ' the printout.
        Dim cmdCommand As New OleDbCommand("Select SRLower & ' - ' & SRUpper From SRBand Where SRBand='M' and TrainingFocusID = @FocusId", cnnConnection)
        Dim strSRMediumRange As String
        Dim rptReports As New frmReportViewer
        Dim dsPlanDay As New dsPlanDay
        cmdCommand.Parameters.Clear()
        cmdCommand.Parameters.Add("@FocusId", OleDbType.Numeric).Value = gvintFocusId
        cnnConnection.Open()
        ' ExecuteScalar returns the first column of the first row, or Nothing when no row matches.
        strSRMediumRange = cmdCommand.ExecuteScalar
        cnnConnection.Close()


        'Write Plan Data
        Dim rowWrite As DataRow = dsPlanDay.Tables("PlanDay").NewRow
        ' Columns are set by position, so this order must match the PlanDay table of the typed
        ' dataset.
        rowWrite(0) = 1
        rowWrite(1) = Me.Tag
        rowWrite(2) = LblTitle.Text
        rowWrite(3) = LblEmphasis.Text
        rowWrite(4) = lblMentalEffort.Text
        rowWrite(5) = LblWeek.Text
        rowWrite(6) = LblDetails.Text
        rowWrite(7) = LblTips.Text
        rowWrite(8) = LblStrokeBand.Text
        rowWrite(9) = lblPaceBand.Text
        rowWrite(10) = LblHRBand.Text
        rowWrite(11) = ""
        rowWrite(12) = ""
        rowWrite(13) = ""
        rowWrite(14) = objTrainingPlanDay.lblRowType.Text
        rowWrite(15) = objTrainingPlanDay.lblTotalTime.Text
        rowWrite(16) = objTrainingPlanDay.lblSessionType.Text
        rowWrite(17) = gvintIntervals
        dsPlanDay.Tables("PlanDay").Rows.Add(rowWrite)
        ' One blank Interval row is written before the warm-up.
        rowWrite = dsPlanDay.Tables("Interval").NewRow
        rowWrite(0) = 1
        rowWrite(1) = ""
        rowWrite(2) = ""
        rowWrite(3) = ""
        rowWrite(4) = ""
        rowWrite(5) = ""
        dsPlanDay.Tables("Interval").Rows.Add(rowWrite)

        'write each interval row
        InsertInterval(dsPlanDay, "", "", "Warm-up", "", "")
        ' intPrint counts down the remaining session and is printed at the start of each row.
        ' Example for minutes: 30 min with reps of 300 s and 60 s rest prints 30min, then Easy
        ' 25min, then 24min, and so on. For distance sessions only the interval length is
        ' subtracted, since rest adds no metres.
        intPrint = gvintSessionDuration
        ' Zero repeats are printed as one continuous piece; this changes the field itself, so
        ' later prints also use 1.
        If gvintIntervals = 0 Then gvintIntervals = 1

        For intInterval = 1 To gvintIntervals
            ' The Integer counter is passed to a String parameter and arrives as "1", "2" and so
            ' on.
            InsertInterval(dsPlanDay, intInterval, FormatDuration(intPrint), Me.LblTitle.Tag, gvstrSRRange, clsUser.Heartrates.LowerHR(gvstrHRBand) & "-" & clsUser.Heartrates.UpperHR(gvstrHRBand))
            ' For minute sessions the seconds / 60 division gives a Double, and the result is
            ' rounded back to an Integer when assigned.
            intPrint -= IIf(gvintEvenTypeId = 2, gvintIntervalDuration / 60, gvintIntervalDuration)
            If gvintRestDuration > 0 Then
                InsertInterval(dsPlanDay, intInterval, FormatDuration(intPrint), "Easy", strSRMediumRange, clsUser.Heartrates.LowerHR("LS") & "-" & clsUser.Heartrates.UpperHR("LS"))
                intPrint -= IIf(gvintEvenTypeId = 2, gvintRestDuration / 60, 0)
            End If

        Next
        ' The warm-down row always shows a remaining duration of 0.
        InsertInterval(dsPlanDay, "", FormatDuration(0), "Warm-down", "", "")
        rptReports.PrintPlanDay(dsPlanDay)
        rptReports.Dispose()
    End Sub

    ''' <summary>
    ''' Stroke rate and heart rate are written only on rows numbered "1", so they print once, on the
    ''' first interval and its easy row, and warm-up and later rows leave them blank.
    ''' </summary>
    Private Sub InsertInterval(ByVal DS As DataSet, ByVal Number As String, ByVal Distance As String, ByVal Description As String, ByVal SPM As String, ByVal HR As String)
        Dim rowInterval As DataRow = DS.Tables("Interval").NewRow
        rowInterval(0) = 1
        rowInterval(1) = Number
        rowInterval(2) = Distance
        rowInterval(3) = Description
        If Number = "1" Then
            rowInterval(4) = SPM
            rowInterval(5) = HR
        End If
        DS.Tables("Interval").Rows.Add(rowInterval)
    End Sub

    ''' <summary>
    ''' With no declared return type this returns Object, and for event types other than 1 and 2 it
    ''' returns Nothing.
    ''' </summary>
    Private Function FormatDuration(ByVal Duration As Integer)

        Select Case gvintEvenTypeId
            Case 1
                FormatDuration = Format(Duration, "#,##0")
            Case 2
                FormatDuration = Format(Duration, "0") & "min"
        End Select
    End Function

    ''' <summary>
    ''' Tag stores the height to switch to; if it is taller than the current height the form is
    ''' about to expand, so the button offers "hide more".
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        If BtnShow.Tag > Me.Size.Height Then
            BtnShow.Text = "hide more"
        Else
            BtnShow.Text = "show more"
        End If

        Dim tempSize As Integer = BtnShow.Tag
        ' The current height is stored back in Tag so the next click switches back to it.
        BtnShow.Tag = Me.Size.Height


        Me.Size = New System.Drawing.Size(Me.Size.Width, tempSize)
    End Sub

    Private Sub frmTrainingPlanDayDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Moves the form up by half of the height gain plus 15, so the expanded form stays roughly
        ' centred; for example Tag 600 and height 400 give (600 - 400 + 15) / 2 = 107.5, which
        ' rounds to 108.
        Me.Top = Me.Top - (BtnShow.Tag - Me.Size.Height + 15) / 2
        ' gvboolShowMore is set in ShowDialog before the base ShowDialog runs, so it is already
        ' known when Load fires.
        If gvboolShowMore Then
            BtnShow_Click(Me, e)
        End If
    End Sub
End Class
