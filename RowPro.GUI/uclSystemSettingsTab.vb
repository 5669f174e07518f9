''' <summary>
''' Shows and edits system-wide settings: login mode, graphics detail, proxy, serial port, database
''' location, backup and restore, activation and the about box. Load fills the controls from Config,
''' and the port and login handlers are attached only afterwards, so setting their starting values
''' writes nothing back. From then on each change is written straight into Config, and port and
''' graphics changes also call JustRowSession.GetInstance.AllowAbort. Backup and restore stop
''' discovery before their dialogs and start it again on every way out. DatabaseRestored is raised
''' after a restore or a roll-back, and EnableUsers after activation.
''' </summary>
Public Class uclSystemSettingsTab
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only after the activation wizard closes, and only when the license type is anything
    ''' other than ReducedFunctionality.
    ''' </summary>
    Public Event EnableUsers()
    ''' <summary>
    ''' Raised both after a successful restore and after a failed one whose original file was put
    ''' back, so listeners reload either way.
    ''' </summary>
    Public Event DatabaseRestored()

#Region " Window Handling and Control "

    ''' <summary>
    ''' DisplaySystemSettings appends the port items without clearing the list, so it is meant to
    ''' run once per control.
    ''' </summary>
    Private Sub uclSystemSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DisplaySystemSettings()

    End Sub

    Private Sub DisplaySystemSettings()

        ' Any login value other than Guest is shown as last user.
        If Config.Login = clsConfig.LoginType.Guest Then
            optLoginGuest.Checked = True
        Else
            optLoginLastUser.Checked = True
        End If

        ' A value outside these seven cases leaves no button checked. Checking a button here
        ' already fires rdbGraphic_CheckedChanged through its Handles clause, which writes
        ' Config.Resolution from that button's Tag.
        Select Case Config.ResolutionLevel
            Case clsConfig.ResolutionLevelType.High
                rdbHighRes.Checked = True
            Case clsConfig.ResolutionLevelType.Medium
                rdbMedRes.Checked = True
            Case clsConfig.ResolutionLevelType.Low
                rdbLowRes.Checked = True
            Case clsConfig.ResolutionLevelType.NoTrees
                rdbNoTrees.Checked = True
            Case clsConfig.ResolutionLevelType.WaterOnly
                rdbWaterOnly.Checked = True
            Case clsConfig.ResolutionLevelType.Aerial
                rdbAerial.Checked = True
            Case clsConfig.ResolutionLevelType.Res2D
                rdbStaticImage.Checked = True
        End Select

        chkUseProxy.Checked = Config.UseProxy
        txtProxyAddress.Text = Config.ProxyAddress
        txtProxyPort.Text = Config.ProxyPort

        ' Shows the database folder, not the file; the move and backup code append "\Rowing.mdb"
        ' themselves.
        txtDBLocation.Text = db.GetFullDBPath

        ' Eight entries, so index 0 to 7 stands for COM1 to COM8.
        comPort.Items.Add("COM1")
        comPort.Items.Add("COM2")
        comPort.Items.Add("COM3")
        comPort.Items.Add("COM4")
        comPort.Items.Add("COM5")
        comPort.Items.Add("COM6")
        comPort.Items.Add("COM7")
        comPort.Items.Add("COM8")

        ' Config.ComPort is 1-based: ComPort 3 selects index 2, "COM3". ComPort 0 gives -1 and
        ' clears the selection, while a value above 8 makes the combo box throw
        ' ArgumentOutOfRangeException.
        comPort.SelectedIndex = Config.ComPort - 1

        ' Attached only after the starting values are set, so loading does not store them again or
        ' call AllowAbort.
        AddHandler comPort.SelectedIndexChanged, AddressOf comPort_SelectedIndexChanged
        AddHandler optLoginGuest.CheckedChanged, AddressOf optLoginGuest_CheckedChanged
        AddHandler optLoginLastUser.CheckedChanged, AddressOf optLoginLastUser_CheckedChanged
        AddHandler rdbHighRes.CheckedChanged, AddressOf rdbGraphic_CheckedChanged
        AddHandler rdbHighRes.CheckedChanged, AddressOf rdbGraphic_CheckedChanged
        AddHandler rdbMedRes.CheckedChanged, AddressOf rdbGraphic_CheckedChanged
        AddHandler rdbLowRes.CheckedChanged, AddressOf rdbGraphic_CheckedChanged
        AddHandler rdbNoTrees.CheckedChanged, AddressOf rdbGraphic_CheckedChanged
        AddHandler rdbWaterOnly.CheckedChanged, AddressOf rdbGraphic_CheckedChanged
        AddHandler rdbAerial.CheckedChanged, AddressOf rdbGraphic_CheckedChanged
        AddHandler rdbStaticImage.CheckedChanged, AddressOf rdbGraphic_CheckedChanged

    End Sub

    ''' <summary>
    ''' Reverses the load mapping: index 2 stores ComPort 3.
    ''' </summary>
    Private Sub comPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Config.ComPort = comPort.SelectedIndex + 1
        JustRowSession.GetInstance.AllowAbort()

    End Sub

    ''' <summary>
    ''' Unchecking also raises CheckedChanged, so only the newly checked button writes. The
    ''' resolution is its Tag with "x" appended: a Tag holding T stores "Tx". Checked and Tag are
    ''' bound late, because sender is typed Object.
    ''' </summary>
    Private Sub rdbGraphic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbStaticImage.CheckedChanged, rdbNoTrees.CheckedChanged, rdbAerial.CheckedChanged, rdbWaterOnly.CheckedChanged, rdbLowRes.CheckedChanged, rdbMedRes.CheckedChanged, rdbHighRes.CheckedChanged

        If sender.Checked Then
            Config.Resolution = sender.Tag & "x"
            JustRowSession.GetInstance.AllowAbort()
        End If

    End Sub

    Private Sub optLoginGuest_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Guest and last user share a group, so each switch raises two events and only the checked
        ' button writes.
        If sender.Checked Then Config.Login = clsConfig.LoginType.Guest

    End Sub

    Private Sub optLoginLastUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender.Checked Then Config.Login = clsConfig.LoginType.LastUser

    End Sub

#End Region


    ''' <summary>
    ''' Moves Rowing.mdb to a chosen folder and records that folder as the new location.
    ''' </summary>
    Private Sub btnMoveDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDatabase.Click

        'Move the database location
        Dim FolderDlg As SelectPathDialog

        ' With no recorded database there is nothing to move.
        If Config.RowProDB Is Nothing Then
            Exit Sub
        End If

        FolderDlg = New SelectPathDialog
        FolderDlg.Description = "Set Database Location"
        FolderDlg.DirectoryPath = txtDBLocation.Text
        FolderDlg.ShowDialog()
        ' An empty path or the same folder leaves the file where it is.
        If FolderDlg.DirectoryPath <> "" AndAlso FolderDlg.DirectoryPath <> txtDBLocation.Text Then
            'Move the database
            IO.File.Move((Config.RowProDB).ToString, FolderDlg.DirectoryPath & "\Rowing.mdb")
            ' Only the folder is stored; the file name Rowing.mdb is fixed.
            Config.RowProDB = FolderDlg.DirectoryPath
            txtDBLocation.Text = FolderDlg.DirectoryPath
        End If
    End Sub

    ''' <summary>
    ''' Backs up by copying the live database file to a user-chosen .rpb file.
    ''' </summary>
    Private Sub BtnBackupDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackupDB.Click

        Dim ErrMsg As Exception

        'Configure the backup file dialogue
        dlgExport.CheckPathExists = True
        dlgExport.CheckFileExists = False
        ' The dialog asks before replacing an existing file, which is why the copy below passes
        ' overwrite True.
        dlgExport.OverwritePrompt = True
        ' Relative to the current working directory.
        dlgExport.InitialDirectory = ".\Backups"
        ' yyyyMMddHHmmss gives 14 digits, so default names differ from second to second;
        ' DefaultExt adds ".rpb".
        dlgExport.FileName = "RowPro" & Format(Now(), "yyyyMMddHHmmss")
        dlgExport.DefaultExt = "rpb"
        dlgExport.Filter = "Row Pro Backup|*.rpb"

        ' Display the dialog
        StopDiscovery()
        ' Discovery is stopped before the dialog, and each path below restarts it.
        If dlgExport.ShowDialog = DialogResult.OK Then
            Try
                ' Copy the database file
                System.IO.File.Copy((db.GetFullDBPath & "\Rowing.mdb"), dlgExport.FileName, True)
                StartDiscovery()
                MsgBox("The database has been backed up successfully.", MsgBoxStyle.OKOnly, "Database Backup")
            Catch ErrMsg
                StartDiscovery()
                MsgBox("The following problem was encountered when attempting to backup the database:" & vbCrLf & vbCrLf & ErrMsg.Message & vbCrLf & vbCrLf & "The RowPro database has not been backed up.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Backup Error")
                ' Leaves before the final StartDiscovery, which has already been called above.
                Exit Sub
            End Try
        End If
        StartDiscovery()

    End Sub

    ''' <summary>
    ''' Replaces the database with a chosen file, keeping the current one as Temp.rpb in the backups
    ''' folder so it can be put back on failure.
    ''' </summary>
    Private Sub BtnRestoreDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRestoreDB.Click
        Dim DBFil As String
        Dim ErrMsg As Exception

        ' Full file name of the current database, used both to move it aside and as the roll-back
        ' target.
        DBFil = db.GetFullDBName()

        'Configure the backup file dialogue
        dlgImport.CheckPathExists = True
        dlgImport.CheckFileExists = True
        dlgImport.InitialDirectory = ".\Backups"
        ' Backups and raw .mdb files are both copied byte for byte as Rowing.mdb.
        dlgImport.Filter = "RowPro Backup|*.rpb|Rowing Database|*.mdb"

        ' Display the dialog
        StopDiscovery()
        If dlgImport.ShowDialog = DialogResult.OK Then
            For Each f As String In dlgImport.FileNames
                Beep()
                ' The user must confirm each selected file; Cancel skips it with the database
                ' untouched.
                If MsgBox("WARNING: this will replace the current database with the database you have selected." & vbCrLf & "You will lose any information contained within the current database. Are you sure?" & vbCrLf & vbCrLf & "Click OK to proceed.", _
                               MsgBoxStyle.OKCancel, "Restore Database") = MsgBoxResult.OK Then
                    ' The Finally block deletes Temp.rpb after both success and a handled failure,
                    ' including the Exit Sub in Catch, unless the original could not be moved back.
                    Dim keepTemp As Boolean = False
                    Try
                        ' Rename the current database file
                        IO.File.Delete(dirBackups & "\Temp.rpb")
                        ' File.Move throws if the destination exists, hence the earlier delete.
                        ' Moving the file aside also frees the target name for the copy, which
                        ' does not overwrite.
                        IO.File.Move(DBFil, dirBackups & "\Temp.rpb")
                        ' Restore the backup
                        IO.File.Copy(dlgImport.FileName, db.GetFullDBPath & "\Rowing.mdb")
                        '2.01d - clear the read-only flag
                        IO.File.SetAttributes(db.GetFullDBPath & "\Rowing.mdb", IO.FileAttributes.Normal)
                        ' Runs the upgrade on the restored file before listeners are told about
                        ' the new database.
                        db.UpgradeDatabase(False)

                        RaiseEvent DatabaseRestored()

                        JustRowSession.GetInstance.AllowAbort()
                        StartDiscovery()
                        MsgBox("The database has been restored successfully.", MsgBoxStyle.OKOnly, "Restore Database Successful")
                    Catch ErrMsg
                        'Restore has failed then restore the original file
                        ' then clean up
                        MsgBox("The following problem was encountered when attempting to restore the database:" & vbCrLf & vbCrLf & ErrMsg.Message & vbCrLf & vbCrLf & "The RowPro database has not been restored.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Restore Error")
                        'Restore the original / renamed database
                        If IO.File.Exists(dirBackups & "\Temp.rpb") Then
                            ' While rolling back, Temp.rpb is the only copy of the original, so
                            ' the Finally block keeps it if the delete or move throws; the flag is
                            ' cleared once the move succeeds.
                            keepTemp = True
                            ' Removes any partial copy so the original can be moved back under its
                            ' own name.
                            IO.File.Delete(db.GetFullDBPath & "\Rowing.mdb")
                            IO.File.Move(dirBackups & "\Temp.rpb", DBFil)
                            keepTemp = False
                            IO.File.SetAttributes(DBFil, IO.FileAttributes.Normal)
                            RaiseEvent DatabaseRestored()
                            JustRowSession.GetInstance.AllowAbort()
                        End If
                        StartDiscovery()
                        ' Leaves before the final StartDiscovery, which has already been called
                        ' above.
                        Exit Sub
                    Finally
                        'Cleanup
                        If Not keepTemp Then IO.File.Delete(dirBackups & "\Temp.rpb")
                    End Try
                End If
            Next
        End If
        StartDiscovery()
    End Sub

    ''' <summary>
    ''' The wizard is modal with this control as owner and is disposed once it closes.
    ''' </summary>
    Private Sub btnActivationWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivationWizard.Click

        Dim frmActivate As New frmActivationWizard

        'Display the form
        frmActivate.ShowDialog(Me)
        frmActivate.Dispose()

        ' Read after the wizard closes, so any license the user activated counts.
        If LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.ReducedFunctionality Then
            RaiseEvent EnableUsers()
        End If

    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click

        'Create the dialogue
        Dim frmWindow As New frmAbout

        'Display the form
        frmWindow.ShowDialog()
        frmWindow.Dispose()

    End Sub

    ''' <summary>
    ''' Runs on every keystroke as well as on Leave, so Config always holds the current text.
    ''' </summary>
    Private Sub txtProxyAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProxyAddress.TextChanged, txtProxyAddress.Leave
        Config.ProxyAddress = txtProxyAddress.Text
    End Sub

    Private Sub txtProxyPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProxyPort.TextChanged, txtProxyPort.Leave
        Config.ProxyPort = txtProxyPort.Text
    End Sub

    Private Sub txtProxyPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProxyPort.KeyPress
        ' Setting Handled swallows the key: only digits and Backspace reach the box.
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Function IsNumericKeyPress(ByVal keyChar As Char)
        If IsNumeric(keyChar) Or keyChar = ControlChars.Back Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checked means a manual proxy with editable address and port; unchecked means automatic, with
    ''' both fields disabled. Load sets Checked, which runs this and writes the mapped value back.
    ''' </summary>
    Private Sub chkUseProxy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseProxy.CheckedChanged
        txtProxyAddress.Enabled = chkUseProxy.Checked
        txtProxyPort.Enabled = chkUseProxy.Checked
        Config.UseProxy = IIf(chkUseProxy.Checked, clsConfig.ProxyType.Manual, clsConfig.ProxyType.Automatic)
    End Sub

End Class
