' Holds the application's shared state and helper routines: global forms, configuration, database
' and connection objects, folder paths, colours, enumerations and small utilities. Module fields
' are initialised in declaration order on first access, so fields built from others, such as the
' folder paths and the selected-button colour, depend on that order. The helpers wrap Windows
' calls for sound playback and control messages, and they launch links and help files. They also
' parse and range-check numbers and read registry values, turning most failures into an empty
' string or an error shown through DisplayError.
Imports System.Drawing
Imports System.Math
Imports System.Management
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports Microsoft.Win32
Imports RowPro

Module modInit

#Region " Variables - Public "

    Public frmLoading As New frmLoading
    Public MainForm As frmMain
    Public Config As clsConfig
    Public blnRaiseCallbackError As Boolean = False
    Public errCallbackError As typError
    ''' <summary>
    ''' Constructed as soon as the module is first accessed, rooted at the application folder.
    ''' </summary>
    Public db As New RowPro.Database.clsDatabase(AppDomain.CurrentDomain.BaseDirectory, GlobalStrings.GetInstance.AssistEmail, False)
    Public formula As New clsFormula
    Public clsUser As User
    Public clsSession As clsSessionA
    Public frmCheckIn As frmCheckIn

    Public blnBetaCopy As Boolean = False
    Public Const rootExpirationDate As Date = #1/1/2005#

#End Region

#Region " Variables - Constants "

    Public Const conBetaText As String = "Beta"

    Public Const conUseTests As Boolean = False

    Public Const conUser As String = "Unknown"
    Public Const conHost As String = "Unknown"


    Public Const conDefaultSplitNumber As Integer = 0
    Public Const conDefaultSplitActual As Integer = 1
    Public Const conDefaultRaceCountdown As Integer = 5
    Public Const conSecsInMin As Integer = 60
    Public Const conDefaultErgNo As Integer = 0
    Public Const conDefaultEntryID As Integer = -1

    ' ************** Paths **************
    Public dirAppPath As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Each folder path is the base directory with a name appended directly, so it relies on
    ''' BaseDirectory ending in a separator; callers add their own \ before file names, as
    ''' LaunchContextHelp does.
    ''' </summary>
    Public dirMedia As String = dirAppPath & "Media"
    Public dirHelp As String = dirAppPath & "Help"
    Public dirBackups As String = dirAppPath & "Backups"
    Public dirProfiles As String = dirAppPath & "Profiles"
    ''' <summary>
    ''' Goes up one level from the application folder to a sibling folder.
    ''' </summary>
    Public dirBeta As String = AppDomain.CurrentDomain.BaseDirectory & "..\RowPro Beta"

    ' ************** Colors **************
    Public conBackground As Color = Color.Transparent

    Public colTrainingPlanDay As Color = Color.FromArgb(240, 240, 200)
    Public colTrainingPlanWeek As Color = Color.FromArgb(255, 210, 210)
    Public colTrainingPlanWeekTotal As Color = Color.FromArgb(255, 231, 206)
    ''' <summary>
    ''' Copies conBackground, which must stay declared above this line because module fields
    ''' initialise in source order.
    ''' </summary>
    Public colSelectedButton As Color = conBackground

    Public ReportViewer As New GUI.frmReportViewer
    Public Connection As New clsConnection
    Public Chat As New clsChat
    Public clsRowingLogFilter As New RowingLogFilter


#End Region

#Region " Variables - Private Constants "

    ''' <summary>
    ''' PlaySound flag meaning the sound name is a file path; without an async flag the call blocks
    ''' until the sound finishes.
    ''' </summary>
    Private Const SND_FILENAME As Integer = &H20000

#End Region

#Region " Variables - Private "

    Private objPlayWavThread As Threading.Thread
    Private strWavPath As String
    Public blnRowingLog As Boolean
    Public intFPS As Integer
    Public blnUseBroadcastCameraWork As Boolean

#End Region

#Region " Declarations "

    Public Declare Auto Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Declare Auto Function PlaySound Lib "winmm.dll" Alias "PlaySound" _
    (ByVal lpszSoundName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer

    ''' <summary>
    ''' Passed to SendControlMessage as the message and wParam to scroll a control's vertical scroll
    ''' bar to its end.
    ''' </summary>
    Public Const WM_VSCROLL As Integer = &H115
    Public Const SB_BOTTOM As Integer = 7

#End Region

#Region " Enumerations "


    Public Enum conEventType
        ' No event type yet: a training plan session, or a venue race until one is loaded.
        None = 0
        Distance = 1
        Time = 2
        JustRow = 3
    End Enum

    Public Enum conIntervalType
        Continuous = 1
        Interval = 2
    End Enum

    Public Enum conHRMType
        None = 0
        Watch = 1
        Online = 2
    End Enum

    Public Enum conSplitType
        Recovery = 0
        Active = 1
    End Enum

    ''' <summary>
    ''' Members have no explicit values, so they number from 0 in order; inserting one renumbers
    ''' every member after it.
    ''' </summary>
    Public Enum conSessionType
        Continuous
        'Unsupported by the Concept 2 Logbook
        FixedIntervals
        Classic
        Modern
        Freestyle
        PartialConconi
        SetPiece
        FullConconi
        JustRow
        Manual
        Imported
        InternetRace
    End Enum

    ''' <summary>
    ''' Values are explicit and leave gaps (no 7, nothing from 11 to 19), so a new member needs its
    ''' own chosen number.
    ''' </summary>
    Public Enum SessionOrigin

        SetPiece = 1
        TrainingPlan = 2
        Custom = 3
        Test = 4
        JustRow = 5
        Manual = 6
        Playback = 8
        SmartCard = 9
        Internet = 10
        Demo = 20
        Venue = 21

    End Enum

    Public Enum conLaneType
        None = 0
        Myself = 1
        Other = 2
        FriendRower = 3
        PaceBoat = 4
        User = 5
        PaceSetter = 6
        QuickPaceBoat = 7
        Crew = 8
    End Enum

    Public Enum AppendStringType
        Colon
        Space
        DotDotDot
        SpaceDashSpace
        StartsWithSpace
    End Enum

    Public Enum LaunchType
        Website = 0
        Email = 1
    End Enum

    Public Enum RegistrationType
        Owner = 1
        Organization = 2
    End Enum

#End Region

#Region " Structures "

    Public Structure typError
        Dim Source As String
        Dim ModuleName As String
        Dim Location As String
        Dim Message As String
    End Structure

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Plays the path last stored in strWavPath, swallowing any exception.
    ''' </summary>
    Private Sub RunPlayWav()

        Dim intReturnValue As Integer = 0      ' SoundPlay Conditions

        Try
            ' Execute the Sound Play flagging the program from which the
            ' sound was played as non-asynchronous by passing no value
            ' into the dwFlags argument of the API.  This will cause the
            ' program to pause at this pause with the Thread as stated above.
            intReturnValue = PlaySound(strWavPath, 0, SND_FILENAME)

        Catch
            '	Do Nothing For Now
        End Try

    End Sub

    ''' <summary>
    ''' Nothing returns an empty string for every Type, while an empty string still gets its suffix:
    ''' ("Time", Colon) gives "Time:", ("", Colon) gives ":", and ("x", StartsWithSpace) gives " x".
    ''' </summary>
    Public Function AppendString(ByVal Input As String, ByVal Type As AppendStringType) As String

        Dim strOutput As String

        If IsNothing(Input) Then Return ""

        Select Case Type
            Case AppendStringType.Colon
                strOutput = Input & ":"
            Case AppendStringType.Space
                strOutput = Input & " "
            Case AppendStringType.DotDotDot
                strOutput = Input & "..."
            Case AppendStringType.SpaceDashSpace
                strOutput = Input & " - "
            Case AppendStringType.StartsWithSpace
                strOutput = " " & Input
            Case Else
                strOutput = Input
        End Select

        Return strOutput

    End Function


