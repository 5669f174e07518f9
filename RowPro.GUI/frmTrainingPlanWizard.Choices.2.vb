' Drives backward movement through the training-plan wizard and the look of each choice panel.
' Previous maps the current panel's name to the panel before it. Every move goes through
' DisplayPanel, which hides the form's top-level panels and shows one, and DisplayTotalSteps,
' which updates the shared intStep counter and the "Step n of m" label. The step total depends on
' intAge, the checked intention and the user's TrainingPlanWelcome switch, so the intention
' handlers refresh the label whenever the choice changes. Radio handlers store gender and unit
' choices in panel Tag strings, which SaveProfileChanges then copies with the numeric inputs into
' modInit.clsUser.
Partial Public Class frmTrainingPlanWizard
    Inherits System.Windows.Forms.Form

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click

        ' GetCurrentPanel returns a panel name string, so each Case must match a panel's Name
        ' exactly. An unmatched name falls to Case Else and leaves the wizard unchanged. Each
        ' branch steps intStep back by one through DisplayTotalSteps(-1) after showing the earlier
        ' panel.
        Select Case modGlobal.GetCurrentPanel(Me)
            Case "pnlUserProfile" 'back to first ever page
                DisplayPanel(Me.pnlWelcome)
                ' Passing True makes the label read just "Step 1 " without a total, while intStep
                ' still drops by one.
                DisplayTotalSteps(-1, True)
                btnPrevious.Enabled = False
            Case "pnlStop"
                DisplayPanel(pnlUserProfile)
                ' When TrainingPlanWelcome is False the welcome page is not part of the run, so
                ' the profile panel is the first page and there is nothing to go back to.
                If modInit.clsUser(User.Switch.TrainingPlanWelcome) = False Then 'first profile
                    DisplayTotalSteps(-1, True)
                    btnPrevious.Enabled = False
                    btnNext.Enabled = True
                Else
                    DisplayTotalSteps(-1, False)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                End If
            Case "pnlKidsLevel"
                DisplayPanel(pnlUserProfile)
                If modInit.clsUser(User.Switch.TrainingPlanWelcome) = False Then 'first profile
                    DisplayTotalSteps(-1, True)
                    btnPrevious.Enabled = False
                    btnNext.Enabled = True
                Else
                    DisplayTotalSteps(-1, False)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                End If
            ' The kids path runs profile, level, intentions, focus (only when kids training is
            ' chosen), history, selections and plan creation. That gives 7 steps with focus and 6
            ' without, as DisplayTotalSteps counts them.
            Case "pnlKidsIntentions"
                DisplayPanel(pnlKidsLevel)
                DisplayTotalSteps(-1)
            Case "pnlKidsFocus"
                DisplayPanel(pnlKidsIntentions)
                DisplayTotalSteps(-1)
            Case "pnlKidsHistory"
                ' The focus panel is only visited going forward when kids training is chosen, so
                ' going back skips it otherwise. Without this branch Previous would land on a
                ' panel the user never saw.
                If btnKidsTraining.Checked = True Then
                    DisplayPanel(pnlKidsFocus)
                Else
                    DisplayPanel(pnlKidsIntentions)
                End If
                DisplayTotalSteps(-1)
            Case "pnlIntentions"
                DisplayPanel(pnlUserProfile)
                If modInit.clsUser(User.Switch.TrainingPlanWelcome) = False Then 'first profile
                    DisplayTotalSteps(-1, True)
                    btnPrevious.Enabled = False
                Else
                    ' Unlike the stop and kids-level branches, this one uses the default
                    ' blnFirstPage of False, so the label shows the full "Step n of m" form.
                    DisplayTotalSteps(-1)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                End If
            Case "pnlHistory"
                DisplayPanel(pnlIntentions)
                DisplayTotalSteps(-1)
                ' Focus is moved to a control on the panel just shown, so keyboard input starts
                ' there. The same is done for nudYearsRowing and nudYearsRacing below.
                btnDatePicker.Select()
            Case "pnlFitness"
                DisplayPanel(pnlFitnessType)
                DisplayTotalSteps(-1)
            ' All three intention paths branch off the history panel, so the first panel of each
            ' path leads back to it: weight control directly, fitness through its type panel,
            ' training through racing history.
            Case "pnlWeightControl", "pnlFitnessType", "pnlRacingHistory"
                DisplayPanel(pnlHistory)
                DisplayTotalSteps(-1)
                nudYearsRowing.Select()
            Case "pnlFocus"
                DisplayPanel(pnlRacingHistory)
                DisplayTotalSteps(-1)
                nudYearsRacing.Select()
            Case "pnlTraining"
                DisplayPanel(pnlFocus)
                DisplayTotalSteps(-1)
            ' Selections is reached from the last panel of whichever path was taken. Under-18s
            ' come from kids history, and adults from the panel matching their checked intention.
            Case "pnlSelections"
                btnNext.Enabled = True
                If intAge < 18 Then
                    DisplayPanel(pnlKidsHistory)
                Else
                    If btnWeightControl.Checked Then
                        DisplayPanel(pnlWeightControl)
                    ElseIf btnFitness.Checked Then
                        DisplayPanel(pnlFitness)
                    ElseIf btnTraining.Checked Then
                        DisplayPanel(pnlTraining)
                    End If
                End If
                DisplayTotalSteps(-1)
            Case "pnlCreatePlan"
                ' Restores the Next button, which the plan-creation page changes. Setting
                ' DialogResult back to None matters because a button with a DialogResult closes a
                ' modal form when clicked, so Next would otherwise end the wizard from the
                ' selections page.
                btnNext.Text = "Next"
                btnNext.Enabled = True
                DisplayPanel(pnlSelections)
                DisplayTotalSteps(-1)
                btnNext.DialogResult = Windows.Forms.DialogResult.None
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Adds intPlus to the form-level intStep, then rebuilds the label text. A step of 0 just
    ''' refreshes the total after a choice changes. The total is 6 or 7 for under-18s and 6, 7 or 8
    ''' for the adult intentions, plus one when the welcome page is shown. For example, an adult
    ''' with Fitness checked and the welcome switch True, at intStep 3 called with +1, reads "Step 4
    ''' of 8 ". If none of the adult intentions is checked, intELEMENTS keeps its default of 0.
    ''' </summary>
    Public Sub DisplayTotalSteps(ByVal intPlus As Integer, Optional ByVal blnFirstPage As Boolean = False)
        intStep = intStep + intPlus
        'Sets the step to display based on the Level of the Plan to be created
        Dim intELEMENTS As Integer
        If intAge < 18 Then
            If btnKidsTraining.Checked = True Then
                intELEMENTS = 7
            Else
                intELEMENTS = 6
            End If
        Else
            If btnWeightControl.Checked = True Then
                intELEMENTS = 6
            ElseIf btnFitness.Checked = True Then
                intELEMENTS = 7
            ElseIf btnTraining.Checked = True Then
                intELEMENTS = 8
            End If
        End If

        ' The welcome page counts as an extra step only when the TrainingPlanWelcome switch is
        ' True.
        If modInit.clsUser(User.Switch.TrainingPlanWelcome) = True Then intELEMENTS = intELEMENTS + 1

        If blnFirstPage = True Then
            lblStep.Text = "Step 1 "
        Else
            lblStep.Text = "Step " + intStep.ToString + " of " + intELEMENTS.ToString + " "
        End If

    End Sub

    Private Sub chkHideWelcome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The switch holds the opposite of the check box. Ticking "hide" stores False, and
        ' DisplayTotalSteps and the Previous logic then treat the profile panel as the first page.
        modInit.clsUser(User.Switch.TrainingPlanWelcome) = Not (chkHideWelcome.Checked) 'Set the boolean value oftrainingplanwelcome to inverse of change,
        'so if not checked its normal

    End Sub

    ''' <summary>
    ''' Shows only the panel for the checked intention at a fixed position and size, and hides the
    ''' other two. DisplayPanel later sets its own, larger size when a panel is moved to.
    ''' </summary>
    Public Sub ChangeIntentions()

        If btnWeightControl.Checked = True Then
            pnlFitnessType.Visible = False
            pnlTraining.Visible = False
            With pnlWeightControl
                .Location = New System.Drawing.Point(8, 8)
                .Size = New System.Drawing.Size(376, 248)
            End With
            pnlWeightControl.Visible = True
        ElseIf btnFitness.Checked = True Then
            pnlWeightControl.Visible = False
            pnlTraining.Visible = False
            With pnlFitnessType
                .Location = New System.Drawing.Point(8, 8)
                .Size = New System.Drawing.Size(376, 248)
            End With
            pnlFitnessType.Visible = True
        ElseIf btnTraining.Checked = True Then
            pnlWeightControl.Visible = False
            pnlFitnessType.Visible = False
            With pnlTraining
                .Location = New System.Drawing.Point(8, 8)
                .Size = New System.Drawing.Size(376, 248)
            End With
            pnlTraining.Visible = True
        End If

    End Sub

    Private Sub btnweightcontrol_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWeightControl.CheckedChanged
        If Me.btnWeightControl.Checked = True Then
            ' Refreshes the step total without moving, since each intention gives a different
            ' number of steps. It runs only for the button becoming checked, not for the one being
            ' cleared.
            DisplayTotalSteps(0)
            Me.lblWeightControlPurpose.BackColor = Me.btnWeightControl.BackColor
        Else
            ' The button being cleared returns its description label to the default colour, so
            ' only the chosen intention stays highlighted.
            Me.lblWeightControlPurpose.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub btnFitness_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFitness.CheckedChanged
        If Me.btnFitness.Checked = True Then
            DisplayTotalSteps(0)
            Me.lblFitnessPurpose.BackColor = Me.btnFitness.BackColor
        Else
            Me.lblFitnessPurpose.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub btnTraining_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTraining.CheckedChanged
        If Me.btnTraining.Checked = True Then
            DisplayTotalSteps(0)
            Me.lblTrainingPurpose.BackColor = Me.btnTraining.BackColor
        Else
            Me.lblTrainingPurpose.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub rdbAccept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAccept.CheckedChanged
        ' Next stays enabled only while Accept is selected. Choosing Decline disables it in the
        ' handler below.
        If Me.rdbAccept.Checked = True Then
            btnNext.Enabled = True
        End If
    End Sub

    Private Sub rdbDecline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDecline.CheckedChanged
        If Me.rdbDecline.Checked = True Then
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Hides and disables every Panel directly in the form's Controls, then shows the given one at
    ''' (8, 8) with a fixed size. Panels nested inside other containers are not reached by this
    ''' loop.
    ''' </summary>
    Public Sub DisplayPanel(ByVal objPanel As System.Windows.Forms.Panel)
        Dim myControl As Control
        For Each myControl In Me.Controls
            If TypeOf myControl Is Panel Then
                myControl.Enabled = False
                myControl.Visible = False
            End If
        Next
        'move that panel
        With objPanel
            .Location = New System.Drawing.Point(8, 8)
            .Size = New System.Drawing.Size(632, 360)
        End With
        objPanel.Enabled = True
        objPanel.Visible = True
        ' The step label shares the corner where panels are placed, so it is raised after the
        ' panel is shown to keep it from being covered.
        Me.lblStep.BringToFront()

    End Sub

    ''' <summary>
    ''' Copies the profile and history inputs into modInit.clsUser, then calls SetCurrentUser with
    ''' the user's own ID. CDate throws if txtDateOfBirth does not hold a parseable date.
    ''' NumericUpDown values are Decimal, and Convert.ToInt32 rounds them to the nearest integer
    ''' with ties to even, so 2.5 is stored as 2.
    ''' </summary>
    Public Sub SaveProfileChanges()
        With modInit.clsUser
            .Birthday = CDate(Me.txtDateOfBirth.Text)
            ' The gender and unit values come from the Tag strings kept up to date by the radio
            ' handlers below ("M"/"F", "CM"/"IN", "KG"/"LB"). A Tag that was never set converts to
            ' an empty string.
            .Gender = CStr(pnlGender.Tag)
            .Height = Convert.ToSingle(Me.nudHeight.Value)
            .HeightUnit = CStr(pnlHeightUnits.Tag)
            .Weight = Convert.ToSingle(Me.nudWeight.Value)
            .WeightUnit = CStr(pnlWeightUnits.Tag)
            'here needs to update the training plan generic defaults
            .TrainingPlanDefaults.YearsRowing = Convert.ToInt32(Me.nudYearsRowing.Value)
            .TrainingPlanDefaults.LongestWorkoutYear = Convert.ToInt32(Me.nudLongestWorkoutYear.Value)
            .TrainingPlanDefaults.LongestWorkoutEver = Convert.ToInt32(Me.nudLongestWorkoutEver.Value)
            .TrainingPlanDefaults.HoursPerWeekYear = Convert.ToInt32(Me.nudHoursPerWeekYear.Value)
            .TrainingPlanDefaults.HoursPerWeekEver = Convert.ToInt32(Me.nudHoursPerWeekEver.Value)
            .TrainingPlanDefaults.HoursPerMonthYear = Convert.ToInt32(Me.nudHoursPerMonthYear.Value)
            .TrainingPlanDefaults.HoursPerMonthEver = Convert.ToInt32(Me.nudHoursPerMonthEver.Value)
            .TrainingPlanDefaults.TrainingSport = Me.comTrainingSport.SelectedIndex
            ' Racing details are written only for the training intention, so the other plans leave
            ' the stored values as they were.
            If btnTraining.Checked = True Then
                .TrainingPlanDefaults.YearsRacing = Convert.ToInt32(Me.nudYearsRacing.Value)
                .TrainingPlanDefaults.Competitions = Convert.ToInt32(Me.nudCompetitions.Value)
                .TrainingPlanDefaults.BestResult = Me.comBestResult.SelectedIndex
                .TrainingPlanDefaults.EventDistance = Me.comEventDistance.SelectedIndex
            End If

            .SetCurrentUser(.UserID)
        End With
    End Sub

    Private Sub btnDatePicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatePicker.Click

        ' The Using block disposes the picker form after the modal dialog closes. If it is
        ' cancelled, the text box keeps its old date.
        Using objDatePicker As New frmDatePicker

            ' Seeds the picker with the current text, so the same CDate parse rule as in
            ' SaveProfileChanges applies here.
            objDatePicker.SelectedDate = CDate(Me.txtDateOfBirth.Text)

            If objDatePicker.ShowDialog = DialogResult.OK Then
                ' The written text is what SaveProfileChanges later reads back with CDate.
                txtDateOfBirth.Text = Format(objDatePicker.SelectedDate, "  d MMM yyyy")
            End If

        End Using

    End Sub

    Private Sub rdbMale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMale.CheckedChanged
        If rdbMale.Checked Then
            ' Both radio buttons in each pair set the Tag for either state, so the Tag ends
            ' correct whichever of the two CheckedChanged events runs last.
            Me.pnlGender.Tag = "M"
        Else
            Me.pnlGender.Tag = "F"
        End If
    End Sub

    Private Sub rdbFemale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFemale.CheckedChanged
        If rdbFemale.Checked Then
            Me.pnlGender.Tag = "F"
        Else
            Me.pnlGender.Tag = "M"
        End If
    End Sub

    Private Sub rdbKg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbKg.CheckedChanged
        If rdbKg.Checked Then
            Me.pnlWeightUnits.Tag = "KG"
        Else
            Me.pnlWeightUnits.Tag = "LB"
        End If
    End Sub

    Private Sub rdbLbs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLbs.CheckedChanged
        If rdbLbs.Checked Then
            Me.pnlWeightUnits.Tag = "LB"
        Else
            Me.pnlWeightUnits.Tag = "KG"
        End If
    End Sub

    Private Sub rdbCm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbCm.CheckedChanged
        If rdbCm.Checked Then
            Me.pnlHeightUnits.Tag = "CM"
        Else
            Me.pnlHeightUnits.Tag = "IN"
        End If
    End Sub

    Private Sub rdbIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbIn.CheckedChanged
        If rdbIn.Checked Then
            Me.pnlHeightUnits.Tag = "IN"
        Else
            Me.pnlHeightUnits.Tag = "CM"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the level panel whenever one of its level buttons changes.
    ''' </summary>
    Private Sub btnKidsLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeKidsLevel()

    End Sub
    ''' <summary>
    ''' For each Label in pnlKidsLevel, the label is reset to the default colour and then the whole
    ''' layout block runs again. The checked level's label is recoloured in the same pass, so only
    ''' it ends highlighted. Lite, and Normal for ages 11 to 14, hide the training option and place
    ''' the other three at tops 120/160/200. Normal for 15 to 17 shows it and moves them down 40
    ''' pixels to 160/200/240. Normal under 11 changes only the Novice texts.
    ''' </summary>
    Public Sub ChangeKidsLevel()
        Dim myControl As Windows.Forms.Control
        For Each myControl In Me.pnlKidsLevel.Controls
            If TypeOf myControl Is Windows.Forms.Label Then
                myControl.BackColor = SystemColors.Control
                If btnKidsLevelLite.Checked Then
                    lblKidsLevelLite.BackColor = btnKidsLevelLite.BackColor
                    lblKidsTrainingPurpose.Visible = False
                    btnKidsTraining.Visible = False
                    btnKidsFitnessStrength.Top = 120
                    lblKidsFitnessStrengthPurpose.Top = 120
                    btnKidsFitness.Top = 160
                    lblKidsFitnessPurpose.Top = 160
                    btnKidsNovice.Top = 200
                    lblKidsNovicePurpose.Top = 200
                    ' Lite renames the Novice choice. The Normal branch below restores its
                    ' original text and description.
                    btnKidsNovice.Text = "Easy Fitness"
                    lblKidsNovicePurpose.Text = "Gentle fitness training for easing yourself into activity"
                ElseIf btnKidsLevelNormal.Checked Then
                    lblKidsLevelNormal.BackColor = btnKidsLevelNormal.BackColor
                    btnKidsNovice.Text = "Beginner"
                    lblKidsNovicePurpose.Text = "Beginner fitness training"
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

    Private Sub btnKidsIntentions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeKidsIntentions()
    End Sub
    ''' <summary>
    ''' Highlights the description beside the checked kids intention using the same
    ''' reset-then-recolour loop over the panel's labels. It then refreshes the total, because
    ''' choosing kids training adds the focus step (7 steps instead of 6).
    ''' </summary>
    Public Sub ChangeKidsIntentions()
        Dim myControl As Windows.Forms.Control
        For Each myControl In Me.pnlKidsIntentions.Controls
            If TypeOf myControl Is Windows.Forms.Label Then
                myControl.BackColor = SystemColors.Control
                If btnKidsNovice.Checked Then
                    lblKidsNovicePurpose.BackColor = btnKidsNovice.BackColor
                ElseIf btnKidsFitness.Checked Then
                    lblKidsFitnessPurpose.BackColor = btnKidsFitness.BackColor
                ElseIf btnKidsFitnessStrength.Checked Then
                    lblKidsFitnessStrengthPurpose.BackColor = btnKidsFitnessStrength.BackColor
                ElseIf btnKidsTraining.Checked Then
                    lblKidsTrainingPurpose.BackColor = btnKidsTraining.BackColor
                End If
            End If
        Next
        DisplayTotalSteps(0)
    End Sub


    Private Sub btnKidsFocus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeKidsFocus()
    End Sub
    ''' <summary>
    ''' The same highlight pattern for the kids focus distance choices. Only the first checked
    ''' button in this order gets its label coloured.
    ''' </summary>
    Public Sub ChangeKidsFocus()
        Dim myControl As Windows.Forms.Control
        For Each myControl In Me.pnlKidsFocus.Controls
            If TypeOf myControl Is Windows.Forms.Label Then
                myControl.BackColor = SystemColors.Control
                If btnKids500.Checked Then
                    lblKids500.BackColor = btnKids500.BackColor
                ElseIf btnKids1000.Checked Then
                    lblKids1000.BackColor = btnKids1000.BackColor
                ElseIf btnKids4Min.Checked Then
                    lblKids4Min.BackColor = btnKids4Min.BackColor
                ElseIf btnKids2000.Checked Then
                    lblKids2000.BackColor = btnKids2000.BackColor
                ElseIf btnKids5000.Checked Then
                    lblKids5000.BackColor = btnKids5000.BackColor
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives the Yes and No answers their own colours when selected and the default control colour
    ''' otherwise.
    ''' </summary>
    Private Sub btnKidsYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If btnKidsYes.Checked Then
            btnKidsYes.BackColor = Color.GreenYellow
        Else
            btnKidsYes.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    Private Sub btnKidsNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If btnKidsNo.Checked Then
            btnKidsNo.BackColor = Color.DarkOrange
        Else
            btnKidsNo.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    Private Sub btnWM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWMBurn.CheckedChanged, btnWMMedium.CheckedChanged, btnWMLight.CheckedChanged, btnWMBeginner.CheckedChanged
        ChangeLevelforWeight()
    End Sub
    ''' <summary>
    ''' Within one pass over pnlWeightControl, each PictureBox is hidden when the loop reaches it.
    ''' Each Label is reset and then the checked level's label is coloured and DisplayEstimate is
    ''' called, once for every label, with that level's button and picWeightControlNote. If no level
    ''' is checked, only the hiding and resetting happen.
    ''' </summary>
    Public Sub ChangeLevelforWeight()
        Dim myControl As Windows.Forms.Control
        For Each myControl In Me.pnlWeightControl.Controls
            If TypeOf myControl Is Windows.Forms.PictureBox Then
                myControl.Visible = False
            End If
            If TypeOf myControl Is Windows.Forms.Label Then
                myControl.BackColor = SystemColors.Control
                If btnWMBurn.Checked Then
                    lblWMBurn.BackColor = btnWMBurn.BackColor
                    DisplayEstimate(lblWeightControlEsitmate, btnWMBurn, picWeightControlNote)
                ElseIf btnWMMedium.Checked Then
                    lblWMMedium.BackColor = btnWMMedium.BackColor
                    DisplayEstimate(lblWeightControlEsitmate, btnWMMedium, picWeightControlNote)
                ElseIf btnWMLight.Checked Then
                    lblWMLight.BackColor = btnWMLight.BackColor
                    DisplayEstimate(lblWeightControlEsitmate, btnWMLight, picWeightControlNote)
                ElseIf btnWMBeginner.Checked Then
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
    ''' With only two fitness types, the label of whichever is checked ends coloured and the other
    ''' reset. No estimate is shown for this choice.
    ''' </summary>
    Public Sub ChangeLevelforFitnessType()
        Dim myControl As Windows.Forms.Control
        For Each myControl In Me.pnlFitnessType.Controls
            If TypeOf myControl Is Windows.Forms.Label Then
                myControl.BackColor = SystemColors.Control
                If btnCardio.Checked Then
                    lblCardio.BackColor = btnCardio.BackColor
                ElseIf btnToneUp.Checked Then
                    lblToneUp.BackColor = btnToneUp.BackColor
                End If
            End If
        Next
    End Sub
    Private Sub btnFitnessLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFCasual.CheckedChanged, btnFFit.CheckedChanged, btnFmFit.CheckedChanged, btnFvFit.CheckedChanged, btnFBeginner.CheckedChanged
        ChangeLevelforFitness()
    End Sub
    ''' <summary>
    ''' Same pattern as the weight-control levels, using pnlFitness, lblFitnessEstimate and
    ''' picFitnessNote. The checks run from the fittest level down, so the first checked button in
    ''' that order decides.
    ''' </summary>
    Public Sub ChangeLevelforFitness()
        Dim myControl As Windows.Forms.Control

        For Each myControl In Me.pnlFitness.Controls
            If TypeOf myControl Is Windows.Forms.PictureBox Then
                myControl.Visible = False
            End If
            If TypeOf myControl Is Windows.Forms.Label Then
                myControl.BackColor = SystemColors.Control
                If btnFvFit.Checked Then
                    lblFvFit.BackColor = btnFvFit.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFvFit, picFitnessNote)
                ElseIf btnFFit.Checked Then
                    lblFFit.BackColor = btnFFit.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFFit, picFitnessNote)
                ElseIf btnFmFit.Checked Then
                    lblFmFit.BackColor = btnFmFit.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFmFit, picFitnessNote)
                ElseIf btnFCasual.Checked Then
                    lblFCasual.BackColor = btnFCasual.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFCasual, picFitnessNote)
                ElseIf btnFBeginner.Checked Then
                    lblFBeginner.BackColor = btnFBeginner.BackColor
                    DisplayEstimate(lblFitnessEstimate, btnFBeginner, picFitnessNote)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Hooked to the Click events of the six training-focus buttons rather than CheckedChanged, so
    ''' ChangeFocus runs on every click, even on a button that is already selected.
    ''' </summary>
    Private Sub btnTrainingFocus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShort.Click, btnVeryLong.Click, btnLong.Click, btnMedium.Click, btnMediumLong.Click, btnMarathon.Click
        ChangeFocus()
    End Sub

End Class
