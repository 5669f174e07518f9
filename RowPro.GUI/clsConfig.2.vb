Public Class clsConfig
    ''' <summary>
    ''' The path is built from dirAppPath once, when the object is created.
    ''' </summary>
    Private ConfigFileName As String = dirAppPath & "\RowPro.config"
    Private ConfigFile As New Xml.XmlDocument
    Private intAlarm As Integer
    ''' <summary>
    ''' Alarm, ComPort and Login are stored as integers. They are range-checked only on load, and
    ''' the setters keep any value unchanged.
    ''' </summary>
    Public Property Alarm() As AlarmType
        Get
            Alarm = CType(intAlarm, AlarmType)
        End Get
        Set(ByVal Value As AlarmType)
            SetValue(intAlarm, Value)
        End Set
    End Property
    Public Enum AlarmType
        Off = 0
        Activated = 1
        FullAudio = 2
    End Enum

    Private intComPort As Integer
    Public Property ComPort() As ComPortType
        Get
            ComPort = CType(intComPort, ComPortType)
        End Get
        Set(ByVal Value As ComPortType)
            ' The stored value goes to the display mediator on every set, even when it is
            ' unchanged and blnModified stays False.
            SetValue(intComPort, Value)
            frmDisplayMediator.SetCommPort(intComPort)
        End Set
    End Property
    Public Enum ComPortType
        COM1 = 1
        COM2 = 2
        COM3 = 3
        COM4 = 4
        COM5 = 5
        COM6 = 6
        COM7 = 7
        COM8 = 8
    End Enum

    Private strCourse As String
    ''' <summary>
    ''' A pipe-delimited list checked through ValidString, so only "Generic" is accepted from the
    ''' file.
    ''' </summary>
    Private Const ValidCourses As String = "|Generic|"
    Public Property Course() As String
        Get
            Course = strCourse
        End Get
        Set(ByVal Value As String)
            SetValue(strCourse, Value)
        End Set
    End Property

    Private intLogin As Integer
    Public Property Login() As LoginType
        Get
            Login = CType(intLogin, LoginType)
        End Get
        Set(ByVal Value As LoginType)
            SetValue(intLogin, Value)
        End Set
    End Property
    Public Enum LoginType
        Guest = 0
        LastUser = 1
    End Enum
    Private strLastLogin As String
    Public Property LastLogin() As String
        Get
            LastLogin = strLastLogin
        End Get
        Set(ByVal Value As String)
            SetValue(strLastLogin, Value)
        End Set
    End Property

    Private strRegisteredUser As String
    Public Property RegisteredUser() As String
        Get
            RegisteredUser = strRegisteredUser
        End Get
        Set(ByVal Value As String)
            SetValue(strRegisteredUser, Value)
        End Set
    End Property

    Private strResolution As String
    Public Enum ResolutionLevelType
        High = 1
        Medium = 2
        Low = 3
        NoTrees = 4
        WaterOnly = 5
        Aerial = 6
        Res2D = 7
    End Enum
    Public Property Resolution() As String
        Get
            Resolution = strResolution
        End Get
        Set(ByVal Value As String)
            SetValue(strResolution, Value)
        End Set
    End Property
    ''' <summary>
    ''' Each entry is a level digit 1-7, optionally followed by a switch letter. Entries are wrapped
    ''' in pipes so lookups match whole entries only.
    ''' </summary>
    Private Const ValidResolutions As String = _
    "|1f|2f|3f|4f|5f|6f|7f|1x|2x|3x|4x|5x|6x|7x|1|2|3|4|5|6|7|"

    Private intUseProxy As Integer
    Public Property UseProxy() As Integer
        Get
            UseProxy = intUseProxy
        End Get
        Set(ByVal Value As Integer)
            SetValue(intUseProxy, Value)
        End Set
    End Property
    Private strProxyAddress As String
    Public Property ProxyAddress() As String
        Get
            ProxyAddress = strProxyAddress
        End Get
        Set(ByVal Value As String)
            SetValue(strProxyAddress, Value)
        End Set
    End Property
    Private strProxyPort As String
    Public Property ProxyPort() As String
        Get
            ' UseProxy only loads as -1 or 0, so this bitwise And works as a test. With the proxy
            ' on and no port saved, the port reads as "0".
            If intUseProxy And (strProxyPort = "") Then
                ProxyPort = "0"
            Else
                ProxyPort = strProxyPort
            End If
        End Get
        Set(ByVal Value As String)
            SetValue(strProxyPort, Value)
        End Set
    End Property
    ''' <summary>
    ''' The level is the leading digit of Resolution, so "3x" gives Low. An empty value or a
    ''' non-digit start gives 0, which is not a member of ResolutionLevelType.
    ''' </summary>
    Public ReadOnly Property ResolutionLevel() As ResolutionLevelType
        Get
            ' Search for the resolution level
            If Len(strResolution) >= 1 Then
                If IsNumeric(Left(strResolution, 1)) Then
                    ResolutionLevel = CType(CInt(Left(strResolution, 1)), ResolutionLevelType)
                Else
                    ResolutionLevel = 0
                End If
            Else
                ResolutionLevel = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Only a two-character value has a switch: "3x" gives "x" and "3" gives "".
    ''' </summary>
    Public ReadOnly Property ResolutionSwitch() As String
        Get
            ' Search for the resolution level
            If Len(strResolution) = 2 Then
                ResolutionSwitch = Right(strResolution, 1)
            Else
                ResolutionSwitch = ""
            End If
        End Get
    End Property

    Private strRowProDB As String
    ''' <summary>
    ''' Only the folder is stored. The getter appends "\Rowing.mdb" and the setter strips it, so "."
    ''' reads as ".\Rowing.mdb".
    ''' </summary>
    Public Property RowProDB() As String
        Get
            RowProDB = strRowProDB & "\Rowing.mdb"
        End Get
        Set(ByVal Value As String)
            SetValue(strRowProDB, Replace(Value, "\Rowing.mdb", ""))
        End Set
    End Property
    Private strVersion As String
    Public Property Version() As String
        Get
            Version = strVersion
        End Get
        Set(ByVal Value As String)
            SetValue(strVersion, Value)
        End Set
    End Property

    Private strBuildVersion As String
    Public Property BuildVersion() As String
        Get
            BuildVersion = strBuildVersion
        End Get
        Set(ByVal Value As String)
            SetValue(strBuildVersion, Value)
        End Set
    End Property

    ' Private variable to indicate if the settings were modified
    Private blnModified As Boolean = False
    ''' <summary>
    ''' Load errors are swallowed and the Finally block always runs. A missing or unreadable file
    ''' leaves DocumentElement Nothing, so every setting takes its default and blnModified becomes
    ''' True.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Try
            If IO.File.Exists(ConfigFileName) Then
                ConfigFile.Load(ConfigFileName)
            End If
        Catch ex As Exception
            ' Simply ignore any errors and load the default values
            ' Errors can occur if the config file is corrupted or 
            ' some other unknown reason
        Finally
            ' Configurable program settings level
            '----------------------------------------------------------------
            ' Configuration settings
            GetElementInt(intAlarm, "Alarm", clsConfig.AlarmType.Off, _
                            clsConfig.AlarmType.Off, clsConfig.AlarmType.FullAudio)
            GetElementInt(intComPort, "ComPort", CInt(clsConfig.ComPortType.COM1), _
                            CInt(clsConfig.ComPortType.COM1), CInt(clsConfig.ComPortType.COM8))

            GetElementStr(strCourse, "Course", "Generic", ValidCourses)
            GetElementInt(intLogin, "Login", CInt(clsConfig.LoginType.Guest), _
                            CInt(clsConfig.LoginType.Guest), CInt(clsConfig.LoginType.LastUser))
            GetElementStr(strLastLogin, "LastLogin", "GUEST")
            ' In "Default String" mode the stored text is never used. The licence name always
            ' wins, and a different stored value only sets blnModified.
            GetElementStr(strRegisteredUser, "RegisteredUser", LicenseInfo.GetLFString(PPP_Definitions.CharacterField.VAR_NAME, 50), "Default String")

            GetElementStr(strResolution, "Resolution", "1f", ValidResolutions)
            ' CInt(True) is -1, so the accepted range is -1 to 0, with 0 (False) as the default.
            GetElementInt(intUseProxy, "UseProxy", False, CInt(True), False)
            GetElementStr(strProxyAddress, "ProxyAddress", "")
            GetElementStr(strProxyPort, "ProxyPort", "")
            GetElementStr(strRowProDB, "RowProDB", ".")

            ' The major part, a dot, then the first digit of the minor part: file version 3.25
            ' gives "3.2". Like RegisteredUser, it is always recomputed, never read from the file.
            GetElementStr(strVersion, "Version", CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & Left(CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart), 1)), "Default String")
            GetElementStr(strBuildVersion, "BuildVersion", "Build " & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart) & "." & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart) & "." & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart) & "." & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart), "Default String")

        End Try
    End Sub

