''' <summary>
''' Two classes live here: a small holder that pairs a fixed erg number with a lane number the
''' caller can change, and Oarbits, which wraps one shared session-server client to log the local
''' user on, fetch sessions and results, register rowers, save sessions, search rowers, send
''' messages and create a profile. Every server call first checks InternetConnection.IsConnected,
''' and offline calls return Nothing, 0 or Failure, or do nothing. Each call sends
''' Application.ProductVersion, and most also send the license serial and modInit.clsUser.UserID.
''' Error handling differs by method: some show a message box and swallow the exception, while
''' others let server exceptions reach the caller.
''' </summary>
Public Class LocalErgLaneAssignment
    ''' <summary>
    ''' Set only by the constructor, so an instance keeps its erg number while its lane can be
    ''' reassigned.
    ''' </summary>
    Private intErgNo As Integer
    ''' <summary>
    ''' Stays 0 until LaneNo is assigned.
    ''' </summary>
    Private intLaneNo As Integer

    Public Sub New(ByVal ErgNo As Integer)
        intErgNo = ErgNo
    End Sub

    Public ReadOnly Property ErgNo() As Integer
        Get
            Return intErgNo
        End Get
    End Property

    Public Property LaneNo() As Integer
        Get
            Return intLaneNo
        End Get
        Set(ByVal Value As Integer)
            intLaneNo = Value
        End Set
    End Property
End Class

Public Class Oarbits
    ''' <summary>
    ''' Shared, so the static Logon and every Oarbits instance use this one client.
    ''' </summary>
    Private Shared lvServer As New MySessionServer
    ''' <summary>
    ''' Filled once in the constructor. Logon does not use this field and reads the serial straight
    ''' from the license.
    ''' </summary>
    Public SerialNo As String
    ''' <summary>
    ''' Shared and sent only by Logon, using whatever value it holds at call time. UpdateProfile's
    ''' Computer parameter hides it inside that method.
    ''' </summary>
    Public Shared Computer As String

    ''' <summary>
    ''' Builds an InternetRower, with its weight and visual appearance, from clsUser and sends it as
    ''' a rower update. The result becomes a message type: a True reply gives Success, False gives
    ''' InvalidLogin, an unauthorized error gives UnauthorizedCopy, and being offline or any other
    ''' error gives Failure.
    ''' </summary>
    Public Shared Function Logon() As ConnectionMessage.MessageType
        If InternetConnection.IsConnected Then
            Dim lvRower As New SessionServer.InternetRower
            Dim lvVisual As New SessionServer.RowerVisual
            Dim lvWeight As New SessionServer.Weight

            lvRower.Gender = modInit.clsUser.GetInternetGender
            lvRower.Name = modInit.clsUser.Fullname
            ' Formatting to "yyyy-MM-dd" and converting back drops the time of day, so a birthday
            ' stored with 14:30 is sent as midnight of the same date.
            lvRower.Birthdate = CDate(Format(modInit.clsUser.Birthday, "yyyy-MM-dd"))
            lvWeight.unit = modInit.clsUser.GetInternetWeight
            lvWeight.value = modInit.clsUser.Weight
            lvRower.Weight = lvWeight

            lvVisual.boat = modInit.clsUser.Visual.Boat
            lvVisual.hair = modInit.clsUser.Visual.Hair
            lvVisual.oarEmblem = modInit.clsUser.Visual.OarEmblem
            lvVisual.shirt = modInit.clsUser.Visual.Shirt
            lvVisual.shorts = modInit.clsUser.Visual.Shorts
            lvVisual.skin = modInit.clsUser.Visual.Skin
            lvRower.RowerVisual = lvVisual

            Try
                Dim lvUserID As Integer = modInit.clsUser.UserID
                If lvServer.RowerUpdate(Application.ProductVersion, CStr(RowProLicense.GetInstance.SerialNumber), lvUserID, lvRower, Computer) Then
                    Return ConnectionMessage.MessageType.Success
                Else
                    Return ConnectionMessage.MessageType.InvalidLogin
                End If
            Catch ex As UnauthorizedAccessException
                RowProLicense.GetInstance.DeactivateLicense()
                Return ConnectionMessage.MessageType.UnauthorizedCopy
            Catch ex As Exception
                Return ConnectionMessage.MessageType.Failure
            End Try
        Else
            ' Being offline gives the same Failure as an unexpected exception, so callers cannot
            ' tell the two apart.
            Return ConnectionMessage.MessageType.Failure
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when offline. Server exceptions are not caught here.
    ''' </summary>
    Public ReadOnly Property Sessions() As SessionServer.InternetSession()
        Get
            If InternetConnection.IsConnected Then
                Return lvServer.fullSessionListBeta(Application.ProductVersion, SerialNo, modInit.clsUser.UserID)
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Results() As SessionServer.InternetSession()
        Get
            If InternetConnection.IsConnected Then
                Return lvServer.ResultsList(Application.ProductVersion)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Registers or unregisters the local user, sending the serial. The overload below does this
    ''' for any user ID and sends no serial.
    ''' </summary>
    Public Sub Register(ByVal SessionID As Integer, ByVal Register As Boolean)
        If InternetConnection.IsConnected Then
            lvServer.registerRower(Application.ProductVersion, CStr(SessionID), SerialNo, modInit.clsUser.UserID, Register)
        End If
    End Sub

    Public Sub Register(ByVal SessionID As Integer, ByVal UserID As Integer, ByVal Register As Boolean)
        Try
            If InternetConnection.IsConnected Then
                lvServer.registerParticipant(Application.ProductVersion, CStr(SessionID), UserID, Register)
            End If
        Catch ex As Exception
            ' The error is shown to the user and swallowed, so the caller cannot tell whether
            ' registration succeeded.
            Messaging.MessageBox("Problem Registering Participant", String.Format("Oarbits experienced the following problem when attempting to register one of the participant in the session.{0}{0}{1}{0}{0}If the problem persists, please contact {2} for help.", vbCrLf, ex.Message, GlobalStrings.GetInstance.AssistEmail), Messaging.MessageBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub New()
        ' The serial is read once, so later license changes are not seen by this instance.
        SerialNo = CStr(RowProLicense.GetInstance.SerialNumber)
    End Sub

    Public Function GetSession(ByVal SessionID As Integer) As SessionServer.InternetSession
        If InternetConnection.IsConnected Then
            Return lvServer.SessionGet(Application.ProductVersion, SessionID, SerialNo, modInit.clsUser.UserID)
        End If
        Return Nothing
    End Function

    Public Function GetResult(ByVal SessionID As Integer) As SessionServer.internetSessionResult()
        If InternetConnection.IsConnected Then
            Return lvServer.SessionResults(Application.ProductVersion, SessionID)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns one of three things: the server's array, an empty array after an error has been
    ''' shown, or Nothing when offline. Callers must handle both the empty array and Nothing.
    ''' </summary>
    Public Function RowerSearch(ByVal Text As String) As SessionServer.InternetRower()
        Try
            If InternetConnection.IsConnected Then
                Return lvServer.rowerSearch(Application.ProductVersion, Text)
            End If
        Catch ex As Exception
            Messaging.MessageBox("Problem Finding Rower", String.Format("Oarbits experienced the following problem when finding the rower name using your search text.{0}{0}{1}{0}{0}If the problem persists, please contact {2} for help.", vbCrLf, ex.Message, GlobalStrings.GetInstance.AssistEmail), Messaging.MessageBoxStyle.Exclamation)
            Return New SessionServer.InternetRower() {}
        End Try
        Return Nothing
    End Function

    Public Function SaveSession(ByVal ID As Integer, ByVal Name As String, ByVal Description As String, ByVal Unit As SessionServer.UnitType, ByVal Duration As Integer, ByVal Scheduled As Date, ByVal Restricted As Boolean) As Integer
        If InternetConnection.IsConnected Then
            Dim lvSession As New SessionServer.InternetSession
            Dim lvDuration As New SessionServer.Duration
            Dim lvAdjDate As Date

            lvAdjDate = DateAdd(DateInterval.Hour, -DateDiff(DateInterval.Hour, Scheduled.ToUniversalTime, Scheduled), Scheduled)
            ' Only a positive ID is copied. For 0 or below, Id keeps the default value of the
            ' server type.
            If ID > 0 Then lvSession.Id = ID
            lvSession.Name = Name
            lvSession.Description = Description
            ' Sessions saved through this method always have the ScheduledRace type.
            lvSession.Type = SessionServer.SessionType.ScheduledRace
            lvSession.restricted = Restricted
            lvDuration.unit = Unit
            lvDuration.value = Duration
            lvSession.Duration = lvDuration
            ' The caller's Scheduled value is sent as given.
            lvSession.Scheduled = Scheduled
            lvSession.UserID = modInit.clsUser.UserID

            ' Returns the server's integer. The method returns 0 when offline, and server
            ' exceptions propagate.
            Return lvServer.SessionSaveBeta(Application.ProductVersion, SerialNo, lvSession)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' RowerID is passed ByRef but is not reassigned in this method. Errors are shown in a message
    ''' box and not rethrown.
    ''' </summary>
    Public Sub SendMessage(ByVal Subject As String, ByVal Body As String, ByRef RowerID As Integer())
        Try
            If InternetConnection.IsConnected Then
                lvServer.SendMessage(Application.ProductVersion, SerialNo, modInit.clsUser.UserID, Subject, Body, RowerID)
            End If
        Catch ex As Exception
            Messaging.MessageBox("Problem Sending Message", String.Format("Oarbits experienced the following problem when trying to send recipients your message.{0}{0}{1}{0}{0}If the problem persists, please contact {2} for help.", vbCrLf, ex.Message, GlobalStrings.GetInstance.AssistEmail), Messaging.MessageBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as the server call completes without throwing. Being offline or an
    ''' exception shows a message box and returns False.
    ''' </summary>
    Public Function UpdateProfile(ByVal Email As String, ByVal Password As String, ByVal Computer As String, ByVal Best2K As Decimal, ByVal Publish As SessionServer.PublishOption) As Boolean
        Try
            If InternetConnection.IsConnected Then
                lvServer.RowerProfileCreate(Application.ProductVersion, SerialNo, modInit.clsUser.UserID, Email, Password, Computer, Best2K, Publish)
                Return True
            Else
                Messaging.MessageBox(MLString.ml_string(856, "Unable to Create a Rower Profile"), MLString.ml_string(1855, "RowPro was unable to create a Rower Profile."), Messaging.MessageBoxStyle.Exclamation)
                Return False
            End If
        Catch ex As Exception
            Messaging.MessageBox(MLString.ml_string(856, "Unable to Create a Rower Profile"), ex.Message, Messaging.MessageBoxStyle.Exclamation)
            Return False
        End Try
    End Function
End Class
