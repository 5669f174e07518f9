Public Class frmAdvancedHRSettings

    ''' <summary>
    ''' Set to True for the whole of the Load handler so that comTestSelector_SelectedIndexChanged
    ''' does not call clsUser.SetTest while the form is still filling its controls.
    ''' </summary>
    Private blnLoading As Boolean = False

    ''' <summary>
    ''' RTF markup rather than plain text, so it is assigned through rtbMedicalWarning.Rtf and its
    ''' bold, justified and quoted runs are rendered instead of shown as raw control words.
    ''' </summary>
    Const conHRWarning As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fswiss\fprq2\fcharset0 Helvetica;}{\f1\fswiss\fcharset0 Arial;}}" & vbCrLf _
               & "{\colortbl ;\red255\green0\blue0;}" & vbCrLf _
               & "\pard\keep\b Consult Your Doctor Before Using This Training Plan. \par" & vbCrLf _
               & "\b0\par" & vbCrLf _
               & "Our training plans are based on statistical norms in demographic data.  You are not a statistical norm!  No two human beings are alike.  We don\rquote t know your personal medical history, nor your fitness level.  There is no way for us to know whether this training plan is suitable for you.  Only you can make that determination in consultation with your doctor.\par" & vbCrLf _
               & "\par" & vbCrLf _
               & "\pard\keep\nowidctlpar\qj\tx284\tx4820\kerning28 We do not warrant that the training plan is fit for you or suitable for your particular purpose. \par" & vbCrLf _
               & "\pard\keep\kerning0\par" & vbCrLf _
               & "We are a computer software company.  We are not licensed to give medical advice.  We would never give such advice, even if so qualified, purely on the basis of information furnished in response to a questionnaire. \par" & vbCrLf _
               & "\par" & vbCrLf _
               & "This training plan should only be used in conjunction with a comprehensive programme involving professional advice, nutritional advice and exercise appropriate to your age, fitness level and medical history.\par" & vbCrLf _
               & "\par" & vbCrLf _
               & "We are not liable for any personal injuries that you may sustain as a consequence of using this training plan.  We are not liable for any personal injuries that you may sustain as a consequence of using RowPro or the Indoor Rower, including your selection of various exercise options.\par" & vbCrLf _
               & "\par" & vbCrLf _
               & "Show your doctor this training plan.  Seek your doctor\rquote s advice as to the suitability of this training plan for YOU.\par" & vbCrLf _
               & "\par" & vbCrLf _
               & "Remember:  Physical exertion is healthy.  Too much physical exertion is unhealthy.  It\rquote s a fine line that only you can draw after seeking appropriate professional advice.  Use RowPro entirely at \b your own risk\b0 .\par" & vbCrLf _
               & "\par" & vbCrLf _
               & "\pard\keep\nowidctlpar\qj\tx284\tx4820\kerning28 You must click \ldblquote I accept the conditions above\rdblquote  to proceed.  By doing so, you confirm your acceptance of the foregoing disclaimer.\par" & vbCrLf _
               & "\pard\lang1033\kerning0\f1\par}"

    ''' <summary>
    ''' Each change of the accept option re-checks whether OK may be pressed.
    ''' </summary>
    Private Sub rdbAccept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAccept.CheckedChanged
        EnableOK()
    End Sub

    Private Sub frmAdvancedHRSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnLoading = True

        ' The warning is loaded before any radio button is set, so it is already in place when the
        ' option handlers run.
        rtbMedicalWarning.Rtf = conHRWarning

        ' Both spinners start from the stored rates; a NumericUpDown raises an error if the value
        ' lies outside its Minimum and Maximum.
        nudMaxHR.Value = clsUser.Heartrates.MaxHR
        nudATHR.Value = clsUser.Heartrates.ATHR


        ' Picks the option that matches how the stored rates were set. A manual setting with
        ' AdvancedMaxHR of 0 is what the AT branch of btnOK_Click stores, so it maps back to
        ' rdbATHR.
        Select Case clsUser.Heartrates.GetHROrigin
            Case HRBand.HROrigin.Calculated
                rdbDefaults.Checked = True
            Case HRBand.HROrigin.Manual
                If clsUser.Heartrates.AdvancedMaxHR = 0 Then
                    rdbATHR.Checked = True
                Else
                    rdbMaxHR.Checked = True
                End If
            ' Setting rdbConconi here still runs its CheckedChanged handler, which shows
            ' comTestSelector.
            Case HRBand.HROrigin.TestRow

                rdbConconi.Checked = True
        End Select

        ' Done after the Select so that it overrides any visibility the option handlers set while
        ' a radio button was being checked.
        rdbConconi.Visible = False
        comTestSelector.Visible = False

        blnLoading = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Any selected test is cleared first, so the stored setting comes only from the chosen
        ' radio option.
        clsUser.SetTest(0)  'clear any Conconi Test

        ' Passing 0 for both values stores the defaults.
        If rdbDefaults.Checked Then
            clsUser.SetAdvancedHR(0, 0)
        ElseIf rdbMaxHR.Checked Then
            ' The AT rate is derived as 90% of the maximum. For example, a maximum of 190 stores
            ' an AT of 171.
            clsUser.SetAdvancedHR(nudMaxHR.Value, nudMaxHR.Value * 0.9)
            clsUser.Heartrates.gvboolFullConconi = False
        Else
            ' The maximum is stored as 0 and only the AT value is kept. On the next load, this
            ' zero selects rdbATHR.
            clsUser.SetAdvancedHR(0, nudATHR.Value)
            clsUser.Heartrates.gvboolFullConconi = True
        End If

    End Sub

    ''' <summary>
    ''' The defaults need no acceptance of the warning. Every other option enables OK only while
    ''' rdbAccept is checked.
    ''' </summary>
    Private Sub EnableOK()
        If rdbDefaults.Checked Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = rdbAccept.Checked
        End If
    End Sub

    Private Sub rdbDefaults_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDefaults.CheckedChanged
        ' CheckedChanged also fires when the option is cleared, so the spinners are reset to the
        ' defaults only when it becomes checked.
        If rdbDefaults.Checked Then
            nudMaxHR.Value = clsUser.Heartrates.GetDefaultMaxHR
            nudATHR.Value = clsUser.Heartrates.GetDefaultATHR
            EnableOK()
        End If
    End Sub

    Private Sub rdbMaxHR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMaxHR.CheckedChanged
        ' The spinner is hidden again when the option is cleared, so only the chosen option's
        ' input is shown.
        nudMaxHR.Visible = rdbMaxHR.Checked
        If rdbMaxHR.Checked Then EnableOK()
    End Sub

    Private Sub rdbATHR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbATHR.CheckedChanged
        nudATHR.Visible = rdbATHR.Checked
        If rdbATHR.Checked Then EnableOK()
    End Sub

    Private Sub rdbConconi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbConconi.CheckedChanged
        comTestSelector.Visible = rdbConconi.Checked
        If rdbConconi.Checked Then EnableOK()
    End Sub


    Private Sub comTestSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comTestSelector.SelectedIndexChanged
        ' SelectedValue is passed straight to SetTest. Changes made while the form is loading are
        ' ignored.
        If blnLoading = False Then clsUser.SetTest(comTestSelector.SelectedValue)
    End Sub
End Class
