' Sets up the training plan wizard and moves it forward one panel at a time. On load it fills in
' the medical warning, the welcome text, a list of Monday start dates and the sport list, then
' copies the user's stored profile and earlier wizard answers into the controls. Each Next click
' reads the name of the visible panel. If that panel needs a choice and none is made, it beeps and
' stays put; otherwise it shows the next panel. The route splits by age, and for adults by
' intention (weight control, fitness or racing training). All routes meet at the selections panel,
' then the create-plan panel, where the profile is saved and the plan is built from the template
' ID, plan name and start date.
#Region " Imports "

Imports System.Data.OleDb
Imports rpTabControl
Imports RowProEngine.modGlobal
Imports RowPro.Engine
Imports RowPro.RK

#End Region

Partial Public Class frmTrainingPlanWizard
    Inherits System.Windows.Forms.Form


#Region " Private Enumerations "

    '---------------------------'
    ' PRIVATE ENUMERATIONS      '
    '---------------------------'

#End Region

#Region " Private Variables "

    '---------------------------'
    ' PRIVATE VARIABLES         '
    '---------------------------'

#End Region

#Region " Private Structures "

    '---------------------------'
    ' PRIVATE STRUCTURES        '
    '---------------------------'

#End Region

#Region " Accesors "

    '---------------------------'
    ' ACCESSORS                 '
    '---------------------------'

#End Region

