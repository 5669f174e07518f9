''' <summary>
''' Single shared instance caching the connected monitor's details read from frmDisplayMediator.
''' Status is the only property read live on every call.
''' </summary>
Public Class PMInfo

    Private Shared _singleton As PMInfo

#Region " Members "

    Public Enum PMType
        None
        PM2plus
        PM3
        PM4
    End Enum

    Public Enum PMStatus
        OK
        NotExist
        InError
    End Enum

    Private objPMType As PMType = PMType.None
    Private strPMLabel As String
    Private strHardwareVersion As String
    Private strFirmwareVersion As String
    Private strScreenContentVersion As String
    Private strSerialNumber As String
    Private Shared _mu As New System.Threading.Mutex

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Create and return a PMInfo object.
    ''' </summary>
    Private Sub New()
        objPMType = PMType.None
        GetPMInfo()
    End Sub
#End Region

#Region " Public methods "

    ''' <summary>
    ''' Return the thread-safe singleton reference in the PMInfo object.
    ''' </summary>
    Public Shared Function GetInstance() As PMInfo

        ' Only one thread can construct the instance. The Finally releases the mutex even if the
        ' constructor throws, leaving _singleton Nothing so the next call retries.
        _mu.WaitOne()

        Try

            ' If the singleton hasn't been created then create it
            If _singleton Is Nothing Then
                _singleton = New PMInfo()
            End If

        Finally

            _mu.ReleaseMutex()

        End Try

        Return _singleton

    End Function

    ''' <summary>
    ''' Type data property, allows confirming/reading PM type detected state.
    ''' </summary>
    Public ReadOnly Property Type(ByVal Reconfirm As Boolean) As PMType

        Get

            ' Reconfirm re-reads every cached field, not just the type.
            If Reconfirm Then GetPMInfo(True)
            Return objPMType

        End Get

    End Property


    ''' <summary>
    ''' PMLabel data property, returns detected PM's Label.
    ''' </summary>
    Public ReadOnly Property PMLabel() As String

        Get
            Return strPMLabel
        End Get

    End Property

    ''' <summary>
    ''' HardwareVersion data property, returns detected PM's Hardware Version.
    ''' </summary>
    Public ReadOnly Property HardwareVersion() As String

        Get
            Return strHardwareVersion
        End Get

    End Property

    ''' <summary>
    ''' FirmwareVersion data property, returns detected PM's Firmware Version.
    ''' </summary>
    Public ReadOnly Property FirmwareVersion() As String

        Get
            Return strFirmwareVersion
        End Get

    End Property

    ''' <summary>
    ''' Status data property, returns detected PM's display status.
    ''' </summary>
    Public ReadOnly Property Status() As PMStatus

        Get
            ' CType converts by numeric value, so the order of the PMStatus members must stay
            ' aligned with the values the mediator returns.
            Return CType(frmDisplayMediator.GetPMStatus(), PMStatus)
        End Get

    End Property

    ''' <summary>
    ''' Screen Content Version data property, returns detected PM's screen
    ''' content version.
    ''' </summary>
    Public ReadOnly Property ScreenContentVersion() As String

        Get
            Return strScreenContentVersion
        End Get

    End Property

    ''' <summary>
    ''' Serial Number data property, returns detected PM's serial number.
    ''' </summary>
    Public ReadOnly Property SerialNumber() As String

        Get
            Return strSerialNumber
        End Get

    End Property

    ''' <summary>
    ''' IsValid method checks if the current PM has a supported Firmware Version.
    ''' </summary>
    Public Function ValidPM() As Boolean

        Try

            ' Type(True) refreshes strFirmwareVersion before it is parsed. Mid takes the text from
            ' the 13th character on, so a 12-character prefix followed by "19.010" gives 19.01,
            ' which passes the PM4 limit of 19.005. CDbl follows the current culture's decimal
            ' separator.
            Select Case Type(True)

                Case PMType.PM2plus

                    Return True

                Case PMType.PM3

                    'Get the current firmware for the PM3
                    If CDbl(Mid(strFirmwareVersion, 13)) >= 99.005 Then
                        Return True
                    Else
                        Return False
                    End If

                Case PMType.PM4

                    'Get the current firmware for the PM4
                    If CDbl(Mid(strFirmwareVersion, 13)) >= 19.005 Then
                        Return True
                    Else
                        Return False
                    End If

                ' Unrecognised types, including None, count as supported.
                Case Else

                    Return True

            End Select

        Catch ex As Exception

            ' A firmware string that cannot be parsed also counts as supported here.
            Return True

        End Try

    End Function

    Public Function ValidPM(ByVal PMType As String, ByVal FirmwareVersion As String) As Issue

        Try

            If IsNothing(PMType) Or IsNothing(FirmwareVersion) Then

                Return Issue.PMDoesntExist

            End If

            ' These labels must match those in GetPMInfo. An empty label means no monitor, but any
            ' other unrecognised label is reported as no issue.
            Select Case PMType

                Case ""

                    Return Issue.PMDoesntExist

                Case "PM2+"

                    Return Issue.None

                Case "PM3"

                    'Get the current firmware for the PM3
                    If CDbl(Mid(FirmwareVersion, 13)) >= 99.005 Then
                        Return Issue.None
                    Else
                        Return Issue.UnsupportedFirmware
                    End If

                Case "PM4"

                    'Get the current firmware for the PM4
                    If CDbl(Mid(FirmwareVersion, 13)) >= 19.005 Then
                        Return Issue.None
                    Else
                        Return Issue.UnsupportedFirmware
                    End If

                Case Else

                    Return Issue.None

            End Select

        Catch tException As Exception

            ' Unlike the parameterless overload, a parse failure is reported as Issue.Exception.
            Return Issue.Exception

        End Try

    End Function

    Public Enum Issue
        None
        UnsupportedFirmware
        PMDoesntExist
        Exception
    End Enum

#End Region

#Region " Private methods "

    Private Sub GetPMInfo(Optional ByVal GetNew As Boolean = False)

        ' Cached values are kept unless a refresh is asked for or no known type has been detected.
        If objPMType = PMType.None Or GetNew Then

            strPMLabel = frmDisplayMediator.GetPMLabel()

            Select Case strPMLabel

                Case "PM2+"

                    objPMType = PMType.PM2plus

                Case "PM3"

                    objPMType = PMType.PM3

                Case "PM4"

                    objPMType = PMType.PM4

                ' The version and serial fields below are still overwritten when the label is
                ' unrecognised.
                Case Else

                    objPMType = PMType.None

            End Select

            strHardwareVersion = frmDisplayMediator.GetPMHardwareVersion()

            strFirmwareVersion = frmDisplayMediator.GetPMFirmwareVersion()

            strScreenContentVersion = frmDisplayMediator.GetPMScreenContentVersion()

            strSerialNumber = frmDisplayMediator.GetPMSerialNumber()

        End If

    End Sub

#End Region

End Class
