' Declares the wizard's level-selection fields and holds, inside an #If False block that the
' compiler skips, logic that scores the user's answers, turns the score into a level and a focus,
' and picks a template. In that logic, GetUserScore totals per-goal scores from the form inputs.
' FindUserLevel maps the stored score to a level, or to a lower level the user picked.
' FindUserFocus maps age, goal and option buttons to a focus ID. TemplateSelection queries the
' database with both IDs, loads the template's ID, description and length, and sets the end date.
' DisplayEstimate writes intChosenLevel, and FindUserLevel reads it back.
Option Strict Off
Option Explicit On
Imports RowPro.OleDb

Partial Public Class frmTrainingPlanWizard

    ''' <summary>
    ''' Holds the Tag of the level button last passed to DisplayEstimate. Zero means no level has
    ''' been picked, and FindUserLevel then falls back to the score-based level.
    ''' </summary>
    Public intChosenLevel As Integer

    ''' <summary>
    ''' TextBox6, TextBox7, TextBox14 and TextBox15 are filled by GetUserScore and FindUserLevel
    ''' with score parts and the resulting level.
    ''' </summary>
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each level radio button carries its level number in Tag. GetLevelImage and DisplayEstimate
    ''' convert that Tag with CInt, so it must hold an integer.
    ''' </summary>
    Friend WithEvents btnWMBurn As System.Windows.Forms.RadioButton
    Friend WithEvents btnWMMedium As System.Windows.Forms.RadioButton
    Friend WithEvents btnWMLight As System.Windows.Forms.RadioButton
    Friend WithEvents btnWMBeginner As System.Windows.Forms.RadioButton
    Friend WithEvents btnFCasual As System.Windows.Forms.RadioButton
    Friend WithEvents btnFFit As System.Windows.Forms.RadioButton
    Friend WithEvents btnFmFit As System.Windows.Forms.RadioButton
    Friend WithEvents btnFvFit As System.Windows.Forms.RadioButton
    Friend WithEvents btnFBeginner As System.Windows.Forms.RadioButton
    Friend WithEvents lblTrainingEstimate As System.Windows.Forms.Label
    Friend WithEvents picTrainingNote As System.Windows.Forms.PictureBox
    Friend WithEvents nudYearsRowing As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' These pic-prefixed controls are Labels rather than PictureBoxes. GetLevelImage sets their
    ''' ImageIndex to show whether the matching level lies above the user's current level.
    ''' </summary>
    Friend WithEvents picWMBurn As System.Windows.Forms.Label
    Friend WithEvents picWMMedium As System.Windows.Forms.Label
    Friend WithEvents picWMLight As System.Windows.Forms.Label
    Friend WithEvents picWMBeginner As System.Windows.Forms.Label
    Friend WithEvents picFFit As System.Windows.Forms.Label
    Friend WithEvents picFvFit As System.Windows.Forms.Label
    Friend WithEvents picFmFit As System.Windows.Forms.Label
    Friend WithEvents picFCasual As System.Windows.Forms.Label
    Friend WithEvents picFBeginner As System.Windows.Forms.Label
    ''' <summary>
    ''' The training-goal indicators, paired one-to-one with btnElite through btnBeginner in
    ''' AdjustLevelIndicators.
    ''' </summary>
    Friend WithEvents picBeginner As System.Windows.Forms.Label
    Friend WithEvents picLiteCompetitive As System.Windows.Forms.Label
    Friend WithEvents picSemiCompetitive As System.Windows.Forms.Label
    Friend WithEvents picElite As System.Windows.Forms.Label
    Friend WithEvents picCompetitive As System.Windows.Forms.Label

    ' The code below repeats frmTrainingPlanWizard.Choices.vb and .TemplateSelection.vb, which are built; only the fields above are taken from here.
