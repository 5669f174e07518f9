Imports System.Object
Imports DCOM = Microsoft.VisualBasic
Imports System.Security.Principal 'Also references System.Security assembly for SecurityException class
Imports System.Threading
Imports Rowpro.Realtime.Interop

Module modGlobal

    ' The base name of the mutex used to identify the
    ' application globally; the domain and user account name
    ' are appended to this when the mutex is created.
    Const PREVIOUS_INSTANCE_MUTEXBASE As String = "RowPro_89kjhwef987wk340_aiu89w4en-"

    Public frmError As New frmError
    Private frmActivationWizard As New frmActivationWizard

    ' The reference to the Discovery Object in seperate project.
    Public WithEvents frmDisplayMediator As Rowpro.Realtime.Interop.DisplayMediatorM

    ' Used to temporarily disable discovery during Wizard for Speed
    Dim blnStartDiscovery As Boolean = False

    ' Main Program
    ' ----------------------------------------------------------------------------------------
    Sub Main()

        ' Set the global scale setting based on the monitor resolution.
        ' This will be used in the OnLoad event for each form and control.
        decScale = GetScale(frmActivationWizard)


        Dim bPreviousInstance As Boolean
        Dim dpAppMutex As System.Threading.Mutex
        Dim strUser As String
        Dim objParameters() As typParameters


        ' Start LogBook in Rowing Log mode if -L is in the command line
        RunAsRowingLog()

        ' Get a name based on the current user's DOMAIN_NAME\user_name
        strUser = ""
        Try
            strUser = WindowsIdentity.GetCurrent().Name.Replace("\", "_")

        Catch ex As System.Security.SecurityException
            Dim strMessage As String
            strMessage = "You appear to be running the EXE from a network share." & vbNewLine
            strMessage += "In this case the application is running in restricted security mode and remoting is disabled." & vbNewLine
            strMessage += "To fix this, copy the exe to your local PC or grant ControlPrincipal rights to the mapped drive [using the .NET MMC Snapin]."
            MessageBox.Show(strMessage, "MyApp", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' Without a user name the per-user mutex cannot be built, so startup stops before any
            ' licence or database work.
            Exit Sub

        End Try


        ' Attempt to create (or open) a system-wide mutex with ownership initially set.
        ' (The system-wide namespace is optional and is specified using the 'GLOBAL\' prefix.
        ' If not specified, the namespace is the application (user)'s domain.
        dpAppMutex = New System.Threading.Mutex(True, PREVIOUS_INSTANCE_MUTEXBASE & strUser)

        ' If the mutex was not already created, we are the first instance; if
        ' the call times out we are subsequent instance.
        bPreviousInstance = Not (dpAppMutex.WaitOne(1, True))

        ' If we are not the initial instance, exit the process with an error, similarly
        ' to what happens with many current Windows applications.
        If bPreviousInstance = True Then
            ' Close the splashscreen if we started RowProEngine from RowProGUI
            CloseSplashScreen()

            ' RowPro and Logbook modes share one mutex name, so for the same user either mode
            ' blocks the other.
            MsgBox("You may only run one instance of either RowPro or the Concept2 Logbook at any one time." & vbNewLine & vbNewLine & "If you cannot see RowPro or the Concept2 Logbook in your task list, then press CTRL-ALT-DEL and check to see if the RPEngine.exe process is running.", MsgBoxStyle.Exclamation, "Application Already Running")

            ' End the application.
            End

            ' Release the system-wide mutex.
            dpAppMutex.ReleaseMutex()

        End If

        ' Show the Logbook OR RowPro

        If blnRowingLog Then
            Dim frmRowingLog As New frmRowingLog

            LicenseInfo.GetLicenseFileHandle()

            ' Load the config file if it does not exist
            Config = New clsConfig

            ' Close the splashscreen if we started RowProEngine from RowProGUI
            CloseSplashScreen()

            ' Load the Logbook first
            db.GetConnection()
            db.UpgradeDatabase(True)                ' Upgrade if required

            frmDisplayMediator = DisplayMediatorM.Instance
            clsUser = New User                      ' Object to store current User information

            ' Show the Rowing Log now
            frmRowingLog.ShowDialog()

        Else

            Dim frmPrompt As frmResPrompt           ' Prompt the user

            Try
                Dim blnRunActivWizard As Boolean = True
                Dim strMessage As String
                Dim strTitle As String

                LicenseInfo.GetLicenseFileHandle()

                ' Load the config file if it does not exist
                Config = New clsConfig()

                ' RunOnceCode may show the Activation Wizard itself and then clears
                ' blnRunActivWizard so the wizard below is not shown a second time. If the user
                ' cancels its prompt, the process ends inside it.
                Call RunOnceCode(blnRunActivWizard)

                'The performance reporting application can check for the Ctrl key down at start,
                'and set the resolution accordingly at startup.
                If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                    Config.Resolution = "7"
                End If

                ' This runs before the licence-type check below, so that check sees the licence
                ' state after any deactivation. An expiry equal to the current time already counts
                ' as expired.
                If LicenseInfo.GetLicenseType = LicenseInfo.LicenseType.SchoolEdition And LicenseInfo.GetLFDate(PPP_Definitions.DateField.VAR_EXPIRY_DATE) <= DCOM.Now Then
                    LicenseInfo.DeactivateLicense()
                    strTitle = "Your Product Key has Expired"
                    strMessage = "The Product Key in this copy of RowPro has expired and RowPro has been Deactivated." & vbNewLine & vbNewLine & "Please contact your School's RowPro Administrator to reactivate RowPro."
                    MsgBox(strMessage, MsgBoxStyle.OkOnly, strTitle)

                End If

                ' The wizard is offered only for licence types other than Home, School and
                ' ReducedFunctionality, and only if RunOnceCode did not already show it. The run
                ' counter is raised by 1 only on this path.
                If LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.HomeEdition And LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.SchoolEdition And LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.ReducedFunctionality And blnRunActivWizard Then
                    ' Close the splashscreen if we started RowProEngine from RowProGUI
                    CloseSplashScreen()
                    frmActivationWizard.ShowDialog()
                    LicenseInfo.UpdateRowProRuns(1)
                End If

                ' Register Atalasoft Obfusk code
                RegisterImgX()
                Application.DoEvents()

                db.GetConnection()

                ' The upgrade must come before the login lookup below, which queries the database.
                db.UpgradeDatabase(True)                ' Upgrade if required

                clsUser = New User                  ' Object to store current User information
                clsSession = New clsSessionA

                If Config.Login = clsConfig.LoginType.LastUser Then
                    ' Automatically login as the last user
                    If LicenseInfo.GetLicenseType = LicenseInfo.LicenseType.ReducedFunctionality Then
                        ' ReducedFunctionality always starts with user 0, even when last-user
                        ' login is configured.
                        clsUser.SetCurrentUser(0)
                    Else
                        db.AddParameterToArray(objParameters, "@Login", Config.LastLogin, 0)
                        ' A DBNull result maps to user 0, the same as no login. When the result is
                        ' not null the query runs a second time to get the value.
                        clsUser.SetCurrentUser(IIf(IsDBNull(db.GetInteger(db.sqlRowProLoginDuplicateCheck, objParameters)), 0, db.GetInteger(db.sqlRowProLoginDuplicateCheck, objParameters)))
                    End If
                Else
                    ' Reset this user to make it necessary to login
                    clsUser.SetCurrentUser(0)
                End If


                ' frmDisplayMediator is declared WithEvents, so assigning it here attaches
                ' frmDisplayMediator_OnFoundPM.
                frmDisplayMediator = DisplayMediatorM.Instance
                Application.DoEvents()
                Dim frm As clsFormula = New clsFormula()

                frmDisplayMediator.SetCommPort(Config.ComPort)
                Application.DoEvents()

                ' All callbacks are registered before Show below, so the display has them from its
                ' first frame.
                frmDisplayMediator.SetHelpCallback(New uclShowHelpCommand)
                frmDisplayMediator.SetCoachingClinicCallback(New uclShowCoachingClinicCommand)
                frmDisplayMediator.SetSessionSetUpCallback(New uclShowSessionCommand)
                frmDisplayMediator.SetControlCentreCallback(New uclShowControlCentreCommand)
                frmDisplayMediator.SetErrorCallback(New uclErrorCommand)
                frmDisplayMediator.SetSetupFinishedCallback(New uclHideLoadingCommand(frmLoading))
                frmDisplayMediator.AdjustFPS(New uclCheckFPS)

                ' Close the splashscreen if we started RowProEngine from RowProGUI
                CloseSplashScreen()

                ' OnFoundPM can create PMInfo too, so a new one is made only if none exists yet.
                If IsNothing(PMInfo) Then PMInfo = New clsPMInfo

                ' Start the Justrow Session
                clsJustRowSession.RunJustRow()

                ' This is set after SetCurrentUser so a logged-in user's full name is added to the
                ' title.
                SetWindowTitle()

                'Show the display mediator
                frmDisplayMediator.Show(New uclCloseApplicationCommand)

            Catch ex As NullReferenceException
                ' Only null-reference errors get their Source replaced with this label; other
                ' exceptions keep their own.
                ex.Source = "RowPro Realtime System"
                DisplayError("modGlobal:ThreadStart", ex, True)
            Catch ex As Exception
                DisplayError("modGlobal:ThreadStart", ex, True)
            Finally
                ' The Finally block runs both after Show returns and after a caught exception.
                ' Feedback is shown only for licence types other than Home and School, and never
                ' after a callback error.
                If LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.HomeEdition And LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.SchoolEdition And Not blnRaiseCallbackError And Not blnRowingLog Then

                    frmPrompt = New frmResPrompt
                    frmPrompt.btnSettings.Visible = False
                    frmPrompt.Width = 470
                    frmPrompt.Height = 500

                    ' With the form at 470 x 500, a 23-pixel-high OK button gets Top = 500 - 23 -
                    ' 40 = 437 and sits 24 pixels from the right edge.
                    frmPrompt.btnOK.Top = frmPrompt.Height - frmPrompt.btnOK.Height - 40
                    frmPrompt.btnOK.Left = frmPrompt.Width - frmPrompt.btnOK.Width - 24

                    frmPrompt.rtbPrompt.Width = frmPrompt.Width - 16
                    frmPrompt.rtbPrompt.Height = frmPrompt.Height - 96
                    frmPrompt.rtbPrompt.Visible = True

                    frmPrompt.chkShowAgain.Top = frmPrompt.Height - frmPrompt.btnOK.Height - 28
                    frmPrompt.chkShowAgain.Visible = False

                    frmPrompt.TopMost = False
                    frmPrompt.Text = "Evaluation Feedback"
                    frmPrompt.BackColor = Color.White

                    frmPrompt.rtbPrompt.Rtf = conEvaluationFeedback
                    frmPrompt.ShowDialog()
                    frmPrompt.Dispose()

                End If

                ' uclCloseApplicationCommand.Execute also calls this; it is called here as well so
                ' the update happens on the exception path.
                LicenseInfo.UpdateBeforeExit()

                ' Logoff of RowChat
                Chat.Disconnect(False)

                ' Deal with OnNativeError
                If blnRaiseCallbackError = True Then
                    ' This reports the error held in errCallbackError when blnRaiseCallbackError
                    ' is set, after the feedback prompt has been skipped.
                    frmError.lblErrorIcon.ImageIndex = 0
                    frmError.txtSource.Text = errCallbackError.Source
                    frmError.txtModule.Text = errCallbackError.ModuleName
                    frmError.txtLocation.Text = errCallbackError.Location

                    frmError.txtMessage.Text = errCallbackError.Message & vbNewLine & vbNewLine & "The RowPro application has closed."

                    frmError.ShowDialog()
                    frmError.Dispose()
                End If

                ' Terminate the reference to the Discovery Object in seperate project.
                DisplayMediatorM.Terminate()

            End Try
        End If

        ' Keep the instance mutex alive for the lifetime of the application.
        GC.KeepAlive(dpAppMutex)

    End Sub


    ''' <summary>
    ''' Checks exactly the item at intIndex. An index outside 0 to Count - 1 (for example -1) leaves
    ''' every item unchecked.
    ''' </summary>
    Public Sub SelectOnlyOneListItem(ByVal objList As CheckedListBox, ByVal intIndex As Integer)
        Dim intItem As Integer

        For intItem = 0 To objList.Items.Count - 1
            If intIndex = intItem Then
                objList.SetItemCheckState(intItem, CheckState.Checked)
            Else
                objList.SetItemCheckState(intItem, CheckState.Unchecked)
            End If
        Next


    End Sub

    Private Sub CloseSplashScreen()
        ' Closes the splashscreen if rowprogui started the engine
        Dim lngSplashScreen As Integer
        Dim lngOK As Integer

        Try
            ' The first argument is expected to be the splash window handle. A non-numeric
            ' argument such as "-L" makes CInt throw, and the empty Catch ignores it.
            If UBound(System.Environment.GetCommandLineArgs) > 0 Then
                lngSplashScreen = CInt(System.Environment.GetCommandLineArgs(1))

                ' -16 = GWL_STYLE, &H8000000 = WS_DISABLED
                If clsAPI.IsWindow(lngSplashScreen) AndAlso (clsAPI.GetWindowLong(lngSplashScreen, -16) And &H8000000L) = 0 Then
                    ' 1024 is WM_USER. A disabled splash window gets no message and is not waited
                    ' on.
                    lngOK = clsAPI.PostMessage(lngSplashScreen, 1024, 0, 0)
                    Application.DoEvents()
                    'Wait until the Splash screen closes
                    Do While clsAPI.IsWindow(lngSplashScreen)
                        Thread.Sleep(50)
                    Loop
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the name of the last enabled and visible Panel among the form's direct children, or
    ''' "" if there is none. Nested panels are not searched.
    ''' </summary>
    Public Function GetCurrentPanel(ByVal objForm As Form) As String
        Dim objControl As Control

        GetCurrentPanel = ""

        For Each objControl In objForm.Controls
            If TypeOf objControl Is Panel Then
                If objControl.Enabled = True Then
                    If objControl.Visible = True Then
                        GetCurrentPanel = objControl.Name
                    End If
                End If
            End If
        Next

    End Function

    Private Sub RunAsRowingLog()
        ' Look for "-L" on the command line. This is sent by the IR2 Launcher application, 
        ' to run this application in a special mode for the Logbook only
        Dim strMyCommand As String
        Dim astrCommand() As String

        ' Find the performance report  layout file
        astrCommand = modGlobal.GetCommandLineArgs()
        For Each strMyCommand In astrCommand
            ' The match is exact and case-sensitive, so "-l" does not start Logbook mode.
            If strMyCommand = "-L" Then
                blnRowingLog = True
                strProductLabel = "Concept2 Logbook"
            End If
        Next

    End Sub

    Private Sub RunOnceCode(ByRef RunActivWizard As Boolean)
        ' This function handles changes that need to be processed once at first start after an Upgrade
        Dim decVersion As Decimal
        Dim strMessage As String
        Dim strTitle As String
        Dim blnRunOnce As Boolean
        Dim strValue As String

        ' The "." is swapped for the current culture's currency decimal separator so CDec parses
        ' it. For example, "1.706" becomes "1,706" under a comma culture.
        strValue = Replace(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.Version, 50), ".", System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)

        If Not IsNumeric(strValue) Then
            decVersion = 0
        Else
            decVersion = CDec(strValue)

        End If

        ' A missing or non-numeric version counts as 0 and is stamped as 1.70 before the upgrade
        ' steps below.
        If decVersion = 0 Then
            'Applies to the Alpha releases only. Newly purchased products have a Version set on the License File
            If LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.HomeEdition And LicenseInfo.GetLicenseType <> LicenseInfo.LicenseType.SchoolEdition Then
                LicenseInfo.SetLFString(PPP_Definitions.CharacterField.LicenseType, "NewLocked")
            End If
            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.Version, "1.70")
            decVersion = CDec(1.7)
        End If

        ' Each step raises decVersion to its own threshold, so the steps run in order. A licence
        ' file at 0 passes through every one of them.
        If CDbl(decVersion) < 1.706 Then
            blnRunOnce = False

            ' Close the splashscreen if we started RowProEngine from RowProGUI
            CloseSplashScreen()

            Select Case LicenseInfo.GetLicenseType
                Case LicenseInfo.LicenseType.HomeEdition, LicenseInfo.LicenseType.SchoolEdition
                    strTitle = "RowPro Product Key - Critical Update"
                    strMessage = "SolvoNix needs to update your Product Key to enable you to run this version of RowPro.  Please run the Activation Wizard now and click Activate to get an updated Product Key.  You will need your Login and Password created when you purchased RowPro.  Please contact info@vendor.example if you need assistance." & vbNewLine & vbNewLine & "Click OK to open the Activation Wizard now." & vbNewLine & "Click Cancel to close RowPro if you prefer to update your Product Key later."
                    blnRunOnce = True
                Case LicenseInfo.LicenseType.Evaluation, LicenseInfo.LicenseType.ReducedFunctionality
                    strTitle = "RowPro Evaluation Key - Critical Update"
                    strMessage = "SolvoNix needs to update your Evaluation Key to enable you to run this version of RowPro.  Please run the Activation Wizard now and click Evaluate to get an updated Evaluation Key.  Please contact info@vendor.example if you need assistance." & vbNewLine & vbNewLine & "Click OK to open the Activation Wizard now." & vbNewLine & "Click Cancel to close RowPro if you prefer to update your Evaluation Key later."
                    blnRunOnce = True
            End Select

            If blnRunOnce Then
                Select Case MsgBox(strMessage, MsgBoxStyle.OkCancel, strTitle)
                    Case MsgBoxResult.Ok
                        LicenseInfo.CreateLicenceFile()
                        frmActivationWizard.ShowDialog()
                        RunActivWizard = False
                        LicenseInfo.GetLicenseType()

                    ' Cancel, or any result other than OK, ends the process at once without saving
                    ' the new version.
                    Case Else
                        End
                End Select
            End If

            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.Version, "1.706")
            decVersion = 1.706
        End If

        If CDbl(decVersion) < 1.8 Then
            'New Codes
            ' The Product Key found contains a revoked PP_CEnum - so it is deactivated
            If InStr(",931017052,3694,27308,45656,45659,798187,3482122,4602887,11230752,11837832,15464576,16034186,16183352,23652217,32227342,35214032,36242202,48374811,51235031,58358326,61703347,62962563,63508145,65093239,70319422,71334909,73392681,80374102,81757054,100802141,105011102,131008015,131074562,137020393,137956990,138773017,141602271,143901321,147339376,148907843,149804275,154645376,174264829,178256011,181711911,189416554,194131323,196231531,198575038,199721181,200797663,200848750,202268699,202342668,205461957,206957119,255359060,258361461,263821161,264439354,266144999,270553107,271070780,272623283,273215669,275321582,280312282,283243066,284231783,309276851,319557855,319891077,324086970,327549098,330643673,334830892,336256564,345204431,352122730,356022112,356455685,373885416,379831501,390140240,397371933,408920257,410563191,417018307,418457790,418972831,420936489,422922241,426447588,432333866,438112987,453392206,458900340,463991922,473143534,475169987,482248458,485399962,489218152,504463214,505418499,509154270,511311791,515341712,520753142,522476553,528627806,530742922,537209176,542252253,546204302,547919293,550375397,551343264,552616851,553904646,556912371,576456966,591026418,593496387,595954314,596354189,599015131,599507632,601421052,603436241,603721097,604781960,606407191,608832338,608832339,610343939,611641207,619312743,637031022,640227056,657250664,661352238,668547194,672320666,672658505,676396302,684382127,690141451,693968102,696528342,724391859,725608270,731914496,739723519,740262445,746484291,749235297,753402822,762909919,772672738,776394882,781354051,790384181,793200198,793751021,797904776,799345342,804870339,809607454,810549989,812397831,824047773,829626345,830421781,839718926,843351135,845615624,854420211,854619215,861221881,869721335,870412422,870601623,872398403,872586208,872607896,876401831,879556831,887518785,906333442,913408168,930642232,932678593,944024058,945756820,946226482,946238380,970980967,976231154,978181222,983327181,994557453,999735138,1003556695,1011078739,1013800120,1014582694,1016737673,1017639028,1022171130,1065344410,1065853539,1074784287,1076952009,1079054354,1137941340,1138291902,1147822319,1152362325,1154693421,1157130643,1195908933,1200680266,1206610423,1210266565,1221000075,1258405102,1259290368,1266750916,1285769636,1285878289,1326051113,1339019213,1348371379,1348622313,1349144606,1350109482,1351460138,1357012415,1357964132,1393236483,1393316790,1396750784,1416226550,1466432113,1477303438,1478989542,1479357912,1487431102,1512205064,1529809106,1545227461,1546453576,1555345553,1555351678,1559702224,1594244054,1598630694,1603188694,1604027113,1606529167,1610951175,1615039209,1624877732,1648743268,1671103409,1689594611,1735305148,1736522560,1740297895,1742937824,1746073114,1747424363,1750487114,1755164850,1755992251,1758305866,1805479695,1806101580,1817997323,1862878577,1870052019,1874599635,1875014114,1878483653,1878992687,1880115333,1880184246,1887797834,1887837178,1889344449,1890497025,1937869161,1948052657,1954922439,1999349720,2001030641,2006202210,2014640398,2014669304,2024925816,2029505814,2067846257,2068396952,2082671517,2091392206,2091431977,2095248126,2132973579,", "," & LicenseInfo.GetPP_Cenum & ",", CompareMethod.Text) <> 0 Then
                LicenseInfo.DeactivateLicense()
                strTitle = "RowPro Product Key - Invalid"
                strMessage = "The Product Key in this copy of RowPro is invalid and has been Deactivated." & vbNewLine & vbNewLine & "Please contact assist@vendor.example for assistance."
                MsgBox(strMessage, MsgBoxStyle.OkOnly, strTitle)

                frmActivationWizard.ShowDialog()
                RunActivWizard = False
                LicenseInfo.GetLicenseType()

            End If

            ' The version is stored only after the check, so this step runs once per licence file.
            LicenseInfo.SetLFString(PPP_Definitions.CharacterField.Version, "1.800")
            decVersion = CDec(1.8)

        End If
    End Sub

    Function GetCommandLineArgs() As String()
        'Use this function to split the commandline into an array of Strings.
        'Register returns the string enclosed in quotes fromn the array of Strings
        Dim strDelimitor As String
        Dim astrCommand() As String
        Dim strCommand As String

        strDelimitor = " "
        strCommand = Command()
        ' Command() excludes the exe path. Splitting on single spaces breaks quoted arguments that
        ' contain spaces, and repeated spaces give empty entries.
        astrCommand = strCommand.Split(strDelimitor.ToCharArray)

        GetCommandLineArgs = astrCommand

    End Function

    Sub DisposeSession(ByRef objSession As Rowpro.Realtime.Interop.SessionM)
        ' Use this function to dispose of a session object

        If Not IsNothing(objSession) Then
            objSession.Dispose()

        End If

    End Sub

    Sub SetWindowTitle()
        ' Sets the window title after discovery or loading. This is used as Setup is finished.

        If Not IsNothing(frmDisplayMediator) Then
            ' Setup is finished
            ' Set the window title of the GUI to show the current release.
            If IsNothing(clsUser) Then
                ' The title shows the file's major.minor version, for example "(Version 4.2)".
                ' Beta copies show a fixed label instead.
                frmDisplayMediator.SetWindowTitle(LicenseInfo.GetWindowTitle() & IIf(blnBetaCopy, " (Beta 5)", " (Version " & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart & ")"))
            Else
                frmDisplayMediator.SetWindowTitle(LicenseInfo.GetWindowTitle() & IIf(blnBetaCopy, " (Beta 5)", " (Version " & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart & ") - " & clsUser.Fullname))
            End If
        End If
    End Sub
    Private Sub frmDisplayMediator_OnFoundPM() Handles frmDisplayMediator.OnFoundPM
        ' Setup is finished
        If IsNothing(PMInfo) Then PMInfo = New clsPMInfo

        ' The firmware prompt is only a warning; PMFound is still set to True below.
        If PMInfo.ValidPM = False Then
            Dim frmPrompt As New frmResPrompt

            frmPrompt.Text = "Unsupported " & PMInfo.PMLabel & " Firmware"
            frmPrompt.btnSettings.Visible = False

            frmPrompt.lblPrompt.Text = "The " & frmDisplayMediator.GetPMLabel() & " connected to RowPro is running an older version of Firmware that will not work with RowPro." & vbCrLf & vbCrLf & "You must upgrade your " & frmDisplayMediator.GetPMLabel() & " Firmware before using it with RowPro." & vbCrLf & vbCrLf & "Visit www.concept2.com to download the latest " & frmDisplayMediator.GetPMLabel() & " Firmware upgrade package."

            frmPrompt.ShowDialog()
            frmPrompt.Dispose()
        End If

        ' Enable the Start Workout button
        clsJustRowSession.PMFound = True

        ' Refresh the main screen
        Application.DoEvents()

    End Sub

    Public Sub StopDiscovery()
        ' Shuts down discovery to allow speedy access to admin menu
        If Not blnRowingLog Then
            frmDisplayMediator.StopDiscovery()
            ' The flag records that discovery was stopped, so StartDiscovery restarts it only in
            ' that case.
            blnStartDiscovery = True
            clsJustRowSession.PMFound = False
        End If

    End Sub

    Public Sub StartDiscovery()
        ' Restore the Discovery when the administration panel is closed.
        If Not blnRowingLog And blnStartDiscovery Then
            ' The current directory is reset to the application path before discovery restarts.
            System.IO.Directory.SetCurrentDirectory(dirAppPath)
            frmDisplayMediator.StartDiscovery()
        End If
        ' The flag is always cleared, so a second StartDiscovery call does nothing.
        blnStartDiscovery = False

    End Sub

    Public Class uclCloseApplicationCommand
        Inherits Rowpro.Realtime.Callback.CommandM

        Public Sub New()
        End Sub 'New

        Public Overrides Sub Execute()
            ' SuppressPrompt is set before UpdateBeforeExit runs on close.
            clsJustRowSession.SuppressPrompt = True
            LicenseInfo.UpdateBeforeExit()
        End Sub

    End Class ' uclCloseApplicationCommand


End Module
