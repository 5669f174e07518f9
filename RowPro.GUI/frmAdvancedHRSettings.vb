''' <summary>
''' Form for choosing how the user's heart-rate limits are set: calculated defaults, a manual
''' maximum HR, a manual ATHR, or a test row (hidden). Load fills both numeric boxes from
''' clsUser.Heartrates and checks the radio button that matches the stored origin. Checking a button
''' fires its CheckedChanged handler, which shows that option's input and recalculates whether OK is
''' allowed. OK writes the choice back through clsUser.SetTest and clsUser.SetAdvancedHR.
''' </summary>
Public Class frmAdvancedHRSettings

    ''' <summary>
    ''' True only while Load runs, so the test selector's change handler does not call SetTest while
    ''' the controls are being filled.
    ''' </summary>
    Dim blnLoading As Boolean = False
    ''' <summary>
    ''' RTF disclaimer assigned to rtbMedicalWarning on load; it must stay valid RTF because it is
    ''' set through the Rtf property.
    ''' </summary>
    Private Const conHRWarning As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fswiss\fprq2\fcharset0 Helvetica;}{\f1\fswiss\fcharset0 Arial;}}" & vbCrLf & "{\colortbl ;\red255\green0\blue0;}" & vbCrLf & "\pard\keep\b Consult Your Doctor Before Using This Training Plan. \par" & vbCrLf & "\b0\par" & vbCrLf & "Our training plans are based on statistical norms in demographic data.  You are not a statistical norm!  No two human beings are alike.  We don\rquote t know your personal medical history, nor your fitness level.  There is no way for us to know whether this training plan is suitable for you.  Only you can make that determination in consultation with your doctor.\par" & vbCrLf & "\par" & vbCrLf & "\pard\keep\nowidctlpar\qj\tx284\tx4820\kerning28 We do not warrant that the training plan is fit for you or suitable for your particular purpose. \par" & vbCrLf & "\pard\keep\kerning0\par" & vbCrLf & "We are a computer software company.  We are not licensed to give medical advice.  We would never give such advice, even if so qualified, purely on the basis of information furnished in response to a questionnaire. \par" & vbCrLf & "\par" & vbCrLf & "This training plan should only be used in conjunction with a comprehensive programme involving professional advice, nutritional advice and exercise appropriate to your age, fitness level and medical history.\par" & vbCrLf & "\par" & vbCrLf & "We are not liable for any personal injuries that you may sustain as a consequence of using this training plan.  We are not liable for any personal injuries that you may sustain as a consequence of using RowPro or the Indoor Rower, including your selection of various exercise options.\par" & vbCrLf & "\par" & vbCrLf & "Show your doctor this training plan.  Seek your doctor\rquote s advice as to the suitability of this training plan for YOU.\par" & vbCrLf & "\par" & vbCrLf & "Remember:  Physical exertion is healthy.  Too much physical exertion is unhealthy.  It\rquote s a fine line that only you can draw after seeking appropriate professional advice.  Use RowPro entirely at \b your own risk\b0 .\par" & vbCrLf & "\par" & vbCrLf & "\pard\keep\nowidctlpar\qj\tx284\tx4820\kerning28 You must click \ldblquote I accept the conditions above\rdblquote  to proceed.  By doing so, you confirm your acceptance of the foregoing disclaimer.\par" & vbCrLf & "\pard\lang1033\kerning0\f1\par}"


    ''' <summary>
    ''' Any change to the acceptance button re-evaluates OK, because every non-default option
    ''' depends on it.
    ''' </summary>
    Private Sub rdbAccept_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbAccept.CheckedChanged

        EnableOK()

    End Sub

    Private Sub frmAdvancedHRSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnLoading = True

        rtbMedicalWarning.Rtf = conHRWarning

        nudMaxHR.Value = clsUser.Heartrates.MaxHR
        nudATHR.Value = clsUser.Heartrates.ATHR

        ' Checking a radio button here runs its CheckedChanged handler, which shows the matching
        ' numeric box and calls EnableOK.
        Select Case clsUser.Heartrates.GetHROrigin
            Case HRBand.HROrigin.Calculated
                rdbDefaults.Checked = True

            Case HRBand.HROrigin.Manual
                ' The user has manually overridden either the Max HR or the ATHR
                If clsUser.Heartrates.AdvancedMaxHR = 0 Then
                    ' User has (only) overridden the ATHR
                    rdbATHR.Checked = True
                Else
                    ' User has (only) overridden the MaxHR
                    rdbMaxHR.Checked = True
                End If

            Case HRBand.HROrigin.TestRow
                rdbConconi.Checked = True

        End Select

        ' Don't make the RowTest option available to end users (yet).
        rdbConconi.Visible = False
        ' Set after the Select so it overrides rdbConconi_CheckedChanged, which shows the selector
        ' when a TestRow origin was loaded.
        comTestSelector.Visible = False

        blnLoading = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The test selection is cleared on every OK before the chosen option is applied.
        clsUser.SetTest(0)

        If rdbDefaults.Checked = True Then
            ' Zero for both values means no override, the same marker Load tests through
            ' AdvancedMaxHR = 0.
            clsUser.SetAdvancedHR(0, 0)

        ElseIf rdbMaxHR.Checked = True Then

            ' ATHR is derived as 90% of max HR, e.g. 180 gives 162, and 175 gives 157.5, which
            ' CInt rounds to the even value 158.
            clsUser.SetAdvancedHR(Convert.ToInt32(nudMaxHR.Value), CInt(Convert.ToDouble(nudMaxHR.Value) * 0.9))

            clsUser.Heartrates.gvboolFullConconi = False

        Else

            ' This branch covers both the ATHR option and the hidden test option. A max HR of 0
            ' marks this as an ATHR-only override.
            clsUser.SetAdvancedHR(0, Convert.ToInt32(nudATHR.Value))

            clsUser.Heartrates.gvboolFullConconi = True
        End If


    End Sub

    ''' <summary>
    ''' Default values need no disclaimer; every other option needs rdbAccept checked.
    ''' </summary>
    Private Sub EnableOK()

        If rdbDefaults.Checked Then
            btnOK.Enabled = True
        Else
            ' For the non-default options, the user must accept the disclaimer
            btnOK.Enabled = rdbAccept.Checked
        End If


    End Sub

    Private Sub rdbDefaults_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDefaults.CheckedChanged

        If rdbDefaults.Checked = True Then

            ' Choosing defaults replaces any values shown in the boxes with the calculated ones.
            nudMaxHR.Value = clsUser.Heartrates.GetDefaultMaxHR
            nudATHR.Value = clsUser.Heartrates.GetDefaultATHR

            EnableOK()

        End If

    End Sub

    Private Sub rdbMaxHR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbMaxHR.CheckedChanged

        ' Visibility follows the checked state in both directions, so the box hides when another
        ' option is picked. EnableOK runs only on checking, since the newly checked button's
        ' handler covers the change.
        nudMaxHR.Visible = rdbMaxHR.Checked

        If rdbMaxHR.Checked Then

            EnableOK()

        End If

    End Sub

    Private Sub rdbATHR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbATHR.CheckedChanged

        nudATHR.Visible = rdbATHR.Checked

        If rdbATHR.Checked Then

            EnableOK()

        End If

    End Sub

    Private Sub rdbConconi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbConconi.CheckedChanged

        comTestSelector.Visible = rdbConconi.Checked

        If rdbConconi.Checked Then

            EnableOK()

        End If


    End Sub

    Private Sub comTestSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comTestSelector.SelectedIndexChanged

        If Not blnLoading Then
            ' The selected value goes straight to SetTest, but only after loading has finished.
            clsUser.SetTest(comTestSelector.SelectedValue)
        End If

    End Sub
End Class
