' Drives a page-by-page wizard that collects profile, age, intentions and history answers and ends
' in creating a training plan. The load handler fills the start-date, sport, result and distance
' lists and shows either the welcome or the profile page, depending on a stored user setting.
' btnNext_Click and btnPrevious_Click form a state machine keyed on the name of the visible panel;
' each branch checks the current page's choices, picks the next page and shifts the step counter.
' DisplayPanel keeps exactly one top-level panel visible, and DisplayTotalSteps recomputes the
' step total from the chosen path each time.
Imports RowPro.RK
Imports RowPro.DK

Partial Public Class frmTrainingPlanWizard
    Inherits RowPro.Controls.Template

#Region " Initialisation "

    ''' <summary>
    ''' Fills every list before LoadPreviousHistory runs, because that method sets SelectedIndex on
    ''' comBestResult, comEventDistance and comTrainingSport, and those indexes need the items to
    ''' exist.
    ''' </summary>
    Private Sub frmTrainingPlanWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dtmNow As Date
        Dim intCount As Integer
        Dim intSunday As Integer
        Dim intCounter As Integer
        Dim intFirstPos As Integer
        Dim strBest As String

        ' The medical warning is loaded as RTF, so the text must be valid rich text for the box to
        ' show it formatted.
        rtbMedicalWarning.Rtf = GlobalStrings.GetInstance.MedicalWarning

        ' Each {0} placeholder becomes a CRLF, so the double {0}{0} pairs leave a blank line
        ' between paragraphs.
        lblWelcomeText.Text = String.Format(ml_string(1280, "The Training Plan Wizard uses the information in your User Profile, plus some answers you give the Wizard about your rowing history and training intentions, to create a professional training plan that's personalized to you and what you want to achieve.{0}{0}The Wizard has over 80 pre-defined training templates for ages ranging from 11 to adults, and skills ranging from beginner to elite.  The Wizard can create training plans for competition, fitness or weight control, to suit your training intentions.{0}{0}If you haven't already completed your User Profile, please do so now.  In the first step of the Wizard, you confirm or update the key items the Wizard needs to know from your User Profile.  Click Next to step through the Wizard, or Cancel to exit the Wizard."), Constants.vbCrLf)

        ' The wizard opens on its first page, so there is nowhere to go back to yet.
        btnPrevious.Enabled = False
        btnNext.Enabled = True

        ' Load the start date options
        For intSunday = -14 To 29

            ' Finds the Monday on or after today within the next seven days; only one of those
            ' seven days is a Monday, so dtmNow ends up as that date. For example, on a Wednesday
            ' the match is at intCount 5.
            For intCount = 0 To 6
                If Weekday(DateAdd(DateInterval.Day, intCount, Now)) = vbMonday Then
                    dtmNow = DateAdd(DateInterval.Day, intCount, Now)
                End If
            Next intCount

            If intSunday = 0 Then
                ' The entry for offset 0, the coming Monday, is kept so it can be preselected
                ' after the list is built.
                strBest = Format(DateAdd(DateInterval.Day, 7 * intSunday, dtmNow), "d MMM yyyy")
            End If

            ' Adds one Monday per week, from 14 weeks before the coming Monday to 29 weeks after
            ' it, giving 44 entries in the form "d MMM yyyy".
            comStartDate.Items.Add(Format(DateAdd(DateInterval.Day, 7 * intSunday, dtmNow), "d MMM yyyy"))

        Next

        ' Finds the coming Monday's text in the list and selects it, so the default start date is
        ' the next Monday.
        intFirstPos = comStartDate.FindString(strBest)
        comStartDate.SelectedIndex = intFirstPos

        LoadSportList(comTrainingSport)

        With comBestResult.Items
            .AddRange(New Object() {ml_string(1145, "Top 3"), ml_string(1146, "Placed(4 - 10)"), ml_string(1147, "Placed(11 - 20)"), ml_string(1148, "Top(1 / 3)"), ml_string(1149, "Top(1 / 2)"), ml_string(1150, "Top(3 / 4)"), ml_string(1151, "Unsure")})
        End With

        With comEventDistance.Items
            .AddRange(New Object() {ml_string(1152, "Short (500m, 1000m)"), ml_string(1153, "Medium (2000m)"), ml_string(1154, "Medium Long (5000m, 6000m)"), ml_string(1155, "Long (30min)"), ml_string(1156, "Very Long (10,000m, 60min, half marathon)"), ml_string(707, "Marathon")})
        End With

        LoadPreviousHistory()

        ' Both branches pass True so the label shows just "Step 1"; the setting only decides
        ' whether the welcome page or the profile page comes first.
        If CBool(UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowTrainingPlanWelcome)) Then

            DisplayTotalSteps(0, True)
            DisplayPanel(pnlWelcome)
        Else

            DisplayTotalSteps(0, True)
            DisplayPanel(pnlUserProfile)
        End If

    End Sub

    ''' <summary>
    ''' Binds the combo to every row of the Sport table ordered by SportID, showing Name and using
    ''' SportID as the value.
    ''' </summary>
    Sub LoadSportList(ByVal objComboBox As ComboBox)

        Dim dsSportList As DataSet = New DataSet

        ' Load the sports into objComboBox
        dsSportList = db.GetDataSet(dsSportList, "SELECT * FROM Sport ORDER BY SportID")

        objComboBox.DataSource = dsSportList.Tables(0)
        objComboBox.DisplayMember = "Name"
        objComboBox.ValueMember = "SportID"

        ' Selecting index 0 needs at least one sport row; an empty table leaves no item to select.
        objComboBox.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Sets generic defaults first: fitness intention, "Unsure" as best result (index 6 of 7) and
    ''' the shortest event distance. DisplayUserDetails then overwrites them with the user's saved
    ''' defaults.
    ''' </summary>
    Sub LoadPreviousHistory()

        btnFitness.Checked = True
        comBestResult.SelectedIndex = 6
        comEventDistance.SelectedIndex = 0

        DisplayUserDetails()

    End Sub

    ''' <summary>
    ''' Copies the current user's profile and saved training-plan defaults into the profile and
    ''' history controls. Each NumericUpDown assignment must fall within that control's Minimum and
    ''' Maximum, or WinForms throws.
    ''' </summary>
    Sub DisplayUserDetails()

        With Me
            ' Only "M" and "F" check a button; any other code leaves both gender buttons as they
            ' were.
            Select Case clsUser.Gender
                Case "M"
                    .rdbMale.Checked = True
                Case "F"
                    .rdbFemale.Checked = True
                Case Else
            End Select
            ' The raw gender, height-unit and weight-unit codes are kept on the panels' Tag
            ' properties alongside the radio buttons.
            .pnlGender.Tag = clsUser.Gender

            .datBirthday.Value = clsUser.Birthday

            ' Any height unit other than "IN" is shown as centimetres, and likewise any weight
            ' unit other than "LB" is shown as kilograms.
            Select Case clsUser.HeightUnit
                Case "IN"
                    .rdbIn.Checked = True
                Case Else
                    .rdbCm.Checked = True
            End Select
            .pnlHeightUnits.Tag = clsUser.HeightUnit

            .nudHeight.Value = clsUser.Height

            Select Case clsUser.WeightUnit
                Case "LB"
                    .rdbLbs.Checked = True
                Case Else
                    .rdbKg.Checked = True
            End Select
            .pnlWeightUnits.Tag = clsUser.WeightUnit

            .nudWeight.Value = clsUser.Weight

            .nudYearsRowing.Value = clsUser.TrainingPlanDefaults.YearsRowing
            .nudLongestWorkoutYear.Value = clsUser.TrainingPlanDefaults.LongestWorkoutYear
            .nudLongestWorkoutEver.Value = clsUser.TrainingPlanDefaults.LongestWorkoutEver
            .nudHoursPerWeekYear.Value = clsUser.TrainingPlanDefaults.HoursPerWeekYear
            .nudHoursPerWeekEver.Value = clsUser.TrainingPlanDefaults.HoursPerWeekEver
            .nudHoursPerMonthYear.Value = clsUser.TrainingPlanDefaults.HoursPerMonthYear
            .nudHoursPerMonthEver.Value = clsUser.TrainingPlanDefaults.HoursPerMonthEver

            ' The saved sport is applied as a list position, not as a SportID, so it depends on
            ' the SportID ordering used in LoadSportList.
            .comTrainingSport.SelectedIndex = clsUser.TrainingPlanDefaults.TrainingSport
            .nudYearsRacing.Value = clsUser.TrainingPlanDefaults.YearsRacing
            .nudCompetitions.Value = clsUser.TrainingPlanDefaults.Competitions
            .comBestResult.SelectedIndex = clsUser.TrainingPlanDefaults.BestResult
            .comEventDistance.SelectedIndex = clsUser.TrainingPlanDefaults.EventDistance

        End With

    End Sub

    ''' <summary>
    ''' Opens the context help topic for this wizard whenever help is requested on the form.
    ''' </summary>
    Private Sub frmTrainingPlanWizard_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        LaunchContextHelp("Creatingyourowntrainingpla")

    End Sub

