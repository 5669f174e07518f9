' Shared helpers for the GUI: waiting for and closing a rowing session, starting and stopping
' device discovery, building window titles and version strings, and merging a Beta database into
' the live one. The module holds the WithEvents mediator, whose OnFoundPM handler sets
' JustRowSession.PMFound, which CloseCC polls. StopDiscovery and StartDiscovery share the
' blnStartDiscovery flag, so discovery is only restarted after it was stopped. CopyFromBeta runs
' upgrade, system import, data fixes, per-user import and cleanup in a fixed order.
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Reflection
Imports Rowpro.Realtime.Interop
Imports RowPro.Database
Imports RowPro.OleDb
Imports System.IO

Module modGlobal

    ''' <summary>
    ''' Must be assigned before StopDiscovery or StartDiscovery is called. Its OnFoundPM and
    ''' OnRowingStarted events are handled further down in this module.
    ''' </summary>
    Public WithEvents frmDisplayMediator As DisplayMediatorM
    ''' <summary>
    ''' Set by StopDiscovery and cleared by every StartDiscovery call, so StartDiscovery only
    ''' restarts discovery if a StopDiscovery came first.
    ''' </summary>
    Private blnStartDiscovery As Boolean = False

    Public Sub CloseCC(ByVal blnPMConnected As Boolean)

        Dim lonStartTime As Integer
        Dim blnWasFound As Boolean

        Cursor.Current = Cursors.WaitCursor

        ' True when the monitor had not been found at entry. In that case an extra one-second
        ' pause follows the wait.
        blnWasFound = Not JustRowSession.GetInstance.PMFound

        lonStartTime = 0

        ' Polls at most 100 times at 100 ms, about 10 seconds, and only when the caller says a
        ' monitor is connected. The OnFoundPM handler sets PMFound.
        Do While JustRowSession.GetInstance.PMFound = False And blnPMConnected = True
            If lonStartTime = 100 Then Exit Do
            Threading.Thread.Sleep(100)
            lonStartTime = lonStartTime + 1
        Loop

        If blnWasFound = True Then Threading.Thread.Sleep(1000)

        'Changed this to disconnect instead of suppress so that upon
        'exiting JustRow PC usage targets etc can be setu back as they
        'likely were before entering JustRow
        DeviceManagerM.Instance().SuppressErgData(False)
        JustRowSession.GetInstance.AbortJustRow()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Only intIndex ends up checked. An index outside the list, such as -1, leaves every item
    ''' unchecked.
    ''' </summary>
    Public Sub SelectOnlyOneListItem(ByVal objList As CheckedListBox, ByVal intIndex As Integer)
        Dim i As Integer

        For i = 0 To objList.Items.Count - 1
            If i = intIndex Then
                objList.SetItemCheckState(i, CheckState.Checked)
            Else
                objList.SetItemCheckState(i, CheckState.Unchecked)
            End If
        Next

    End Sub

    Public Sub CloseSplashScreen()
        Try
            Dim iHnd As Integer
            Dim iRet As Integer

            ' A numeric first argument after the program name is taken as a window handle. The
            ' wait that follows, until that window is gone, has no timeout.
            If (UBound(Environment.GetCommandLineArgs) > 0 AndAlso IsNumeric(Environment.GetCommandLineArgs(1)) = True) Then
                iHnd = CInt(Environment.GetCommandLineArgs(1))
                If clsAPI.IsWindow(iHnd) AndAlso (clsAPI.GetWindowLong(iHnd, -16) And &H8000000L) = 0 Then
                    iRet = clsAPI.PostMessage(iHnd, 1024, 0, 0)
                    Application.DoEvents()
                    Do While clsAPI.IsWindow(iHnd)
                        Thread.Sleep(50)
                    Loop
                End If
            End If
            ' The kill runs both after the wait and when anything above throws.
            KillProcess("RowPro")
        Catch ex As Exception
            KillProcess("RowPro")
        End Try
    End Sub

    ''' <summary>
    ''' Every process with the given name is refreshed and killed. The Try wraps the whole loop, so
    ''' the first failure stops the remaining kills silently.
    ''' </summary>
    Public Function KillProcess(ByVal Name As String)
        Try
            Dim PArray As Process()
            Dim pp As Process
            PArray = Process.GetProcessesByName(Name)
            For Each pp In PArray
                pp.Refresh()
                pp.Kill()
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Looks only at the form's direct children. If several panels are enabled and visible, the
    ''' last one in collection order wins. If none is, the result is "".
    ''' </summary>
    Public Function GetCurrentPanel(ByVal objForm As Form) As String

        Dim objControl As Control
        Dim strReturn As String = ""

        For Each objControl In objForm.Controls
            If TypeOf objControl Is Panel Then
                If objControl.Enabled AndAlso objControl.Visible Then
                    strReturn = objControl.Name
                End If
            End If
        Next

        Return strReturn

    End Function

    Public Function GetCommandLineArgs() As String()
        ' This is to accommodate the startup option in VB2008
        Dim objArgs() As String
        Dim strCommand As String
        Dim strSplitChar As String = " "

        strCommand = Command()

        ' Splits on single spaces only, so quoted arguments containing spaces are broken apart. An
        ' empty command line yields a one-element array holding "".
        objArgs = strCommand.Split(strSplitChar.ToCharArray)

        Return objArgs
    End Function

    Public Sub DisposeSession(ByRef objSession As SessionM)

        ' Because the parameter is ByRef, the caller's variable is cleared, so a second call does
        ' nothing.
        If Not objSession Is Nothing Then
            objSession.Dispose()
            objSession = Nothing
        End If

    End Sub

    Public Sub SetWindowTitle(ByVal Form As Form, Optional ByVal DefaultTitle As String = "")
        '-- Set window title
        '----------------------
        Try


            Dim strTitle As String
            ' Joined from license title, user count, erg count, version and user name. A
            ' non-numeric erg field shows as 0, and Beta copies show the version with " Beta"
            ' instead of a "Version" prefix.
            strTitle = RowProLicense.GetInstance.WindowTitle & " " &
        LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers) &
        "-User " & IIf(IsNumeric(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2)), LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2), 0) & "-Erg " &
        IIf(modInit.blnBetaCopy, " (" + GetVersion(VersionType.MinorPart) + " Beta)", " (Version " + GetVersion(VersionType.MinorPart) + ")") &
        " - " & modInit.clsUser.Fullname

            ' The main form's title is only changed once the display mediator exists. Before that
            ' it keeps its current text.
            Select Case Form.Name
                Case "MainForm"
                    If frmDisplayMediator IsNot Nothing Then
                        Form.Text = strTitle
                    End If
                Case Else
                    Form.Text = strTitle
            End Select
        Catch ex As Exception
            ' Any exception while building the title, for example from the license or user
            ' objects, falls back to DefaultTitle, which is empty unless given.
            Form.Text = DefaultTitle
        End Try
    End Sub

    Enum VersionType
        MajorPart
        MinorPart
        Build
    End Enum

    Public Function GetVersion(ByVal VersionType As VersionType) As String
        Select Case VersionType
            Case VersionType.MajorPart
                Return FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & Left(Format(FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileMinorPart, "000"), 1)
            Case VersionType.MinorPart
                Return FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & Format(FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileMinorPart, "000")
            Case VersionType.Build
                Return FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileMajorPart & "." &
                Format(FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileMinorPart, "000") & "." &
                FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileBuildPart & "." &
                FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FilePrivatePart
        End Select
    End Function

    Public Function AvailableFromVersion(ByVal Version As String) As Boolean

        ' Compares the short major form (e.g. "5.0") with the requested version, both converted
        ' through GetDecimal. The result is True when the running version is equal or newer.
        Return GetDecimal(GetVersion(VersionType.MajorPart)) >= GetDecimal(Version)

    End Function

    Private Sub frmDisplayMediator_OnFoundPM() Handles frmDisplayMediator.OnFoundPM
        ' defer writing header so
        ' we can use correct label

        ' with firmware less than 2.3 rowpro will communicate but most commands will return an error.
        ' so don't let firmware version that won't work with rowpro to cause a command timeout
        ' to occur here.
        If PMInfo.GetInstance().ValidPM() = False Then
            ' The dialog is modal. PMFound is set after it closes whether or not the firmware is
            ' valid, which ends CloseCC's wait.
            Dim frmP As New frmResPrompt
            frmP.Text = String.Format(ml_string(1104, "Unsupported {0} Firmware"), PMInfo.GetInstance().PMLabel)
            frmP.btnSettings.Visible = False
            frmP.lblPrompt.Text = _
            String.Format(ml_string(1105, "The {1} connected to RowPro is running an older version of Firmware that will not work with RowPro.{0}{0}You must upgrade your {1} Firmware before using it with RowPro.{0}{0}Visit www.concept2.com to download the latest {1} Firmware upgrade package."), vbCrLf, frmDisplayMediator.GetPMLabel)
            frmP.ShowDialog()
            frmP.Dispose()
        End If


        'set PMFound flag to true to that iixtieing can proceed
        JustRowSession.GetInstance.PMFound = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Skipped entirely while a rowing log is being analyzed, leaving both the flag and PMFound
    ''' untouched.
    ''' </summary>
    Public Sub StopDiscovery(Optional ByVal IgnoreError As Boolean = False)
        'if we are analyzing a log file don't want to do this
        'Test here so we don't have to do so in each case.
        If Not blnRowingLog Then
            Try
                frmDisplayMediator.StopDiscovery()
            Catch ex As Exception
                If Not IgnoreError Then Throw ex
            End Try
            ' Reached even when a StopDiscovery error was swallowed with IgnoreError. A rethrown
            ' error skips it, so a later StartDiscovery will not restart.
            blnStartDiscovery = True
            ' Cleared so the next OnFoundPM is needed before CloseCC's wait can finish.
            JustRowSession.GetInstance.PMFound = False
        End If
    End Sub

    Public Sub StartDiscovery(Optional ByVal IgnoreError As Boolean = False)

        If blnRowingLog = False And blnStartDiscovery = True Then
            ' Resets the working directory to the application folder before discovery begins.
            Directory.SetCurrentDirectory(dirAppPath)
            Try
                frmDisplayMediator.StartDiscovery()
            Catch ex As Exception
                If Not IgnoreError Then Throw ex
            End Try

        End If
        ' Cleared on every call, including during log analysis or after a swallowed error.
        blnStartDiscovery = False

    End Sub

    Private Sub frmDisplayMediator_OnRowingStarted() Handles frmDisplayMediator.OnRowingStarted
        ' While erg data is suppressed, the rowing buttons are left as they are.
        If Not DeviceManagerM.Instance.IsErgDataSuppressed Then modInit.MainForm.EnableRowingButtons(False, True)
    End Sub

    Public Sub CopyFromBeta(Optional ByVal Verbose As Boolean = False)
        ' Nothing is merged unless the Beta database file exists. Only Verbose callers are told
        ' when it is missing.
        If File.Exists(dirBeta & "\Rowing.mdb") Then
            Dim cnn As OleDb.OleDbConnection = Nothing
            Dim dtr As OleDbDataReader = Nothing
            Try


                'first upgrade Beta database
                modInit.frmLoading.ShowForm(frmLoading.conLoadingImage.MergingDB, "")
                modInit.frmLoading.BringToFront()
                modInit.frmLoading.Refresh()

                ' Opens the Beta database from the sibling folder of the application base
                ' directory, so its schema can be upgraded before export.
                Dim db As New clsDatabase(System.AppDomain.CurrentDomain.BaseDirectory & "..\RowPro Beta\", GlobalStrings.GetInstance.AssistEmail, False)

                db.UpgradeDatabase(False)

                Dim dtmNow As Date = Now

                Dim objUserFile As New UserFile(modInit.db)
                Dim objSystemFile As New SystemFile(modInit.db)
                Dim ExportFile As String

                ' Every export file name carries the same 14-digit timestamp taken once above, so
                ' all files from one run share a suffix.
                ExportFile = dirBackups & "\ExportSystemData-" & Format(dtmNow, "yyyyMMddHHmmss")
                objSystemFile.Export(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<db-password>", dirBeta & "\Rowing.mdb"), ExportFile, SystemFile.SystemFileVersion.Version_2205)
                objSystemFile.Import(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<db-password>", dirAppPath & "\Rowing.mdb"), ExportFile)

                cnn = New OleDbConnection(modInit.db.DBConnectionString)
                ' Rows imported with a null EventTypeID get type 1, and in Race also a zero
                ' Duration. VenueRace gets the same type fix next.
                Dim cmd As New OleDb.OleDbCommand("UPDATE Race SET EventTypeID = 1, Duration = 0 WHERE EventTypeID IS NULL ", cnn)
                cnn.Open()
                'set all null eventtypeIDs to 1
                cmd.ExecuteNonQuery()
                'set all null eventtypeIDs to 1
                cmd.CommandText = "UPDATE VenueRace SET EventTypeID = 1 WHERE EventTypeID IS NULL "
                cmd.ExecuteNonQuery()
                ' The user list comes from the live database: positive IDs with Origin 0. Each of
                ' those IDs is exported from Beta and imported into live, one user at a time.
                dtr = modInit.db.GetDataReader("SELECT UserID, TRIM(FirstNames + ' ' + Surname) AS Name FROM [User] WHERE UserID > 0 AND Origin = 0", Nothing)
                Do While dtr.Read
                    ' The user's trimmed full name goes into the file name, which keeps each
                    ' user's export file apart.
                    ExportFile = dirBackups & "\ExportUserData-" & dtr.Item("Name") & "-" & Format(dtmNow, "yyyyMMddHHmmss")
                    objUserFile.Export(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<db-password>", dirBeta & "\Rowing.mdb"), CInt(dtr.Item("UserID")), ExportFile, UserFile.UserFileVersion.Version_2205)
                    objUserFile.Import(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<db-password>", dirAppPath & "\Rowing.mdb"), ExportFile)
                    modInit.db.UpdateRaceDurations()
                    ' After each import, if the highest UserID has reached the stored next ID,
                    ' NextUserID is advanced. This keeps newly created users from colliding with
                    ' imported ones.
                    If modInit.db.GetInteger("SELECT MAX(UserID) FROM [User]") >= modInit.db.GetInteger("SELECT MAX(NextUserID) FROM RowProGeneral") Then
                        cmd.CommandText = "UPDATE RowProGeneral Set NextUserID = @NextUserID "
                        cmd.Parameters.Add("@NextUserID", modInit.db.GetNextID("User", "UserID"))
                        cmd.ExecuteNonQuery()
                        ' Parameters are cleared so the next loop pass does not add a second
                        ' @NextUserID.
                        cmd.Parameters.Clear()
                    End If
                Loop
                dtr.Close()
                cnn.Close()
                cnn.Dispose()
                ' Deletes every export file matching the pattern in the backup folder, not only
                ' those written by this run.
                For Each Filename As String In System.IO.Directory.GetFiles(dirBackups, "ExportSystemData-*")
                    System.IO.File.Delete(Filename)
                Next
                For Each Filename As String In System.IO.Directory.GetFiles(dirBackups, "ExportUserData-*")
                    System.IO.File.Delete(Filename)
                Next
                If Verbose Then
                    ' moved this here so it doesn't run in the background
                    modInit.frmLoading.HideForm()
                    Messaging.MessageBox("Merge Completed", "The merege of data from your RowPro Beta database to your Live RowPro database has completed successfully.", Messaging.MessageBoxStyle.OKOnly)
                End If
            Catch ex As Exception
                modInit.frmLoading.HideForm()
                Messaging.MessageBox("Merge Failed", String.Format("The following issue was encountered when merging data from the RowPro Beta database to your Live RowPro database:{0}{0}{1}", vbCrLf, ex.Message), Messaging.MessageBoxStyle.Exclamation)
            Finally
                ' Runs after success as well, so the reader and connection may be closed a second
                ' time here.
                If dtr IsNot Nothing Then dtr.Close()
                If cnn IsNot Nothing Then cnn.Dispose()
                modInit.frmLoading.HideForm()
            End Try
        Else
            If Verbose Then Messaging.MessageBox("Merge Failed", String.Format("Your RowPro Beta database could not be found, so the merge could not be run.{0}It is looking for the file {1}\Rowing.mdb", vbCrLf, dirBeta), Messaging.MessageBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The close command that runs when the application shuts down.
    ''' </summary>
    Public Class uclCloseApplicationCommand
        Inherits CommandM

        Public Overrides Sub Execute()
            'disable the showing of the close application message when shutting down
            JustRowSession.GetInstance.SuppressPrompt = True
            RowProLicense.GetInstance.UpdateBeforeExit()
        End Sub
    End Class

End Module