#Region "Private Methods"
    ''' <summary>
    ''' A missing root, a missing element, non-numeric text or a value outside
    ''' LowerBound..UpperBound (inclusive) all give DefaultValue and set blnModified.
    ''' </summary>
    Private Sub GetElementInt(ByRef Variable As Integer, ByVal ElementName As String, _
                                ByVal DefaultValue As Integer, ByVal LowerBound As Integer, _
                                ByVal UpperBound As Integer)
        ' Retrieve an integer element
        If IsNothing(ConfigFile.DocumentElement) Then
            Variable = DefaultValue
            ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
            'not only that it eliminates runtime error
            blnModified = True
        ElseIf IsNothing(ConfigFile.DocumentElement.Item(ElementName)) Then
            Variable = DefaultValue
            ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
            'not only that it eliminates runtime error
            blnModified = True
        ElseIf IsNumeric(ConfigFile.DocumentElement.Item(ElementName).InnerText) Then
            If (CInt(ConfigFile.DocumentElement.Item(ElementName).InnerText) >= LowerBound And _
            CInt(ConfigFile.DocumentElement.Item(ElementName).InnerText) <= UpperBound) Then
                Variable = CInt(ConfigFile.DocumentElement.Item(ElementName).InnerText)
            Else
                Variable = DefaultValue
                ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
                'not only that it eliminates runtime error
                blnModified = True
            End If
        Else
            Variable = DefaultValue
            ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
            'not only that it eliminates runtime error
            blnModified = True
        End If
    End Sub

    Private Sub GetElementStr(ByRef Variable As String, ByVal ElementName As String, _
                               ByVal DefaultValue As String, Optional ByVal ValidValues As String = "")
        ' Retrieve a string element with a valid values mode of
        ' possible not valid strings
        ' "" : any string is valid
        ' "Default String" : any string is valid except default string
        ' "Valid String|..." : only these strings
        If IsNothing(ConfigFile.DocumentElement) Then
            Variable = DefaultValue
            ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
            'not only that it eliminates runtime error
            blnModified = True
        ElseIf IsNothing(ConfigFile.DocumentElement.Item(ElementName)) Then
            Variable = DefaultValue
            ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
            'not only that it eliminates runtime error
            blnModified = True
        Else
            Select Case ValidValues
                Case ""
                    ' Any text is accepted here, including an empty one.
                    Variable = ConfigFile.DocumentElement.Item(ElementName).InnerText
                Case "Default String"
                    Variable = DefaultValue
                    If DefaultValue <> ConfigFile.DocumentElement.Item(ElementName).InnerText Then
                        ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
                        'not only that it eliminates runtime error
                        blnModified = True
                    End If
                Case Else
                    ' The stored text is wrapped in pipes and must appear whole in ValidValues.
                    ' "1f" matches "|1f|", but "f" or an empty value does not.
                    If ValidValues.IndexOf(ValidString(ConfigFile.DocumentElement.Item(ElementName).InnerText)) >= 0 Then
                        Variable = ConfigFile.DocumentElement.Item(ElementName).InnerText
                    Else
                        Variable = DefaultValue
                        ' blnModified is to indicate that the system initialized the config settings wrongly and demands for user to reconfigure the system.
                        'not only that it eliminates runtime error
                        blnModified = True
                    End If
            End Select
        End If
    End Sub

