' Builds and runs the main window. At construction it decides from the command line whether the
' program runs in logbook-only mode. In normal mode the Load handler performs the whole startup in
' a fixed order: config, database upgrade, license version migration through RunOnceCode,
' activation prompts, user login, erg mode selection and finally starting the In-Row display.
' Because the Finally block in Load writes the license, disconnects the net server and calls
' Application.Exit, leaving that Try ends the program. Toolbar and menu handlers open modal
' dialogs, many of them the shared Control Center with a preselected tab followed by CloseCC.
' Connection objects report status through events wired in Load, which update two tray icons and
' the connect menu item whose Tag drives the toggle handler.
Imports System.Management
Imports System.ComponentModel
Imports System.Threading

Imports Microsoft.Win32

Imports RowPro.Database.clsDatabase
Imports RowPro.RK
Imports RowPro.DK

Partial Public Class frmMain
    Inherits RowPro.Controls.Template

#Region "Member Variables"

#End Region

#Region "Initialization"
    ''' <summary>
    ''' RunAsRowingLog must run first because it sets blnRowingLog. Only normal mode creates
    ''' objInRowControl and sets MainForm, so in logbook mode both stay unset and later code guards
    ''' on the same flag before touching them.
    ''' </summary>
    Private Sub MyInitializeComponent()
        RunAsRowingLog()
        If blnRowingLog = False Then
            ' Dynamically adds the UserControl on runtime. This fixes a major Win2000 bug.
            objInRowControl = New InRow.InRowControl
            ' Layout is suspended while the control is added, so docking is worked out in one
            ' pass. ResumeLayout(False) leaves the pending layout to the next layout pass instead
            ' of forcing it immediately.
            Me.SuspendLayout()

            ' This sets the locations of the UserControl.
            objInRowControl.Anchor = AnchorStyles.None
            ' With Dock set to Fill the control takes the whole panel, so the Anchor value above
            ' has no visible effect.
            objInRowControl.Dock = DockStyle.Fill
            pnlInRow.Controls.Add(objInRowControl)

            ' The add is complete.
            Me.ResumeLayout(False)

            ' MainForm is assigned only here, so later code that uses it, such as SetWindowTitle
            ' in Load, depends on normal mode.
            MainForm = Me
        End If
    End Sub
#End Region

#Region "Exit"
    ''' <summary>
    ''' Close raises FormClosing below, which may show evaluation feedback and then uncouples the
    ''' ergs.
    ''' </summary>
    Private Sub tsbExitRowPro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExitRowPro.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Acts only when the active rower layout has at least one assignment. It flags the Just Row
    ''' session to reset the venue PMs, calls CloseCC(False) and then tells the user the program
    ''' will close. With an empty layout it does nothing.
    ''' </summary>
    Private Sub ResetVenuePMs()
        Dim objAs As New ArrayList
        objAs = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)
        If objAs.Count > 0 Then
            JustRowSession.GetInstance.ResetVenuePMs = True
            CloseCC(False)
            Messaging.MessageBox(MLString.ml_string(1887, "Venue Race PMs Reset"), MLString.ml_string(1888, "The PMs have been Reset into Just Row mode and RowPro will now close."), Messaging.MessageBoxStyle.OKOnly)
        End If
    End Sub
#End Region