#End Region

#Region " Form Navigation "

    ''' <summary>
    ''' Advances one page. Pages that need a choice call Beep and stay put when nothing is checked;
    ''' otherwise they show the next page and add 1 to the step counter.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Dim strCurrentPanel As String

        strCurrentPanel = GetCurrentPanel(Me)

        Select Case strCurrentPanel

            Case "pnlWelcome"

                DisplayPanel(pnlUserProfile)
                DisplayTotalSteps(1)
                btnPrevious.Enabled = True


            Case "pnlUserProfile"

                ' intAge is stored on the form, not locally, because later steps read it:
                ' DisplayTotalSteps uses it to pick the kids or adult step count, and Previous on
                ' the selections page uses it to pick the page to return to.
                intAge = clsFormula.GetAge(datBirthday.Value)

                btnNext.Enabled = True

                ' Under 11 ends on the stop page with Next disabled. Ages 11 to 17 go to the kids
                ' level page and 18 and over go to the adult level page; for example, age 16 takes
                ' the kids path.
                If intAge < 11 Then

                    DisplayPanel(pnlStop)
                    btnNext.Enabled = False

                ElseIf intAge >= 11 And intAge < 15 Then

                    ' Defaults the kids level to Normal when neither level is chosen, so that page
                    ' always has a selection.
                    If Not (btnKidsLevelLite.Checked Or btnKidsLevelNormal.Checked) Then
                        btnKidsLevelNormal.Checked = True
                    End If

                    DisplayPanel(pnlKidsLevel)

                ElseIf intAge >= 15 And intAge < 18 Then

                    If Not (btnKidsLevelLite.Checked Or btnKidsLevelNormal.Checked) Then
                        btnKidsLevelNormal.Checked = True
                    End If

                    DisplayPanel(pnlKidsLevel)
                Else

                    DisplayPanel(pnlAdultLevel)

                End If

                DisplayTotalSteps(1)

                ' When the welcome page is hidden, the profile page was the first page and
                ' Previous was disabled, so it is turned on now that there is a page to return to.
                If Not UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowTrainingPlanWelcome) Then
                    btnPrevious.Enabled = True
                End If

            Case "pnlKidsLevel"

                DisplayPanel(pnlKidsIntentions)
                ' Runs after the intentions panel is shown, so ChangeKidsLevel acts on the page
                ' that is now visible.
                ChangeKidsLevel()
                DisplayTotalSteps(1)

            Case "pnlKidsIntentions"

                If btnKidsNovice.Checked Or btnKidsFitness.Checked Or btnKidsFitnessStrength.Checked Or btnKidsTraining.Checked Then

                    ' Only the training intention has an extra focus page; the other kids
                    ' intentions go straight to the history question.
                    If btnKidsTraining.Checked Then
                        DisplayPanel(pnlKidsFocus)
                    Else
                        lblKidsTrainingPlanHistory.Text = GetKidsTrainingPlanQuestion()
                        DisplayPanel(pnlKidsHistory)
                    End If

                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If

            Case "pnlKidsFocus"

                If btnKids500.Checked Or btnKids1000.Checked Or btnKids4Min.Checked Or btnKids2000.Checked Or btnKids5000.Checked Then

                    lblKidsTrainingPlanHistory.Text = GetKidsTrainingPlanQuestion()
                    DisplayPanel(pnlKidsHistory)
                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If


            Case "pnlKidsHistory"

                If btnKidsYes.Checked Or btnKidsNo.Checked Then

                    ' On the selections page, Next follows the accept button, and the rdbAccept
                    ' and rdbDecline handlers keep it in step after that.
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If

            Case "pnlAdultLevel"

                If btnAdultFull.Checked Or btnAdultShort.Checked Or btnAdultSegment.Checked Then
                    DisplayPanel(pnlIntentions)
                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If

            Case "pnlIntentions"

                DisplayPanel(pnlHistory)
                DisplayTotalSteps(1)
                nudYearsRowing.Select()

            Case "pnlHistory"

                lblTrainingEstimate.Text = ""

                ' The user score and level indicators are recomputed before choosing the branch,
                ' so the level pages show values based on the history just entered.
                intUserScore = GetUserScore()
                AdjustLevelIndicators()

                If btnWeightControl.Checked Then
                    ' The weight level is adjusted before the weight control page is shown, so it
                    ' appears already adjusted.
                    ChangeLevelforWeight()
                    DisplayPanel(pnlWeightControl)
                ElseIf btnFitness.Checked Then
                    DisplayPanel(pnlFitnessType)
                ElseIf btnTraining.Checked Then
                    DisplayPanel(pnlRacingHistory)
                End If

                DisplayTotalSteps(1)

            Case "pnlFitnessType"

                If btnCardio.Checked Or btnToneUp.Checked Then

                    ChangeLevelforFitness()
                    DisplayPanel(pnlFitness)
                    DisplayTotalSteps(1)
                Else

                    Beep()
                End If

            Case "pnlWeightControl"

                If btnWMBeginner.Checked Or btnWMLight.Checked Or btnWMMedium.Checked Or btnWMBurn.Checked Then

                    ' The summary text is filled from FindUserFocus on each adult path; the kids
                    ' path does not set it.
                    TextBox2.Text = FindUserFocus()
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If

            Case "pnlFitness"

                If btnFBeginner.Checked Or btnFCasual.Checked Or btnFmFit.Checked Or btnFFit.Checked Or btnFvFit.Checked Then

                    TextBox2.Text = FindUserFocus()
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If


            Case "pnlRacingHistory"

                lblTrainingEstimate.Text = ""

                ' The score is recomputed after the racing history page, in addition to the
                ' recompute after the general history page.
                intUserScore = GetUserScore()
                AdjustLevelIndicators()

                DisplayPanel(pnlFocus)
                DisplayTotalSteps(1)

            Case "pnlFocus"

                ' Distance buttons hidden by ChangeAdultLevel are also unchecked, so only a
                ' visible distance can satisfy this check.
                If btnShort.Checked Or btnMedium.Checked Or btnMediumLong.Checked Or btnLong.Checked Or btnVeryLong.Checked Or btnMarathon.Checked Then

                    ChangeLevelforTraining()
                    DisplayPanel(pnlTraining)
                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If

            Case "pnlTraining"

                If btnBeginner.Checked Or btnLiteCompetitive.Checked Or btnSemiCompetitive.Checked Or btnCompetitive.Checked Or btnElite.Checked Then

                    TextBox2.Text = FindUserFocus()
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1)
                Else
                    Beep()
                End If

            Case "pnlSelections"

                ' From here Next creates the plan; it is enabled only when both a plan name and a
                ' start date are present at the moment of arrival.
                btnNext.Text = "Create Plan"

                If txtTrainingPlanName.Text <> "" AndAlso comStartDate.Text <> "" Then
                    btnNext.Enabled = True
                Else
                    btnNext.Enabled = False
                End If

                DisplayPanel(pnlCreatePlan)
                DisplayTotalSteps(1)

                ' Setting DialogResult to OK makes the next click on this button close a modally
                ' shown form with OK, after this handler has run the pnlCreatePlan branch.
                btnNext.DialogResult = Windows.Forms.DialogResult.OK
                TemplateSelection()

            Case "pnlCreatePlan"

                ' Profile changes are saved before the plan is created, and the plan uses the
                ' template ID, plan name and start-date text held by the form.
                SaveProfileChanges()
                CreateTrainingPlan(intTemplateID, txtTrainingPlanName.Text, comStartDate.Text)

        End Select

    End Sub

    ''' <summary>
    ''' Mirrors btnNext_Click, going back one page and taking 1 from the step counter.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Dim strCurrentPanel As String

        strCurrentPanel = GetCurrentPanel(Me)

        Select Case strCurrentPanel

            Case "pnlUserProfile"

                DisplayPanel(pnlWelcome)
                DisplayTotalSteps(-1, True)
                btnPrevious.Enabled = False

            Case "pnlStop"

                DisplayPanel(pnlUserProfile)

                ' With the welcome page hidden, the profile page is the first page, so the label
                ' shows "Step 1" and Previous is disabled; otherwise the welcome page is still
                ' behind it.
                If Not UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowTrainingPlanWelcome) Then
                    DisplayTotalSteps(-1, True)
                    btnPrevious.Enabled = False
                    btnNext.Enabled = True
                Else

                    DisplayTotalSteps(-1)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                End If


            Case "pnlKidsLevel"

                DisplayPanel(pnlUserProfile)

                If Not UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowTrainingPlanWelcome) Then
                    DisplayTotalSteps(-1, True)
                    btnPrevious.Enabled = False
                    btnNext.Enabled = True
                Else

                    DisplayTotalSteps(-1)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                End If

            Case "pnlKidsIntentions"

                DisplayPanel(pnlKidsLevel)
                DisplayTotalSteps(-1)

            Case "pnlKidsFocus"

                DisplayPanel(pnlKidsIntentions)
                DisplayTotalSteps(-1)

            Case "pnlKidsHistory"

                ' Returns to the focus page only when the training intention added it on the way
                ' forward.
                If btnKidsTraining.Checked Then
                    DisplayPanel(pnlKidsFocus)
                Else
                    DisplayPanel(pnlKidsIntentions)
                End If
                DisplayTotalSteps(-1)

            Case "pnlAdultLevel"

                DisplayPanel(pnlUserProfile)

                If Not UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowTrainingPlanWelcome) Then
                    DisplayTotalSteps(-1, True)
                    btnPrevious.Enabled = False
                Else

                    DisplayTotalSteps(-1)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                End If

            Case "pnlIntentions"

                DisplayPanel(pnlAdultLevel)
                DisplayTotalSteps(-1)

            Case "pnlHistory"

                DisplayPanel(pnlIntentions)
                DisplayTotalSteps(-1)
                datBirthday.Select()

            Case "pnlFitness"

                DisplayPanel(pnlFitnessType)
                DisplayTotalSteps(-1)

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

            Case "pnlSelections"

                ' Next is re-enabled because the accept choice may have disabled it on the
                ' selections page.
                btnNext.Enabled = True

                ' Kids of any intention come from the kids history page; adults go back to the
                ' last level page of their intention.
                If intAge < 18 Then

                    DisplayPanel(pnlKidsHistory)

                ElseIf btnWeightControl.Checked Then

                    DisplayPanel(pnlWeightControl)
                ElseIf btnFitness.Checked Then

                    DisplayPanel(pnlFitness)

                ElseIf btnTraining.Checked Then

                    DisplayPanel(pnlTraining)
                End If

                DisplayTotalSteps(-1)

            Case "pnlCreatePlan"

                ' Restores the label and clears DialogResult so Next goes back to plain navigation
                ' and no longer closes the form.
                btnNext.Text = ml_string(798, "Next")
                btnNext.Enabled = True

                DisplayPanel(pnlSelections)
                DisplayTotalSteps(-1)

                btnNext.DialogResult = Windows.Forms.DialogResult.None

        End Select
    End Sub

    ''' <summary>
    ''' Moves the running step counter by intPlus (+1, -1 or 0) and rebuilds the label. The total is
    ''' the page count of the chosen path: kids 6, or 7 with the training focus page; adults 7 for
    ''' weight control, 8 for fitness (two fitness pages) and 9 for training (racing history, focus
    ''' and training pages). One more is added when the welcome page is shown; for example, an adult
    ''' on the fitness path with the welcome page shown has 9 steps.
    ''' </summary>
    Sub DisplayTotalSteps(ByVal intPlus As Integer, Optional ByVal blnFirstPage As Boolean = False)

        intStep += intPlus

        Dim intTotalSteps As Integer

        ' For adults with no intention checked, none of the branches match and the total stays 0.
        If intAge < 18 Then
            If btnKidsTraining.Checked Then
                intTotalSteps = 7
            Else
                intTotalSteps = 6
            End If
        Else

            If btnWeightControl.Checked Then

                intTotalSteps = 7
            ElseIf btnFitness.Checked Then

                intTotalSteps = 8
            ElseIf btnTraining.Checked Then

                intTotalSteps = 9
            End If
        End If

        ' The setting is read on every call, so toggling chkHideWelcome changes the total the next
        ' time the label is refreshed.
        If CBool(UserSettings.GetInstance.GetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowTrainingPlanWelcome)) Then
            intTotalSteps += 1
        End If

        ' The first page shows "Step 1" without a total, while the counter is still moved by
        ' intPlus.
        If blnFirstPage Then
            lblStep.Text = ml_string(710, "Step 1")
        Else
            lblStep.Text = String.Format(ml_string(1157, "Step {0} of {1}"), intStep, intTotalSteps)
        End If

    End Sub

    ''' <summary>
    ''' Saves the inverse of the check box at once, so checking "hide" stores False for showing the
    ''' welcome page.
    ''' </summary>
    Private Sub chkHideWelcome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideWelcome.CheckedChanged

        UserSettings.GetInstance.SetSettingValue(clsUser.UserID, UserSettings.SettingType.ShowTrainingPlanWelcome, Not chkHideWelcome.Checked)

    End Sub

    Private Sub btnAdultLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdultFull.CheckedChanged, btnAdultShort.CheckedChanged, btnAdultSegment.CheckedChanged

        ChangeAdultLevel()

    End Sub

    ''' <summary>
    ''' Resets the background of every label on the adult level panel and re-highlights the selected
    ''' level's label. Because the highlight is reapplied after each reset, the selected label ends
    ''' highlighted whatever order the controls come in.
    ''' </summary>
    Private Sub ChangeAdultLevel()
        Dim Label As Control

        For Each Label In pnlAdultLevel.Controls
            If TypeOf Label Is Label Then

                Label.BackColor = conBackground

                If btnAdultFull.Checked Then

                    lblAdultFull.BackColor = btnAdultFull.BackColor
                    ' Full shows all four longer distance choices; Short keeps only Medium Long;
                    ' Segment hides all four.
                    ShowDistanceLevel(True, btnMarathon, lblMarathonActual, lblMarathonSession)
                    ShowDistanceLevel(True, btnVeryLong, lblVeryLongActual, lblVeryLongSession)
                    ShowDistanceLevel(True, btnLong, lblLongActual, lblLongSession)
                    ShowDistanceLevel(True, btnMediumLong, lblMediumLongActual, lblMediumLongSession)

                ElseIf btnAdultShort.Checked Then

                    lblAdultShort.BackColor = btnAdultShort.BackColor
                    ShowDistanceLevel(False, btnMarathon, lblMarathonActual, lblMarathonSession)
                    ShowDistanceLevel(False, btnVeryLong, lblVeryLongActual, lblVeryLongSession)
                    ShowDistanceLevel(False, btnLong, lblLongActual, lblLongSession)
                    ShowDistanceLevel(True, btnMediumLong, lblMediumLongActual, lblMediumLongSession)

                ElseIf btnAdultSegment.Checked Then


                    lblAdultSegment.BackColor = btnAdultSegment.BackColor
                    ShowDistanceLevel(False, btnMarathon, lblMarathonActual, lblMarathonSession)
                    ShowDistanceLevel(False, btnVeryLong, lblVeryLongActual, lblVeryLongSession)
                    ShowDistanceLevel(False, btnLong, lblLongActual, lblLongSession)
                    ShowDistanceLevel(False, btnMediumLong, lblMediumLongActual, lblMediumLongSession)

                End If
            End If
        Next
        ' Refreshes the step label after a level change.
        DisplayTotalSteps(0)

    End Sub

    ''' <summary>
    ''' Shows or hides a distance button with its two labels; hiding also unchecks the button, so a
    ''' hidden distance cannot stay selected.
    ''' </summary>
    Private Sub ShowDistanceLevel(ByVal Show As Boolean, ByVal Button As RadioButton, ByVal LabelActual As Label, ByVal LabelSession As Label)

        Button.Visible = Show
        LabelActual.Visible = Show
        LabelSession.Visible = Show
        If Show = False Then
            Button.Checked = False
        End If

    End Sub

    Sub ChangeIntentions()

        If btnWeightControl.Checked Then

            pnlFitnessType.Visible = False
            pnlTraining.Visible = False

            pnlWeightControl.Location = New Drawing.Point(8, 8)
            pnlWeightControl.Size = New Drawing.Size(376, 248)
            pnlWeightControl.Visible = True

        ElseIf btnFitness.Checked Then

            pnlWeightControl.Visible = False
            pnlTraining.Visible = False

            pnlFitnessType.Location = New Drawing.Point(8, 8)
            pnlFitnessType.Size = New Drawing.Size(376, 248)
            pnlFitnessType.Visible = True

        ElseIf btnTraining.Checked Then

            pnlWeightControl.Visible = False
            pnlFitnessType.Visible = False

            pnlTraining.Location = New Drawing.Point(8, 8)
            pnlTraining.Size = New Drawing.Size(376, 248)
            pnlTraining.Visible = True

        End If

    End Sub

    Private Sub btnweightcontrol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeightControl.CheckedChanged
        If btnWeightControl.Checked Then

            ' Changing intention changes the path length, so the step total is recomputed here;
            ' the purpose label is highlighted in the button's colour and reset when it is
            ' unchecked.
            DisplayTotalSteps(0)
            lblWeightControlPurpose.BackColor = btnWeightControl.BackColor

        Else
            lblWeightControlPurpose.BackColor = Drawing.SystemColors.Control
        End If


    End Sub

    Private Sub btnFitness_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFitness.CheckedChanged
        If btnFitness.Checked Then

            DisplayTotalSteps(0)
            lblFitnessPurpose.BackColor = btnFitness.BackColor

        Else
            lblFitnessPurpose.BackColor = Drawing.SystemColors.Control
        End If
    End Sub

    Private Sub btnTraining_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTraining.CheckedChanged
        If btnTraining.Checked Then

            DisplayTotalSteps(0)
            lblTrainingPurpose.BackColor = btnTraining.BackColor

        Else
            lblTrainingPurpose.BackColor = Drawing.SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Accepting enables Next and declining disables it.
    ''' </summary>
    Private Sub rdbAccept_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbAccept.CheckedChanged
        If rdbAccept.Checked Then

            btnNext.Enabled = True

        End If
    End Sub

    Private Sub rdbDecline_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDecline.CheckedChanged
        If rdbDecline.Checked Then
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Disables and hides every Panel placed directly on the form (nested panels are not touched),
    ''' then shows the chosen one. Keeping one visible top-level panel is what the navigation
    ''' handlers rely on to tell which page is current.
    ''' </summary>
    Sub DisplayPanel(ByVal objPanel As Panel)

        Dim strControl As Control

        For Each strControl In Me.Controls
            If TypeOf strControl Is Panel Then

                strControl.Enabled = False
                strControl.Visible = False

            End If
        Next

        objPanel.Location = New Drawing.Point(8, 8)
        ' The panel fills the form minus fixed margins; for example, a 600 by 450 form gives a 574
        ' by 364 panel at (8, 8).
        objPanel.Size = New Drawing.Size(Me.Width - 26, Me.Height - 86)
        objPanel.Enabled = True
        objPanel.Visible = True

        ' The step label and navigation buttons are brought to the front so the resized panel does
        ' not cover them.
        lblStep.BringToFront()

        btnPrevious.BringToFront()
        btnNext.BringToFront()
        btnCancel.BringToFront()

    End Sub

#End Region

End Class
