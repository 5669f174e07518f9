' Exports one stored row, chosen by ID through the ShowDialog overload, in one of several ways: as
' a row file for the user or for another rower, as a CSV file, as a CSV rowing log, or as an
' upload to the Concept2 website. The option radio buttons call UncheckButtons and SetOption,
' which keep one choice checked, highlight its label and enable the matching extra button.
' btnExport_Click maps the checked option to an ExportType and hands it to ExportRow. ExportRow
' pauses discovery while it works, reports the outcome and closes the form. The row ID and any
' password entered are kept in fields between these calls.
Imports System.io
Imports RowPro.database

Public Class frmExport
    Inherits RowPro.Controls.Template

    ''' <summary>
    ''' Stores the row ID before showing the form modally, so later exports from this instance work
    ''' on that row; the inherited ShowDialog leaves it at 0.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal RowId As Integer) As DialogResult
        gvintRowId = RowId
        Return ShowDialog()
    End Function

    ''' <summary>
    ''' Maps the checked option to an ExportType; if no option is checked, nothing happens.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If (optMe.Checked) Then
            ExportRow(ExportType.Myself, gvintRowId)
        ElseIf (optOther.Checked) Then
            ExportRow(ExportType.Other, gvintRowId)
        ElseIf (optCSVFile.Checked) Then
            ExportRow(ExportType.CSV, gvintRowId)
        ElseIf (optCSVRowingLog.Checked) Then
            ExportRow(ExportType.Log, gvintRowId)
        ElseIf (optConcept2.Checked) Then
            ExportRow(ExportType.Concept2, gvintRowId)
        End If
    End Sub


    ''' <summary>
    ''' These values differ from the Tag numbers SetOption switches on: there 2 is the Concept2
    ''' option and 5 the rowing log, while here 2 is CSV and 5 is Concept2.
    ''' </summary>
    Public Enum ExportType
        Myself = 1
        CSV = 2
        Other = 3
        Log = 4
        Concept2 = 5
    End Enum

    'Handles exporting a row to disk
    'Exports a row to another rower
    Public Sub ExportRow(ByVal ExportType As frmExport.ExportType, ByVal RowID As Integer)
        ' Being public, this can run on a form that is never shown, and the Me.Visible checks
        ' below tell that case from the normal dialog. Every Exit Sub still runs the Finally
        ' block, so discovery restarts and abort is allowed again on each path.
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Dim Row As New RowFile
        Dim blnAnswer As Boolean

        Try
            ' Discovery stays stopped for the whole export; it is restarted after the Select, in
            ' the Catch and again in Finally.
            modGlobal.StopDiscovery(False)

            Select Case ExportType
                Case frmExport.ExportType.Myself, frmExport.ExportType.Other
                    dlgExport.CheckPathExists = True
                    dlgExport.CheckFileExists = False
                    dlgExport.OverwritePrompt = True
                    dlgExport.FileName = ""

                    dlgExport.DefaultExt = "ROW"
                    dlgExport.Filter = "Rowfile (.row)|*.row"
                    If dlgExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRow, "")
                        ' Lets the loading form paint before the blocking write starts.
                        System.Windows.Forms.Application.DoEvents()
                        ' The last argument is True whenever the Me option is unchecked, which
                        ' covers the Other option and calls made with no option set.
                        blnAnswer = Row.WriteXMLRowfile(RowID, dlgExport.FileName, Me.gvstrPassword, (Me.optMe.Checked = False))
                        modInit.frmLoading.HideForm()

                    Else
                        ' Setting DialogResult to None keeps a modal form open, so cancelling the
                        ' save dialog returns to the options without any message.
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Exit Sub
                    End If

                Case frmExport.ExportType.CSV
                    dlgExport.CheckPathExists = True
                    dlgExport.CheckFileExists = False
                    dlgExport.OverwritePrompt = True
                    dlgExport.FileName = ""

                    dlgExport.DefaultExt = "CSV"
                    dlgExport.Filter = "Rowfile (.csv)|*.csv"
                    If dlgExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRow, "")
                        System.Windows.Forms.Application.DoEvents()
                        blnAnswer = Row.WriteCSVRowfile(RowID, dlgExport.FileName, Nothing, False)
                        modInit.frmLoading.HideForm()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Exit Sub
                    End If

                Case frmExport.ExportType.Log
                    dlgExport.CheckPathExists = True
                    dlgExport.CheckFileExists = False
                    dlgExport.OverwritePrompt = True
                    dlgExport.FileName = ""
                    dlgExport.DefaultExt = "CSV"
                    dlgExport.Filter = "Rowing Log (.csv)|*.csv"
                    If dlgExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.ExportingRow, "")
                        System.Windows.Forms.Application.DoEvents()
                        ' The third argument is False when the rowing-log option is checked, as it
                        ' is after a button click, and True when the method is called with that
                        ' option unchecked.
                        blnAnswer = Row.WriteCSVRowingLog(RowID, dlgExport.FileName, Not optCSVRowingLog.Checked, True)
                        modInit.frmLoading.HideForm()
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.None
                        Exit Sub
                    End If

                Case frmExport.ExportType.Concept2
                    'get Concept2 User ID
                    If clsUser.C2Index = "" Then
                        ' Reached only when no Concept2 index is stored; the ID typed into this
                        ' dialog is passed straight to the upload.
                        Dim C2IDDlg As New Concept2ID
                        C2IDDlg.txtUserID.Text = clsUser.C2Index
                        If (C2IDDlg.ShowDialog <> Windows.Forms.DialogResult.OK) Then
                            ' Cancelling the ID dialog sends nothing and closes without a
                            ' message.
                            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                            Me.Close()
                            Exit Sub
                        End If
                        ' When there is no connection, nothing is sent and the failure
                        ' message is shown.
                        If InternetConnection.IsConnected = True Then
                            System.Windows.Forms.Application.DoEvents()
                            blnAnswer = Row.SendRowFileToWeb(RowID, Me.gvstrPassword, C2IDDlg.txtUserID.Text)
                        End If
                    Else
                        ' With a stored index the upload goes ahead without asking; offline,
                        ' blnAnswer stays False and the failure message follows.
                        If InternetConnection.IsConnected = True Then
                            System.Windows.Forms.Application.DoEvents()
                            blnAnswer = Row.SendRowFileToWeb(RowID, Me.gvstrPassword, clsUser.C2Index)
                        End If
                    End If
            End Select

            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            modGlobal.StartDiscovery(False)

            ' Concept2 uploads that frmRowfileUploads runs through this window unshown report no
            ' outcome here.
            If (ExportType <> frmExport.ExportType.Concept2 OrElse Me.Visible) Then
                ' blnAnswer starts False, so any branch that never sets it reports a failure.
                If (blnAnswer = True) Then
                    Messaging.MessageBox(MLString.ml_string(1183, "Export Successful"), MLString.ml_string(1182, "The selected row was successfully exported."), Messaging.MessageBoxStyle.Information)
                Else
                    Messaging.MessageBox(MLString.ml_string(1185, "Export Failed"), MLString.ml_string(1184, "Error! Exporting the selected row Failed!."), Messaging.MessageBoxStyle.Exclamation)
                End If
            End If

            ' The form closes after both success and failure messages; only the cancel paths and
            ' the Catch keep it open.
            Me.Close()

        Catch exp As Exception
            ' frmRowfileUploads exports through a window it never shows, on a worker thread: it
            ' reports the failure itself.
            If Not Me.Visible Then Throw
            ' On a shown form, this hides the loading form, restarts discovery and warns the user.
            ' Resetting DialogResult keeps the form open for another try.
            modInit.frmLoading.HideForm()
            modGlobal.StartDiscovery(False)
            Messaging.MessageBox(MLString.ml_string(1026, "Export Failed!"), MLString.ml_string(1025, "The row file failed to export! Please try again."), Messaging.MessageBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        Finally
            ' Runs after every path, including the Exit Sub branches and the rethrow, so discovery
            ' always restarts and the session singleton allows abort again.
            modGlobal.StartDiscovery(False)
            Dim session As JustRowSession = JustRowSession.GetInstance
            session.AllowAbort()
        End Try
    End Sub

    ''' <summary>
    ''' Resets every top-level label to the form colour, then highlights the label for the given
    ''' Tag. The password button is enabled only for Me and the ID button only for Concept2; a value
    ''' outside 1 to 5 highlights nothing.
    ''' </summary>
    Public Sub SetOption(ByVal Opt As Integer)
        Dim Act As Control
        For Each Act In Me.Controls
            If TypeOf Act Is Label Then
                Act.BackColor = Me.BackColor
            End If
        Next
        Dim BColor As System.Drawing.Color
        BColor = New Drawing.Color
        BColor = Color.AliceBlue

        btnPassword.Enabled = False
        btnC2ID.Enabled = False
        Select Case Opt
            Case 2 'C2 Website
                LblConcept2.BackColor = BColor
                btnC2ID.Enabled = True
            Case 1 'Me
                btnPassword.Enabled = True
                LblMe.BackColor = BColor
            Case 3 'Other
                LblOther.BackColor = BColor
            Case 4 'CSV File
                lblCSVFile.BackColor = BColor
            Case 5 'CSV Rowing Log
                lblCSVRowingLog.BackColor = BColor
        End Select

        ' Export stays enabled only while at least one option is checked.
        btnExport.Enabled = optCSVRowingLog.Checked Or optConcept2.Checked Or optMe.Checked Or optOther.Checked Or optCSVFile.Checked

    End Sub

    ''' <summary>
    ''' sender is late-bound, so each option's Name and Tag are read at run time, and Tag must
    ''' convert to an Integer. Unchecking the other options raises their CheckedChanged with Checked
    ''' False, which this handler ignores.
    ''' </summary>
    Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCSVFile.CheckedChanged, optOther.CheckedChanged, optConcept2.CheckedChanged, optMe.CheckedChanged, optCSVRowingLog.CheckedChanged
        If sender.Checked = True Then
            UncheckButtons(sender.Name)
            SetOption(sender.Tag)
        End If
    End Sub

    ''' <summary>
    ''' This is the row to export, set by the ShowDialog overload; it stays 0 if the form was shown
    ''' any other way.
    ''' </summary>
    Private gvintRowId As Integer

    ''' <summary>
    ''' Passed to the row-file and web exports. It stays empty unless the password dialog returns
    ''' OK, and each later OK replaces it.
    ''' </summary>
    Private gvstrPassword As String = ""
    Private Sub btnPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPassword.Click
        Dim frmTmp As New frmPassword
        If frmTmp.ShowDialog = Windows.Forms.DialogResult.OK Then
            gvstrPassword = frmTmp.txtPassword.Text
        End If
    End Sub
    ''' <summary>
    ''' Enabled only while the Concept2 option is chosen; the dialog opens prefilled with the stored
    ''' index.
    ''' </summary>
    Private Sub btnC2ID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC2ID.Click
        Dim frmTmp As New Concept2ID
        frmTmp.txtUserID.Text = clsUser.C2Index
        If frmTmp.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If

    End Sub

    ''' <summary>
    ''' Unchecks every RadioButton directly in Me.Controls except the named one; buttons inside
    ''' nested containers are not visited.
    ''' </summary>
    Private Sub UncheckButtons(ByVal Name As String)
        Dim Act As Control
        For Each Act In Me.Controls
            If TypeOf Act Is RadioButton Then
                If Act.Name <> Name Then
                    CType(Act, RadioButton).Checked = False
                End If
            End If
        Next
    End Sub
End Class
