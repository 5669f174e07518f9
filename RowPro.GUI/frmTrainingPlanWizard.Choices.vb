' Drives the choice pages of the training plan wizard. It copies profile inputs into clsUser,
' keeps gender and unit codes in panel Tags, and highlights the label of whichever option is
' checked in each choice panel. GetUserScore turns the profile inputs into a numeric score through
' clsFormula. FindUserLevel maps the score held in the intUserScore field to a level for the
' checked plan type, or to a fixed level for users under 18. DisplayEstimate and GetLevelImage
' compare each option button's numeric Tag with that level to show estimate text and indicator
' images. These routines share the form fields intAge, intUserScore, intChosenLevel and intBMI.
' DisplayEstimate writes intChosenLevel, which changes what later FindUserLevel calls return.
Partial Public Class frmTrainingPlanWizard
    Inherits RowPro.Controls.Template

    ''' <summary>
    ''' Writes the current form values into clsUser and its TrainingPlanDefaults, then calls
    ''' SetCurrentUser with the user's own ID once every field has been assigned.
    ''' </summary>
    Sub SaveProfileChanges()
        clsUser.Birthday = datBirthday.Value
        ' The gender and unit codes come from the panel Tags that the radio button handlers below
        ' maintain, not from the radio buttons themselves.
        clsUser.Gender = pnlGender.Tag
        ' CSng keeps the fractional part of height and weight. The CInt conversions below round to
        ' the nearest integer, with halves going to the even value, so 2.5 becomes 2 and 3.5
        ' becomes 4.
        clsUser.Height = CSng(nudHeight.Value)
        clsUser.HeightUnit = pnlHeightUnits.Tag
        clsUser.Weight = CSng(nudWeight.Value)
        clsUser.WeightUnit = pnlWeightUnits.Tag
        clsUser.TrainingPlanDefaults.YearsRowing = CInt(nudYearsRowing.Value)
        clsUser.TrainingPlanDefaults.LongestWorkoutYear = CInt(nudLongestWorkoutYear.Value)
        clsUser.TrainingPlanDefaults.LongestWorkoutEver = CInt(nudLongestWorkoutEver.Value)
        clsUser.TrainingPlanDefaults.HoursPerWeekYear = CInt(nudHoursPerWeekYear.Value)
        clsUser.TrainingPlanDefaults.HoursPerWeekEver = CInt(nudHoursPerWeekEver.Value)
        clsUser.TrainingPlanDefaults.HoursPerMonthYear = CInt(nudHoursPerMonthYear.Value)
        clsUser.TrainingPlanDefaults.HoursPerMonthEver = CInt(nudHoursPerMonthEver.Value)
        ' Combo box choices are stored as SelectedIndex positions, which are -1 when nothing is
        ' selected, so the item order in each combo box carries meaning.
        clsUser.TrainingPlanDefaults.TrainingSport = comTrainingSport.SelectedIndex
        ' Racing history is copied only for a training plan. For other plan types, whatever values
        ' TrainingPlanDefaults already held stay as they were.
        If btnTraining.Checked = True Then
            clsUser.TrainingPlanDefaults.YearsRacing = CInt(nudYearsRacing.Value)
            clsUser.TrainingPlanDefaults.Competitions = CInt(nudCompetitions.Value)
            clsUser.TrainingPlanDefaults.BestResult = comBestResult.SelectedIndex
            clsUser.TrainingPlanDefaults.EventDistance = comEventDistance.SelectedIndex
        End If

        clsUser.SetCurrentUser(clsUser.UserID)
    End Sub

    ''' <summary>
    ''' Each radio button of a pair writes the Tag whether it becomes checked or unchecked. When the
    ''' selection moves, both handlers therefore write the same code, and the order in which they
    ''' fire does not matter.
    ''' </summary>
    Private Sub rdbMale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbMale.CheckedChanged
        If rdbMale.Checked = True Then
            pnlGender.Tag = "M"
        Else
            pnlGender.Tag = "F"
        End If
    End Sub

    Private Sub rdbFemale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFemale.CheckedChanged
        If rdbFemale.Checked = True Then
            pnlGender.Tag = "F"
        Else
            pnlGender.Tag = "M"
        End If
    End Sub

    ''' <summary>
    ''' The KG/LB and CM/IN codes are passed to clsFormula in GetUserScore to convert weight and
    ''' height before the BMI is computed.
    ''' </summary>
    Private Sub rdbKg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbKg.CheckedChanged
        If rdbKg.Checked = True Then
            pnlWeightUnits.Tag = "KG"
        Else
            pnlWeightUnits.Tag = "LB"
        End If
    End Sub

    Private Sub rdbLbs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLbs.CheckedChanged
        If rdbLbs.Checked = True Then
            pnlWeightUnits.Tag = "LB"
        Else
            pnlWeightUnits.Tag = "KG"
        End If
    End Sub

    Private Sub rdbCm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbCm.CheckedChanged
        If rdbCm.Checked = True Then
            pnlHeightUnits.Tag = "CM"
        Else
            pnlHeightUnits.Tag = "IN"
        End If
    End Sub

    Private Sub rdbIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbIn.CheckedChanged
        If rdbIn.Checked = True Then
            pnlHeightUnits.Tag = "IN"
        Else
            pnlHeightUnits.Tag = "CM"
        End If
    End Sub

    Private Sub btnKidsLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKidsLevelNormal.CheckedChanged, btnKidsLevelLite.CheckedChanged
        ChangeKidsLevel()
    End Sub

    ''' <summary>
    ''' Lays out the kids intention options to match the chosen kids level and highlights the
    ''' selected level label. Each label in pnlKidsLevel is reset and the highlight is reapplied in
    ''' the same iteration, so the selected label ends up highlighted whatever the control order. If
    ''' the panel holds no labels, nothing changes.
    ''' </summary>
    Sub ChangeKidsLevel()
        For Each objControl As Control In pnlKidsLevel.Controls
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

                ' The lite level hides the training option and moves the remaining three rows up
                ' to Top 120, 160 and 200. It also relabels the novice option with its easy
                ' fitness texts.
                If btnKidsLevelLite.Checked = True Then
                    lblKidsLevelLite.BackColor = btnKidsLevelLite.BackColor

                    lblKidsTrainingPurpose.Visible = False
                    btnKidsTraining.Visible = False
                    btnKidsFitnessStrength.Top = 120
                    lblKidsFitnessStrengthPurpose.Top = 120
                    btnKidsFitness.Top = 160
                    lblKidsFitnessPurpose.Top = 160
                    btnKidsNovice.Top = 200
                    lblKidsNovicePurpose.Top = 200

                    btnKidsNovice.Text = ml_string(1158, "Easy Fitness")
                    lblKidsNovicePurpose.Text = ml_string(1159, "Gentle fitness training for easing yourself into activity")

                ElseIf btnKidsLevelNormal.Checked = True Then
                    lblKidsLevelNormal.BackColor = btnKidsLevelNormal.BackColor

                    ' The normal level restores the beginner texts, since a previous lite
                    ' selection may have replaced them.
                    btnKidsNovice.Text = ml_string(687, "Beginner")
                    lblKidsNovicePurpose.Text = ml_string(775, "Beginner fitness training")

                    ' Ages 11 to 14 get the same three-row layout as lite. Ages 15 to 17 show the
                    ' training row, and the other rows move 40 pixels down to 160, 200 and 240.
                    ' For any other age the positions and visibility are left as they were.
                    If intAge >= 11 And intAge < 15 Then
                        lblKidsTrainingPurpose.Visible = False
                        btnKidsTraining.Visible = False
                        btnKidsFitnessStrength.Top = 120
                        lblKidsFitnessStrengthPurpose.Top = 120
                        btnKidsFitness.Top = 160
                        lblKidsFitnessPurpose.Top = 160
                        btnKidsNovice.Top = 200
                        lblKidsNovicePurpose.Top = 200
                    ElseIf intAge >= 15 And intAge < 18 Then
                        lblKidsTrainingPurpose.Visible = True
                        btnKidsTraining.Visible = True
                        btnKidsFitnessStrength.Top = 160
                        lblKidsFitnessStrengthPurpose.Top = 160
                        btnKidsFitness.Top = 200
                        lblKidsFitnessPurpose.Top = 200
                        btnKidsNovice.Top = 240
                        lblKidsNovicePurpose.Top = 240
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub btnKidsIntentions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKidsFitnessStrength.CheckedChanged, btnKidsFitness.CheckedChanged, btnKidsTraining.CheckedChanged, btnKidsNovice.CheckedChanged
        ChangeKidsIntentions()
    End Sub

    ''' <summary>
    ''' Highlights the purpose label of the checked intention. The Else If chain gives novice
    ''' priority, then fitness, fitness and strength, and training, so only the first checked button
    ''' in that order is highlighted.
    ''' </summary>
    Sub ChangeKidsIntentions()
        For Each objControl As Control In pnlKidsIntentions.Controls
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

                If btnKidsNovice.Checked = True Then
                    lblKidsNovicePurpose.BackColor = btnKidsNovice.BackColor
                ElseIf btnKidsFitness.Checked = True Then
                    lblKidsFitnessPurpose.BackColor = btnKidsFitness.BackColor
                ElseIf btnKidsFitnessStrength.Checked = True Then
                    lblKidsFitnessStrengthPurpose.BackColor = btnKidsFitnessStrength.BackColor
                ElseIf btnKidsTraining.Checked = True Then
                    lblKidsTrainingPurpose.BackColor = btnKidsTraining.BackColor
                End If
            End If
        Next

        ' DisplayTotalSteps runs once after the loop, not once per label.
        DisplayTotalSteps(0, False)
    End Sub

    Private Sub btnKidsFocus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKids2000.CheckedChanged, btnKids4Min.CheckedChanged, btnKids5000.CheckedChanged, btnKids500.CheckedChanged, btnKids1000.CheckedChanged
        ChangeKidsFocus()
    End Sub

    ''' <summary>
    ''' Highlights the label of the checked kids distance or time focus, using the same
    ''' reset-then-highlight pattern as the other panels.
    ''' </summary>
    Sub ChangeKidsFocus()
        For Each objControl As Control In pnlKidsFocus.Controls
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

                If btnKids500.Checked = True Then
                    lblKids500.BackColor = btnKids500.BackColor
                ElseIf btnKids1000.Checked = True Then
                    lblKids1000.BackColor = btnKids1000.BackColor
                ElseIf btnKids4Min.Checked = True Then
                    lblKids4Min.BackColor = btnKids4Min.BackColor
                ElseIf btnKids2000.Checked = True Then
                    lblKids2000.BackColor = btnKids2000.BackColor
                ElseIf btnKids5000.Checked = True Then
                    lblKids5000.BackColor = btnKids5000.BackColor
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The yes and no buttons colour themselves, green-yellow or dark orange when checked, and fall
    ''' back to the system control colour when cleared.
    ''' </summary>
    Private Sub btnKidsYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKidsYes.CheckedChanged
        If btnKidsYes.Checked = True Then
            btnKidsYes.BackColor = Color.GreenYellow
        Else
            btnKidsYes.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    Private Sub btnKidsNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKidsNo.CheckedChanged
        If btnKidsNo.Checked = True Then
            btnKidsNo.BackColor = Color.DarkOrange
        Else
            btnKidsNo.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    Private Sub btnWM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWMBurn.CheckedChanged, btnWMMedium.CheckedChanged, btnWMLight.CheckedChanged, btnWMBeginner.CheckedChanged
        ChangeLevelforWeight()
    End Sub

    ''' <summary>
    ''' Every PictureBox in the weight control panel is hidden. For each label, the highlight is
    ''' then reapplied, and DisplayEstimate rewrites the estimate text and may make the note picture
    ''' visible again.
    ''' </summary>
    Sub ChangeLevelforWeight()
        For Each objControl As Control In pnlWeightControl.Controls
            If TypeOf objControl Is PictureBox Then
                objControl.Visible = False
            End If
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

                If btnWMBurn.Checked = True Then
                    lblWMBurn.BackColor = btnWMBurn.BackColor
                    ' DisplayEstimate runs once per label in the panel. Each call writes the same
                    ' intChosenLevel and text, so repeating it gives the same result as a single
                    ' call.
                    DisplayEstimate(lblWeightControlEsitmate, btnWMBurn, picWeightControlNote)
                ElseIf btnWMMedium.Checked = True Then
                    lblWMMedium.BackColor = btnWMMedium.BackColor
                    DisplayEstimate(lblWeightControlEsitmate, btnWMMedium, picWeightControlNote)
                ElseIf btnWMLight.Checked = True Then
                    lblWMLight.BackColor = btnWMLight.BackColor
                    DisplayEstimate(lblWeightControlEsitmate, btnWMLight, picWeightControlNote)
                ElseIf btnWMBeginner.Checked = True Then
                    lblWMBeginner.BackColor = btnWMBeginner.BackColor
                    DisplayEstimate(lblWeightControlEsitmate, btnWMBeginner, picWeightControlNote)
                End If
            End If
        Next
    End Sub

    Private Sub btnFitnessType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardio.CheckedChanged, btnToneUp.CheckedChanged
        ChangeLevelforFitnessType()
    End Sub

    ''' <summary>
    ''' Highlights the cardio or tone-up label. Cardio wins if both buttons somehow report checked.
    ''' </summary>
    Sub ChangeLevelforFitnessType()
        For Each objControl As Control In pnlFitnessType.Controls
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

                If btnCardio.Checked = True Then
                    lblCardio.BackColor = btnCardio.BackColor
                ElseIf btnToneUp.Checked = True Then
                    lblToneUp.BackColor = btnToneUp.BackColor
                End If
            End If
        Next
    End Sub

    Private Sub btnFitnessLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFCasual.CheckedChanged, btnFFit.CheckedChanged, btnFmFit.CheckedChanged, btnFvFit.CheckedChanged, btnFBeginner.CheckedChanged
        ChangeLevelforFitness()
    End Sub

    ''' <summary>
    ''' Works like ChangeLevelforWeight, but over five fitness levels that are checked from the
    ''' highest level down.
    ''' </summary>
    Sub ChangeLevelforFitness()
        For Each objControl As Control In pnlFitness.Controls
            If TypeOf objControl Is PictureBox Then
                objControl.Visible = False
            End If
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

                If btnFvFit.Checked = True Then
                    lblFvFit.BackColor = btnFvFit.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFvFit, picFitnessNote)
                ElseIf btnFFit.Checked = True Then
                    lblFFit.BackColor = btnFFit.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFFit, picFitnessNote)
                ElseIf btnFmFit.Checked = True Then
                    lblFmFit.BackColor = btnFmFit.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFmFit, picFitnessNote)
                ElseIf btnFCasual.Checked = True Then
                    lblFCasual.BackColor = btnFCasual.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFCasual, picFitnessNote)
                ElseIf btnFBeginner.Checked = True Then
                    lblFBeginner.BackColor = btnFBeginner.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFBeginner, picFitnessNote)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Bound to Click rather than CheckedChanged. Setting Checked from code therefore does not
    ''' refresh the highlight, and ChangeFocus has to be called directly after doing so.
    ''' </summary>
    Private Sub btnTrainingFocus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShort.Click, btnVeryLong.Click, btnLong.Click, btnMedium.Click, btnMediumLong.Click, btnMarathon.Click
        ChangeFocus()
    End Sub

    ''' <summary>
    ''' Each focus option has two labels, an actual value and a session value, and both are
    ''' highlighted together.
    ''' </summary>
    Sub ChangeFocus()
        For Each objControl As Control In pnlFocus.Controls
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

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

    Private Sub btnTrainingLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompetitive.CheckedChanged, btnBeginner.CheckedChanged, btnSemiCompetitive.CheckedChanged, btnElite.CheckedChanged, btnLiteCompetitive.CheckedChanged
        ChangeLevelforTraining()
    End Sub

    ''' <summary>
    ''' Same pattern as ChangeLevelforWeight for the five training levels, checked from elite down
    ''' to beginner.
    ''' </summary>
    Sub ChangeLevelforTraining()
        For Each objControl As Control In pnlTraining.Controls
            If TypeOf objControl Is PictureBox Then
                objControl.Visible = False
            End If
            If TypeOf objControl Is Label Then
                objControl.BackColor = conBackground

                If btnElite.Checked = True Then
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
    ''' Sets the indicator image on a level label. ImageIndex 1 marks an option at least one level
    ''' above the user's level, and ImageIndex 0 marks every other option. For example, a Tag of 4
    ''' against a user level of 2 gives 2, so the index is 1.
    ''' </summary>
    Sub GetLevelImage(ByVal objButton As RadioButton, ByVal objLabel As Label)
        ' The button Tag must hold a number. FindUserLevel already respects a lower level the user
        ' has chosen, so the comparison is made against that chosen level when one applies.
        Dim intLevels As Integer = CInt(objButton.Tag) - FindUserLevel()

        If intLevels >= 1 Then
            objLabel.ImageIndex = 1
        Else
            objLabel.ImageIndex = 0
        End If

        ' Refresh repaints the label at once, so the new image shows without waiting for the next
        ' paint.
        objLabel.Refresh()
    End Sub

    ''' <summary>
    ''' Only the indicators for the checked plan type are updated. If none of the three plan buttons
    ''' is checked, nothing changes.
    ''' </summary>
    Sub AdjustLevelIndicators()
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
    ''' Records the option's level as the chosen level and writes how many plans it would take to
    ''' reach that option. The estimate text is left empty when the option is at or below the user's
    ''' level.
    ''' </summary>
    Sub DisplayEstimate(ByVal objLabel As Label, ByVal objButton As RadioButton, ByVal objPicNote As PictureBox)
        ' This is set before FindUserLevel is called. A chosen level at or below the computed one
        ' is then returned as the user level itself, so the difference comes out as 0 and the text
        ' is cleared.
        intChosenLevel = CInt(objButton.Tag)

        Dim intLevelDif As Integer
        intLevelDif = CInt(objButton.Tag) - FindUserLevel()
        ' Example: with a computed level of 2, choosing level 5 gives 5 - 2 = 3, which uses the
        ' plural text "at least 3". Choosing level 3 gives 1, which uses the singular text.
        ' Choosing level 1 returns 1 from FindUserLevel, giving 0.
        If intLevelDif > 1 Then
            objLabel.Text = String.Format(ml_string(1161, "It is estimated that it will take you at least {0} progressive Training Plans to reach {1} level."), intLevelDif, objButton.Text)
            objPicNote.Visible = True
        ElseIf intLevelDif = 1 Then
            objLabel.Text = String.Format(ml_string(1162, "It is estimated that it will take you {0} Training Plan to reach {1} level."), intLevelDif, objButton.Text)
            objPicNote.Visible = True
        Else
            ' The note picture is not hidden here. The Change routines hide every PictureBox in
            ' their panel before calling this method.
            objLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Computes the experience score for the checked plan type and writes each component to its
    ''' TextBox. The sum goes to TextBox9, and the same total is returned. The caller must store the
    ''' result in intUserScore before FindUserLevel can use it.
    ''' </summary>
    Function GetUserScore() As Integer
        Dim UserFormula As New clsFormula

        ' Weight and height are rounded to whole numbers before unit conversion, so 72.5 becomes
        ' 72 here even though SaveProfileChanges keeps the fraction. The BMI is stored in intBMI.
        intBMI = UserFormula.GetBMI(UserFormula.WeightInKg(CInt(nudWeight.Value), pnlWeightUnits.Tag), UserFormula.HeightInCM(CInt(nudHeight.Value), pnlHeightUnits.Tag))
        ' IIf evaluates both of its branches, so the BMI score and both hour formulas below are
        ' always computed, even for the branch that is not shown.
        TextBox1.Text = CStr(IIf(btnWeightControl.Checked = True, 0, UserFormula.BMIScore(intBMI, pnlGender.Tag)))

        TextBox3.Text = CStr(UserFormula.YearsOfRowingScore(CInt(nudYearsRowing.Value)))
        TextBox4.Text = CStr(UserFormula.YearsOfRacingScore(CInt(nudYearsRacing.Value)))
        TextBox8.Text = CStr(UserFormula.NumberOfRacesScore(CInt(nudCompetitions.Value)))
        TextBox6.Text = CStr(UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutYear.Value), btnTraining.Checked))
        TextBox11.Text = CStr(UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutEver.Value), btnTraining.Checked))
        ' For a training plan, the weekly and monthly hour scores also depend on the sport and
        ' event distance indexes. Because of IIf, the training formulas are called with these
        ' indexes even when the plan is not a training plan.
        TextBox5.Text = CStr(IIf(btnTraining.Checked = True, UserFormula.MaxWorkoutWeekScoreTraining(CInt(nudHoursPerWeekYear.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), UserFormula.MaxWorkoutWeekScoreNonTraining(CInt(nudHoursPerWeekYear.Value))))
        TextBox12.Text = CStr(IIf(btnTraining.Checked = True, UserFormula.MaxWorkoutWeekScoreTraining(CInt(nudHoursPerWeekEver.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), UserFormula.MaxWorkoutWeekScoreNonTraining(CInt(nudHoursPerWeekEver.Value))))
        TextBox7.Text = CStr(IIf(btnTraining.Checked = True, UserFormula.MaxWorkoutMonthScoreTraining(CInt(nudHoursPerMonthYear.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), UserFormula.MaxWorkoutMonthScoreNonTraining(CInt(nudHoursPerMonthYear.Value))))
        TextBox13.Text = CStr(IIf(btnTraining.Checked = True, UserFormula.MaxWorkoutMonthScoreTraining(CInt(nudHoursPerMonthEver.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex), UserFormula.MaxWorkoutMonthScoreNonTraining(CInt(nudHoursPerMonthEver.Value))))

        TextBox10.Text = CStr(UserFormula.BestResultScore(comBestResult.SelectedIndex))

        ' The total is built separately from the displayed components. If a formula changes, it
        ' has to be changed in both places to keep TextBox9 equal to the sum of the shown parts.
        Dim intScore As Integer
        ' A weight control plan leaves out BMI and all racing terms. The fitness plan adds the BMI
        ' score to the same terms. If no plan type is checked, the score stays 0.
        If btnWeightControl.Checked = True Then
            intScore = UserFormula.YearsOfRowingScore(CInt(nudYearsRowing.Value)) + UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutYear.Value), btnTraining.Checked) + UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutEver.Value), btnTraining.Checked) + UserFormula.MaxWorkoutWeekScoreNonTraining(CInt(nudHoursPerWeekYear.Value)) + UserFormula.MaxWorkoutWeekScoreNonTraining(CInt(nudHoursPerWeekEver.Value)) + UserFormula.MaxWorkoutMonthScoreNonTraining(CInt(nudHoursPerMonthYear.Value)) + UserFormula.MaxWorkoutMonthScoreNonTraining(CInt(nudHoursPerMonthEver.Value))
        ElseIf btnFitness.Checked = True Then
            intScore = UserFormula.BMIScore(intBMI, pnlGender.Tag) + UserFormula.YearsOfRowingScore(CInt(nudYearsRowing.Value)) + UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutYear.Value), btnTraining.Checked) + UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutEver.Value), btnTraining.Checked) + UserFormula.MaxWorkoutWeekScoreNonTraining(CInt(nudHoursPerWeekYear.Value)) + UserFormula.MaxWorkoutWeekScoreNonTraining(CInt(nudHoursPerWeekEver.Value)) + UserFormula.MaxWorkoutMonthScoreNonTraining(CInt(nudHoursPerMonthYear.Value)) + UserFormula.MaxWorkoutMonthScoreNonTraining(CInt(nudHoursPerMonthEver.Value))
        ElseIf btnTraining.Checked = True Then
            ' A training plan adds racing years, number of races and best result, and uses the
            ' training variants of the hour scores. MaxWorkoutMinutesScore receives True only in
            ' this branch.
            intScore = UserFormula.BMIScore(intBMI, pnlGender.Tag) + UserFormula.YearsOfRowingScore(CInt(nudYearsRowing.Value)) + UserFormula.YearsOfRacingScore(CInt(nudYearsRacing.Value)) + UserFormula.NumberOfRacesScore(CInt(nudCompetitions.Value)) + UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutYear.Value), btnTraining.Checked) + UserFormula.MaxWorkoutMinutesScore(CInt(nudLongestWorkoutEver.Value), btnTraining.Checked) + UserFormula.MaxWorkoutWeekScoreTraining(CInt(nudHoursPerWeekYear.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) + UserFormula.MaxWorkoutWeekScoreTraining(CInt(nudHoursPerWeekEver.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) + UserFormula.MaxWorkoutMonthScoreTraining(CInt(nudHoursPerMonthYear.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) + UserFormula.MaxWorkoutMonthScoreTraining(CInt(nudHoursPerMonthEver.Value), comTrainingSport.SelectedIndex, comEventDistance.SelectedIndex) + UserFormula.BestResultScore(comBestResult.SelectedIndex)
        End If

        TextBox9.Text = CStr(intScore)
        GetUserScore = intScore
    End Function

    ''' <summary>
    ''' Maps intUserScore to a level for the checked plan type, then lets a lower level the user has
    ''' chosen override it. The score is read from the field, not recomputed, so it must be
    ''' refreshed before this method is called.
    ''' </summary>
    Function FindUserLevel() As Integer
        Dim intLevel As Integer
        ' Users under 18 get fixed level 15 when the no button is checked and 16 otherwise. This
        ' returns before the chosen-level check and before TextBox14 is updated.
        If intAge < 18 Then
            If btnKidsNo.Checked = True Then
                intLevel = 15
            Else
                intLevel = 16
            End If

            Return intLevel
        End If

        ' Weight control goes up to level 4. For example, a score of 9 gives level 2 and 10 gives
        ' level 3. The fitness and training scales below go up to 5.
        If btnWeightControl.Checked = True Then
            Select Case intUserScore
                Case Is < 4
                    intLevel = 1
                Case 4 To 9
                    intLevel = 2
                Case 10 To 20
                    intLevel = 3
                Case Is >= 21
                    intLevel = 4
            End Select
        ElseIf btnFitness.Checked = True Then
            Select Case intUserScore
                Case Is < 7
                    intLevel = 1
                Case 7 To 12
                    intLevel = 2
                Case 13 To 18
                    intLevel = 3
                Case 19 To 24
                    intLevel = 4
                Case Is >= 25
                    intLevel = 5
            End Select
        ElseIf btnTraining.Checked = True Then
            ' Each scale covers every integer, so a checked plan type always yields a level from 1
            ' up. Example: a training score of 20 falls in 14 To 30, which gives level 3. If no
            ' plan type is checked, the level stays 0.
            Select Case intUserScore
                Case Is < 5
                    intLevel = 1
                Case 5 To 13
                    intLevel = 2
                Case 14 To 30
                    intLevel = 3
                Case 31 To 38
                    intLevel = 4
                Case Is >= 39
                    intLevel = 5
            End Select
        End If

        TextBox14.Text = ""
        TextBox15.Text = ""

        ' if the user chool the level which is lower than the calculation, use the chosen level
        If intChosenLevel <> 0 AndAlso intChosenLevel <= intLevel Then
            ' Example: with a computed level of 3, a chosen level of 2 returns 2, while a chosen
            ' level of 4 fails the test and returns the computed 3. A chosen level of 0 means no
            ' choice has been made yet.
            FindUserLevel = intChosenLevel
        Else
            FindUserLevel = intLevel
        End If

        ' Only TextBox14 is set. TextBox15 stays cleared.
        TextBox14.Text = CStr(FindUserLevel)
    End Function

End Class
