' Turns the wizard's answers into a template choice and a plan length. FindUserFocus maps age,
' goal and plan-kind radio buttons to a TrainingFocusID. TemplateSelection binds that ID and
' FindUserLevel to sqlGetTemplate, then stores the matched template's ID, description and day
' count and shows the end date. GetKidsTrainingPlanQuestion builds a question sentence from the
' same kids' buttons. The start-date combo recomputes the end date from intTotalDays, so it
' reflects the template only after TemplateSelection has run. The name box decides whether Next is
' enabled.
Partial Public Class frmTrainingPlanWizard
  Inherits RowPro.Controls.Template

  'Training Focus Names
  Private Enum conTrainingFocus
    ''' <summary>
    ''' Values 1 to 11 are the adult base foci. Kids foci 12 to 26 appear only as literals in
    ''' FindUserFocus. An adult's short and segment variants are these values plus 26 or 34.
    ''' </summary>
    BMI = 1
    BMIx = 2
    BMIxx = 3
    Tone = 4
    Cardio = 5
    ShortDistance = 6
    MediumDistance = 7
    mLongDistance = 8
    LongDistance = 9
    vLongDistance = 10
    Marathon = 11
  End Enum

  'Level names and descriptions
  Private Enum conTrainingLevel
    'Weight Maintenance
    WMBeginner = 1
    WMLight = 2
    WMMedium = 3
    WMBurn = 4

    'Cardio
    FBeginner = 1
    FCasual = 2
    FSemi = 3
    FFit = 4
    FvFit = 5

    'Distance Training
    TBeginner = 1
    TLite = 2
    TSemi = 3
    TCompetitive = 4
    TElite = 5
  End Enum


  ''' <summary>
  ''' Compared as a whole number against the gender thresholds in FindUserFocus, so it must be set
  ''' before that call.
  ''' </summary>
  Public intBMI As Integer
  Public strTemplateDescription As String

  Friend WithEvents comStartDate As System.Windows.Forms.ComboBox
  ''' <summary>
  ''' Receives the adult base focus number, before any plan-kind offset, each time FindUserFocus
  ''' runs for an adult.
  ''' </summary>
  Friend WithEvents TextBox2 As System.Windows.Forms.TextBox


  ''' <summary>
  ''' Under 18 it returns a literal from 12 to 26, chosen by level, age band and goal. When no
  ''' branch returns, the function ends without a value and yields the Integer default 0.
  ''' </summary>
  Public Function FindUserFocus() As Integer

    If intAge < 18 Then
      'Find focus for kids 
      If btnKidsLevelLite.Checked = True Then
        If btnKidsNovice.Checked = True Then
          Return 12
        ElseIf btnKidsFitness.Checked = True Then
          Return 13
        ElseIf btnKidsFitnessStrength.Checked = True Then
          Return 14
        End If
      ElseIf btnKidsLevelNormal.Checked = True Then
        ' Only the 11–14 and 15–17 bands are handled for the normal level, so a child under 11 who
        ' picks it gets 0.
        If intAge >= 11 And intAge < 15 Then
          If btnKidsNovice.Checked = True Then
            Return 15
          ElseIf btnKidsFitness.Checked = True Then
            ' In the younger band, Fitness splits on btnKidsNo: checked gives 16, otherwise 17.
            If btnKidsNo.Checked = True Then
              Return 16
            Else
              Return 17
            End If
          ElseIf btnKidsFitnessStrength.Checked = True Then
            Return 18
          End If
        ElseIf intAge >= 15 And intAge < 18 Then
          If btnKidsNovice.Checked = True Then
            Return 19
          ElseIf btnKidsFitness.Checked = True Then
            Return 20
          ElseIf btnKidsFitnessStrength.Checked = True Then
            Return 21
          ElseIf btnKidsTraining.Checked = True Then
            If btnKids500.Checked Then
              Return 22
            ElseIf btnKids1000.Checked = True Then
              Return 23
            ElseIf btnKids4Min.Checked = True Then
              Return 24
            ElseIf btnKids2000.Checked = True Then
              Return 25
            ElseIf btnKids5000.Checked = True Then
              Return 26
            End If
          End If
        End If
      End If
    Else
      'Find focus for adults
      'Weight maintenance
      If btnWeightControl.Checked = True Then
        ' Gender comes from the panel's Tag. Any value other than "M" or "F" leaves
        ' intTrainingFocus as it was before this call.
        Select Case Me.pnlGender.Tag
          Case "M" 'Male
            ' Male example: BMI 28 gives BMIxx (3), 26 or 27 gives BMIx (2), and 25 or lower gives
            ' BMI (1). The female bands sit one point lower.
            Select Case intBMI
              Case Is > 27 : Me.intTrainingFocus = conTrainingFocus.BMIxx
              Case 26 To 27 : Me.intTrainingFocus = conTrainingFocus.BMIx
              Case Else : Me.intTrainingFocus = conTrainingFocus.BMI
            End Select
          Case "F" 'Female
            Select Case intBMI
              Case Is > 26 : Me.intTrainingFocus = conTrainingFocus.BMIxx
              Case 25 To 26 : Me.intTrainingFocus = conTrainingFocus.BMIx
              Case Else : Me.intTrainingFocus = conTrainingFocus.BMI
            End Select
        End Select

        'fitness
      ElseIf btnFitness.Checked = True Then
        If btnToneUp.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.Tone
        ElseIf btnCardio.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.Cardio
        End If

        'distance training
      ElseIf btnTraining.Checked = True Then
        If btnShort.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.ShortDistance
        ElseIf btnMedium.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.MediumDistance
        ElseIf btnMediumLong.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.mLongDistance
        ElseIf btnLong.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.LongDistance
        ElseIf btnVeryLong.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.vLongDistance
        ElseIf btnMarathon.Checked = True Then
          Me.intTrainingFocus = conTrainingFocus.Marathon
        End If
      End If

      ' The plan kind offsets the base focus. For example, Marathon (11) stays 11 for full,
      ' becomes 37 for short and 45 for segment. With no kind checked, the base is returned.
      If btnAdultFull.Checked Then

        FindUserFocus = Me.intTrainingFocus

      ElseIf btnAdultShort.Checked Then

        FindUserFocus = (Me.intTrainingFocus + 26)

      ElseIf btnAdultSegment.Checked Then

        FindUserFocus = (Me.intTrainingFocus + 34)

      Else

        FindUserFocus = Me.intTrainingFocus

      End If

      TextBox2.Text = ""
      TextBox2.Text = intTrainingFocus

    End If
  End Function

  ''' <summary>
  ''' Looks up the template for the chosen focus and level and shows the end date. If several rows
  ''' match the last one read wins; if none match, the ID, description and day count are cleared.
  ''' </summary>
  Public Sub TemplateSelection()
    Dim cnnGetTemplates As New OleDb.OleDbConnection(db.DBConnectionString)
    Dim cmdGetTemplates As New OleDb.OleDbCommand(sqlGetTemplate, cnnGetTemplates)
    Dim rdrGetTemplates As OleDb.OleDbDataReader

    ' A failure while opening or executing jumps to CloseTemplates, which disposes the connection
    ' and rethrows the original exception.
    On Error GoTo CloseTemplates
    cnnGetTemplates.Open()

    cmdGetTemplates.Parameters.Clear()
    ' OleDb binds parameters by position, so they must be added in placeholder order: focus, then
    ' level. Calling FindUserFocus here also refreshes intTrainingFocus and TextBox2 for adults.
    cmdGetTemplates.Parameters.Add("@TrainingFocusID", OleDb.OleDbType.Numeric).Value = Me.FindUserFocus
    cmdGetTemplates.Parameters.Add("@TrainingLevelID", OleDb.OleDbType.Numeric).Value = Me.FindUserLevel
    rdrGetTemplates = cmdGetTemplates.ExecuteReader
    ' From here On Error Resume Next is in force, so a failing read or conversion continues at the
    ' next statement instead of reaching CloseTemplates.
    On Error Resume Next
    intTemplateID = 0
    strTemplateDescription = ""
    intTotalDays = 0
    'get to the next ID in the recordset
    While rdrGetTemplates.Read

      intTemplateID = CInt(rdrGetTemplates.Item("TemplateID"))
      strTemplateDescription = CStr(rdrGetTemplates.Item("Description"))
      intTotalDays = CInt(rdrGetTemplates.Item("TotalDays"))

    End While

    rdrGetTemplates.Close()
    cnnGetTemplates.Close()
    cnnGetTemplates.Dispose()

    ' The end date counts the start day as day 1, so a 28-day template starting on day D ends on D
    ' + 27. With no template found, intTotalDays is 0 and the end date is the day before the
    ' start.
    txtEndDate.Text = Format(DateAdd(DateInterval.Day, intTotalDays - 1, CDate(comStartDate.Text)), "dd MMM yyyy")
    Exit Sub