#Region "Placeholder Subs"

    Private Sub tsbSessionSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSessionSetup.Click
        ' Erg data is suppressed only while the modal setup dialog is open. The second call runs
        ' after ShowDialog returns and lifts the suppression.
        Rowpro.Realtime.Interop.DeviceManagerM.Instance().SuppressErgData(True)
        frmSS.ShowDialog()
        Rowpro.Realtime.Interop.DeviceManagerM.Instance().SuppressErgData(False)
    End Sub

    ''' <summary>
    ''' This button does not set LastButton, so the Control Center opens with whatever tab value it
    ''' already holds. Once the dialog closes, its blnPMConnected state is passed to CloseCC, as in
    ''' every Control Center handler below.
    ''' </summary>
    Private Sub tsbControlCenter_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbControlCenter.ButtonClick
        frmCC.ShowDialog()
        CloseCC(frmCC.blnPMConnected)
    End Sub

    Private Sub tsmUserProfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmUserProfile.Click
        ' LastButton is set before ShowDialog, so the chosen tab value is already in place when
        ' the modal dialog opens.
        frmCC.LastButton = frmCC.conCCTab.UserProfile
        frmCC.ShowDialog()
        CloseCC(frmCC.blnPMConnected)
    End Sub

    Private Sub tsmTrainingPlans_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTrainingPlans.Click
        frmCC.LastButton = frmCC.conCCTab.TrainingPlans
        frmCC.ShowDialog()
        CloseCC(frmCC.blnPMConnected)
    End Sub


    Private Sub tsmRowingLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRowingLog.Click
        frmCC.LastButton = frmCC.conCCTab.RowingLog
        frmCC.ShowDialog()
        CloseCC(frmCC.blnPMConnected)
    End Sub

    Private Sub tsmUserSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmUserSettings.Click
        frmCC.LastButton = frmCC.conCCTab.UserSettings
        frmCC.ShowDialog()
        CloseCC(frmCC.blnPMConnected)
    End Sub

    Private Sub tsmSystemSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSystemSettings.Click
        frmCC.LastButton = frmCC.conCCTab.SystemSettings
        frmCC.ShowDialog()
        CloseCC(frmCC.blnPMConnected)
    End Sub

    Private Sub tsmInternet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInternet.Click
        frmCC.LastButton = frmCC.conCCTab.Internet
        frmCC.ShowDialog()
        CloseCC(frmCC.blnPMConnected)
    End Sub


#End Region

#Region "Coaching Clinic"

    'An event that gets raised when we press the button "Promtly request the help of a Professional Coach"
    Private Sub tsbCoachingClinic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCoachingClinic.Click
        'Disable buttons below the toolbar
        EnableRowingButtons(False, False)
        ' After RunCoachingClinic returns, the main window is raised, activated and focused so
        ' that it regains input.
        CoachingClinicSession.GetInstance.RunCoachingClinic()
        BringToFront()
        Activate()
        Focus()
    End Sub
#End Region

#Region "Help"
    ''' <summary>
    ''' The toolbar button and the menu item both open the same welcome help topic.
    ''' </summary>
    Private Sub tsbHelp_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbHelp.ButtonClick
        LaunchContextHelp("WelcometoRowProHelp")
    End Sub
    Private Sub tsmRowProHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRowProHelp.Click
        LaunchContextHelp("WelcometoRowProHelp")
    End Sub

#End Region

#Region "Help Menu Items"
    Private Sub tsmActivationManager_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmActivationManager.Click
        Dim frmActivMgr As New frmActivationManager
        ' An Abort result from the activation manager closes the main window through FormClosing.
        ' Any other result leaves the program running.
        If frmActivMgr.ShowDialog(frmActivationManager.Source.Menu) = Windows.Forms.DialogResult.Abort Then
            Me.Close()
        End If
    End Sub
    Private Sub tsmRowProWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRowProWebsite.Click
        LaunchWebsite("http://www.vendor.example/")
    End Sub
    Private Sub tsmSystemInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSystemInfo.Click
        Dim frm As New dlgSystemInfo
        frm.ShowDialog()
    End Sub
    Private Sub tsmAboutRowPro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAboutRowPro.Click
        Dim frmAbout As New frmAbout
        frmAbout.ShowDialog()
    End Sub
#End Region

#Region "Stopping A Row"
    Private Sub tsbStopRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStopRow.Click
        ' Sessions whose origin is the internet are ended by withdrawing from the race server.
        ' Every other origin asks the display mediator to stop the row.
        If clsSession.Origin = SessionOrigin.Internet Then
            RaceServerConnection.Withdraw()
        Else
            frmDisplayMediator.StopRow()
        End If
    End Sub
#End Region