#End Region

#Region "Public Methods"


    ''' <summary>
    ''' Writes a default file only when none exists; an existing file is left as it is. These
    ''' defaults must stay in step with those in New.
    ''' </summary>
    Public Sub InitializeConfigFile()
        Dim ConfigFile As Xml.XmlDocument
        Dim objStreamWriter As Xml.XmlTextWriter

        If IO.File.Exists(ConfigFileName) Then
            ConfigFile = New Xml.XmlDocument()
            ConfigFile.Load(ConfigFileName)
        Else
            ' Create the original config file in the directory
            ConfigFile = New Xml.XmlDocument()
            ' The root element must exist first, because CreateElement appends to DocumentElement.
            ConfigFile.LoadXml("<General></General>")

            ' Configuration settings
            CreateElement("Alarm", CStr(clsConfig.AlarmType.Off), ConfigFile)
            CreateElement("ComPort", CStr(clsConfig.ComPortType.COM1), ConfigFile)
            CreateElement("Course", "Generic", ConfigFile)
            CreateElement("Login", CStr(clsConfig.LoginType.Guest), ConfigFile)
            CreateElement("LastLogin", "GUEST", ConfigFile)
            CreateElement("RegisteredUser", LicenseInfo.GetLFString(PPP_Definitions.CharacterField.VAR_NAME, 50), ConfigFile)
            CreateElement("Resolution", "1f", ConfigFile)
            ' Matches the UseProxy default of 0 (False) used in New.
            CreateElement("UseProxy", "0", ConfigFile)
            CreateElement("ProxyAddress", "", ConfigFile)
            CreateElement("ProxyPort", "", ConfigFile)
            CreateElement("RowProDB", ".", ConfigFile)
            CreateElement("Version", CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & "." & Left(CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart), 1)), ConfigFile)
            CreateElement("BuildVersion", "Build " & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart) & "." & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart) & "." & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart) & "." & CStr(FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart), ConfigFile)

            ' Now save the config file and set its attributes
            objStreamWriter = New Xml.XmlTextWriter(ConfigFileName, Nothing)
            objStreamWriter.Formatting = Xml.Formatting.Indented
            ConfigFile.Save(objStreamWriter)
            ' Closing flushes the writer and releases the file.
            objStreamWriter.Close()

        End If
    End Sub

    Private Sub CreateElement(ByVal Name As String, ByVal Text As String, ByRef File As Xml.XmlDocument)
        ' Used to create a config subirectory in a file
        Dim Element As Xml.XmlElement

        Element = File.CreateElement(Name)
        Element.InnerText = Text
        File.DocumentElement.AppendChild(Element)
    End Sub

    Private Function ValidString(ByVal Value As String) As String
        ' Returns the string with | before and after
        ValidString = "|" & Value & "|"
    End Function

    ''' <summary>
    ''' blnModified is set only when the value actually changes, so assigning the same value again
    ''' leaves it untouched.
    ''' </summary>
    Private Sub SetValue(ByRef Value As Object, ByVal NewValue As Object)
        ' Used to assign values to the config files
        If Value <> NewValue Then
            Value = NewValue
            ' blnModified is to indicate that the setting has been modified
            blnModified = True
        End If
    End Sub
#End Region

End Class
