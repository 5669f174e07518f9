' Lets the user import one of three kinds of file: a database restore, a row file or an eRow
' workout file. Radio button changes go through opt_CheckedChanged, which clears the other buttons
' with UncheckButtons and highlights the chosen label with SetOption. btnImport_Click sets the
' dialog filter for the chosen kind, stops discovery, handles each selected file in its own Try
' and restarts discovery at the end. A restore validates the file with CheckValidDatabase, moves
' the live database aside to Temp.rpb in the backups folder, copies the chosen file in, upgrades
' it and ends the application, and it moves the original back if any step fails.
Imports System.IO
Imports RowPro.RK
Imports RowPro.Controls

Public Class frmImport
    Inherits RowPro.Controls.Template
    Public blnRefreshDB As Boolean = False
    ''' <summary>
    ''' opt_CheckedChanged converts each radio button's Tag to this enum, so a Tag of 1, 2 or 3
    ''' selects which label SetOption highlights.
    ''' </summary>
    Private Enum Selection
        RowFile = 1
        eRowWorkout = 2
        Database = 3
    End Enum

    ''' <summary>
    ''' Every radio button and label directly on the form is first reset to the form's colour, then
    ''' only the selected option's label is painted AliceBlue; an Opt outside the enum leaves every
    ''' label plain.
    ''' </summary>
    Private Sub SetOption(ByVal Opt As Selection)

        Dim ctl As Control
        ' Only the form's own Controls collection is walked, so controls inside nested containers
        ' are not reset.
        For Each ctl In Controls
            If TypeOf ctl Is RadioButton Or TypeOf (ctl) Is Label Then
                ctl.BackColor = BackColor
            End If
        Next

        Dim clr As Color = Nothing

        clr = Color.AliceBlue

        Select Case Opt
            Case Selection.Database
                lblRestoreDB.BackColor = clr
            Case Selection.RowFile
                lblRowFile.BackColor = clr
            Case Selection.eRowWorkout
                LbleRowWorkout.BackColor = clr
        End Select

        ' The import button stays disabled until at least one of the three options is checked.
        btnImport.Enabled = optRestoreDB.Checked Or optRowFile.Checked Or opteRowWorkout.Checked

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being checked, so the
    ''' test below limits the work to the newly checked button.
    ''' </summary>
    Private Sub opt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRowFile.CheckedChanged, optRestoreDB.CheckedChanged, opteRowWorkout.CheckedChanged
        If sender.checked Then
            UncheckButtons(CStr(sender.Name))
            SetOption(CType(sender.tag, Selection))
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' One RowFile instance is reused for every file picked in the dialog.
        Dim objRowFile As New RowFile
        Dim strDB As String

        Cursor.Current = Cursors.WaitCursor

        dlgImport.CheckPathExists = True
        dlgImport.CheckFileExists = True

        ' strDB is assigned only here, and only the restore branch and its rollback read it.
        If optRestoreDB.Checked Then
            strDB = db.GetFullDBName
            dlgImport.Filter = "Rowing Database (*.mdb)|*.mdb|Backup Rowing Database (*.rpb)|*.rpb"
        ElseIf optRowFile.Checked Then
            dlgImport.Filter = "Rowfile (*.row)|*.row"
        ElseIf opteRowWorkout.Checked Then           'eRowWorkout selected
            dlgImport.Filter = "eRow workout files (*.txt)|*.txt"
        End If

        Cursor.Current = Cursors.Default

        'Stop Discovery before import of row file.
        StopDiscovery(False)

        ' Cancelling skips the loop, but the code below still hides the loading form and restarts
        ' discovery.
        If dlgImport.ShowDialog = DialogResult.OK Then

            For Each FileAgain As String In dlgImport.FileNames
                ' True while the live database sits in the backups folder as Temp.rpb; the Catch
                ' and Finally blocks read it to choose between putting the file back and deleting
                ' Temp.rpb.
                Dim blnMovedAside As Boolean = False
                Try
                    If optRestoreDB.Checked Then
                        ' An invalid file raises an error here, before anything is moved, so the
                        ' Catch reports it and leaves the live database where it is.
                        CheckValidDatabase(FileAgain)

                        Beep()

                        ' Any answer other than "Yes" skips this file and leaves the current
                        ' database untouched.
                        If Messaging.MessageBox(MLString.ml_string(928, "Restore Database"), String.Format(MLString.ml_string(1346, "WARNING: this will replace the current database with the database you have selected.{0}You will lose any information contained within the current database. Are you sure?{0}{0}Click Yes to proceed."), vbCrLf), Messaging.MessageBoxStyle.YesNo) <> "Yes" Then Continue For

                        ' Any old Temp.rpb is deleted first, because File.Move throws when the
                        ' destination already exists.
                        File.Delete(dirBackups & "\Temp.rpb")
                        File.Move(strDB, dirBackups & "\Temp.rpb")
                        blnMovedAside = True
                        File.Copy(dlgImport.FileName, db.GetFullDBPath & GlobalStrings.GetInstance().DBName)
                        ' File.Copy carries over the source file's attributes, so they are reset
                        ' to Normal, which clears a read-only flag on the restored database.
                        File.SetAttributes(db.GetFullDBPath & GlobalStrings.GetInstance().DBName, FileAttributes.Normal)

                        ' Brings the restored database's structure up to what the program expects
                        ' before it is used.
                        db.UpgradeDatabase(False)

                        StartDiscovery(False)

                        ' The End statement after this message stops the process, so any remaining
                        ' selected files are not processed.
                        Messaging.MessageBox(MLString.ml_string(929, "Restore Database Successful"), String.Format(MLString.ml_string(1186, "The database has been restored successfully.{0}{0}{1} will now shutdown to complete the restoration of the database."), vbCrLf, GlobalStrings.GetInstance().ProductLabel), Messaging.MessageBoxStyle.OKOnly)

                        End

                        blnRefreshDB = True
                    ElseIf optRowFile.Checked Then                          '14. Open Rowfile
                        ' DoEvents lets the loading form paint before the blocking open. The form
                        ' is hidden in the Catch or after the loop.
                        frmLoading.ShowForm(frmLoading.conLoadingImage.ImportingRow, "")
                        Application.DoEvents()
                        objRowFile.OpenRowfile(FileAgain)
                    ElseIf opteRowWorkout.Checked Then          'eRowWorkout
                        frmLoading.ShowForm(frmLoading.conLoadingImage.ImportingRow, "")
                        Application.DoEvents()
                        objRowFile.OpenERowFile(FileAgain)
                    End If
                Catch ex As Exception
                    frmLoading.HideForm()

                    If optRestoreDB.Checked Then
                        Messaging.MessageBox(MLString.ml_string(932, "Restore Error"), String.Format(MLString.ml_string(931, "The following problem was encountered when attempting to restore the database:{0}{0}{1}{0}{0}The RowPro database has not been restored."), vbCrLf, ex.Message), Messaging.MessageBoxStyle.Hand)

                        ' Only a database moved aside here is put back: the copied file is
                        ' dropped and the original returned.
                        If blnMovedAside AndAlso File.Exists(dirBackups & "\Temp.rpb") Then
                            File.Delete(db.GetFullDBPath & GlobalStrings.GetInstance().DBName)
                            File.Move(dirBackups & "\Temp.rpb", strDB)
                            blnMovedAside = False
                            File.SetAttributes(strDB, FileAttributes.Normal)
                        End If
                    ElseIf optRowFile.Checked Then
                        Messaging.MessageBox(MLString.ml_string(1188, "Rowfile Import Failed!"), MLString.ml_string(1187, "The Rowfile failed to load!") & vbCrLf & ex.Message, Messaging.MessageBoxStyle.Exclamation)
                    ElseIf opteRowWorkout.Checked Then
                        Messaging.MessageBox(MLString.ml_string(1190, "e-Row File Import Failed!"), MLString.ml_string(1189, "The e-Row file failed to load!") & vbCrLf & ex.Message, Messaging.MessageBoxStyle.Exclamation)
                    End If
                Finally
                    ' A database still moved aside is the only copy of the original, so it stays.
                    If optRestoreDB.Checked AndAlso Not blnMovedAside Then
                        File.Delete(dirBackups & "\Temp.rpb")
                    End If
                End Try
            Next
        End If

        frmLoading.HideForm()

        StartDiscovery(False)

    End Sub

    ''' <summary>
    ''' Opens the file through the Jet OLE DB provider and reads DBVersion from RowProGeneral. Any
    ''' failure to open or query the file, or a table with no rows, raises error 25000.
    ''' </summary>
    Private Sub CheckValidDatabase(ByVal FileName As String)
        Try
            Dim DA As OleDb.OleDbDataAdapter
            Dim cnn As New OleDb.OleDbConnection(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<password>", FileName))
            DA = New OleDb.OleDbDataAdapter()

            Dim DS As New DataSet

            DA.SelectCommand = New OleDb.OleDbCommand("SELECT DBVersion FROM RowProGeneral", cnn)

            cnn.Open()
            Try
                DA.Fill(DS, "RowProGeneral")
            Finally
                ' The connection is closed in Finally so the file is released even when Fill
                ' throws.
                cnn.Close()
                cnn.Dispose()
            End Try

            ' An empty table raises here, and the outer Catch catches that error too, so callers
            ' always receive the longer message. For example, zero rows raises message 1192, which
            ' is caught and replaced by message 1193.
            If DS.Tables("RowProGeneral").Rows.Count = 0 Then
                Err.Raise(25000, MLString.ml_string(1191, "Import Database"), MLString.ml_string(1192, "This does not appear to be a RowPro or Concept2 Logbook database."))

            End If
        Catch ex As Exception
            Err.Raise(25000, MLString.ml_string(1191, "Import Database"), MLString.ml_string(1193, "This does not appear to be a RowPro or Concept2 Logbook database.  Please make sure you are trying to restore one of these two databases and then try again."))
        End Try
    End Sub

    ''' <summary>
    ''' Unchecks every radio button directly on the form except the one named, so only one option
    ''' stays checked.
    ''' </summary>
    Private Sub UncheckButtons(ByVal Name As String)
        Dim ctl As Control
        For Each ctl In Controls
            If TypeOf ctl Is RadioButton Then
                If ctl.Name <> Name Then DirectCast(ctl, Windows.Forms.RadioButton).Checked = False
            End If
        Next
    End Sub

End Class
