' Lets the user pick one of three import sources with radio buttons, then runs the chosen import
' on each file picked in a shared open-file dialog. Choosing a radio button highlights its button
' and label and updates whether Import is enabled. Clicking Import sets the dialog filter from the
' checked option. Each file is then either handed to a RowFile object or used to restore the
' database. A restore checks the file over OLE DB, moves the current database aside as Temp.rpb,
' copies the new one in, and moves the old one back if a later step throws.
Option Explicit On 

Imports System.Data.OleDb
Imports System.IO

Public Class frmImport
    Inherits System.Windows.Forms.Form
    Public blnRefreshDB As Boolean = False

    ''' <summary>
    ''' The radio buttons' Tag values must match these numbers, because opt_CheckedChanged casts
    ''' sender.Tag straight to this enum.
    ''' </summary>
    Private Enum Selection
        RowFile = 1
        eRowWorkout = 2
        Database = 3
    End Enum

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon()
    End Sub

    ''' <summary>
    ''' Resets every radio button and label that is a direct child of the form to the form's
    ''' background, then paints only the pair for Opt, so one pair at most stays highlighted.
    ''' </summary>
    Private Sub SetOption(ByVal Opt As Selection)
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is RadioButton Or TypeOf ctl Is Label Then
                ctl.BackColor = Me.BackColor
            End If
        Next
        Dim HighlightColor As Color = New Color

        HighlightColor = Color.Salmon

        Select Case Opt
            Case Selection.Database
                optRestoreDB.BackColor = HighlightColor
                lblRestoreDB.BackColor = HighlightColor
            Case Selection.RowFile
                optRowFile.BackColor = HighlightColor
                lblRowFile.BackColor = HighlightColor
            Case Selection.eRowWorkout
                opteRowWorkout.BackColor = HighlightColor
                LbleRowWorkout.BackColor = HighlightColor
        End Select

        ' Computed from the checked states rather than set to True, so the button follows what is
        ' actually checked.
        btnImport.Enabled = optRestoreDB.Checked Or optRowFile.Checked Or opteRowWorkout.Checked
    End Sub

    Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opteRowWorkout.CheckedChanged, optRowFile.CheckedChanged, optRestoreDB.CheckedChanged
        ' Tag is read late-bound; a value other than 1, 2 or 3 matches no Case, so every pair is
        ' left unhighlighted.
        SetOption(CType(sender.tag, Selection))
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        Dim r As New RowFile
        Dim activeDB As String
        Dim dbName As String
        Cursor.Current = Cursors.WaitCursor

        dlgImport.CheckPathExists = True
        dlgImport.CheckFileExists = True

        ' activeDB is assigned only on this branch, and only the restore path reads it.
        If optRestoreDB.Checked Then
            activeDB = db.GetFullDBName()
            dlgImport.Filter = "Rowing Database (*.mdb)|*.mdb|Backup Rowing Database (*.rpb)|*.rpb"
        ElseIf optRowFile.Checked Then
            dlgImport.Filter = "Rowfile (*.row)|*.row"
        ElseIf opteRowWorkout.Checked Then
            dlgImport.Filter = "eRow workout files (*.txt)|*.txt"
        End If
        Cursor.Current = Cursors.Default

        ' Paired with StartDiscovery after the loop, and before End on a successful restore.
        StopDiscovery()

        If dlgImport.ShowDialog = DialogResult.OK Then
            ' Each file gets its own Try, so a failing Rowfile is reported and the loop goes on to
            ' the next file.
            For Each dbName In dlgImport.FileNames
                ' Reset per file; tells Catch and Finally whether Temp.rpb currently holds the
                ' only copy of the original database.
                Dim blnMovedAside As Boolean = False
                Try
                    If optRestoreDB.Checked Then
                        ' Throws before anything is moved, so a rejected file leaves the current
                        ' database untouched.
                        CheckValidDatabase(dbName)

                        Beep()
                        If MsgBox("WARNING: this will replace the current database with the database you have selected." & vbCrLf & "You will lose any information contained within the current database. Are you sure?" & vbCrLf & vbCrLf & "Click OK to proceed.", MsgBoxStyle.OKCancel, "Restore Database") = MsgBoxResult.Ok Then

                            ' Clears any leftover Temp.rpb, because File.Move throws when its
                            ' target already exists.
                            File.Delete(dirBackups & "\Temp.rpb")
                            ' The current database is kept as Temp.rpb. The Catch block rolls back
                            ' only when it was moved aside here.
                            File.Move(activeDB, dirBackups & "\Temp.rpb")
                            blnMovedAside = True

                            File.Copy(dlgImport.FileName, db.GetFullDBPath & "\Rowing.mdb")
                            ' Drops attributes such as read-only that the copy carries over from
                            ' the source file.
                            File.SetAttributes(db.GetFullDBPath & "\Rowing.mdb", FileAttributes.Normal)
                            db.UpgradeDatabase(False)

                            StartDiscovery()

                            ' Once this box is dismissed, End terminates the process, so no code
                            ' after it in this method runs.
                            MsgBox("The database has been restored successfully. " & CR & CR & strProductLabel & " will now shutdown to complete the restoration of the database.", MsgBoxStyle.OKOnly, "Restore Database Successful")
                            End
                            blnRefreshDB = True
                        End If
                    ElseIf optRowFile.Checked Then
                        frmLoading.ShowForm(frmLoading.conLoadingImage.ImportingRow)
                        ' Lets the loading form paint before the import blocks the UI thread.
                        Application.DoEvents()
                        r.OpenRowfile(dbName)
                    ElseIf opteRowWorkout.Checked Then
                        frmLoading.ShowForm(frmLoading.conLoadingImage.ImportingRow)
                        Application.DoEvents()
                        r.OpenERowFile(dbName)
                    End If
                Catch Ex As Exception
                    frmLoading.Hide()
                    If optRestoreDB.Checked Then
                        MsgBox("The following problem was encountered when attempting to restore the database:" + CR + CR + Ex.Message + CR + CR + "The RowPro database has not been restored.", MsgBoxStyle.Critical, "Restore Error")

                        ' Rolls back only when the original was really moved aside, deleting
                        ' whatever reached Rowing.mdb and restoring the original under its former
                        ' full name.
                        If blnMovedAside AndAlso System.IO.File.Exists(dirBackups & "\Temp.rpb") Then
                            File.Delete(db.GetFullDBPath & "\Rowing.mdb")
                            File.Move(dirBackups & "\Temp.rpb", activeDB)
                            blnMovedAside = False
                            File.SetAttributes(activeDB, FileAttributes.Normal)
                        End If
                    ElseIf optRowFile.Checked Then
                        MsgBox("The Rowfile failed to load!" & vbCrLf & Ex.Message, MsgBoxStyle.Exclamation, "Rowfile Import Failed!")
                    ElseIf opteRowWorkout.Checked Then
                        MsgBox("The e-Row file failed to load!" & vbCrLf & Ex.Message, MsgBoxStyle.Exclamation, "e-Row File Import Failed!")
                    End If
                Finally
                    ' On success this drops the saved copy. After a rollback the copy has already
                    ' been moved back, so nothing is left to delete. A copy still moved aside is
                    ' the only one of the original, so it stays.
                    If optRestoreDB.Checked AndAlso Not blnMovedAside Then File.Delete(dirBackups & "\Temp.rpb")
                End Try
            Next
        End If

        ' Closes the loading form shown for Rowfile and e-Row imports; it is also hidden in Catch
        ' so error boxes are not hidden behind it.
        frmLoading.Hide()
        StartDiscovery()

    End Sub
    ''' <summary>
    ''' Throws unless the file opens as a Jet database and its RowProGeneral table returns at least
    ''' one DBVersion row. The zero-row raise sits inside the outer Try, so it is caught and raised
    ''' again, and callers always get error 25000 with the longer message.
    ''' </summary>
    Private Sub CheckValidDatabase(ByVal FileName As String)

        Try
            Dim cnSource As OleDbConnection
            Dim adSource As OleDbDataAdapter
            Dim ds As New DataSet()
            cnSource = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & FileName & ";Jet OLEDB:Database Password=<database-password>")

            adSource = New OleDbDataAdapter()
            adSource.SelectCommand = New OleDbCommand("SELECT DBVersion FROM RowProGeneral", cnSource)
            cnSource.Open()
            ' The inner Finally closes and disposes the connection even when Fill throws, before
            ' that error reaches the outer Catch.
            Try
                adSource.Fill(ds, "RowProGeneral")
            Finally
                cnSource.Close()
                cnSource.Dispose()
            End Try

            ' An empty table counts as invalid, because the query succeeded without showing the
            ' expected structure.
            If ds.Tables("RowProGeneral").Rows.Count = 0 Then
                Err.Raise(25000, "Import Database", "This does not appear to be a RowPro or Concept2 Logbook database.")
            End If
        Catch ex As Exception
            Err.Raise(25000, "Import Database", "This does not appear to be a RowPro or Concept2 Logbook database.  Please make sure you are trying to restore one of these two databases and then try again.")
        End Try
    End Sub
End Class
