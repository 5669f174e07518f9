' Shows an error report and lets the user either save it as a text file or open a prefilled mail
' message with it. Both buttons write the same labelled fields from the form's text boxes. At
' click time they also add the database version, the graphics resolution and the frame rate.
' Saving pauses discovery while the dialog and file write run, and each exit path resumes it.
Partial Public Class frmError
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Beep()
        ' Errors after the beep are ignored, so a failure to read the version or show the form
        ' does not stop loading.
        On Error Resume Next

        txtVersion.Text = Application.ProductVersion
        ' Showing the form and pumping messages paints it before the load handler returns.
        Me.Show()
        Application.DoEvents()
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        sfdSaveError.InitialDirectory = dirAppPath

        Call StopDiscovery()

        If sfdSaveError.ShowDialog = DialogResult.OK Then
            On Error Resume Next
            ' The fixed file number 1 is used, and Output mode replaces any existing file with
            ' that name.
            FileOpen(1, sfdSaveError.FileName, OpenMode.Output)
            ' A failed open skips the report, resumes discovery and leaves the handler.
            If Err.Number <> 0 Then
                MsgBox("The file:" & vbCrLf & vbCrLf & sfdSaveError.FileName & vbCrLf & vbCrLf & " could not be saved. " & Err.Description, MsgBoxStyle.Exclamation, "File not saved")
                Call StartDiscovery()
                Exit Sub
            End If
            ' Each header line is a label, a tab, then the value.
            PrintLine(1, "VERSION: " & Chr(9) & txtVersion.Text)
            PrintLine(1, "SOURCE: " & Chr(9) & txtSource.Text)
            PrintLine(1, "MODULE: " & Chr(9) & txtModule.Text)
            PrintLine(1, "DB VERSION: " & Chr(9) & db.GetLong("SELECT DBVersion FROM RowProGeneral"))
            PrintLine(1, "GRAPHICS: " & Chr(9) & Config.Resolution)
            ' The extra line break leaves a blank line before the multi-line location and message
            ' blocks.
            PrintLine(1, "FRAME RATE: " & Chr(9) & intFPS & vbCrLf)
            PrintLine(1, "LOCATION " & vbCrLf & txtLocation.Text & vbCrLf)
            PrintLine(1, "MESSAGE " & vbCrLf & txtMessage.Text)
            FileClose(1)
            Call StartDiscovery()
            MsgBox("The file:" & vbCrLf & vbCrLf & sfdSaveError.FileName & vbCrLf & vbCrLf & " has been saved successfully. Please email this file to assist@vendor.example for assistance.", MsgBoxStyle.Information, "File saved")
        End If
        Call StartDiscovery()

    End Sub

    Private Sub btnMailTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMailTo.Click
        Dim strEmail As String = "assist@vendor.example"
        Dim strBody As String
        Dim strSubject As String = "RowPro has detected a problem"
        Dim strURL As String

        ' "%0D%0A" is an encoded CR LF pair, which ends each line of the mail body.
        strBody &= "VERSION: " & Chr(9) & txtVersion.Text & "%0D%0A"
        strBody &= "SOURCE: " & Chr(9) & txtSource.Text & "%0D%0A"
        strBody &= "MODULE: " & Chr(9) & txtModule.Text & "%0D%0A"
        strBody &= "DB VERSION: " & Chr(9) & db.GetLong("SELECT DBVersion FROM RowProGeneral") & "%0D%0A"
        strBody &= "GRAPHICS: " & Chr(9) & Config.Resolution & "%0D%0A"
        strBody &= "FRAME RATE: " & Chr(9) & intFPS & "%0D%0A"
        ' "&" is stripped because it would end the Body parameter of the mailto URL. Each line
        ' break (CR LF, CR or LF) becomes an encoded CR LF pair.
        strBody &= "LOCATION %0D%0A" & Replace(Replace(Replace(Replace(Replace(Replace(Replace(txtLocation.Text, "%", "%25"), "#", "%23"), "?", "%3F"), "&", ""), vbCrLf, vbLf), vbCr, vbLf), vbLf, "%0D%0A") & "%0D%0A"
        strBody &= "MESSAGE %0D%0A" & Replace(Replace(Replace(Replace(Replace(Replace(Replace(txtMessage.Text, "%", "%25"), "#", "%23"), "?", "%3F"), "&", ""), vbCrLf, vbLf), vbCr, vbLf), vbLf, "%0D%0A")

        strURL = "mailto:" & strEmail & "?Subject=" & strSubject & "&Body=" & strBody

        ' Starting a mailto URL hands it to the system's default mail handler.
        System.Diagnostics.Process.Start(strURL)


    End Sub
End Class
