''' <summary>
''' Exports one stored row, identified by the ID given to the ShowDialog overload, in one of several
''' formats picked with radio buttons. The formats are a password-bearing .row file for yourself or
''' for someone else, a CSV file, a CSV rowing log, or an upload to the Concept2 web service. Each
''' radio button's CheckedChanged handler calls SetOption, which highlights the chosen option and
''' enables the export button. The export button maps the checked option to an ExportType and calls
''' ExportRow. ExportRow pauses discovery, asks for a target file or user ID, has a RowFile object
''' do the write or upload, reports the result, and closes the form.
''' </summary>
Public Class frmExport

    Public Enum ExportType As Integer
        Myself = 1
        CSV = 2
        Other = 3
        Log = 4
        Concept2 = 5
    End Enum

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Row to export, set only by the ShowDialog overload; it stays 0 if the form is shown through
    ''' the plain ShowDialog.
    ''' </summary>
    Private gvintRowId As Integer

    ''' <summary>
    ''' Stores the row ID before the modal loop starts, so the export button's handler can read it.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal RowId As Integer) As System.Windows.Forms.DialogResult
        Me.Icon = GetIcon()
        gvintRowId = RowId
        Return Me.ShowDialog()
    End Function

    ''' <summary>
    ''' Checks the options in a fixed order and exports for the first checked one; if none is
    ''' checked, the click does nothing.
    ''' </summary>
    Private Sub btnExportRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportRow.Click
        If Me.OptMe.Checked Then
            Me.ExportRow(ExportType.Myself, gvintRowId)
        ElseIf Me.OptOther.Checked Then
            Me.ExportRow(ExportType.Other, gvintRowId)
        ElseIf Me.optCSVFile.Checked Then
            Me.ExportRow(ExportType.CSV, gvintRowId)
        ElseIf Me.optCSVRowingLog.Checked Then
            Me.ExportRow(ExportType.Log, gvintRowId)
        ElseIf OptConcept2.Checked Then
            Me.ExportRow(ExportType.Concept2, gvintRowId)
        End If
    End Sub

    ''' <summary>
    ''' Also callable from outside with ShowMessage False, which hides the result message boxes and,
    ''' for Concept2 only, the loading screen. Cancelling any prompt returns early, but the Finally
    ''' block still runs.
    ''' </summary>
    Public Sub ExportRow(ByVal ExportType As ExportType, ByVal RowID As Integer, Optional ByVal ShowMessage As Boolean = True)
        Dim objExport As RowFile
        Dim blnResult As Boolean

        Cursor.Current = Cursors.WaitCursor

        objExport = New RowFile
        blnResult = False

        Try
            ' Discovery stays paused while the file is written or uploaded and is started again on
            ' every exit path.
            StopDiscovery()
            Select Case ExportType
                ' Both .row variants share one save dialog; the option that differs is decided by
                ' the radio button state, not by the ExportType passed in.
                Case ExportType.Myself, ExportType.Other
                    With Me.dlgExport
                        .CheckPathExists = True
                        .CheckFileExists = False
                        .OverwritePrompt = True
                        .FileName = ""
                        .DefaultExt = "ROW"
                        .Filter = "Rowfile (.row)|*.row"
                        If .ShowDialog = DialogResult.OK Then
                            frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRow)
                            ' Lets the loading form paint before the write blocks the UI thread.
                            Application.DoEvents()
                            ' The last argument is True for the Other option and False for Myself,
                            ' using the password set through BtnPassword, which is "" if never
                            ' set.
                            blnResult = objExport.WriteXMLRowfile(RowID, .FileName, gvstrPassword, Not Me.OptMe.Checked)
                            frmLoading.Hide()
                        Else
                            ' Setting None keeps the form open after the user cancels the save
                            ' dialog.
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Exit Sub
                        End If
                    End With
                Case ExportType.CSV
                    With Me.dlgExport
                        .CheckPathExists = True
                        .CheckFileExists = False
                        .OverwritePrompt = True
                        .FileName = ""
                        .DefaultExt = "CSV"
                        .Filter = "Rowfile (.csv)|*.csv"
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRow)
                            Application.DoEvents()
                            ' Plain CSV export passes no password.
                            blnResult = objExport.WriteCSVRowfile(RowID, .FileName, Nothing, False)
                            frmLoading.Hide()
                        Else
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Exit Sub
                        End If
                    End With
                Case ExportType.Log
                    With Me.dlgExport
                        .CheckPathExists = True
                        .CheckFileExists = False
                        .OverwritePrompt = True
                        .FileName = ""
                        .DefaultExt = "CSV"
                        .Filter = "Rowing Log (.csv)|*.csv"
                        If .ShowDialog = DialogResult.OK Then
                            frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRow)
                            Application.DoEvents()
                            ' Here the third argument is the negation of the rowing-log option's
                            ' checked state.
                            blnResult = objExport.WriteCSVRowingLog(RowID, .FileName, Not Me.optCSVRowingLog.Checked, True)
                            frmLoading.Hide()
                        Else
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Exit Sub
                        End If
                    End With
                Case ExportType.Concept2
                    ' With no stored Concept2 index, the user is asked for one; the prefilled box
                    ' therefore starts empty.
                    If clsUser.C2Index = "" Then
                        Dim C2ID As New Concept2ID
                        C2ID.TxtUserId.Text = clsUser.C2Index
                        If C2ID.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            If ShowMessage Then frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRowToC2)
                            Application.DoEvents()
                            ' CInt throws on non-numeric text, which sends control to the Catch
                            ' block.
                            blnResult = objExport.SendRowFileToWeb(RowID, gvstrPassword, CInt(C2ID.TxtUserId.Text))
                            If ShowMessage Then frmLoading.Hide()
                        Else
                            Me.DialogResult = Windows.Forms.DialogResult.None
                            Exit Sub
                        End If
                    Else
                        If ShowMessage Then frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRowToC2)
                        Application.DoEvents()
                        blnResult = objExport.SendRowFileToWeb(RowID, gvstrPassword, CInt(clsUser.C2Index))
                        If ShowMessage Then frmLoading.Hide()
                    End If

            End Select
            Cursor.Current = Cursors.Default
            StartDiscovery()
            ' A False result from the writer is reported here, while an exception gets the
            ' separate message in the Catch block.
            If ShowMessage Then
                If blnResult = True Then
                    MsgBox("The selected row was successfully exported.", MsgBoxStyle.Information, "Export Successful")
                Else
                    MsgBox("Error! Exporting the selected row Failed!.", MsgBoxStyle.Critical, "Export Failed")
                End If
            End If
            ' The form closes after any completed attempt, successful or not.
            Me.Close()
        Catch ex As Exception
            frmLoading.Hide()
            StartDiscovery()
            MsgBox("The row file failed to export! Please try again.", MsgBoxStyle.Exclamation, "Export Failed!")
            Me.DialogResult = Windows.Forms.DialogResult.None
        Finally
            StartDiscovery()
            clsJustRowSession.AllowAbort()
        End Try
    End Sub
    ''' <summary>
    ''' Opt numbers are this method's own: 1 Myself, 2 Concept2, 3 Other, 4 CSV file, 5 rowing log.
    ''' They differ from the ExportType values; for example, 2 is CSV there. First every radio
    ''' button and label is reset to the form colour, then the chosen pair is highlighted.
    ''' </summary>
    Public Sub SetOption(ByVal Opt As Integer)
        Dim ctrlCurr As Control
        For Each ctrlCurr In Me.Controls
            If TypeOf ctrlCurr Is RadioButton Or TypeOf ctrlCurr Is Label Then
                ctrlCurr.BackColor = Me.BackColor
            End If
        Next

        Dim clrSelect As Color
        clrSelect = New Color
        clrSelect = Color.Salmon
        ' The password button works only for Myself and the ID button only for Concept2; both are
        ' disabled and one is re-enabled below.
        Me.BtnPassword.Enabled = False
        Me.BtnC2Id.Enabled = False
        Select Case Opt
            Case 2
                Me.OptConcept2.BackColor = clrSelect
                Me.LblConcept2.BackColor = clrSelect
                Me.BtnC2Id.Enabled = True
            Case 1
                Me.BtnPassword.Enabled = True
                Me.OptMe.BackColor = clrSelect
                Me.LblMe.BackColor = clrSelect
            Case 3
                Me.OptOther.BackColor = clrSelect
                Me.LblOther.BackColor = clrSelect
            Case 4
                Me.optCSVFile.BackColor = clrSelect
                Me.lblCSVFile.BackColor = clrSelect
            Case 5
                Me.optCSVRowingLog.BackColor = clrSelect
                Me.lblCSVRowingLog.BackColor = clrSelect
        End Select
        ' Enabled once any option is checked, so an Opt value outside 1–5 only clears the
        ' highlights.
        Me.btnExportRow.Enabled = Me.optCSVRowingLog.Checked Or Me.OptConcept2.Checked Or Me.OptMe.Checked Or Me.OptOther.Checked Or Me.optCSVFile.Checked
    End Sub

    Private Sub OptMe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptMe.CheckedChanged
        If Me.OptMe.Checked Then Me.SetOption(1)
    End Sub

    Private Sub OptConcept2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptConcept2.CheckedChanged
        If Me.OptConcept2.Checked Then Me.SetOption(2)
    End Sub

    Private Sub OptOther_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptOther.CheckedChanged
        If Me.OptOther.Checked Then Me.SetOption(3)
    End Sub

    ''' <summary>
    ''' Holds the password only for this form instance; it is passed to both the .row writer and the
    ''' web upload.
    ''' </summary>
    Dim gvstrPassword As String = ""
    Private Sub BtnPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPassword.Click
        Dim frmPword As frmPassword
        frmPword = New frmPassword

        If frmPword.ShowDialog() = DialogResult.OK Then
            gvstrPassword = frmPword.TxtPassword.Text
        End If
    End Sub
    ''' <summary>
    ''' Opens the Concept2 ID dialog prefilled with the stored index; the OK branch takes no action
    ''' here, and ExportRow reads clsUser.C2Index itself.
    ''' </summary>
    Private Sub BtnC2Id_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnC2Id.Click
        Dim C2ID As New Concept2ID
        C2ID.TxtUserId.Text = clsUser.C2Index
        If C2ID.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    Private Sub optCSVFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCSVFile.CheckedChanged
        If Me.optCSVFile.Checked Then Me.SetOption(4)
    End Sub

    Private Sub optCSVRowingLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCSVRowingLog.CheckedChanged
        If Me.optCSVRowingLog.Checked Then Me.SetOption(5)
    End Sub
End Class