#Region "Closing"
    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Show the evaluation feedback when closing an unpurchased edition
        If RowProLicense.GetInstance.IsPurchasedEdition = False And blnRaiseCallbackError = False Then
            If blnRowingLog = True Then
            Else
                Dim frm As New frmResPrompt
                frm.btnSettings.Visible = False
                ' Positions are derived from the fixed 470 by 350 size. The OK button sits 40
                ' pixels above the bottom edge and 24 from the right, the prompt is 454 wide and
                ' 254 high, and the hidden checkbox sits 12 pixels lower than the OK button's top.
                frm.Width = 470
                frm.Height = 350
                frm.btnOK.Top = frm.Height - frm.btnOK.Height - 40
                frm.btnOK.Left = frm.Width - frm.btnOK.Width - 24
                frm.rtbPrompt.Width = frm.Width - 16
                frm.rtbPrompt.Height = frm.Height - 96
                frm.rtbPrompt.Visible = True
                frm.chkShowAgain.Top = frm.Height - frm.btnOK.Height - 28
                frm.chkShowAgain.Visible = False
                frm.TopMost = False
                frm.Text = MLString.ml_string(954, "Evaluation Feedback")
                frm.BackColor = Color.White
                ' The content is RTF taken from GlobalStrings. The form is shown modally, owned by
                ' the main window, and disposed right after, because a form shown with ShowDialog
                ' is not disposed on close.
                frm.rtbPrompt.Rtf = GlobalStrings.GetInstance().EvaluationFeedback
                frm.ShowDialog(Me)
                frm.Dispose()
            End If
        End If


        ' This step is guarded because objInRowControl exists only in normal mode. The control is
        ' disabled first, then the ergs are uncoupled.
        If blnRowingLog = False Then
            objInRowControl.Enabled = False
            UncoupleErgs()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs the program in one of two ways. In logbook mode it prepares config, database and user,
    ''' shows the logbook form modally and returns before the Try. Otherwise the Try performs
    ''' startup in a fixed order, and the Finally block writes the license, disconnects the net
    ''' server, shows any cached callback error and calls Application.Exit. It does this on every
    ''' path through the Try, including an early Exit Sub.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Parameters() As typParameters

        If blnRowingLog = True Then
            Dim frm As New frmRowingLog
            ' The main window is hidden so that only the logbook dialog is visible.
            Me.Hide()
            ' Closing the Logbook ends the program while this Load is still running; Mono can end
            ' it then only for a window that is not minimized, as the designer starts this one.
            Me.WindowState = Windows.Forms.FormWindowState.Normal
            Config = New clsConfig
            ml_UpdateControls()
            CloseSplashScreen()
            ' Both modes upgrade the database before the user object is created.
            db.UpgradeDatabase(True)
            Dim licType As Integer = RowProLicense.GetInstance().LicenseType
            clsUser = New User()

            ' ShowDialog blocks here until the logbook closes, and Exit Sub then skips all normal
            ' startup.
            frm.ShowDialog()

            Exit Sub
        End If

        Try

            Dim objAs As ArrayList
            Dim RunActivWizard As Boolean

            ' Starts as True. RunOnceCode receives it ByRef and clears it when it has already
            ' shown the activation manager during an upgrade, which suppresses the second prompt
            ' below.
            RunActivWizard = True

            ' Config is created first because most later steps read it.
            Config = New clsConfig

            ' Broadcasts language change on Win 2K+ Dialogs
            MlRuntime.MlRuntime.BroadcastLanguageChanged()

            ' Hook up events for when the connection status changes
            AddHandler InternetConnection.Status_Changed, AddressOf InternetConnection_Status_Changed
            ' Handlers are attached before the remaining startup steps, so status changes raised
            ' during them reach the tray icons.
            AddHandler InternetConnection.Change_Connecting_Icon, AddressOf InternetConnection_Change_Connecting_Icon
            AddHandler NetServerConnection.Status_Changed, AddressOf NetServerConnection_Status_Changed
            AddHandler NetServerConnection.Change_Connecting_Icon, AddressOf NetServerConnection_Change_Connecting_Icon

            ' The database is upgraded before the license migration in RunOnceCode.
            db.UpgradeDatabase(True)
            ' Free Tryout in the activation manager reads the PM's label through the mediator.
            frmDisplayMediator = Rowpro.Realtime.Interop.DisplayMediatorM.Instance()
            ' Checking the version number for each fix or version upgrade. Also checks license type etc
            If Not RunOnceCode(RunActivWizard) Then
                Me.Close() 'RowPro advised to close.
                Exit Sub
            End If

            ' Check for the Ctrl key held down at startup
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                ' Holding Ctrl at startup overrides the stored resolution setting with the fixed
                ' value shown.
                Config.Resolution = "7"
            End If

            ' Layout 0 is treated as no layout selected. Layout 1 is cleared and made active, so
            ' the GetAssignments call further down reads layout 1 in that case.
            If Config.ActiveRowerLayout = 0 Then
                Config.ErgFloorPlan.Clear(1)
                Config.ActiveRowerLayout = 1
            End If

            If RunActivWizard Then
                Dim frmActivMgr As New frmActivationManager
                ' Home, school and gym editions see the activation manager only when their license
                ' is expiring soon. Every other license type sees it on each start. The splash
                ' screen is closed in every branch before any dialog appears.
                Select Case RowProLicense.GetInstance.LicenseType
                    ' Purchased editions only show the activation manager when the license expires soon
                    Case RowProLicense.LicenseTypeOf.HomeEdition, RowProLicense.LicenseTypeOf.SchoolEdition, RowProLicense.LicenseTypeOf.GymEdition
                        If RowProLicense.GetInstance.ExpiryType = RowProLicense.ExpiryTypeOf.ExpiringSoon Then
                            CloseSplashScreen()
                            frmActivMgr.ShowDialog(frmActivationManager.Source.Startup)
                        Else
                            CloseSplashScreen()
                        End If
                    Case Else
                        CloseSplashScreen()
                        frmActivMgr.ShowDialog(frmActivationManager.Source.Startup)
                End Select
            Else
                CloseSplashScreen()
            End If

            ' Load Image X
            RegisterImgX()

            ' DoEvents lets pending paint and input messages run after the splash screen and
            ' dialogs close.
            System.Windows.Forms.Application.DoEvents()


            clsUser = New User()
            clsSession = New clsSessionA()

            ' With the last-user login setting, the saved login name is looked up and a DBNull
            ' result maps to user 0. For example, a login that no longer exists gives user 0. Any
            ' other login setting selects user 0 directly.
            If Config.Login = clsConfig.LoginType.LastUser Then
                Parameters = db.AddParameterToArray(Parameters, "@Login", Config.LastLogin, 0)
                clsUser.SetCurrentUser(CInt(IIf(IsDBNull(db.GetInteger(db.sqlRowProLoginDuplicateCheck, Parameters)), 0, db.GetInteger(db.sqlRowProLoginDuplicateCheck, Parameters))))
            Else
                clsUser.SetCurrentUser(0)
            End If

            ' The net server connection type is forced to on-demand on every start, whatever value
            ' was saved.
            If Not Config.NSConnection = clsConfig.ConnectionType.Demand Then
                Config.NSConnection = clsConfig.ConnectionType.Demand
            End If

            ' Both menu items are shown only when AvailableFromVersion reports that version 2.2 is
            ' available.
            tsmIndoorRowerLayout.Visible = modGlobal.AvailableFromVersion("2.2")
            tsmRowerThemes.Visible = modGlobal.AvailableFromVersion("2.2")

            objAs = New ArrayList
            objAs = Config.ErgFloorPlan.GetAssignments(Config.ActiveRowerLayout)
            ' With no saved StartUpMode, the mode follows the floor plan: no assignments give
            ' single-erg and any assignment gives multi-erg. A saved value selects multi-erg only
            ' when it equals the MultiErg name exactly; any other text falls back to single-erg.
            If String.IsNullOrEmpty(Config.StartUpMode) Then
                If objAs.Count = 0 Then
                    SetMode(ErgMode.SingleErg)
                Else
                    SetMode(ErgMode.MultiErg)
                End If
            Else
                If (Config.StartUpMode = ErgMode.MultiErg.ToString) Then
                    SetMode(ErgMode.MultiErg)
                Else
                    SetMode(ErgMode.SingleErg)
                End If
            End If
            tsmShowSidebar.Visible = False

            ' The COM port is handed to the mediator before the window is shown.
            frmDisplayMediator.SetCommPort(Config.ComPort)

            Me.WindowState = Windows.Forms.FormWindowState.Maximized
            Me.Show()
            ' The help, error and setup-finished callbacks are registered only after the window is
            ' visible. The setup-finished command receives frmLoading.
            frmDisplayMediator.SetHelpCallback(New uclShowHelpCommand())
            frmDisplayMediator.SetErrorCallback(New uclErrorCommand())
            frmDisplayMediator.SetSetupFinishedCallback(New uclHideLoadingCommand(frmLoading))

            ' Init is called before Show, and DoEvents then lets the control paint before the Just
            ' Row session starts.
            objInRowControl.Init()
            objInRowControl.Show()
            Application.DoEvents()


            ' Catch Up to Just Row Mode
            JustRowSession.GetInstance.RunJustRow()
            SetWindowTitle(MainForm, "")

            ' Run is the last startup step. When it returns, the window is hidden and control
            ' falls to Finally, which exits the application.
            InRow.InRowControl.Run()

            Me.Hide()

            System.Windows.Forms.Application.DoEvents()
        Catch ex As NullReferenceException
            ' Null reference errors are tagged with a fixed source name before they are displayed.
            ' All other exceptions are shown as thrown, and both paths end in Finally.
            ex.Source = "RowPro Realtime System"
            DisplayError("modGlobal:ThreadStart", ex, True)
        Catch ex2 As Exception
            DisplayError("modGlobal:ThreadStart", ex2, True)
        Finally
            ' Update license file to reflect exit
            RowProLicense.GetInstance.UpdateBeforeExit()
            ' Disconnect the Net Server
            NetServerConnection.Disconnect()

            ' Display error that we cached because it was triggered on non-UI thread
            If blnRaiseCallbackError Then
                ' Errors raised on non-UI threads were cached in errCallbackError. Its source,
                ' module, location and message fill the shared error form here.
                frmError.lblErrorIcon.ImageIndex = 0
                frmError.txtSource.Text = errCallbackError.Source
                frmError.txtModule.Text = errCallbackError.ModuleName
                frmError.txtLocation.Text = errCallbackError.Location
                ' The template puts the original message first, then two line breaks, then the
                ' closing notice. For example, a cached message "Timeout" is shown as "Timeout", a
                ' blank line, and the notice.
                frmError.txtMessage.Text = String.Format(MLString.ml_string(955, "{1}{0}{0}The RowPro application has closed."), ControlChars.CrLf, errCallbackError.Message)

                frmError.ShowDialog()
                frmError.Dispose()
            End If

            ' Application.Exit runs on every path through the Try, including early exits and
            ' caught errors.
            Application.Exit()

        End Try

    End Sub

    Private Sub frmMain_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        ' The help topic follows the mediator's current context. Unknown contexts fall back to the
        ' welcome topic, as the toolbar button does.
        Select Case frmDisplayMediator.GetHelpContext()
            Case Rowpro.Realtime.Interop.DisplayMediatorM.HelpContext.Concept2Help
                LaunchContextHelp("Using_the_coaching_clinic")
            Case Rowpro.Realtime.Interop.DisplayMediatorM.HelpContext.InRowDisplayHelp
                LaunchContextHelp("UsingtheIn-RowDisplay")
            Case Rowpro.Realtime.Interop.DisplayMediatorM.HelpContext.RaceLobbyHelp
                LaunchContextHelp("Starting_an_online_session")
            Case Else
                LaunchContextHelp("WelcometoRowProHelp")
        End Select

    End Sub

    Public Sub EnableRowingButtons(ByVal Enable As Boolean, ByVal Racing As Boolean)
        ' On Error Resume Next lets every remaining step run even if one control or the net server
        ' instance fails. The Racing flag is stored on the net server connection together with the
        ' button state.
        On Error Resume Next

        ' We disable the buttons while new race details load in the background
        NetServerConnection.GetInstance().Racing = Racing

        tsbMode.Enabled = Enable
        tsbCoachingClinic.Enabled = Enable
        tsbControlCenter.Enabled = Enable
        tsbHelp.Enabled = Enable
        tsbSessionSetup.Enabled = Enable

        ' Invalidate repaints each button and the strip with its new enabled state, and the
        ' DoEvents at the end processes those paints before returning.
        tsbMode.Invalidate()
        tsbCoachingClinic.Invalidate()
        tsbControlCenter.Invalidate()
        tsbHelp.Invalidate()
        tsbSessionSetup.Invalidate()
        tlsMain.Invalidate()

        ' If Control Center is displaying but not enabled, then
        ' check if it is within a critical process we can't stop
        If frmCC.Visible Then
            JustRowSession.GetInstance.AllowAbort()
        ElseIf frmSS.Visible Then
            frmSS.AbortRow = True
        End If
        Application.DoEvents()
    End Sub

    Public Sub EnableNonRowingButtons(ByVal Enable As Boolean)
        ' This is the counterpart for the exit and stop buttons, with the same resume-on-error
        ' behaviour and immediate repaint.
        On Error Resume Next
        ' We disable the buttons while new race details load in the background
        tsbExitRowPro.Enabled = Enable
        tsbStopRow.Enabled = Enable

        tsbExitRowPro.Invalidate()
        tsbStopRow.Invalidate()
        tlsMain.Invalidate()

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Migrates the license file in version steps and returns False only when the user declines the
    ''' Product Key update. Each step writes its new version only after it finishes, so a later
    ''' start resumes at the first unfinished step. For example, a stored "2.002" runs only the
    ''' 2.302 step.
    ''' </summary>
    Public Function RunOnceCode(ByRef RunActivWizard As Boolean) As Boolean
        'This Code should be run once and only on initial installation or an upgrade.
        Dim Version As Decimal
        Dim VersionString As String

        ' The dot is replaced with the current culture's currency decimal separator before
        ' IsNumeric and CDec. Under a comma culture, "2.001" becomes "2,001" and parses as 2.001.
        VersionString = Replace(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.Version, 50), ".", System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)
        If Not IsNumeric(VersionString) Then
            Version = 0
        Else
            Version = CDec(VersionString)
        End If
        ' A missing or non-numeric version is treated as a fresh install. Unpurchased editions are
        ' set to NewLocked, and the version is seeded to 1.70 so that all following steps run.
        If Version = 0 Then
            If Not RowProLicense.GetInstance().IsPurchasedEdition Then
                LicenseInfo.SetLFString(PPP_Definitions.CharacterField.LicenseType, "NewLocked")
            End If
            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.Version, "1.70")
            Version = 1.7
        End If

        ' Only home, school and gym licenses are prompted here; other types just move to 2.001.
        ' Answering No returns before the version is written, so the question repeats on the next
        ' start.
        If Version < 2.001 Then
            Dim blnRunWizard As Boolean
            blnRunWizard = False
            CloseSplashScreen()
            Dim strMessage, strTitle As String
            Select Case RowProLicense.GetInstance.LicenseType
                Case RowProLicense.LicenseTypeOf.HomeEdition, RowProLicense.LicenseTypeOf.SchoolEdition, RowProLicense.LicenseTypeOf.GymEdition
                    strTitle = MLString.ml_string(962, "Version 2.0 Upgrade")
                    strMessage = String.Format(MLString.ml_string(1267, "Vendor Software needs to update your Product Key to enable you to run this version of RowPro.  Please run the Activation Wizard now and click Activate to get an updated Product Key.  You will need your Login and Password created when you purchased RowPro.  Please contact info@vendor.example if you need assistance.{0}{0}Click Yes to open the Activation Wizard now.{0}Click No to close RowPro if you prefer to update your Product Key later."), ControlChars.CrLf)
                    blnRunWizard = True
            End Select
            If blnRunWizard Then
                If Messaging.MessageBox(strTitle, strMessage, Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                    ' Yes recreates the license file and shows the activation manager. It then
                    ' clears RunActivWizard so Load does not show the manager again, and rereads
                    ' the license type for the steps below.
                    RowProLicense.GetInstance.CreateLicenceFile()
                    Dim frm As New frmActivationManager()
                    frm.ShowDialog(frmActivationManager.Source.Startup)
                    RunActivWizard = False
                    RowProLicense.GetInstance.GetLicenseType()
                Else
                    Return False
                End If
            End If
            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.Version, "2.001")
            Version = 2.001
        End If


        If Version < 2.002 Then
            Dim blnSetPurchased As Boolean
            blnSetPurchased = False
            ' Evaluation licenses get an expiry 20 days from now. Every other type has its expiry
            ' date set to Date.MinValue and its expiry days set to 0. The numeric user field is
            ' reset to 0 for all types.
            Select Case RowProLicense.GetInstance.LicenseType

                ' Let the home, school, gym licenses be purchased licenses by default
                Case RowProLicense.LicenseTypeOf.Evaluation

                    LicenseInfo.SetLFDate(PPP_Definitions.DateField.ExpiryDate, DateAdd(DateInterval.Day, 20, Now))
                    LicenseInfo.SetLFNumber(PPP_Definitions.NumberField.ExpiryDays, 20)
                Case Else
                    LicenseInfo.SetLFDate(PPP_Definitions.DateField.ExpiryDate, Date.MinValue)
                    LicenseInfo.SetLFNumber(PPP_Definitions.NumberField.ExpiryDays, 0)
            End Select
            LicenseInfo.SetLFNumber(PPP_Definitions.NumberField.VAR_UDEF_NUM_5, 0)
            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.Version, "2.002")
            Version = 2.002

        End If

        If Version < 2.302 Then
            ' CopyFromBeta(False) runs once, for any stored version below 2.302.
            CopyFromBeta(False)
            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.Version, "2.302")
            Version = 2.302
        End If

        Return True

    End Function

    Public Sub RunAsRowingLog()
        Dim strArg As String
        ' Every argument is checked for an exact match with "-L". A match turns on logbook mode
        ' and changes the product label; without a match the flag keeps its current value.
        For Each strArg In GetCommandLineArgs()
            If strArg = "-L" Then 'Run As RowingLog
                'Change the product
                blnRowingLog = True
                GlobalStrings.GetInstance().ProductLabel = "Concept2 Logbook"

            End If
        Next
    End Sub

    Private Sub tsmCustomRowStudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCustomRowStudio.Click
        Dim frm As New FrmSessionList()
        frm.ShowDialog()
        ' The dialog is modal, and DoEvents afterwards lets the main window repaint where the
        ' dialog was.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub tsmPaceBoatStudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPaceBoatStudio.Click
        Dim frm As New FrmBoatList()
        frm.ShowDialog()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub tsmRowerThemes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRowerThemes.Click
        Dim frm As New frmThemeList()
        frm.ShowDialog()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub tsmIndoorRowerLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIndoorRowerLayout.Click
        Dim frm As New frmErgFloorPlan
        frm.ShowDialog()
        ' The layout dialog is disposed explicitly because ShowDialog does not dispose it. The
        ' Just Row prompt is suppressed before CloseCC(False) is called.
        frm.Dispose()
        JustRowSession.GetInstance.SuppressPrompt = True 'Go back to the start screen
        CloseCC(False)
    End Sub