#If False Then
    ''' <summary>
    ''' Highlights the actual and session labels of the checked session length and resets every
    ''' other Label in pnlFocus to the system Control color.
    ''' </summary>
    Public Sub ChangeFocus()
        Dim ctl As Control

        ' The selected pair is recolored inside the loop rather than once after it. If a later
        ' iteration resets a selected label, that same iteration paints it again, so the pair ends
        ' up colored. If pnlFocus holds no Label, nothing is changed at all.
        For Each ctl In pnlFocus.Controls
            If TypeOf ctl Is Label Then
                'clear all labels 
                ctl.BackColor = System.Drawing.SystemColors.Control

                ' then put color back on only selected button 
                If btnShort.Checked = True Then
                    lblShortActual.BackColor = btnShort.BackColor
                    lblShortSession.BackColor = btnShort.BackColor
                ElseIf btnMedium.Checked = True Then
                    lblMediumActual.BackColor = btnMedium.BackColor
                    lblMediumSession.BackColor = btnMedium.BackColor
                ElseIf btnMediumLong.Checked = True Then
                    lblMediumLongActual.BackColor = btnMediumLong.BackColor
                    lblMediumLongSession.BackColor = btnMediumLong.BackColor
                ElseIf btnLong.Checked = True Then
                    lblLongActual.BackColor = btnLong.BackColor
                    lblLongSession.BackColor = btnLong.BackColor
                ElseIf btnVeryLong.Checked = True Then
                    lblVeryLongActual.BackColor = btnVeryLong.BackColor
                    lblVeryLongSession.BackColor = btnVeryLong.BackColor
                ElseIf btnMarathon.Checked = True Then
                    lblMarathonActual.BackColor = btnMarathon.BackColor
                    lblMarathonSession.BackColor = btnMarathon.BackColor
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being cleared and for the one being set, so the
    ''' refresh can run twice per click. Each run reads the current Checked states, so the result is
    ''' the same.
    ''' </summary>
    Private Sub btnTrainingLevel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompetitive.CheckedChanged, btnBeginner.CheckedChanged, btnSemiCompetitive.CheckedChanged, btnElite.CheckedChanged, btnLiteCompetitive.CheckedChanged
        ChangeLevelforTraining()
    End Sub

    ''' <summary>
    ''' Hides every PictureBox in pnlTraining, resets its Labels, then highlights the checked
    ''' level's label and rewrites the estimate text.
    ''' </summary>
    Public Sub ChangeLevelforTraining()
        Dim ctl As Control

        For Each ctl In pnlTraining.Controls
            If TypeOf ctl Is PictureBox Then
                ctl.Visible = False
            End If

            If TypeOf ctl Is Label Then
                'clear all labels 
                ctl.BackColor = System.Drawing.SystemColors.Control

                ' then put color back on only selected button 
                If btnElite.Checked = True Then
                    ' DisplayEstimate runs once for each Label in the panel, and each call
                    ' overwrites intChosenLevel and the estimate text with the same values.
                    lblElite.BackColor = btnElite.BackColor
                    DisplayEstimate(lblTrainingEstimate, btnElite, picTrainingNote)
                ElseIf btnCompetitive.Checked = True Then
                    lblCompetitive.BackColor = btnCompetitive.BackColor
                    DisplayEstimate(lblTrainingEstimate, btnCompetitive, picTrainingNote)
                ElseIf btnSemiCompetitive.Checked = True Then
                    lblSemiCompetitive.BackColor = btnSemiCompetitive.BackColor
                    DisplayEstimate(lblTrainingEstimate, btnSemiCompetitive, picTrainingNote)
                ElseIf btnLiteCompetitive.Checked = True Then
                    lblLiteCompetitive.BackColor = btnLiteCompetitive.BackColor
                    DisplayEstimate(lblTrainingEstimate, btnLiteCompetitive, picTrainingNote)
                ElseIf btnBeginner.Checked = True Then
                    lblBeginner.BackColor = btnBeginner.BackColor
                    DisplayEstimate(lblTrainingEstimate, btnBeginner, picTrainingNote)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows image 1 when the button's level is at least one above the user's level and image 0
    ''' otherwise. For example, Tag 4 with user level 2 gives a difference of 2, which selects image
    ''' 1.
    ''' </summary>
    Public Sub GetLevelImage(ByVal objButton As RadioButton, ByVal objLabel As Label)
        Dim intLevel As Integer

        ' FindUserLevel is called again for every indicator, so the result depends on
        ' intChosenLevel and intUserScore as they stand at this moment.
        intLevel = CInt(objButton.Tag) - FindUserLevel()
        If intLevel >= 1 Then
            objLabel.ImageIndex = 1
        Else
            objLabel.ImageIndex = 0
        End If
        objLabel.Refresh()
    End Sub

    ''' <summary>
    ''' Refreshes only the indicator set that belongs to the checked goal: weight control, fitness
    ''' or training. If no goal is checked, no indicator changes.
    ''' </summary>
    Public Sub AdjustLevelIndicators()
        If btnWeightControl.Checked = True Then
            GetLevelImage(btnWMBurn, picWMBurn)
            GetLevelImage(btnWMMedium, picWMMedium)
            GetLevelImage(btnWMLight, picWMLight)
            GetLevelImage(btnWMBeginner, picWMBeginner)
        ElseIf btnFitness.Checked = True Then
            GetLevelImage(btnFvFit, picFvFit)
            GetLevelImage(btnFFit, picFFit)
            GetLevelImage(btnFmFit, picFmFit)
            GetLevelImage(btnFCasual, picFCasual)
            GetLevelImage(btnFBeginner, picFBeginner)
        ElseIf btnTraining.Checked = True Then
            GetLevelImage(btnElite, picElite)
            GetLevelImage(btnCompetitive, picCompetitive)
            GetLevelImage(btnSemiCompetitive, picSemiCompetitive)
            GetLevelImage(btnLiteCompetitive, picLiteCompetitive)
            GetLevelImage(btnBeginner, picBeginner)
        End If
    End Sub


    ''' <summary>
    ''' Writes intChosenLevel before calling FindUserLevel, so FindUserLevel returns the chosen
    ''' level whenever that level does not exceed the score-based level. The difference is therefore
    ''' 0, and the text blank, unless the choice is above the calculated level. Example: calculated
    ''' level 2 and Tag 4 give 4 minus 2, which is 2, producing "at least 2 progressive Training
    ''' Plans".
    ''' </summary>
    Public Sub DisplayEstimate(ByVal objLabel As Label, ByVal objButton As RadioButton, ByVal objPicNote As PictureBox)
        Dim intLevel As Integer

        intChosenLevel = CInt(objButton.Tag)
        intLevel = CInt(objButton.Tag) - FindUserLevel()

        If intLevel > 1 Then

            objLabel.Text = "It is estimated that it will take you at least " & intLevel & " progressive Training Plans to reach " & objButton.Text & " level."
            ' The note picture is only shown here. The blank-text branch leaves its visibility as
            ' it was.
            objPicNote.Visible = True
        ElseIf intLevel = 1 Then

            objLabel.Text = "It is estimated that it will take you " & intLevel & " Training Plan to reach " & objButton.Text & " level."
            objPicNote.Visible = True
        Else
            objLabel.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Shows each score part in its own TextBox, then returns the total for the checked goal. The
    ''' total is 0 when no goal is checked.
    ''' </summary>
    Public Function GetUserScore() As Integer
        Dim clsFormula As New clsFormula
        Dim intSum As Integer

        ' The weight and height are first converted to kilograms and centimeters using the unit
        ' code held in each panel's Tag, and intBMI is then kept for FindUserFocus.
        intBMI = clsFormula.GetBMI(clsFormula.WeightInKg(nudWeight.Value, pnlWeightUnits.Tag), clsFormula.HeightInCM(nudHeight.Value, pnlHeightUnits.Tag))

        ' IIf evaluates both branches, so the BMI score and both the training and non-training
        ' week and month scores are computed here whatever the goal is.
        TextBox1.Text = IIf(btnWeightControl.Checked, 0, clsFormula.BMIScore(intBMI, pnlGender.Tag))
        TextBox3.Text = clsFormula.YearsOfRowingScore(nudYearsRowing.Value)
        TextBox4.Text = clsFormula.YearsOfRacingScore(nudYearsRacing.Value)
        TextBox8.Text = clsFormula.NumberOfRacesScore(nudCompetitions.Value)
        TextBox6.Text = clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutYear.Value, btnTraining.Checked)
        TextBox11.Text = clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutEver.Value, btnTraining.Checked)
        TextBox5.Text = IIf(btnTraining.Checked, clsFormula.MaxWorkoutWeekScoreTraining(nudHoursPerWeekYear.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), clsFormula.MaxWorkoutWeekScoreNonTraining(nudHoursPerWeekYear.Value))
        TextBox12.Text = IIf(btnTraining.Checked, clsFormula.MaxWorkoutWeekScoreTraining(nudHoursPerWeekEver.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), clsFormula.MaxWorkoutWeekScoreNonTraining(nudHoursPerWeekEver.Value))
        TextBox7.Text = IIf(btnTraining.Checked, clsFormula.MaxWorkoutMonthScoreTraining(nudHoursPerMonthYear.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), clsFormula.MaxWorkoutMonthScoreNonTraining(nudHoursPerMonthYear.Value))
        TextBox13.Text = IIf(btnTraining.Checked, clsFormula.MaxWorkoutMonthScoreTraining(nudHoursPerMonthEver.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), clsFormula.MaxWorkoutMonthScoreNonTraining(nudHoursPerMonthEver.Value))
        TextBox10.Text = clsFormula.BestResultScore(comBestResult.SelectedIndex)

        intSum = 0
        ' Weight control counts rowing years and workout volume only. Fitness adds the BMI score.
        ' Training adds the BMI score, racing years, number of races, the training-specific week
        ' and month scores, which depend on the sport and event distance indexes, and the
        ' best-result score.
        If btnWeightControl.Checked = True Then
            intSum = clsFormula.YearsOfRowingScore(nudYearsRowing.Value) _
                    + clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutYear.Value, btnTraining.Checked) _
                    + clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutEver.Value, btnTraining.Checked) _
                    + clsFormula.MaxWorkoutWeekScoreNonTraining(nudHoursPerWeekYear.Value) _
                    + clsFormula.MaxWorkoutWeekScoreNonTraining(nudHoursPerWeekEver.Value) _
                    + clsFormula.MaxWorkoutMonthScoreNonTraining(nudHoursPerMonthYear.Value) _
                    + clsFormula.MaxWorkoutMonthScoreNonTraining(nudHoursPerMonthEver.Value)
        ElseIf btnFitness.Checked = True Then
            intSum = clsFormula.BMIScore(intBMI, pnlGender.Tag) _
                    + clsFormula.YearsOfRowingScore(nudYearsRowing.Value) _
                    + clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutYear.Value, btnTraining.Checked) _
                    + clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutEver.Value, btnTraining.Checked) _
                    + clsFormula.MaxWorkoutWeekScoreNonTraining(nudHoursPerWeekYear.Value) _
                    + clsFormula.MaxWorkoutWeekScoreNonTraining(nudHoursPerWeekEver.Value) _
                    + clsFormula.MaxWorkoutMonthScoreNonTraining(nudHoursPerMonthYear.Value) _
                    + clsFormula.MaxWorkoutMonthScoreNonTraining(nudHoursPerMonthEver.Value)
        ElseIf btnTraining.Checked = True Then
            intSum = clsFormula.BMIScore(intBMI, pnlGender.Tag) _
                    + clsFormula.YearsOfRowingScore(nudYearsRowing.Value) _
                    + clsFormula.YearsOfRacingScore(nudYearsRacing.Value) _
                    + clsFormula.NumberOfRacesScore(nudCompetitions.Value) _
                    + clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutYear.Value, btnTraining.Checked) _
                    + clsFormula.MaxWorkoutMinutesScore(nudLongestWorkoutEver.Value, btnTraining.Checked) _
                    + clsFormula.MaxWorkoutWeekScoreTraining(nudHoursPerWeekYear.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) _
                    + clsFormula.MaxWorkoutWeekScoreTraining(nudHoursPerWeekEver.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) _
                    + clsFormula.MaxWorkoutMonthScoreTraining(nudHoursPerMonthYear.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) _
                    + clsFormula.MaxWorkoutMonthScoreTraining(nudHoursPerMonthEver.Value, comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) _
                    + clsFormula.BestResultScore(comBestResult.SelectedIndex)
        End If

        TextBox9.Text = intSum
        GetUserScore = intSum
    End Function

    ''' <summary>
    ''' Users under 18 get level 15 or 16 from btnKidsNo alone. Adults get a level from intUserScore
    ''' using bands that depend on the goal. The stored score is used as it stands, and GetUserScore
    ''' is not called here.
    ''' </summary>
    Public Function FindUserLevel() As Integer
        Dim intLevel As Integer
        Dim intCalcLevel As Integer

        If intAge < 18 Then
            If btnKidsNo.Checked Then
                intLevel = 15
            Else
                intLevel = 16
            End If
        Else
            If btnWeightControl.Checked Then
                ' Weight control bands: below 4 gives level 1, 4 to 9 gives 2, 10 to 20 gives 3,
                ' and 21 or more gives 4. For example, a score of 12 gives level 3.
                Select Case intUserScore
                    Case Is < 4
                        intCalcLevel = 1
                    Case 4 To 9
                        intCalcLevel = 2
                    Case 10 To 20
                        intCalcLevel = 3
                    Case Is >= 21
                        intCalcLevel = 4
                End Select
            ElseIf btnFitness.Checked Then
                ' Fitness bands step in sixes from 7 up to 5 levels. For example, a score of 19
                ' gives level 4.
                Select Case intUserScore
                    Case Is < 7
                        intCalcLevel = 1
                    Case 7 To 12
                        intCalcLevel = 2
                    Case 13 To 18
                        intCalcLevel = 3
                    Case 19 To 24
                        intCalcLevel = 4
                    Case Is >= 25
                        intCalcLevel = 5
                End Select
            ElseIf btnTraining.Checked Then
                ' Training bands: below 5 gives 1, 5 to 13 gives 2, 14 to 30 gives 3, 31 to 38
                ' gives 4, and 39 or more gives 5. If no goal is checked, intCalcLevel stays 0.
                Select Case intUserScore
                    Case Is < 5
                        intCalcLevel = 1
                    Case 5 To 13
                        intCalcLevel = 2
                    Case 14 To 30
                        intCalcLevel = 3
                    Case 31 To 38
                        intCalcLevel = 4
                    Case Is >= 39
                        intCalcLevel = 5
                End Select
            End If

            TextBox14.Text = ""
            TextBox15.Text = ""
            ' A picked level wins only if it is not above the calculated one. For example, chosen
            ' 2 with calculated 3 gives 2, while chosen 4 with calculated 3 gives 3.
            If intChosenLevel <> 0 AndAlso intChosenLevel <= intCalcLevel Then
                intLevel = intChosenLevel
            Else
                intLevel = intCalcLevel
            End If
            TextBox14.Text = intLevel
        End If

        FindUserLevel = intLevel
    End Function


    ''' <summary>
    ''' Returns focus IDs 12 to 26 for users under 18 and 1 to 11 for adults. For adults, the shared
    ''' intTrainingFocus field is set as well and shown in TextBox2.
    ''' </summary>
    Public Function FindUserFocus() As Integer
        Dim intFocus As Integer

        If intAge < 18 Then
            If btnKidsLevelLite.Checked Then
                ' If no sub-option is checked, intFocus keeps its default of 0. Users under 11 on
                ' the Normal level also get 0.
                If btnKidsNovice.Checked Then
                    intFocus = 12
                ElseIf btnKidsFitness.Checked Then
                    intFocus = 13
                ElseIf btnKidsFitnessStrength.Checked Then
                    intFocus = 14
                End If
            ElseIf btnKidsLevelNormal.Checked Then
                If intAge >= 11 And intAge < 15 Then
                    If btnKidsNovice.Checked Then
                        intFocus = 15
                    ElseIf btnKidsFitness.Checked Then
                        If btnKidsNo.Checked Then
                            intFocus = 16
                        Else
                            intFocus = 17
                        End If
                    ElseIf btnKidsFitnessStrength.Checked Then
                        intFocus = 18
                    End If
                ElseIf intAge >= 15 And intAge < 18 Then
                    If btnKidsNovice.Checked Then
                        intFocus = 19
                    ElseIf btnKidsFitness.Checked Then
                        intFocus = 20
                    ElseIf btnKidsFitnessStrength.Checked Then
                        intFocus = 21
                    ElseIf btnKidsTraining.Checked Then
                        If btnKids500.Checked Then
                            intFocus = 22
                        ElseIf btnKids1000.Checked Then
                            intFocus = 23
                        ElseIf btnKids4Min.Checked Then
                            intFocus = 24
                        ElseIf btnKids2000.Checked Then
                            intFocus = 25
                        ElseIf btnKids5000.Checked Then
                            intFocus = 26
                        End If
                    End If
                End If
            End If
        Else
            If btnWeightControl.Checked Then
                ' Weight-control focus rises with BMI, and the thresholds are one point lower for
                ' "F" than for "M". For example, a BMI of 26 gives focus 2 for either tag, while
                ' 27 gives 2 for "M" and 3 for "F".
                If pnlGender.Tag = "M" Then
                    Select Case intBMI
                        Case Is > 27
                            intTrainingFocus = 3
                        Case 26 To 27
                            intTrainingFocus = 2
                        Case Else
                            intTrainingFocus = 1
                    End Select
                ElseIf pnlGender.Tag = "F" Then
                    Select Case intBMI
                        Case Is > 26
                            intTrainingFocus = 3
                        Case 25 To 26
                            intTrainingFocus = 2
                        Case Else
                            intTrainingFocus = 1
                    End Select
                End If
            ElseIf btnFitness.Checked Then
                ' When no option in a goal matches, intTrainingFocus keeps whatever value it held
                ' before, and that value is returned.
                If btnToneUp.Checked = True Then
                    intTrainingFocus = 4
                ElseIf btnCardio.Checked = True Then
                    intTrainingFocus = 5
                End If
            ElseIf btnTraining.Checked Then
                If btnShort.Checked = True Then
                    intTrainingFocus = 6
                ElseIf btnMedium.Checked = True Then
                    intTrainingFocus = 7
                ElseIf btnMediumLong.Checked = True Then
                    intTrainingFocus = 8
                ElseIf btnLong.Checked = True Then
                    intTrainingFocus = 9
                ElseIf btnVeryLong.Checked = True Then
                    intTrainingFocus = 10
                ElseIf btnMarathon.Checked = True Then
                    intTrainingFocus = 11
                End If
            End If
            intFocus = intTrainingFocus

            TextBox2.Text = ""
            TextBox2.Text = intTrainingFocus
        End If

        FindUserFocus = intFocus
    End Function

    ''' <summary>
    ''' Loads the template for the current focus and level, then derives the end date from its
    ''' length.
    ''' </summary>
    Public Sub TemplateSelection()
        Dim objConn As OleDbConnection
        Dim objCmd As OleDbCommand
        Dim objReader As OleDbDataReader

        objConn = New OleDbConnection(DBConnectionString)
        objCmd = New OleDbCommand(sqlGetTemplate, objConn)

        objConn.Open()
        ' OleDb binds parameters by position, not by name, so these two must be added in the same
        ' order as the placeholders in sqlGetTemplate. The focus is computed before the level.
        objCmd.Parameters.Clear()
        objCmd.Parameters.Add("@TrainingFocusID", OleDbType.Numeric).Value = Me.FindUserFocus
        objCmd.Parameters.Add("@TrainingLevelID", OleDbType.Numeric).Value = Me.FindUserLevel
        objReader = objCmd.ExecuteReader
        ' From here on, any runtime error skips to the next statement. A failed field conversion
        ' therefore leaves that field at its cleared or previous value, and a bad start date
        ' leaves txtEndDate unchanged.
        On Error Resume Next
        ' If several templates match, the last row read wins. If none match, the three template
        ' fields are left cleared.
        intTemplateID = 0
        strTemplateDescription = ""
        intTotalDays = 0
        Do While objReader.Read
            intTemplateID = objReader("TemplateID")
            strTemplateDescription = objReader("Description")
            intTotalDays = objReader("TotalDays")
        Loop

        objReader.Close()
        objConn.Close()
        objConn.Dispose()

        ' The start day counts as day 1, so a 28-day template ends 27 days after the start. With
        ' intTotalDays at 0, the end date is the day before the start.
        txtEndDate.Text = Format(DateAdd(DateInterval.Day, intTotalDays - 1, CDate(comStartDate.Text)), "dd MMM yyyy")
    End Sub

    ''' <summary>
    ''' Builds the yes/no question for users under 18 from the level, the type and, for competition
    ''' plans, the distance. For example, Normal with Training and 2000m gives "Have you already
    ''' completed a RowPro Normal 2000m Competition Training Plan?"
    ''' </summary>
    Private Function GetKidsTrainingPlanQuestion() As String
        Dim strKidsTrainingPlan As String

        strKidsTrainingPlan = "Have you already completed a RowPro "

        If btnKidsLevelLite.Checked Then
            strKidsTrainingPlan = strKidsTrainingPlan & "Lite "
            ' For novices the type word replaces the goal. Lite with Novice reads "Lite Easy
            ' Fitness Training Plan?", and Normal with Novice reads "Normal Beginner Training
            ' Plan?".
            If btnKidsNovice.Checked Then strKidsTrainingPlan = strKidsTrainingPlan & "Easy Fitness "
        Else
            strKidsTrainingPlan = strKidsTrainingPlan & "Normal "
            If btnKidsNovice.Checked Then strKidsTrainingPlan = strKidsTrainingPlan & "Beginner "
        End If

        If btnKidsFitness.Checked Then
            strKidsTrainingPlan = strKidsTrainingPlan & "Fitness "
        ElseIf btnKidsFitnessStrength.Checked Then
            strKidsTrainingPlan = strKidsTrainingPlan & "Fitness/Strength "
        ElseIf btnKidsTraining.Checked Then
            If btnKids500.Checked Then
                strKidsTrainingPlan = strKidsTrainingPlan & "500m "
            ElseIf btnKids1000.Checked Then
                strKidsTrainingPlan = strKidsTrainingPlan & "1000m "
            ElseIf btnKids4Min.Checked Then
                strKidsTrainingPlan = strKidsTrainingPlan & "4 Minute "
            ElseIf btnKids2000.Checked Then
                strKidsTrainingPlan = strKidsTrainingPlan & "2000m "
            ElseIf btnKids5000.Checked Then
                strKidsTrainingPlan = strKidsTrainingPlan & "5000m "
            End If
            strKidsTrainingPlan = strKidsTrainingPlan & "Competition "
        End If

        strKidsTrainingPlan = strKidsTrainingPlan & "Training Plan?"

        GetKidsTrainingPlanQuestion = strKidsTrainingPlan

    End Function

    ''' <summary>
    ''' Next is enabled only when both the plan name and the start date text are non-empty. This
    ''' check runs on edits to the name.
    ''' </summary>
    Private Sub txtTrainingPlanName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrainingPlanName.TextChanged
        If txtTrainingPlanName.Text <> "" AndAlso comStartDate.Text <> "" Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reuses intTotalDays from the last TemplateSelection. CDate parses the start date text using
    ''' the current culture's date format.
    ''' </summary>
    Private Sub comStartDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comStartDate.SelectedIndexChanged
        txtEndDate.Text = Format(DateAdd(DateInterval.Day, intTotalDays - 1, CDate(comStartDate.Text)), "dd MMM yyyy")
    End Sub


#End If
End Class
