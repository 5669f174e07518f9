' Shows and edits the current user's profile: name, city, state, country, gender, birthday, and
' height and weight with their units, plus derived class, BMI and heart-rate labels.
' DisplayUserDetails copies values from the shared clsUser into the controls while their change
' handlers are detached, then reattaches them. After that, each edit writes straight back to
' clsUser, and most edits call ReCalculateProfile to rebuild the derived labels through a
' clsFormula instance and clsUser.Heartrates. The panel Tags hold the current gender and unit
' codes, so recalculation reads codes rather than radio button states.
Imports RowPro.Database
Imports RowPro.RK
Imports System.Windows.Forms.Application

Public Class uclUserProfileTab

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' One instance is shared by DisplayUserDetails and ReCalculateProfile for unit conversion,
    ''' class and BMI.
    ''' </summary>
    Private formula As New clsFormula


    Public Sub DisplayUserDetails()
        ' clear all events so that they are not fired during setup

        DoEvents()

        ' With no user loaded (UserID 0 or less) the tab is disabled, but the fields below are
        ' still filled from clsUser.
        Me.Enabled = (clsUser.UserID > 0)

        ' Handlers are detached so that filling the controls does not write each value back into
        ' clsUser or trigger a recalculation per field. Each one is reattached at the end in the
        ' same set. The height and weight Leave events reuse the ValueChanged methods.
        RemoveHandler txtSurname.Leave, AddressOf txtSurname_Leave
        RemoveHandler txtFirstNames.Leave, AddressOf txtFirstNames_Leave
        RemoveHandler txtCity.Leave, AddressOf txtCity_Leave
        RemoveHandler StateLookup.Leave, AddressOf StateLookup_Leave
        RemoveHandler CountryLookup.Leave, AddressOf CountryLookup_Leave
        RemoveHandler datBirthday.ValueChanged, AddressOf datBirthday_ValueChanged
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

        ' Capping the picker at today keeps a future birthday from being chosen.
        datBirthday.MaxDate = Today()

        With Me
            .txtSurname.Text = clsUser.Surname
            .txtFirstNames.Text = clsUser.FirstNames
            .txtCity.Text = clsUser.City

            .StateLookup.Text = clsUser.State
            .CountryLookup.Text = clsUser.Country
            ' Only "M" and "F" select a button; any other code leaves both cleared, while the raw
            ' code is still kept in the panel Tag.
            Select Case clsUser.Gender
                Case "M"
                    .rdbMale.Checked = True
                Case "F"
                    .rdbFemale.Checked = True
                Case Else
                    .rdbMale.Checked = False
                    .rdbFemale.Checked = False
            End Select
            ' Set here because the gender handler that normally updates the Tag is detached during
            ' loading.
            .pnlGender.Tag = clsUser.Gender
            .datBirthday.Value = clsUser.Birthday

            ' Any unit code other than "CM" is shown as inches; likewise, weight treats anything
            ' but "KG" as pounds.
            Select Case clsUser.HeightUnit
                Case "CM"
                    .rdbCm.Checked = True
                Case Else
                    .rdbIn.Checked = True
            End Select
            .pnlHeightUnits.Tag = clsUser.HeightUnit
            ' NumericUpDown.Value must lie within the control's Minimum and Maximum, or the
            ' assignment throws.
            .nudHeight.Value = clsUser.Height
            Select Case clsUser.WeightUnit
                Case "KG"
                    .rdbKg.Checked = True
                Case Else
                    .rdbLbs.Checked = True
            End Select
            .pnlWeightUnits.Tag = clsUser.WeightUnit
            .nudWeight.Value = clsUser.Weight

            ' Weight is converted to kilograms and height to centimetres first, so the formulas
            ' get metric input whatever units are displayed.
            .lblClassData.Text = formula.GetUserClass(clsUser.Gender, clsUser.Birthday, formula.WeightInKg(clsUser.Weight, clsUser.WeightUnit))
            .lblBMIData.Text = formula.GetBMI(formula.WeightInKg(clsUser.Weight, clsUser.WeightUnit), formula.HeightInCM(clsUser.Height, clsUser.HeightUnit))
            ' A MaxHR of 0 is shown as an empty label rather than "0".
            .lblMaxHRData.Text = IIf(clsUser.Heartrates.MaxHR = 0, "", clsUser.Heartrates.MaxHR)
            .lblATHRData.Text = clsUser.Heartrates.ATHR
        End With
        ReCalculateProfile()

        txtSurname.Focus()

        AddHandler txtSurname.Leave, AddressOf txtSurname_Leave
        AddHandler txtFirstNames.Leave, AddressOf txtFirstNames_Leave
        AddHandler txtCity.Leave, AddressOf txtCity_Leave
        AddHandler StateLookup.Leave, AddressOf StateLookup_Leave
        AddHandler CountryLookup.Leave, AddressOf CountryLookup_Leave
        AddHandler datBirthday.ValueChanged, AddressOf datBirthday_ValueChanged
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


    ''' <summary>
    ''' Derived labels are built from what the controls currently show: gender and unit codes from
    ''' the panel Tags, and height, weight and birthday from the inputs. Heart-rate figures come
    ''' from clsUser.Heartrates, keyed by the zone codes "AT", "UT", "LS" and "AR". Setting each
    ''' lower and upper label fires the TextChanged handlers below, which rebuild the combined range
    ''' labels.
    ''' </summary>
    Public Sub ReCalculateProfile()
        With Me
            .lblClassData.Text = formula.GetUserClass(.pnlGender.Tag, Me.datBirthday.Value, formula.WeightInKg(.nudWeight.Value, .pnlWeightUnits.Tag))
            .lblBMIData.Text = formula.GetBMI(formula.WeightInKg(.nudWeight.Value, .pnlWeightUnits.Tag), formula.HeightInCM(.nudHeight.Value, .pnlHeightUnits.Tag))
            ' The prefix comes from MLString with a default English text, followed by the text
            ' that GetHROriginDescription returns.
            .lblHRRanges.Text = MLString.ml_string(946, "Heartrate Ranges - ") & clsUser.Heartrates.GetHROriginDescription
            .lblMaxHRData.Text = IIf(clsUser.Heartrates.MaxHR = 0, "", clsUser.Heartrates.MaxHR)
            .lblATHRData.Text = clsUser.Heartrates.ATHR
            .lblATRangeLower.Text = clsUser.Heartrates.LowerHR("AT")
            .lblATRangeUpper.Text = clsUser.Heartrates.UpperHR("AT")
            .lblUTRangeLower.Text = clsUser.Heartrates.LowerHR("UT")
            .lblUTRangeUpper.Text = clsUser.Heartrates.UpperHR("UT")
            .lblLSRangeLower.Text = clsUser.Heartrates.LowerHR("LS")
            .lblLSRangeUpper.Text = clsUser.Heartrates.UpperHR("LS")
            .lblARRangeLower.Text = clsUser.Heartrates.LowerHR("AR")
            .lblARRangeUpper.Text = clsUser.Heartrates.UpperHR("AR")
        End With
    End Sub

    ''' <summary>
    ''' Runs when either bound changes. For example, lower "120" and upper "140" give "120 - 140".
    ''' Between the two updates in ReCalculateProfile, the label briefly joins the new lower value
    ''' with the old upper one.
    ''' </summary>
    Private Sub lblATRange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblATRangeUpper.TextChanged, lblATRangeLower.TextChanged
        lblATRangeData.Text = lblATRangeLower.Text + " - " + lblATRangeUpper.Text
    End Sub
    Private Sub lblUTRange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUTRangeUpper.TextChanged, lblUTRangeLower.TextChanged
        lblUTRangeData.Text = lblUTRangeLower.Text + " - " + lblUTRangeUpper.Text
    End Sub
    Private Sub lbllsRange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLSRangeUpper.TextChanged, lblLSRangeLower.TextChanged
        lblLSRangeData.Text = lblLSRangeLower.Text + " - " + lblLSRangeUpper.Text
    End Sub
    Private Sub lblARRange_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblARRangeUpper.TextChanged, lblARRangeLower.TextChanged
        lblARRangeData.Text = lblARRangeLower.Text + " - " + lblARRangeUpper.Text
    End Sub

    ''' <summary>
    ''' Labels are recalculated only when the dialog returns OK; the Using block disposes the form
    ''' either way.
    ''' </summary>
    Private Sub btnAdvancedHRSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvancedHRSettings.Click
        Using form As New frmAdvancedHRSettings

            If form.ShowDialog() = DialogResult.OK Then
                ReCalculateProfile()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Surname and first names may not both be blank; whitespace counts as blank through Trim. In
    ''' that case the box reverts to the stored surname with a beep. Otherwise the text is stored
    ''' untrimmed.
    ''' </summary>
    Private Sub txtSurname_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Trim(txtSurname.Text) = "" And Trim(txtFirstNames.Text) = "" Then
            Beep()
            txtSurname.Text = clsUser.Surname
        Else
            clsUser.Surname = txtSurname.Text
        End If

    End Sub

    ''' <summary>
    ''' Uses the same rule as the surname box, restoring the stored first names when both names are
    ''' blank.
    ''' </summary>
    Private Sub txtFirstNames_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Trim(txtSurname.Text) = "" And Trim(txtFirstNames.Text) = "" Then
            Beep()
            txtFirstNames.Text = clsUser.FirstNames
        Else
            clsUser.FirstNames = txtFirstNames.Text
        End If
    End Sub

    Private Sub txtCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.City = txtCity.Text
    End Sub
    Private Sub StateLookup_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.State = StateLookup.Text
    End Sub
    Private Sub CountryLookup_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.Country = CountryLookup.Text
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both buttons when the selection moves, once for the button being
    ''' cleared and once for the one being set. The Checked test keeps only the newly set one, so
    ''' the unit code in its Tag is saved once. The sender is late-bound.
    ''' </summary>
    Private Sub rdbHeight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.Checked Then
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
    ''' Also attached to Leave, so a value typed and not yet committed is saved and recalculated
    ''' when focus leaves the box.
    ''' </summary>
    Private Sub nudHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.Height = nudHeight.Value
        ReCalculateProfile()
    End Sub

    Private Sub nudWeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.Weight = nudWeight.Value
        ReCalculateProfile()
    End Sub

    ''' <summary>
    ''' Handles gender changes the same way as the unit handlers, ignoring the button being
    ''' unchecked.
    ''' </summary>
    Private Sub rdbGender_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.checked Then
            pnlGender.Tag = sender.Tag
            clsUser.Gender = sender.Tag
            ReCalculateProfile()
            JustRowSession.GetInstance.AllowAbort()
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog does not dispose a form, so it is disposed explicitly after the dialog closes.
    ''' </summary>
    Private Sub btnColorStudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorStudio.Click
        Dim form As New frmRowerStudio
        form.ShowDialog(clsUser.Visual, 0)
        form.Dispose()
        JustRowSession.GetInstance.AllowAbort()
    End Sub

    ''' <summary>
    ''' The birthday is stored both on clsUser and on Heartrates.UserDOB before ReCalculateProfile,
    ''' so the heart-rate labels it reads are produced after the date change.
    ''' </summary>
    Private Sub datBirthday_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        clsUser.Birthday = datBirthday.Value
        clsUser.Heartrates.UserDOB = datBirthday.Value
        ReCalculateProfile()
    End Sub

End Class