#Region "Internet Connection"
    Private Sub InternetConnection_Status_Changed(ByVal Status As InternetConnection.ConnectionStatus, ByVal StatusText As String, ByVal HasChanged As Boolean)
        ' Callback function in the UI thread. Required to prevent cross-threading invalidations in VS.NET

        If InvokeRequired Then
            Dim d As New InternetConnection_Status_ChangedCallback(AddressOf InternetConnection_Status_Changed)
            Invoke(d, New Object() {Status, StatusText, HasChanged})

        Else
            ' The tooltip text is updated on every call, but the balloon and icon change only when
            ' HasChanged is set. The None status clears the icon without showing a balloon.
            nfiWS_Connection.Text = StatusText

            If HasChanged Then
                Select Case Status
                    Case InternetConnection.ConnectionStatus.Connected
                        nfiWS_Connection.ShowBalloonTip(0, MLString.ml_string(1269, "Connected"), MLString.ml_string(1270, "You are successfully connected to the Oarbits server."), ToolTipIcon.Info)
                        nfiWS_Connection.Icon = My.Resources.WS_Connected
                    Case InternetConnection.ConnectionStatus.Connecting
                        nfiWS_Connection.ShowBalloonTip(0, MLString.ml_string(1271, "Connecting..."), MLString.ml_string(1272, "Attempting to connect to the Oarbits server."), ToolTipIcon.Info)
                        nfiWS_Connection.Icon = My.Resources.WS_Connecting1
                    Case InternetConnection.ConnectionStatus.Verifying
                        nfiWS_Connection.ShowBalloonTip(0, MLString.ml_string(1271, "Connecting..."), MLString.ml_string(1889, "RowPro is connecting to the Oarbits server."), ToolTipIcon.Info)
                        nfiWS_Connection.Icon = My.Resources.WS_Connecting1
                    Case InternetConnection.ConnectionStatus.NotConnected
                        nfiWS_Connection.ShowBalloonTip(0, MLString.ml_string(1890, "Unable to Connect"), String.Format(MLString.ml_string(1891, "You are unable to connect to the Oarbits server.{0}{0}Please right-click on the icon below for options."), ControlChars.CrLf), ToolTipIcon.Warning)
                        nfiWS_Connection.Icon = My.Resources.WS_NotConnected
                    Case InternetConnection.ConnectionStatus.None
                        nfiWS_Connection.Icon = Nothing
                End Select
                Me.Refresh() 'show balloontip BugFix 1220
            End If
        End If


    End Sub

    Private Sub NetServerConnection_Status_Changed(ByVal Status As NetServerConnection.ConnectionStatus)
        Try
            ' Callback is made in the NetClient class so call directly
            tsmRS_Disconnect.Text = MLString.ml_string(424, "Connect")
            tsmRS_Disconnect.Tag = "Not Connected"

            Select Case Status
                Case NetServerConnection.ConnectionStatus.Connected
                    nfiRS_Connection.Text = MLString.ml_string(1892, "Online Rowing Server Connection Status: Connected")
                    nfiRS_Connection.ShowBalloonTip(0, MLString.ml_string(1269, "Connected"), MLString.ml_string(1893, "You are successfully connected to the Online Rowing server."), ToolTipIcon.Info)
                    nfiRS_Connection.Icon = My.Resources.RS_Connected
                    tsmRS_Disconnect.Text = MLString.ml_string(2001, "Disconnect")
                    tsmRS_Disconnect.Tag = "Connected"

                Case NetServerConnection.ConnectionStatus.RegisterFailed
                    nfiRS_Connection.Text = MLString.ml_string(1894, "Online Rowing Server Connection Status: Unregistered")
                    nfiRS_Connection.ShowBalloonTip(0, MLString.ml_string(1895, "Not Registered"), MLString.ml_string(1896, "You are not a registered Online Rowing User.  Please go to the Oarbits section of the RowPro Control Center and register yourself for Online Rowing."), ToolTipIcon.Info)
                    nfiRS_Connection.Icon = My.Resources.RS_NotConnected

                Case NetServerConnection.ConnectionStatus.Connecting
                    nfiRS_Connection.Text = MLString.ml_string(1897, "Online Rowing Server Connection Status: Connecting...")
                    nfiRS_Connection.ShowBalloonTip(0, MLString.ml_string(1271, "Connecting..."), MLString.ml_string(1898, "Connecting to the Online Rowing server."), ToolTipIcon.Info)
                    nfiRS_Connection.Icon = My.Resources.RS_Connecting1

                Case NetServerConnection.ConnectionStatus.ConnectFailed
                    nfiRS_Connection.Text = MLString.ml_string(1899, "Online Rowing Server Connection Status: Unable to Connect")
                    nfiRS_Connection.ShowBalloonTip(0, MLString.ml_string(1890, "Unable to Connect"), String.Format(MLString.ml_string(1900, "You are unable to connect to the Online Rowing server.{0}{0}Please right-click on the icon below for options."), ControlChars.CrLf), ToolTipIcon.Warning)
                    nfiRS_Connection.Icon = My.Resources.RS_NotConnected

                Case NetServerConnection.ConnectionStatus.LostConnection
                    nfiRS_Connection.Text = MLString.ml_string(1901, "Online Rowing Server Connection Status: Lost Connection")
                    nfiRS_Connection.ShowBalloonTip(0, MLString.ml_string(1902, "Lost Connection"), String.Format(MLString.ml_string(1903, "You have lost the connection to the Online Rowing server.{0}{0}Please right-click on the icon below for options."), ControlChars.CrLf), ToolTipIcon.Info)
                    nfiRS_Connection.Icon = My.Resources.RS_NotConnected

                Case NetServerConnection.ConnectionStatus.NotConnected
                    nfiRS_Connection.Text = MLString.ml_string(2000, "Online Rowing Server Connection Status: Not Connected")
                    nfiRS_Connection.ShowBalloonTip(0, MLString.ml_string(422, "Not Connected"), String.Format(MLString.ml_string(1999, "You are not connected to the Online Rowing server.{0}{0}Please right-click on the icon below for options."), ControlChars.CrLf), ToolTipIcon.Info)
                    nfiRS_Connection.Icon = My.Resources.RS_NotConnected
            End Select
            Me.Refresh() 'show balloontip BugFix 1220
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InternetConnection_Change_Connecting_Icon(ByVal Icon As Drawing.Icon)

        ' Replaces the tray icon with whatever icon the connection object supplies, independently
        ' of the status handler.
        nfiWS_Connection.Icon = Icon

    End Sub

    Private Sub NetServerConnection_Change_Connecting_Icon(ByVal Icon As Drawing.Icon)

        nfiRS_Connection.Icon = Icon

    End Sub
#End Region


    Private Sub tsmRS_Troubleshooter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRS_Troubleshooter.Click
        Dim frm As New frmRaceServerTroubleshooter
        ' The troubleshooter dialog is modal and owned by the main window.
        frm.ShowDialog(Me)


    End Sub

    Public Sub EnableChat(ByVal Enable As Boolean)
        ' Only switches the enabled state of the chat menu item.
        tsmRS_Chat.Enabled = Enable
    End Sub

    Private Sub tsmRS_Chat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRS_Chat.Click

        NetServerConnection.DisplayForm(Nothing)

    End Sub

    Private Sub tsmRS_Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRS_Disconnect.Click

        ' The tag comes from NetServerConnection_Status_Changed. "Connected" disconnects, and any
        ' other value, such as the default "Not Connected", connects.
        Dim state = sender.Tag
        If state = "Connected" Then
            NetServerConnection.Disconnect()
        Else
            NetServerConnection.Connect()
        End If

    End Sub

    Private Sub tsmWS_Troubleshooter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmWS_Troubleshooter.Click
        Dim frm As New frmInternetTroubleshooter
        ' The internet troubleshooter is likewise modal and owned by the main window.
        frm.ShowDialog(Me)


    End Sub

End Class
