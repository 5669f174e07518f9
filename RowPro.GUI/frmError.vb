' Shows the details of an error and lets the user save them to a text file or open them in a new
' mail message. The load handler beeps, fills in the version box and paints the form at once. The
' source, module, location and message boxes are filled by the caller before the form is shown.
' Both buttons write the same fields, plus the database version, screen resolution and frame rate,
' either to file number 1 or into a mailto URI.
Option Explicit On 

Public Class frmError

#Region "Form Events"

    ''' <summary>
    ''' Calling Show and then DoEvents inside Load paints the form before the load handler returns.
    ''' </summary>
    Private Sub frmError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Beep
        Beep()

        ' A failure while reading the version is skipped, so the error form itself does not raise
        ' an error.
        On Error Resume Next

        'Load the version number information
        txtVersion.Text = Application.ProductVersion

        'Finally show the form
        Show()

        Application.DoEvents()
    End Sub

#End Region

#Region "Form Buttons"

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Setup the dialog return settings
        sfdSaveError.InitialDirectory = modInit.dirAppPath
        ' Discovery is stopped while the dialog is open and the file is written; every path out of
        ' this handler calls StartDiscovery again.
        modGlobal.StopDiscovery(True)
        If sfdSaveError.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' From here on, errors do not raise. Only the FileOpen result is checked, so a file
            ' that cannot be opened is reported and nothing is written.
            On Error Resume Next

            ' File number 1 is fixed, and Output mode creates or overwrites the chosen file.
            FileOpen(1, sfdSaveError.FileName, OpenMode.Output)
            If Err.Number <> 0 Then
                Windows.Forms.MessageBox.Show(Err.Description, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                modGlobal.StartDiscovery(False)
                Exit Sub
            End If
            PrintLine(1, "VERSION: " & vbTab & txtVersion.Text)
            PrintLine(1, "SOURCE: " & vbTab & txtSource.Text)
            PrintLine(1, "MODULE: " & vbTab & txtModule.Text)
            ' The database version is read fresh from the RowProGeneral table each time a file is
            ' saved.
            PrintLine(1, "DB VERSION: " & vbTab & modInit.db.GetLong("SELECT DBVersion FROM RowProGeneral"))
            PrintLine(1, "GRAPHICS: " & vbTab & modInit.Config.Resolution)
            ' The extra vbCrLf leaves a blank line between the one-line fields and the multi-line
            ' sections that follow.
            PrintLine(1, "FRAME RATE: " & vbTab & modInit.intFPS & vbCrLf)
            PrintLine(1, "LOCATION " & vbCrLf & txtLocation.Text & vbCrLf)
            PrintLine(1, "MESSAGE " & vbCrLf & txtMessage.Text)
            FileClose(1)

            modGlobal.StartDiscovery(True)

            ' In the format string, {0} is a line break, {1} is the saved path and {2} is the
            ' assistance address.
            Messaging.MessageBox(ml_string(983, "File saved"), String.Format(ml_string(982, "The file:{0}{0}{1}{0}{0}has been saved successfully. Please email this file to {2} for assistance."), vbCrLf, sfdSaveError.FileName, GlobalStrings.GetInstance.AssistEmail), Messaging.MessageBoxStyle.Information)

        End If

        modGlobal.StartDiscovery(False)

    End Sub

    ''' <summary>
    ''' Raw line breaks cannot appear in a URI, so the body uses the encoded form %0D%0A between
    ''' fields.
    ''' </summary>
    Private Sub btnMailTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMailTo.Click
        Dim strTo As String
        Dim strBody As String
        Dim strSubject As String
        Dim strMailTo As String

        strTo = GlobalStrings.GetInstance.AssistEmail

        strSubject = ml_string(230, "RowPro has detected a problem")

        'Setup Body
        strBody = "VERSION: " & vbTab & txtVersion.Text & "%0D%0A"
        strBody = strBody & "SOURCE: " & vbTab & txtSource.Text & "%0D%0A"
        strBody = strBody & "MODULE: " & vbTab & txtModule.Text & "%0D%0A"
        strBody = strBody & "DB VERSION: " & vbTab & modInit.db.GetLong("SELECT DBVersion FROM RowProGeneral") & "%0D%0A"
        strBody = strBody & "GRAPHICS: " & vbTab & modInit.Config.Resolution & "%0D%0A"
        strBody = strBody & "FRAME RATE: " & vbTab & modInit.intFPS & "%0D%0A"
        ' An ampersand would start a new mailto parameter and cut the body short, so it is
        ' removed. Percent and hash signs are encoded, and each line break (CR LF, CR or LF)
        ' becomes an encoded CR LF.
        strBody = strBody & "LOCATION " & "%0D%0A" & Replace(Replace(Replace(Replace(Replace(Replace(txtLocation.Text, "%", "%25"), "#", "%23"), "&", ""), vbCrLf, vbLf), vbCr, vbLf), vbLf, "%0D%0A") & "%0D%0A"
        strBody = strBody & "MESSAGE " & "%0D%0A" & Replace(Replace(Replace(Replace(Replace(Replace(txtMessage.Text, "%", "%25"), "#", "%23"), "&", ""), vbCrLf, vbLf), vbCr, vbLf), vbLf, "%0D%0A")

        ' "&Body=" separates the two mailto parameters, which is why ampersands are removed from
        ' the location and message text above.
        strMailTo = "mailto:" & strTo & "?Subject=" & strSubject & "&Body=" & strBody

        modInit.LaunchWebsite(strMailTo)


    End Sub

#End Region

End Class