CloseTemplates:
    ' Err.GetException recovers the exception raised under On Error so it can be rethrown after
    ' the connection is disposed.
    Dim exTemplates As Exception = Err.GetException()
    cnnGetTemplates.Dispose()
    Throw exTemplates
  End Sub

  Private Function GetKidsTrainingPlanQuestion() As String

    ' Each fragment goes through ml_string with a numeric key and English default text. Only the
    ' distance labels are appended as plain literals.
    GetKidsTrainingPlanQuestion = ml_string(1163, AppendString(ml_string(1279, "Have you already completed a RowPro"), AppendStringType.Space))

    If btnKidsLevelLite.Checked Then

      GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(192, AppendString(ml_string(192, "Lite"), AppendStringType.Space))

      If btnKidsNovice.Checked Then
        GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(1158, AppendString(ml_string(1158, "Easy Fitness"), AppendStringType.Space))
      End If

    Else

      ' Every level other than Lite is worded as Normal here, even when btnKidsLevelNormal itself
      ' is unchecked.
      GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(782, AppendString(ml_string(782, "Normal"), AppendStringType.Space))

      If btnKidsNovice.Checked Then
        GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(687, AppendString(ml_string(687, "Beginner"), AppendStringType.Space))
      End If

    End If

    If btnKidsFitness.Checked Then

      GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(757, AppendString(ml_string(757, "Fitness"), AppendStringType.Space))

    ElseIf btnKidsFitnessStrength.Checked Then

      GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(777, AppendString(ml_string(777, "Fitness/Strength"), AppendStringType.Space))

    ElseIf btnKidsTraining.Checked Then

      ' Distance labels carry their own trailing space and bypass ml_string.
      If btnKids500.Checked Then
        GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + "500m "
      ElseIf btnKids1000.Checked Then
        GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + "1000m "
      ElseIf btnKids4Min.Checked Then
        GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + "4 Minute "
      ElseIf btnKids2000.Checked Then
        GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + "2000m "
      ElseIf btnKids5000.Checked Then
        GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + "5000m "
      End If

      GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(684, AppendString(ml_string(684, "Competition"), AppendStringType.Space))

    End If

    ' The closing fragment gets no AppendString, unlike the earlier ones.
    GetKidsTrainingPlanQuestion = GetKidsTrainingPlanQuestion + ml_string(1171, "Training Plan?")
  End Function

  Private Sub txtTrainingPlanName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrainingPlanName.TextChanged
    ' Only edits to the name re-run this check, so choosing a start date alone never enables Next.
    If txtTrainingPlanName.Text <> "" AndAlso comStartDate.Text <> "" Then
      btnNext.Enabled = True
    Else
      btnNext.Enabled = False
    End If

  End Sub

  Private Sub comStartDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comStartDate.SelectedIndexChanged
    ' Uses the intTotalDays left by the last TemplateSelection. CDate parses the combo text under
    ' the current culture's date rules.
    txtEndDate.Text = Format(DateAdd(DateInterval.Day, intTotalDays - 1, CDate(comStartDate.Text)), "dd MMM yyyy")
  End Sub

End Class
