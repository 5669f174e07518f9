Imports System.Xml
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Each setting lives in a private field that New fills from RowPro.config. A public property reads
''' the field, and on a changed value SetValue marks it modified and rewrites the whole file at
''' once, so callers never need to call a save method.
''' </summary>
Public Class clsConfig
    ''' <summary>
    ''' Built in New from dirAppPath, so it points at RowPro.config in the application folder.
    ''' </summary>
    Private ConfigFileName As String
    ''' <summary>
    ''' Kept for the life of the object: New loads it, and SaveConfigFile edits and saves this same
    ''' document, so elements this class does not know stay in the file.
    ''' </summary>
    Private ConfigFile As New XmlDocument

    'Default Properties
    Private intAlarm As AlarmType
    Private intComPort As ComPortType
    Private strCourse As String
    Private intLogin As LoginType
    Private strLastLogin As String
    Private strRegisteredUser As String
    Private strResolution As String
    Private intUseBroadcastCamerawork As Integer
    Private intUseProxy As ProxyType
    Private strProxyAddress As String = ""
    Private strProxyPort As String = ""
    Private strProxyUsername As String = ""
    Private strProxyPassword As String = ""
    Private strRowProDB As String
    Private strVersion As String
    Private strBuildVersion As String
    Private strLanguage As String
    Private strRaceServer As String
    Private intNSConnection As ConnectionType
    Private strStartUpMode As String
    Private intActiveRowerLayout As Integer
    Private objErgFloorPlan As New clsErgFloorPlan
    ''' <summary>
    ''' True once any load fell back to a default or a property value changed; SaveConfigFile clears
    ''' it after writing.
    ''' </summary>
    Private blnModified As Boolean = False

    ''' <summary>
    ''' Pipe-delimited and checked through ValidString, so only whole entries match: "Generic" is
    ''' accepted for Course, while an empty or partial value is not.
    ''' </summary>
    Private Const ValidCourses As String = "|Generic|"
    ''' <summary>
    ''' A level digit 1-7 alone or followed by f or x; ResolutionLevel and ResolutionSwitch split
    ''' these two parts apart.
    ''' </summary>
    Private Const ValidResolutions As String = "|1f|2f|3f|4f|5f|6f|7f|1x|2x|3x|4x|5x|6x|7x|1|2|3|4|5|6|7|"

    Public Enum AlarmType
        Off = 0
        Activated = 1
        FullAudio = 2
    End Enum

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

    Public Enum LoginType
        Guest = 0
        LastUser = 1
    End Enum

    Public Enum ResolutionLevelType
        High = 1
        Medium = 2
        Low = 3
        NoTrees = 4
        WaterOnly = 5
        Aerial = 6
        Res2D = 7
    End Enum

    Public Enum ConnectionType
        Always = 0
        Demand = 1
        NotSet = 2
    End Enum

    Public Enum ProxyType
        Automatic = 0
        Manual = 1
    End Enum

    Public Property Alarm() As AlarmType
        Get
            Return intAlarm
        End Get
        Set(ByVal Value As AlarmType)
            SetValue(intAlarm, Value)
        End Set
    End Property

    Public Property ComPort() As ComPortType
        Get
            Return intComPort
        End Get
        Set(ByVal Value As ComPortType)
            SetValue(intComPort, Value)
            ' Runs on every set, even when the value is unchanged and nothing is saved.
            frmDisplayMediator.SetCommPort(intComPort)
        End Set
    End Property

    Public Property Course() As String
        Get
            Return strCourse
        End Get
        Set(ByVal Value As String)
            SetValue(strCourse, Value)
        End Set
    End Property

    Public Property Login() As LoginType
        Get
            Return intLogin
        End Get
        Set(ByVal Value As LoginType)
            SetValue(intLogin, Value)
        End Set
    End Property

    Public Property LastLogin() As String
        Get
            Return strLastLogin
        End Get
        Set(ByVal Value As String)
            SetValue(strLastLogin, Value)
        End Set
    End Property

    Public Property RegisteredUser() As String
        Get
            Return strRegisteredUser
        End Get
        Set(ByVal Value As String)
            SetValue(strRegisteredUser, Value)
        End Set
    End Property

    Public Property Resolution() As String
        Get
            Return strResolution
        End Get
        Set(ByVal Value As String)
            SetValue(strResolution, Value)
        End Set
    End Property

    Public Property UseBroadcastCamerawork() As Integer
        Get
            Return intUseBroadcastCamerawork
        End Get
        Set(ByVal Value As Integer)
            SetValue(intUseBroadcastCamerawork, Value)
        End Set
    End Property

    Public Property UseProxy() As ProxyType
        Get
            Return intUseProxy
        End Get
        Set(ByVal Value As ProxyType)
            SetValue(intUseProxy, Value)
        End Set
    End Property

    Public Property ProxyAddress() As String
        Get
            Return strProxyAddress
        End Get
        Set(ByVal Value As String)
            SetValue(strProxyAddress, Value)
        End Set
    End Property

    Public Property ProxyPort() As String
        Get
            Return strProxyPort
        End Get
        Set(ByVal Value As String)
            SetValue(strProxyPort, Value)
        End Set
    End Property

    Public Property ProxyUsername() As String
        Get
            Return strProxyUsername
        End Get
        Set(ByVal Value As String)
            SetValue(strProxyUsername, Value)
        End Set
    End Property

    Public Property ProxyPassword() As String
        Get
            ' The field holds Base64 ciphertext. An empty field reads as "" without decrypting,
            ' and text that fails to decrypt also reads as "".
            Return DecryptText(strProxyPassword)
        End Get

        Set(ByVal Value As String)
            ' Encryption uses a fixed key and IV, so the same password always gives the same
            ' ciphertext, and setting it again does not rewrite the file. Setting "" stores the
            ' ciphertext of one padding block, which still reads back as "".
            SetValue(strProxyPassword, EncryptText(Value))
        End Set
    End Property

    Public ReadOnly Property ResolutionLevel() As ResolutionLevelType
        Get
            Dim intLength As Integer

            intLength = Len(strResolution)
            If intLength >= 1 Then
                If IsNumeric(Left(strResolution, 1)) Then
                    ' The leading digit becomes the level, so "3x" gives Low and "7" gives Res2D.
                    ' An empty value or a non-digit start gives 0, which is not a member of
                    ' ResolutionLevelType.
                    ResolutionLevel = CType(Left(strResolution, 1), ResolutionLevelType)
                Else
                    ResolutionLevel = 0
                End If
            Else
                ResolutionLevel = 0
            End If
        End Get
    End Property

    Public ReadOnly Property ResolutionSwitch() As String
        Get
            Dim intLength As Integer

            intLength = Len(strResolution)
            ' Only a two-character value carries a switch letter: "3x" gives "x", while "3" gives
            ' "".
            If intLength = 2 Then
                ResolutionSwitch = Right(strResolution, 1)
            Else
                ResolutionSwitch = ""
            End If
        End Get
    End Property

    Public Property RowProDB() As String
        Get
            ' Only the folder is stored. The name from GlobalStrings is appended on read and
            ' removed on write, so the default "." reads as "." followed by that database name.
            Return strRowProDB & GlobalStrings.GetInstance().DBName
        End Get

        Set(ByVal Value As String)
            SetValue(strRowProDB, Replace(Value, GlobalStrings.GetInstance().DBName, ""))
        End Set
    End Property

    Public Property Version() As String
        Get
            Return strVersion
        End Get
        Set(ByVal Value As String)
            SetValue(strVersion, Value)
        End Set
    End Property

    Public Property BuildVersion() As String
        Get
            Return strBuildVersion
        End Get
        Set(ByVal Value As String)
            SetValue(strBuildVersion, Value)
        End Set
    End Property

    Public Property Language() As String
        Get
            Return strLanguage
        End Get
        Set(ByVal Value As String)
            SetValue(strLanguage, Value)
            ' The broadcast runs on every set, even an unchanged one. The thread UI culture itself
            ' is changed only by SetCulture, which New calls.
            MlRuntime.MlRuntime.BroadcastLanguageChanged()
        End Set
    End Property

    Public Property RaceServer() As String
        Get
            Return strRaceServer
        End Get
        Set(ByVal Value As String)
            SetValue(strRaceServer, Value)
        End Set
    End Property

    Public Property NSConnection() As ConnectionType
        Get
            Return intNSConnection
        End Get
        Set(ByVal Value As ConnectionType)
            SetValue(intNSConnection, Value)
            ' Connect is called whenever Always is assigned, even if it was already stored; Demand
            ' and NotSet only store the value.
            Select Case Value
                Case ConnectionType.Always
                    NetServerConnection.Connect()
            End Select
        End Set
    End Property

    Public Property StartUpMode() As String
        Get
            Return strStartUpMode
        End Get
        Set(ByVal Value As String)
            SetValue(strStartUpMode, Value)
        End Set
    End Property

    Public Property ActiveRowerLayout() As Integer
        Get
            Return intActiveRowerLayout
        End Get
        Set(ByVal Value As Integer)
            SetValue(intActiveRowerLayout, Value)
        End Set
    End Property

    Public Property ErgFloorPlan() As clsErgFloorPlan
        Get
            Return objErgFloorPlan
        End Get
        Set(ByVal Value As clsErgFloorPlan)
            ' Assigned directly, bypassing SetValue, so a new floor plan neither marks the
            ' settings modified nor triggers a save, and SaveConfigFile does not write it.
            objErgFloorPlan = Value
        End Set
    End Property

    Public Sub New()
        ConfigFileName = dirAppPath & "\RowPro.config"

        ' A missing file skips the load, and a load error is swallowed. Either way the Finally
        ' block reads every setting, falling back to its default when the root or the element is
        ' absent.
        Try
            If File.Exists(ConfigFileName) Then
                ConfigFile.Load(ConfigFileName)
            End If
        Catch ex As Exception
        Finally
            ' Enum fields pass ByRef to Integer parameters, so Visual Basic converts the value
            ' back to the enum when each call returns. Each call gives the default, then the
            ' inclusive lower and upper bounds.
            GetElementInt(intAlarm, "Alarm", 0, 0, 2)
            GetElementInt(intComPort, "ComPort", 1, 1, 8)
            GetElementStr(strCourse, "Course", "Generic", ValidCourses)
            GetElementInt(intLogin, "Login", 0, 0, 1)
            GetElementStr(strLastLogin, "LastLogin", "GUEST")
            GetElementStr(strResolution, "Resolution", "1f", ValidResolutions)
            ' The range -1 to 0 matches Visual Basic's True (-1) and False (0), with False as the
            ' default.
            GetElementInt(intUseBroadcastCamerawork, "UseBroadcastCamerawork", 0, -1, 0)
            GetElementInt(intUseProxy, "UseProxy", 0, 0, 1)
            GetElementStr(strProxyAddress, "ProxyAddress", "")
            GetElementStr(strProxyPort, "ProxyPort", "")
            GetElementStr(strProxyUsername, "ProxyUsername", "")
            GetElementStr(strProxyPassword, "ProxyPassword", "")
            GetElementStr(strRowProDB, "RowProDB", ".")
            ' In "Default String" mode the stored text is ignored and the running build's value is
            ' always used. A stored value that differs sets blnModified, so the file is rewritten
            ' at the end of New.
            GetElementStr(strVersion, "Version", GetVersion(VersionType.MinorPart), "Default String")
            GetElementStr(strBuildVersion, "BuildVersion", "Build " & GetVersion(VersionType.Build), "Default String")
            ' Any text is accepted here; SetCulture below decides whether it names a usable
            ' culture.
            GetElementStr(strLanguage, "Language", "Default")
            GetElementStr(strRaceServer, "RaceServer", "ors.solvonix.com:9300")
            GetElementInt(intNSConnection, "NetServerConnection", 1, 0, 2)
            GetElementStr(strStartUpMode, "StartUpMode", "SingleErg")
            GetElementInt(intActiveRowerLayout, "ActiveRowerLayout", 1, 0, 999999)
            ' Passed ByRef, so a name that CultureInfo rejects is replaced in strLanguage by
            ' "Default".
            SetCulture(strLanguage)
            ' Saves once when any setting fell back to a default, so a missing or incomplete file
            ' is created or filled on first run. Values that were read successfully are written
            ' back unchanged.
            If blnModified Then SaveConfigFile()
        End Try
    End Sub

    ''' <summary>
    ''' "Default" keeps the UI culture equal to the formatting culture. Any other text must be a
    ''' culture name such as "fr-FR"; if CultureInfo rejects it, the same fallback applies. The
    ''' Finally broadcast tells listeners to reload their text in every case.
    ''' </summary>
    Private Sub SetCulture(ByRef Language As String)
        Try
            If Language = "Default" Then
                Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
            Else
                Thread.CurrentThread.CurrentUICulture = New CultureInfo(Language)
            End If
        Catch ex As Exception
            Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
            Language = "Default"
        Finally
            'Re-initialise Text data
            MlRuntime.MlRuntime.BroadcastLanguageChanged()
        End Try
    End Sub

    Private Sub GetElementInt(ByRef Variable As Integer, ByVal ElementName As String, ByVal DefaultValue As Integer, ByVal LowerBound As Integer, ByVal UpperBound As Integer)
        If ConfigFile.DocumentElement Is Nothing Then
            Variable = DefaultValue
            blnModified = True
        ElseIf ConfigFile.DocumentElement(ElementName) Is Nothing Then
            Variable = DefaultValue
            blnModified = True
        ElseIf IsNumeric(ConfigFile.DocumentElement(ElementName).InnerText) Then
            ' IsNumeric accepts text such as "1.6", which CType rounds to 2 before the range
            ' check. Text too large for an Integer makes CType throw, and nothing here catches it.
            If CType(ConfigFile.DocumentElement(ElementName).InnerText, Integer) >= LowerBound And CType(ConfigFile.DocumentElement(ElementName).InnerText, Integer) <= UpperBound Then
                Variable = CType(ConfigFile.DocumentElement(ElementName).InnerText, Integer)
            Else
                Variable = DefaultValue
                blnModified = True
            End If
        Else
            Variable = DefaultValue
            blnModified = True
        End If
    End Sub

    Private Sub GetElementStr(ByRef Variable As String, ByVal ElementName As String, ByVal DefaultValue As String, Optional ByVal ValidValues As String = "")
        If ConfigFile.DocumentElement Is Nothing Then
            Variable = DefaultValue
            blnModified = True
        ElseIf ConfigFile.DocumentElement(ElementName) Is Nothing Then
            Variable = DefaultValue
            blnModified = True
        Else
            ' The ValidValues argument picks the mode. "" accepts any text, including an empty
            ' one. "Default String" always keeps DefaultValue. Any other value is a pipe-delimited
            ' list that the stored text must match whole.
            Select Case ValidValues
                Case ""
                    Variable = ConfigFile.DocumentElement(ElementName).InnerText
                Case "Default String"
                    Variable = DefaultValue
                    ' A differing stored value only marks the settings modified, so the default
                    ' gets written back over it.
                    If Not DefaultValue = ConfigFile.DocumentElement(ElementName).InnerText Then blnModified = True
                Case Else
                    ' ValidString wraps the text in pipes, so "1f" matches "|1f|", but "f" or ""
                    ' finds no whole entry.
                    If ValidValues.IndexOf(ValidString(ConfigFile.DocumentElement(ElementName).InnerText)) >= 0 Then
                        Variable = ConfigFile.DocumentElement(ElementName).InnerText
                    Else
                        Variable = DefaultValue
                        blnModified = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes a default file only when none exists. An existing file is loaded and discarded, so a
    ''' malformed file throws XmlException to the caller and nothing is written.
    ''' </summary>
    Public Sub InitializeConfigFile()
        If File.Exists(ConfigFileName) Then
            Dim XMLPub As New XmlDocument

            XMLPub.Load(ConfigFileName)
        Else
            Dim XMLPub As New XmlDocument()
            Dim Writer As XmlTextWriter

            ' The root must exist before CreateElement runs, because CreateElement appends to
            ' DocumentElement.
            XMLPub.LoadXml("<General></General>")
            CreateElement("Alarm", "0", XMLPub)
            CreateElement("ComPort", "1", XMLPub)
            CreateElement("Course", "Generic", XMLPub)
            CreateElement("Login", "0", XMLPub)
            CreateElement("LastLogin", "GUEST", XMLPub)
            CreateElement("Resolution", "1f", XMLPub)
            CreateElement("UseBroadcastCamerawork", "0", XMLPub)
            CreateElement("UseProxy", "0", XMLPub)
            CreateElement("ProxyAddress", "", XMLPub)
            CreateElement("ProxyPort", "", XMLPub)
            CreateElement("ProxyUsername", "", XMLPub)
            CreateElement("ProxyPassword", "", XMLPub)
            CreateElement("RowProDB", ".", XMLPub)
            CreateElement("RaceServer", "ors.solvonix.com:9300", XMLPub)
            CreateElement("Version", GetVersion(VersionType.MinorPart), XMLPub)
            CreateElement("BuildVersion", "Build " & GetVersion(VersionType.Build), XMLPub)
            CreateElement("Language", "Default", XMLPub)
            CreateElement("SolvoNixConnection", "3", XMLPub)
            CreateElement("NetServerConnection", "3", XMLPub)
            CreateElement("StartUpMode", "", XMLPub)
            CreateElement("ActiveRowerLayout", "1", XMLPub)

            ' With Nothing as the encoding, the writer uses UTF-8; Close flushes the indented
            ' output and releases the file.
            Writer = New XmlTextWriter(ConfigFileName, Nothing)
            Writer.Formatting = Formatting.Indented
            XMLPub.Save(Writer)
            Writer.Close()
        End If
    End Sub

    Private Sub CreateElement(ByVal Name As String, ByVal Text As String, ByRef File As XmlDocument)
        Dim NewElement As XmlElement

        NewElement = File.CreateElement(Name)
        NewElement.InnerText = Text
        File.DocumentElement.AppendChild(NewElement)
    End Sub

    Private Function ValidString(ByVal Value As String) As String
        'Utility function for replacement of Instr function.
        Return "|" & Value & "|"
    End Function

    Private Sub SetValue(Of T)(ByRef Value As T, ByVal NewValue As T)
        ' CObj makes the comparison late-bound, so it works for the String, Integer and enum
        ' fields this class passes in. A changed value is stored and the whole file saved, which
        ' clears blnModified again; an equal value does nothing.
        If CObj(Value) <> CObj(NewValue) Then
            Value = NewValue
            blnModified = True
            SaveConfigFile()
        End If
    End Sub

    ''' <summary>
    ''' Writes every setting New reads back to RowPro.config, keeping the other elements of the file.
    ''' </summary>
    Private Sub SaveConfigFile()
        ' No loaded root means the file was missing or unreadable; a fresh root lets SaveElement
        ' add every element.
        If ConfigFile.DocumentElement Is Nothing Then ConfigFile.LoadXml("<General></General>")
        ' Integer and enum fields convert to their numeric text here, so AlarmType.FullAudio is
        ' saved as "2" and GetElementInt can read it back.
        SaveElement("Alarm", intAlarm)
        SaveElement("ComPort", intComPort)
        SaveElement("Course", strCourse)
        SaveElement("Login", intLogin)
        SaveElement("LastLogin", strLastLogin)
        SaveElement("Resolution", strResolution)
        SaveElement("UseBroadcastCamerawork", intUseBroadcastCamerawork)
        SaveElement("UseProxy", intUseProxy)
        SaveElement("ProxyAddress", strProxyAddress)
        SaveElement("ProxyPort", strProxyPort)
        SaveElement("ProxyUsername", strProxyUsername)
        SaveElement("ProxyPassword", strProxyPassword)
        SaveElement("RowProDB", strRowProDB)
        SaveElement("Version", strVersion)
        SaveElement("BuildVersion", strBuildVersion)
        SaveElement("Language", strLanguage)
        SaveElement("RaceServer", strRaceServer)
        SaveElement("NetServerConnection", intNSConnection)
        SaveElement("StartUpMode", strStartUpMode)
        SaveElement("ActiveRowerLayout", intActiveRowerLayout)
        ' XmlDocument.Save overwrites the whole file with the document, including elements this
        ' class never reads.
        ConfigFile.Save(ConfigFileName)
        blnModified = False
    End Sub

    Private Sub SaveElement(ByVal Name As String, ByVal Text As String)
        ' The first element of that name is updated, or one is created when none exists.
        If ConfigFile.DocumentElement(Name) Is Nothing Then CreateElement(Name, Text, ConfigFile)
        ConfigFile.DocumentElement(Name).InnerText = Text
    End Sub

    Public Shared Function EncryptText(ByVal strText As String) As String
        ' Nothing becomes "" without encrypting; any other text, an empty one included, goes
        ' through Encrypt.
        If strText Is Nothing Then Return ""
        Return Encrypt(strText, "CHANGE_ME_ENCRYPTION_KEY")
    End Function

    Public Shared Function DecryptText(ByVal strText As String) As String
        ' Nothing and "" both give "" directly, which matches the empty ProxyPassword default.
        If strText Is Nothing OrElse strText = "" Then Return ""
        Return Decrypt(strText, "CHANGE_ME_ENCRYPTION_KEY")
    End Function


    Private Shared Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            ' Left trims the key text to 8 characters, which give the 8 bytes DES needs when each
            ' is a single-byte UTF-8 character; the 8-byte IV matches the DES block size.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(strText)
            Dim ms As New MemoryStream()
            ' Bytes written to the CryptoStream are encrypted into ms.
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock pads and writes the last block. Without it, ms would lack that block
            ' and Decrypt would fail on the padding.
            cs.FlushFinalBlock()
            ' Base64 keeps the binary ciphertext storable as element text.
            Encrypt = Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            Encrypt = ex.Message
        End Try
    End Function

    Private Shared Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            ' Text that is not valid Base64 throws here and ends in the Catch, giving "".
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' A wrong key or damaged ciphertext usually fails the padding check here, which also
            ' gives "".
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

            ' Encrypt encoded the plaintext as UTF-8, so the same encoding restores it.
            Decrypt = encoding.GetString(ms.ToArray)
        Catch ex As Exception
            Decrypt = ""
        End Try
    End Function

End Class
