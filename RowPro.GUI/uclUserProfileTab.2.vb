' Shows the selected user's profile in a user control and writes edits straight back to the shared
' clsUser state. DisplayUserDetails loads clsUser into the controls with the change handlers
' detached, then reattaches them. From then on, each Leave, CheckedChanged or ValueChanged handler
' copies one control value into clsUser, and for the body, birth date and gender fields it also
' calls ReCalculateProfile. ReCalculateProfile takes gender, weight, height and birth date from
' the controls, not from clsUser, to refill the class, BMI and heart-rate labels. The range
' TextChanged handlers join each pair of lower and upper labels into one display, and Option
' Strict Off allows the late-bound sender.Checked and sender.Tag calls.
Option Strict Off
Option Explicit On

Public Class uclUserProfileTab
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A single instance serves both DisplayUserDetails and ReCalculateProfile.
    ''' </summary>
    Dim formula As New clsFormula

    Public Sub DisplayUserDetails()

        Dim strWeightUnit As String
        Dim strHeightUnit As String
        Dim strGender As String

        'Enable the control if a user has been selected
        Me.Enabled = (clsUser.UserID > 0)

        'Disable event handlers
        RemoveHandler txtSurname.Leave, AddressOf txtSurname_Leave
        ' The handlers are attached only with AddHandler, never with Handles. On the first call
        ' these removals find nothing and do nothing, and on later calls they stop the assignments
        ' below from writing back to clsUser and recalculating once per control.
        RemoveHandler txtFirstNames.Leave, AddressOf txtFirstNames_Leave
        RemoveHandler txtCity.Leave, AddressOf txtCity_Leave
        RemoveHandler comState.Leave, AddressOf comState_Leave
        RemoveHandler comCountry.Leave, AddressOf comCountry_Leave

        RemoveHandler rdbCm.CheckedChanged, AddressOf rdbHeight_CheckedChanged
        RemoveHandler rdbIn.CheckedChanged, AddressOf rdbHeight_CheckedChanged
        RemoveHandler rdbKg.CheckedChanged, AddressOf rdbWeight_CheckedChanged
        RemoveHandler rdbLbs.CheckedChanged, AddressOf rdbWeight_CheckedChanged

        RemoveHandler nudHeight.ValueChanged, AddressOf nudHeight_ValueChanged
        RemoveHandler nudHeight.Leave, AddressOf nudHeight_ValueChanged

        RemoveHandler nudWeight.ValueChanged, AddressOf nudWeight_ValueChanged
        RemoveHandler nudWeight.Leave, AddressOf nudWeight_ValueChanged

        RemoveHandler rdbMale.CheckedChanged, AddressOf rdbGender_CheckedChanged
        RemoveHandler rdbFemale.CheckedChanged, AddressOf rdbGender_CheckedChanged

        With Me


            'Basic details
            .txtSurname.Text = clsUser.Surname
            .txtFirstNames.Text = clsUser.FirstNames
            .txtCity.Text = clsUser.City
            .comState.Text = clsUser.State
            .comCountry.Text = clsUser.Country

            'Gender
            strGender = clsUser.Gender
            ' Any other value clears both gender buttons.
            Select Case strGender
                Case "M"
                    .rdbMale.Checked = True
                Case "F"
                    .rdbFemale.Checked = True
                Case Else
                    .rdbMale.Checked = False
                    .rdbFemale.Checked = False
            End Select
            ' The panel Tag keeps the raw stored value even when neither button matches, and
            ' ReCalculateProfile reads gender from here.
            .pnlGender.Tag = clsUser.Gender

            'Date of Birth
            .txtDateOfBirth.Text = Format(clsUser.Birthday, "  d MMM yyyy")

            'Height
            strHeightUnit = clsUser.HeightUnit
            ' Any unit other than "CM", including an empty one, selects inches, but the Tag below
            ' still stores the raw value.
            Select Case strHeightUnit
                Case Is = "CM"
                    .rdbCm.Checked = True
                Case Else
                    .rdbIn.Checked = True
            End Select
            .pnlHeightUnits.Tag = clsUser.HeightUnit
            ' NumericUpDown raises an exception when the stored height lies outside its Minimum
            ' and Maximum.
            .nudHeight.Value = CDec(clsUser.Height)

            'Weight
            strWeightUnit = clsUser.WeightUnit
            Select Case strWeightUnit
                Case Is = "KG"
                    .rdbKg.Checked = True
                Case Else
                    .rdbLbs.Checked = True
            End Select
            .pnlWeightUnits.Tag = clsUser.WeightUnit
            .nudWeight.Value = CDec(clsUser.Weight)

            'User's Technical Details
            .lblClassData.Text = formula.GetUserClass(clsUser.Gender, clsUser.Birthday, formula.WeightInKg(CInt(clsUser.Weight), clsUser.WeightUnit))
            ' CInt rounds to the nearest integer with ties to even before conversion, so 72.5
            ' becomes 72 and 73.5 becomes 74.
            .lblBMIData.Text = CStr(formula.GetBMI(formula.WeightInKg(CInt(clsUser.Weight), clsUser.WeightUnit), formula.HeightInCM(CInt(clsUser.Height), clsUser.HeightUnit)))
            ' A MaxHR of 0 is shown as blank. IIf evaluates both branches before choosing one.
            .lblMaxHRData.Text = CStr(IIf(clsUser.Heartrates.MaxHR = 0, "", clsUser.Heartrates.MaxHR))
            .lblATHRData.Text = CStr(clsUser.Heartrates.ATHR)

        End With

        ' The recalculation repeats the class and BMI work above from the control values just set
        ' and also fills the heart-rate ranges.
        ReCalculateProfile()
        Refresh()
        ' Focus moves while the Leave handlers are still detached, so any Leave this move triggers
        ' does not write back to clsUser.
        txtSurname.Focus()

        'Enable event handlers
        AddHandler txtSurname.Leave, AddressOf txtSurname_Leave
        AddHandler txtFirstNames.Leave, AddressOf txtFirstNames_Leave
        AddHandler txtCity.Leave, AddressOf txtCity_Leave
        AddHandler comState.Leave, AddressOf comState_Leave
        AddHandler comCountry.Leave, AddressOf comCountry_Leave

        AddHandler rdbCm.CheckedChanged, AddressOf rdbHeight_CheckedChanged
        AddHandler rdbIn.CheckedChanged, AddressOf rdbHeight_CheckedChanged
        AddHandler rdbKg.CheckedChanged, AddressOf rdbWeight_CheckedChanged
        AddHandler rdbLbs.CheckedChanged, AddressOf rdbWeight_CheckedChanged

        AddHandler nudHeight.ValueChanged, AddressOf nudHeight_ValueChanged
        AddHandler nudHeight.Leave, AddressOf nudHeight_ValueChanged

        AddHandler nudWeight.ValueChanged, AddressOf nudWeight_ValueChanged
        AddHandler nudWeight.Leave, AddressOf nudWeight_ValueChanged

        AddHandler rdbMale.CheckedChanged, AddressOf rdbGender_CheckedChanged
        AddHandler rdbFemale.CheckedChanged, AddressOf rdbGender_CheckedChanged

    End Sub
    Public Sub ReCalculateProfile()
        With Me

            'User's Technical Details
            .lblClassData.Text = formula.GetUserClass(CStr(.pnlGender.Tag), CDate(.txtDateOfBirth.Text), formula.WeightInKg(CInt(.nudWeight.Value), CStr(.pnlWeightUnits.Tag)))
            ' Switching units does not convert the number in the box. If the height box shows 180
            ' and inches is selected, 180 is passed with the "IN" tag.
            .lblBMIData.Text = CStr(formula.GetBMI(formula.WeightInKg(CInt(.nudWeight.Value), CStr(.pnlWeightUnits.Tag)), formula.HeightInCM(CInt(.nudHeight.Value), CStr(.pnlHeightUnits.Tag))))
            .lblHRRanges.Text = "Heartrate Ranges - " + clsUser.Heartrates.GetHROriginDescription()
            .lblMaxHRData.Text = CStr(IIf(clsUser.Heartrates.MaxHR = 0, "", clsUser.Heartrates.MaxHR))
            .lblATHRData.Text = CStr(clsUser.Heartrates.ATHR)
            .lblATRangeLower.Text = CStr(clsUser.Heartrates.LowerHR("AT"))
            .lblATRangeUpper.Text = CStr(clsUser.Heartrates.UpperHR("AT"))
            .lblUTRangeLower.Text = CStr(clsUser.Heartrates.LowerHR("UT"))
            .lblUTRangeUpper.Text = CStr(clsUser.Heartrates.UpperHR("UT"))
            .lblLSRangeLower.Text = CStr(clsUser.Heartrates.LowerHR("LS"))
            .lblLSRangeUpper.Text = CStr(clsUser.Heartrates.UpperHR("LS"))
            .lblARRangeLower.Text = CStr(clsUser.Heartrates.LowerHR("AR"))
            .lblARRangeUpper.Text = CStr(clsUser.Heartrates.UpperHR("AR"))
        End With
    End Sub


#Region " Form Display Functions "
    Private Sub lblATRange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblATRangeLower.TextChanged, lblATRangeUpper.TextChanged
        ' TextChanged fires separately for the lower and the upper label, so after the lower label
        ' is set, this briefly shows the new lower value with the old upper value until the upper
        ' label is updated, e.g. "120 - 135".
        lblATRangeData.Text = lblATRangeLower.Text + " - " + lblATRangeUpper.Text
    End Sub
    Private Sub lblUTRange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUTRangeUpper.TextChanged, lblUTRangeLower.TextChanged
        lblUTRangeData.Text = lblUTRangeLower.Text + " - " + lblUTRangeUpper.Text

    End Sub
    Private Sub lbllsRange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLSRangeLower.TextChanged, lblLSRangeUpper.TextChanged
        lblLSRangeData.Text = lblLSRangeLower.Text + " - " + lblLSRangeUpper.Text

    End Sub
    Private Sub lblARRange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblARRangeLower.TextChanged, lblARRangeUpper.TextChanged
        lblARRangeData.Text = lblARRangeLower.Text + " - " + lblARRangeUpper.Text

    End Sub


#End Region

    Private Sub btnDatePicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatePicker.Click

        Using frmDatePicker As New Rowpro.GUI.frmDatePicker

            ' The picker opens on the date currently shown, which must parse as a date.
            frmDatePicker.SelectedDate = CDate(txtDateOfBirth.Text)

            If frmDatePicker.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDateOfBirth.Text = Format(frmDatePicker.SelectedDate, "  d MMM yyyy")
                ' Birthday and the heart-rate date of birth are both updated from the same
                ' formatted text, so they stay equal. If the dialog is cancelled, neither changes.
                clsUser.Birthday = CDate(txtDateOfBirth.Text)
                clsUser.Heartrates.UserDOB = CDate(txtDateOfBirth.Text)
                ReCalculateProfile()
            End If

        End Using
    End Sub

    Private Sub btnRowerStudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRowerStudio.Click
        Dim frmRowerStudio As New frmRowerStudio

        ' The dialog is given the user's Visual settings and the rowing display graph type.
        frmRowerStudio.ShowDialog(clsUser.Visual, VisualGraphType.graphRowingDisplay)

        'Abort active session only
        clsJustRowSession.AllowAbort()

    End Sub


    Private Sub btnAdvancedHRSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvancedHRSettings.Click
        Using frmAdvHRSettings As New frmAdvancedHRSettings
            If frmAdvHRSettings.ShowDialog = DialogResult.OK Then
                ReCalculateProfile()
            End If
        End Using
    End Sub
    Private Sub txtSurname_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        'Check to make sure you dont leave the text blank - must be a surname
        If Trim(txtSurname.Text) = "" And Trim(txtFirstNames.Text) = "" Then
            Beep()
            ' The surname box is restored from clsUser, so the user's stored surname stays
            ' unchanged.
            txtSurname.Text = clsUser.Surname
        Else
            clsUser.Surname = txtSurname.Text
        End If
    End Sub

    Private Sub txtFirstNames_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        'Check to make sure you dont leave the text blank - must be a firstname
        If Trim(txtSurname.Text) = "" And Trim(txtFirstNames.Text) = "" Then
            Beep()
            txtFirstNames.Text = clsUser.FirstNames
        Else
            clsUser.FirstNames = txtFirstNames.Text
        End If
    End Sub

    Private Sub txtCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' City, state and country are saved without validation and do not trigger a recalculation.
        clsUser.City = txtCity.Text
    End Sub

    Private Sub comState_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.State = comState.Text
    End Sub

    Private Sub comCountry_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.Country = comCountry.Text
    End Sub

#Region " Radio Button Group Handlers "
    Private Sub rdbHeight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CheckedChanged fires on both the button being cleared and the button being set, so this
        ' test limits the work to the newly checked button and gives one recalculation per switch.
        If sender.Checked Then
            ' The button's Tag carries the unit string. It is copied to the panel for
            ' ReCalculateProfile and to clsUser for storage.
            pnlHeightUnits.Tag = sender.Tag
            clsUser.HeightUnit = sender.Tag
            ReCalculateProfile()
        End If
    End Sub

    Private Sub rdbWeight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.Checked Then
            pnlWeightUnits.Tag = sender.Tag
            clsUser.WeightUnit = sender.Tag

            ReCalculateProfile()
        End If
    End Sub

    ''' <summary>
    ''' This handler is also wired to Leave, so leaving the box saves the value and recalculates
    ''' even when nothing has changed. ValueChanged fires on each spin step, and each step
    ''' recalculates.
    ''' </summary>
    Private Sub nudHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Decimal value is converted to Single for storage.
        clsUser.Height = CSng(nudHeight.Value)
        ReCalculateProfile()
    End Sub

    Private Sub nudWeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.Weight = CSng(nudWeight.Value)
        ReCalculateProfile()
    End Sub


    Private Sub rdbGender_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The same filter as the unit handlers applies here, so only the newly checked gender
        ' button updates the Tag, clsUser and the labels.
        If sender.checked Then
            pnlGender.Tag = sender.Tag
            clsUser.Gender = sender.Tag
            ReCalculateProfile()
            'Abort active session only
            clsJustRowSession.AllowAbort()
        End If
    End Sub


#End Region

End Class