#Region " Event Handlers "

    '------------------------------'
    ' EVENT HANDLERS               '
    '------------------------------'
    Private Sub frmTrainingPlanWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const MedicalWarning As String = "{\rtf1\ansi\ansicpg1252\uc1\deff0\stshfdbch0\stshfloch0\stshfhich0\stshfbi0\deflang2057\deflangfe2057{\fonttbl{\f0\froman\fcharset0\fprq2{\*\panose 02020603050405020304}Times New Roman;}" & vbCrLf & _
            "{\f4\fswiss\fcharset0\fprq2{\*\panose 020b0604020202020204}Helvetica;}{\f37\froman\fcharset238\fprq2 Times New Roman CE;}{\f38\froman\fcharset204\fprq2 Times New Roman Cyr;}{\f40\froman\fcharset161\fprq2 Times New Roman Greek;}" & vbCrLf & _
            "{\f41\froman\fcharset162\fprq2 Times New Roman Tur;}{\f42\froman\fcharset177\fprq2 Times New Roman (Hebrew);}{\f43\froman\fcharset178\fprq2 Times New Roman (Arabic);}{\f44\froman\fcharset186\fprq2 Times New Roman Baltic;}" & vbCrLf & _
            "{\f45\froman\fcharset163\fprq2 Times New Roman (Vietnamese);}{\f77\fswiss\fcharset238\fprq2 Helvetica CE;}{\f78\fswiss\fcharset204\fprq2 Helvetica Cyr;}{\f80\fswiss\fcharset161\fprq2 Helvetica Greek;}{\f81\fswiss\fcharset162\fprq2 Helvetica Tur;}" & vbCrLf & _
            "{\f82\fswiss\fcharset177\fprq2 Helvetica (Hebrew);}{\f83\fswiss\fcharset178\fprq2 Helvetica (Arabic);}{\f84\fswiss\fcharset186\fprq2 Helvetica Baltic;}{\f85\fswiss\fcharset163\fprq2 Helvetica (Vietnamese);}}{\colortbl;\red0\green0\blue0;" & vbCrLf & _
            "\red0\green0\blue255;\red0\green255\blue255;\red0\green255\blue0;\red255\green0\blue255;\red255\green0\blue0;\red255\green255\blue0;\red255\green255\blue255;\red0\green0\blue128;\red0\green128\blue128;\red0\green128\blue0;\red128\green0\blue128;" & vbCrLf & _
            "\red128\green0\blue0;\red128\green128\blue0;\red128\green128\blue128;\red192\green192\blue192;}{\stylesheet{\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs24\lang2057\langfe2057\cgrid\langnp2057\langfenp2057 \snext0 Normal;}" & vbCrLf & _
            "{\*\cs10 \additive \ssemihidden Default Paragraph Font;}{\*" & vbCrLf & "\ts11\tsrowd\trftsWidthB3\trpaddl108\trpaddr108\trpaddfl3\trpaddft3\trpaddfb3\trpaddfr3\trcbpat1\trcfpat1\tscellwidthfts0\tsvertalt\tsbrdrt\tsbrdrl\tsbrdrb\tsbrdrr\tsbrdrdgl\tsbrdrdgr\tsbrdrh\tsbrdrv " & _
            vbCrLf & "\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs20\lang1024\langfe1024\cgrid\langnp1024\langfenp1024 \snext11 \ssemihidden Normal Table;}}{\*\latentstyles\lsdstimax156\lsdlockeddef0}{\*\rsidtbl \rsid1120033\rsid6620764" & vbCrLf & _
            "\rsid11937212}{\*\generator Microsoft Word 11.0.6502;}{\info{\title MEDICAL WARNING }{\author Jane Sample}{\operator Jane Sample}{\creatim\yr2005\mo9\dy27\hr14\min36}{\revtim\yr2005\mo9\dy27\hr14\min38}{\version1}{\edmins2}{\nofpages1}{\nofwords317}" & vbCrLf & _
            "{\nofchars1809}{\*\company renteTra.net}{\nofcharsws2122}{\vern24579}}\paperw11906\paperh16838 \widowctrl\ftnbj\aenddoc\noxlattoyen\expshrtn\noultrlspc\dntblnsbdb\nospaceforul\formshade\horzdoc\dgmargin\dghspace180\dgvspace180\dghorigin1800\dgvorigin1440" & vbCrLf & _
            "\dghshow1\dgvshow1\jexpand\viewkind1\viewscale80\pgbrdrhead\pgbrdrfoot\splytwnine\ftnlytwnine\htmautsp\nolnhtadjtbl\useltbaln\alntblind\lytcalctblwd\lyttblrtgr\lnbrkrule\nobrkwrptbl\snaptogridincell\allowfieldendsel\wrppunct" & vbCrLf & _
            "\asianbrkrule\rsidroot1120033\newtblstyruls\nogrowautofit \fet0\sectd \linex0\headery708\footery708\colsx708\endnhere\sectlinegrid360\sectdefaultcl\sftnbj {\*\pnseclvl1\pnucrm\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl2" & vbCrLf & _
            "\pnucltr\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl3\pndec\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl4\pnlcltr\pnstart1\pnindent720\pnhang {\pntxta )}}{\*\pnseclvl5\pndec\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl6" & vbCrLf & _
            "\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl7\pnlcrm\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl8\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl9\pnlcrm\pnstart1\pnindent720\pnhang " & _
            vbCrLf & "{\pntxtb (}{\pntxta )}}\pard\plain \ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs24\lang2057\langfe2057\cgrid\langnp2057\langfenp2057 {\b\f4\cf6\insrsid1120033 MEDICAL WARNING}{\f4\fs10\cf1\insrsid1120033  \line \line }{" & vbCrLf & _
             "\b\f4\fs20\cf1\insrsid1120033 TRAINING \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 " & vbCrLf & _
            "SolvoNix's training plans are based upon statistical norms in demographic data. Each user is not a statistical norm! No two human beings are alike. SolvoNix doesn't know the personal medical history or fitness level of individual users. There is no way for SolvoNix to know whether a training plan is suitable for any given user. Only the user can make that determination in consultation with a doctor. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 SolvoNix does not warrant that the training plan is fit for any specific user or suitable for any user's specific purpose. \line }{\f4\fs10\cf1\insrsid1120033 \line }{" & _
            vbCrLf & "\f4\fs20\cf1\insrsid1120033 SolvoNix is a computer software company. It is not Licensed to give medical advice. SolvoNix would never give such advice, even if so qualified, purely on the basis of information furnished in response to a questionnaire. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 " & vbCrLf & _
            "SolvoNix's training plans should only be used in conjunction with a comprehensive program involving professional advice, nutritional advice and exercise appropriate to each user's age, fitness level and medical history. \line }{" & vbCrLf & "\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 SolvoNix shall not be liable for any personal injuries that any user may sustain as a consequence of using SolvoNix's training plans. SolvoNix shall not liable for any personal injuries that any user may sustain as a consequence of using the rowing machine, including the user's selection of various exercise options. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\b\f4\fs20\cf1\insrsid1120033 RACING \line " & vbCrLf & "}{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 Do not race unless you are in good physical condition. Do not race if, on race day, you feel unwell or have recently been suffering from a physical injury or illness. Indoor rowing racing requires maximal effort and SolvoNix takes no responsibility for illness or injury caused as a consequence. If you have any doubts, seek medical advice prior to racing. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\b\f4\fs20\cf1\insrsid1120033 PHYSICAL EXERTION}{\f4\fs20\cf1\insrsid1120033  \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 " & vbCrLf & _
            "Physical exertion is healthy. Too much physical exertion is unhealthy. It's a fine line that only the user can draw after seeking appropriate professional advice. Users use RowPro entirely at their own risk. \line }{\f4\fs10\cf1\insrsid1120033 \line }{" & vbCrLf & _
            "\f4\fs20\cf1\insrsid1120033 Use of RowPro by any user shall constitute the user's acceptance of the foregoing Medical Warning disclaimer. \line \line }{\b\f4\fs18\cf1\insrsid1120033 SolvoNix Inc. USA}{\b\f4\fs18\cf1\insrsid6620764 " & vbCrLf & "\par }{\insrsid1120033 " & vbCrLf & "\par }}"

        ' Assigning to Rtf makes the rich text box parse the markup and show formatted text;
        ' assigning the same string to Text would show the raw control words.
        rtbMedicalWarning.Rtf = MedicalWarning

        lblWelcomeText.Text = "The Training Plan Wizard uses the information in your User Profile, plus some answers you give the Wizard about your rowing history and training intentions, to create a professional training plan that's personalized to you and what you want to achieve." & vbCrLf & vbCrLf & _
            "The Wizard has over 80 pre-defined training templates for ages ranging from 11 to adults, and skills ranging from beginner to elite.  The Wizard can create training plans for competition, fitness or weight control, to suit your training intentions." & vbCrLf & vbCrLf & _
            "If you haven't already completed your User Profile, please do so now.  In the first step of the Wizard, you confirm or update the key items the Wizard needs to know from your User Profile.  Click Next to step through the Wizard, or Cancel to exit the Wizard."

        'CREATING DATE COMBO BOX

        btnPrevious.Enabled = False
        ' Previous starts disabled because the first panel shown, welcome or profile, has nothing
        ' before it.
        btnNext.Enabled = True

        Dim dt As Date

        Dim InstanceDate As String

        ' Builds 44 weekly start dates, from 14 weeks before to 29 weeks after the coming Monday.
        ' For example, on a Wednesday dt becomes the Monday five days ahead, and x = -14 lists the
        ' Monday 98 days before that.
        For x As Integer = -14 To 29
            ' Scans today and the next six days for the one whose Sunday-based weekday number is
            ' 2, the value of FirstDayOfWeek.Monday. Today itself counts when it is a Monday. The
            ' scan repeats on every outer pass but finds the same day each time.
            For intCount As Integer = 0 To 6
                If (Weekday(DateAdd(DateInterval.Day, intCount, Now), FirstDayOfWeek.Sunday) = FirstDayOfWeek.Monday) Then
                    dt = DateAdd(DateInterval.Day, intCount, Now)
                End If
            Next intCount

            ' The x = 0 entry, the coming Monday, is kept so it can be selected as the default
            ' once the list is filled.
            If x = 0 Then
                InstanceDate = Format(DateAdd(DateInterval.Day, 7 * x, dt), "d MMM yyyy")
            End If

            comStartDate.Items.Add(Format(DateAdd(DateInterval.Day, 7 * x, dt), "d MMM yyyy"))
        Next x

        ' FindString returns the first item that starts with the saved text, so the default
        ' selection lands on the coming Monday.
        Dim i As Integer
        i = comStartDate.FindString(InstanceDate)
        comStartDate.SelectedIndex = i

        ' LoadSportList must run before LoadPreviousHistory. DisplayUserDetails sets
        ' comTrainingSport.SelectedValue, which can only match a SportID once the sport table is
        ' bound.
        LoadSportList(comTrainingSport)
        LoadPreviousHistory()

        ' The TrainingPlanWelcome user switch decides whether the wizard opens on the welcome
        ' panel or goes straight to the profile panel. Both cases start the step display with
        ' DisplayTotalSteps(0, True).
        If clsUser(User.Switch.TrainingPlanWelcome) Then
            DisplayTotalSteps(0, True)
            DisplayPanel(pnlWelcome)
        Else
            DisplayTotalSteps(0, True)
            DisplayPanel(pnlUserProfile)
        End If

    End Sub

    ''' <summary>
    ''' Each case that moves on shows the next panel and then calls DisplayTotalSteps(1, False). A
    ''' case that needs a selection beeps when none is made and leaves the current panel showing.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Select Case GetCurrentPanel(Me)
            Case "pnlWelcome"
                DisplayPanel(pnlUserProfile)
                DisplayTotalSteps(1, False)
                btnPrevious.Enabled = True

            Case "pnlUserProfile"
                ' CDate parses the birth date text that DisplayUserDetails wrote in "d MMM yyyy"
                ' form with leading spaces. The age is stored in the form-level field intAge.
                intAge = clsFormula.GetAge(CDate(txtDateOfBirth.Text))
                btnNext.Enabled = True

                ' Under 11 ends at pnlStop with Next disabled. Ages 11 to 14 and 15 to 17 are
                ' handled the same way: Normal is checked if no kids level is chosen, then
                ' pnlKidsLevel is shown. Age 18 and over goes to the adult intentions panel. For
                ' example, age 14 with no level chosen arrives at pnlKidsLevel with Normal
                ' checked.
                If intAge < 11 Then
                    DisplayPanel(pnlStop)
                    btnNext.Enabled = False
                ElseIf intAge >= 11 And intAge < 15 Then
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
                    DisplayPanel(pnlIntentions)
                End If

                DisplayTotalSteps(1, False)

                ' When the welcome panel is skipped, the profile panel is the first page and
                ' Previous was disabled at load, so it is enabled once the user moves past the
                ' profile. When welcome is shown, Previous was already enabled at pnlWelcome.
                If Not clsUser(User.Switch.TrainingPlanWelcome) Then
                    btnPrevious.Enabled = True
                End If

            Case "pnlKidsLevel"
                DisplayPanel(pnlKidsIntentions)
                ' ChangeKidsLevel runs as the kids intentions panel appears, after the level
                ' choice on pnlKidsLevel is settled.
                ChangeKidsLevel()
                DisplayTotalSteps(1, False)

            Case "pnlKidsIntentions"
                ' One of the four kids intentions must be chosen. Only Training goes through the
                ' distance focus panel. The other three go straight to the history panel, whose
                ' question text comes from GetKidsTrainingPlanQuestion.
                If btnKidsNovice.Checked Or btnKidsFitness.Checked Or btnKidsFitnessStrength.Checked Or btnKidsTraining.Checked Then
                    If btnKidsTraining.Checked Then
                        DisplayPanel(pnlKidsFocus)
                    Else
                        lblKidsTrainingPlanHistory.Text = GetKidsTrainingPlanQuestion()
                        DisplayPanel(pnlKidsHistory)
                    End If
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlKidsFocus"
                If btnKids500.Checked Or btnKids1000.Checked Or btnKids4Min.Checked Or btnKids2000.Checked Or btnKids5000.Checked Then
                    lblKidsTrainingPlanHistory.Text = GetKidsTrainingPlanQuestion()
                    DisplayPanel(pnlKidsHistory)
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlKidsHistory"
                If btnKidsYes.Checked Or btnKidsNo.Checked Then
                    ' Next on the selections panel starts enabled only if rdbAccept is checked at
                    ' the moment of arrival. The weight, fitness and training routes set it the
                    ' same way.
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlIntentions"
                DisplayPanel(pnlHistory)
                DisplayTotalSteps(1, False)
                ' Moves keyboard focus to the years-rowing box so the history answers can be typed
                ' at once.
                nudYearsRowing.Select()

            Case "pnlHistory"
                lblTrainingEstimate.Text = ""
                ' Clears any earlier estimate, computes intUserScore from the answers and updates
                ' the level indicators. It then branches on the intention chosen on pnlIntentions.
                ' LoadPreviousHistory checks btnFitness by default.
                intUserScore = GetUserScore()
                AdjustLevelIndicators()

                If btnWeightControl.Checked Then
                    ' ChangeLevelforWeight runs before the weight control panel is shown, so the
                    ' panel appears with the adjusted levels.
                    ChangeLevelforWeight()
                    DisplayPanel(pnlWeightControl)
                ElseIf btnFitness.Checked Then
                    DisplayPanel(pnlFitnessType)
                ElseIf btnTraining.Checked Then
                    DisplayPanel(pnlRacingHistory)
                End If

                DisplayTotalSteps(1, False)

            Case "pnlFitnessType"
                If btnCardio.Checked Or btnToneUp.Checked Then
                    ChangeLevelforFitness()
                    DisplayPanel(pnlFitness)
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlWeightControl"
                If btnWMBeginner.Checked Or btnWMLight.Checked Or btnWMMedium.Checked Or btnWMBurn.Checked Then
                    ' The result of FindUserFocus is written into TextBox2 as text. The fitness
                    ' and training routes do the same before reaching pnlSelections.
                    TextBox2.Text = CStr(FindUserFocus())
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlFitness"
                If btnFBeginner.Checked Or btnFCasual.Checked Or btnFmFit.Checked Or btnFFit.Checked Or btnFvFit.Checked Then
                    TextBox2.Text = CStr(FindUserFocus())
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlRacingHistory"
                lblTrainingEstimate.Text = ""
                ' On the racing route the score is computed again after the racing-history panel,
                ' and the level indicators are readjusted before the focus choice.
                intUserScore = GetUserScore()
                AdjustLevelIndicators()
                DisplayPanel(pnlFocus)
                DisplayTotalSteps(1, False)

            Case "pnlFocus"
                If btnShort.Checked Or btnMedium.Checked Or btnMediumLong.Checked Or btnLong.Checked Or btnVeryLong.Checked Or btnMarathon.Checked Then
                    ' ChangeLevelforTraining runs only once one of the six race distance focus
                    ' options is checked.
                    ChangeLevelforTraining()
                    DisplayPanel(pnlTraining)
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlTraining"
                If btnBeginner.Checked Or btnLiteCompetitive.Checked Or btnSemiCompetitive.Checked Or btnCompetitive.Checked Or btnElite.Checked Then
                    TextBox2.Text = CStr(FindUserFocus())
                    btnNext.Enabled = rdbAccept.Checked
                    DisplayPanel(pnlSelections)
                    DisplayTotalSteps(1, False)
                Else
                    Beep()
                End If

            Case "pnlSelections"
                ' From here Next reads "Create Plan". It stays disabled unless both the plan name
                ' and the start date combo have text.
                btnNext.Text = "Create Plan"

                If txtTrainingPlanName.Text <> "" AndAlso comStartDate.Text <> "" Then
                    btnNext.Enabled = True
                Else
                    btnNext.Enabled = False
                End If

                DisplayPanel(pnlCreatePlan)
                DisplayTotalSteps(1, False)
                ' With DialogResult OK on the button, the next click on it, at pnlCreatePlan, also
                ' sets the form's DialogResult to OK, which closes a modally shown form.
                btnNext.DialogResult = DialogResult.OK
                ' TemplateSelection runs once, as the create-plan panel appears, before the Create
                ' Plan click that passes intTemplateID on.
                TemplateSelection()

            Case "pnlCreatePlan"
                ' The profile is saved before the plan is created. CDate turns the chosen start
                ' date back into a Date from the "d MMM yyyy" text it was listed as.
                SaveProfileChanges()
                CreateTrainingPlan(intTemplateID, txtTrainingPlanName.Text, CDate(comStartDate.Text))

        End Select

    End Sub
#End Region

#Region " Public Methods "

    '---------------------------'
    ' PUBLIC METHODS            '
    '---------------------------'

    Public Sub LoadSportList(ByVal objComboBox As ComboBox)

        Dim dsSportList As New DataSet
        Const strSQL As String = "SELECT * FROM Sport ORDER BY SportID"
        ' Declaring the array with upper bound -1 gives a zero-length array, so the query runs
        ' with no parameters.
        Dim arrParameters(-1) As typParameters 'NO PARAMETERS IN THIS WIZARD
        dsSportList = db.GetDataSet(dsSportList, strSQL, arrParameters)

        'ASSIGN DATASOURCE TO COMBO BOXES
        With objComboBox
            ' The first table of the returned DataSet is bound. Sport names are shown while
            ' SportID is the value, which DisplayUserDetails matches through SelectedValue.
            .DataSource = dsSportList.Tables(0)
            .DisplayMember = "Name"
            .ValueMember = "SportID"

            'SET DEFAULT TO FIRST SPORT
            objComboBox.SelectedIndex = 0
        End With

    End Sub

#End Region

#Region " Protected Methods "

    '-------------------------------'
    ' PROTECTED METHODS             '
    '-------------------------------'

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        '---Processes commands from the keyboard.
        If keyData = Keys.F1 Then
            ' F1 opens context help. The function returns the default False, so the key is not
            ' reported as handled.
            LaunchContextHelp("CreatingYourOwnTrainingPla")
        End If
    End Function

#End Region

#Region " Private Methods "

    '-------------------------------'
    ' PRIVATE METHODS               '
    '-------------------------------'
    Public Sub LoadPreviousHistory()

        '-NEW SELECTION AVAILABLE IN VERSION 5.0 BE CAREFUL NOT TO OVERIDE THE PREVIOUS HISTORY
        'RESTORES USER SELECTIONS TO THEIR DEFAULT
        '--------------------------------------------------
        btnFitness.Checked = True
        ' Defaults are set first. DisplayUserDetails then overwrites the best result and event
        ' distance indices from the stored defaults, while the Fitness intention remains checked.
        comBestResult.SelectedIndex = 6
        comEventDistance.SelectedIndex = 0

        Call DisplayUserDetails()

    End Sub

    ''' <summary>
    ''' Copies the stored profile values and training-plan defaults into the wizard's controls, so
    ''' each panel opens with the user's last answers.
    ''' </summary>
    Public Sub DisplayUserDetails()
        Dim strWeightUnits As String
        Dim strHeightUnits As String

        With Me
            ' A gender other than "M" or "F" leaves both gender radio buttons unchanged.
            Select Case clsUser.Gender
                Case "M" : .rdbMale.Checked = True
                Case "F" : .rdbFemale.Checked = True
            End Select

            ' The panel Tags keep the stored gender and units beside the radio button choices.
            .pnlGender.Tag = clsUser.Gender
            ' The date is written with leading spaces. btnNext_Click later parses this text with
            ' CDate to get the age.
            .txtDateOfBirth.Text = Format(clsUser.Birthday, "  d MMM yyyy")
            strHeightUnits = clsUser.HeightUnit

            ' Any height unit other than "IN" selects centimetres. In the same way, any weight
            ' unit other than "LB" selects kilograms.
            If strHeightUnits = "IN" Then
                .rdbIn.Checked = True
            Else
                .rdbCm.Checked = True
            End If

            .pnlHeightUnits.Tag = clsUser.HeightUnit
            .nudHeight.Text = clsUser.Height

            strWeightUnits = clsUser.WeightUnit
            If strWeightUnits = "LB" Then
                .rdbLbs.Checked = True
            Else
                .rdbKg.Checked = True
            End If

            .pnlWeightUnits.Tag = clsUser.WeightUnit
            .nudWeight.Text = clsUser.Weight

            ' Setting NumericUpDown.Value throws ArgumentOutOfRangeException when the stored value
            ' is outside the control's Minimum and Maximum.
            .nudYearsRowing.Value = clsUser.TrainingPlanDefaults.YearsRowing
            .nudLongestWorkoutYear.Value = clsUser.TrainingPlanDefaults.LongestWorkoutYear
            .nudLongestWorkoutEver.Value = clsUser.TrainingPlanDefaults.LongestWorkoutEver
            .nudHoursPerWeekYear.Value = clsUser.TrainingPlanDefaults.HoursPerWeekYear
            .nudHoursPerWeekEver.Value = clsUser.TrainingPlanDefaults.HoursPerWeekEver

            .nudHoursPerMonthYear.Value = clsUser.TrainingPlanDefaults.HoursPerMonthYear
            .nudHoursPerMonthEver.Value = clsUser.TrainingPlanDefaults.HoursPerMonthEver


            ' The sport is matched against the bound SportID values, which requires LoadSportList
            ' to have run already.
            .comTrainingSport.SelectedValue = clsUser.TrainingPlanDefaults.TrainingSport

            .nudYearsRacing.Value = clsUser.TrainingPlanDefaults.YearsRacing
            .nudCompetitions.Value = clsUser.TrainingPlanDefaults.Competitions
            ' The stored indices must be within the item counts of these combo boxes, otherwise
            ' setting SelectedIndex throws.
            .comBestResult.SelectedIndex = clsUser.TrainingPlanDefaults.BestResult
            .comEventDistance.SelectedIndex = clsUser.TrainingPlanDefaults.EventDistance

        End With

    End Sub
#End Region

End Class