#End Region

#Region " Functions "

    ''' <summary>
    ''' Registers the imaging library on a new instance each call; the instance is not kept
    ''' afterwards.
    ''' </summary>
    Public Sub RegisterImgX()

        Dim imgX As Atalasoft.ImgX6Net.ImgX

        imgX = New Atalasoft.ImgX6Net.ImgX

        imgX.Register("Sample Licensee", "YOUR-IMGX-LICENSE-KEY")


    End Sub

    ''' <summary>
    ''' Public wrapper over the user32 SendMessage declaration; with WM_VSCROLL and SB_BOTTOM it
    ''' scrolls a control such as a text box to its last line.
    ''' </summary>
    Public Function SendControlMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

        Return SendMessage(hwnd, wMsg, wParam, lParam)

    End Function

    ''' <summary>
    ''' Returns strFile unchanged when it exists. Otherwise it raises and at once catches a
    ''' FileNotFoundException, passing it to DisplayError with strModule and a message naming the
    ''' file and its folder. It then falls off the end, so the caller receives Nothing.
    ''' </summary>
    Public Function CheckFile(ByVal strFile As String, ByVal strModule As String) As String

        Dim fiFile As FileInfo

        fiFile = New System.IO.FileInfo(strFile)

        If Not fiFile.Exists Then
            'Ouu, oouh, our file is gone! RUN!
            Try
                Throw New FileNotFoundException(String.Format(MLString.ml_string(1352, "The file '{1}' could not be found in the following directory:{0}{0}{2}{0}{0}RowPro cannot run without this file.  RowPro will now close down."), ControlChars.CrLf, fiFile.Name, fiFile.DirectoryName))

            Catch ex As Exception
                DisplayError(strModule, ex, True)
            End Try
        Else
            Return strFile
        End If

    End Function

    ''' <summary>
    ''' Each call starts a new thread, so sounds can overlap and the caller never waits;
    ''' objPlayWavThread keeps just the latest thread.
    ''' </summary>
    Public Sub PlayWav(ByVal fileFullPath As String)

        ' The path is also kept in this shared field; each worker thread plays its own copy.
        strWavPath = fileFullPath

        ' Instantiate the thread
        objPlayWavThread = New Threading.Thread(Sub() PlayWavFile(fileFullPath))

        ' Start the thread
        objPlayWavThread.Start()

    End Sub

    ''' <summary>
    ''' PlaySound blocks here until the file finishes, which is why it runs on its own thread;
    ''' errors are swallowed.
    ''' </summary>
    Private Sub PlayWavFile(ByVal path As String)

        Try
            PlaySound(path, 0, SND_FILENAME)
        Catch
            '	Do Nothing For Now
        End Try

    End Sub

    Public Sub LaunchWebsite(ByVal Link As String)

        Dim objProcess As Process

        objProcess = New Process

        objProcess.EnableRaisingEvents = False

        ' Process.Start hands Link to the shell, so a web address opens in the default browser. Where
        ' it can't (Mono), the desktop's opener xdg-open hands Link, quoted as one argument, to the
        ' browser or mail program the desktop names; xdg-open takes an address with no scheme (as
        ' www.concept2.com/...) for a file, so such an address gets http:// first.
        Try
            Process.Start(Link)
        Catch ex As System.ComponentModel.Win32Exception
            If InStr(Link, "://") = 0 AndAlso Not Link.StartsWith("mailto:") Then Link = "http://" & Link
            ' Each single quote inside Link becomes '\'' (close quote, escaped quote, reopen), so
            ' quotes in the address cannot end the quoted argument early.
            Process.Start("xdg-open", "'" & Replace(Link, "'", "'\''") & "'")
        End Try

    End Sub

    ''' <summary>
    ''' Picks one of two .chm files by blnRowingLog and opens the topic Page plus ".htm" in it; Page
    ''' "Settings" opens Settings.htm. A parent form that is never shown is created for the help
    ''' call and disposed in Finally whether the file was found or not. A missing file becomes a
    ''' FileNotFoundException shown through DisplayError with False.
    ''' </summary>
    Public Sub LaunchContextHelp(ByVal Page As String)

        Dim frmHelpForm As Form
        Dim strHelpFile As String
        Dim fiHelpFile As FileInfo

        frmHelpForm = New Form

        If blnRowingLog Then
            strHelpFile = "Concept2 Logbook Help.chm"
        Else
            strHelpFile = "RowPro Help.chm"
        End If

        Try
            fiHelpFile = New FileInfo(dirHelp & "\" & strHelpFile)

            If fiHelpFile.Exists Then
                Help.ShowHelp(frmHelpForm, dirHelp & "\" & strHelpFile, HelpNavigator.Topic, Page & ".htm")
            Else
                Throw New FileNotFoundException(String.Format(MLString.ml_string(1351, "The help file '{0}' could not be found in the RowPro\Help directory. Please locate the file and move it to this directory."), strHelpFile))
            End If

        Catch ex As Exception
            DisplayError(MLString.ml_string(953, "Help Index"), ex, False)
        Finally
            frmHelpForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Swaps a period for the current culture's decimal separator before CDec, which parses with
    ''' that culture. Under a comma culture "12.5" becomes "12,5" and yields 12.5, so
    ''' period-formatted text parses the same everywhere.
    ''' </summary>
    Public Function GetDecimal(ByVal Number As String) As Decimal

        Return CDec(Replace(Number, ".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))

    End Function

    ''' <summary>
    ''' Bounds are inclusive: with the defaults, 0 and 5 pass while -1 throws. Out-of-range and
    ''' non-numeric input both throw InvalidCastException, so callers catch one type; a numeric
    ''' string such as "7" comes back as 7.0.
    ''' </summary>
    Public Function ValidateNumber(ByVal Input As Object, Optional ByVal Minimum As Double = 0, Optional ByVal Maximum As Double = 999999999999) As Double

        If IsNumeric(Input) Then
            If Input < Minimum Or Input > Maximum Then Throw New InvalidCastException(MLString.ml_string(1109, "The number was not valid!"))
            Return Input
        Else
            Throw New InvalidCastException(MLString.ml_string(1109, "The number was not valid!"))
        End If

    End Function

    ''' <summary>
    ''' Reads the Windows registered owner or organization from the local machine hive, read-only. A
    ''' missing key, a missing value or any exception gives an empty string, and Finally closes the
    ''' key after the return value is taken.
    ''' </summary>
    Public Function GetRegisteredOwner(ByVal Type As RegistrationType) As String

        Dim key As RegistryKey = Nothing
        Dim strValue As String

        Try
            key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
            If Not key Is Nothing Then

                Select Case Type
                    Case RegistrationType.Owner
                        strValue = key.GetValue("RegisteredOwner", "").ToString
                    Case RegistrationType.Organization
                        strValue = key.GetValue("RegisteredOrganization", "").ToString
                End Select

                Return strValue
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        Finally
            If Not key Is Nothing Then key.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same pattern over the current user hive: SubKey is a path below HKEY_CURRENT_USER, and a
    ''' missing key, a missing value or any exception yields an empty string.
    ''' </summary>
    Public Function GetRegistryValue(ByVal SubKey As String, ByVal Value As String) As String

        Dim key As RegistryKey = Nothing

        Try
            key = Registry.CurrentUser.OpenSubKey(SubKey, False)
            If Not IsNothing(key) Then
                Return key.GetValue(Value, "").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        Finally
            If Not IsNothing(key) Then key.Close()
        End Try

    End Function

#End Region

#Region " Event Handlers "


#End Region

End Module
