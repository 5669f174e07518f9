''' <summary>
''' Wraps a single shared race client so that the rest of the program reaches the realtime race
''' server through one object per process. GetInstance lazily creates that one object under a mutex.
''' Its methods mostly forward straight to the shared client, and a few turn host state into
''' True/False answers. The shared handlers at the end re-raise the client's callbacks as shared
''' events, so listeners subscribe on the class itself rather than on an instance.
''' UpdateBoatPresenceIcon turns a boat presence state into a label image and a tooltip.
''' </summary>
Public Class RaceServerConnection

#Region "Events"

  ''' <summary>
  ''' Raised only by StartCountdown after the client call returns, not by any server callback.
  ''' </summary>
  Public Shared Event StartCountdown_Clicked()
  Public Shared Event SessionStatus_Changed(ByVal raceState As Rowpro.Realtime.Interop.RaceClientM.RaceStateM)
  Public Shared Event SessionInfo_Changed(ByVal sessionInfo As com_solvonixwww.InternetSession)
  Public Shared Event BoatPresence_Changed(ByVal boatPresence As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM)
  Public Shared Event HostState_Changed(ByVal hostState As Rowpro.Realtime.Interop.RaceClientM.HostStateM)

#End Region

#Region "Private Member Variables"

  ' The single connection instance used for whole PC 
  Private Shared _singleton As RaceServerConnection
  ''' <summary>
  ''' An unnamed mutex, so it is local to this process; it only makes the check-and-create in
  ''' GetInstance atomic across threads.
  ''' </summary>
  Private Shared _mu As New System.Threading.Mutex

  ''' <summary>
  ''' Shared and declared WithEvents, so the Handles clauses below are attached as soon as the type
  ''' initialises. This holds whether or not an instance exists, which lets the shared methods use
  ''' it without GetInstance.
  ''' </summary>
  Private Shared WithEvents raceClient As Rowpro.Realtime.Interop.RaceClientM = Rowpro.Realtime.Interop.RaceClientM.Instance
  ''' <summary>
  ''' Held only for the RaceSession property; nothing in this class reads it itself.
  ''' </summary>
  Private objRaceSession As com_solvonixwww.InternetSession
  Private objSessionGraphic As Rowpro.Realtime.Interop.SessionGraphicM

#End Region

#Region "Constructor"

  ''' <summary>
  ''' Private, so GetInstance is the only way to obtain an object.
  ''' </summary>
  Private Sub New()
  End Sub

#End Region

#Region "Properties"

  Public Property RaceSession() As com_solvonixwww.InternetSession
    Get
      Return objRaceSession
    End Get
    Set(ByVal Value As com_solvonixwww.InternetSession)
      objRaceSession = Value
    End Set
  End Property

  Public Property SessionGraphic() As Rowpro.Realtime.Interop.SessionGraphicM
    Get
      Return objSessionGraphic
    End Get
    Set(ByVal Value As Rowpro.Realtime.Interop.SessionGraphicM)
      objSessionGraphic = Value
    End Set
  End Property

#End Region

#Region "Function to return a single instance of the class"

  ' Make sure we initialize the realtime server connection instance
  ' before doing anything else with this class.
  Public Shared Function GetInstance() As RaceServerConnection
    ' Blocks until no other thread is inside the check. The Finally releases the mutex even if
    ' construction throws.
    _mu.WaitOne()
    Try
      ' Once set, _singleton is never cleared, so later calls simply return the first object.
      If _singleton Is Nothing Then
        _singleton = New RaceServerConnection()
      End If
    Finally
      _mu.ReleaseMutex()
    End Try
    Return _singleton
  End Function

#End Region

#Region "Procedures"

  Public Sub Initialise(ByVal context As Rowpro.Realtime.Interop.RaceClientM.StartFormContext)
    raceClient.Initialise(context)
  End Sub

  Public Sub Finalise()
    raceClient.Finalise()
  End Sub

  Public Sub EndSession()
    raceClient.EndSession()
  End Sub

  ''' <summary>
  ''' Shared, so callers can query without an instance; it reads the client field directly.
  ''' </summary>
  Public Shared Function GetLocalBoatOwnerID() As Integer
    Return raceClient.GetLocalBoatOwnerID()
  End Function

  Public Shared Sub Withdraw()
    raceClient.Withdraw()
  End Sub

  Public Sub PrepareToStart()
    raceClient.PrepareToStart()
  End Sub

  Public Sub StartCountdown()
    raceClient.StartCountdown()
    ' Raised after the client call, so if StartCountdown throws, listeners are not notified.
    RaiseEvent StartCountdown_Clicked()
  End Sub

  Public Sub SetReady()
    raceClient.Ready()
  End Sub

  Public Sub SetNotReady()
    raceClient.NotReady()
  End Sub

  Public Sub Typing()
    raceClient.Typing()
  End Sub

  Public Sub NotTyping()
    raceClient.NotTyping()
  End Sub

  Public Sub GetSessionInfo()
    raceClient.GetSessionInfo()
  End Sub

  Public Function GetBoatSplit(ByVal BoatID As Integer) As Rowpro.Realtime.Interop.RaceClientM.BoatSplitM
    Return raceClient.GetBoatSplit(BoatID)
  End Function

  Public Function GetBoatPresence(ByVal BoatID As Integer) As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM
    Return raceClient.GetBoatPresence(BoatID)
  End Function

  Public Function BoatsInPrepareToStartMode() As Boolean
    ' True as soon as any lane is listed: two lanes preparing gives Count 2, which returns True;
    ' none gives False.
    Return (raceClient.GetlanesInPrepareToStart().Count <> 0)
  End Function

  Public Function IsBoatInLane(ByVal BoatID As Integer, ByVal Lane As Integer) As Boolean
    ' Compares the lane the client reports for the boat: a boat reported in lane 3 with Lane = 3
    ' gives True, and any other lane gives False.
    Return (raceClient.GetLaneFromBoatID(BoatID) = Lane)
  End Function

  Public Function CurrentBoatInLane(ByVal Lane As Integer) As Integer
    Return raceClient.GetBoatIDFromLane(Lane)
  End Function

  Public Function Starter() As Boolean
    ' Only the IsStarter value counts; every other starter state returns False.
    If raceClient.GetLocalHostState().starterState = Rowpro.Realtime.Interop.RaceClientM.HostStarterStateM.HostStarterState_IsStarter Then
      Return True
    End If
    Return False
  End Function

  Public Function Ready() As Boolean
    Dim objReadyState = raceClient.GetLocalHostState().userReadyState
    ' Only HostReadyState_Ready returns True; any other ready state is treated as not ready.
    If objReadyState = Rowpro.Realtime.Interop.RaceClientM.HostReadyStateM.HostReadyState_Ready Then
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Sets both the label's image and its tooltip from one state. FalseStart, Moving and Rowing
  ''' share the same moving image and differ only in tooltip text.
  ''' </summary>
  Public Sub UpdateBoatPresenceIcon(ByRef Label As Label, ByRef ToolTip As ToolTip, ByVal PresenceState As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState)
    Dim strToolTipText As String

    ' A state that matches no case leaves the image as it was and passes Nothing as the tooltip
    ' text.
    Select Case PresenceState
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_CheckedIn
        Label.Image = My.Resources.internet_checkedin
        ' Tooltip texts are fetched through MLString.ml_string, each with a numeric id and an
        ' English string.
        strToolTipText = MLString.ml_string(1393, "Checked In")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_FalseStart
        Label.Image = My.Resources.internet_moving1
        strToolTipText = MLString.ml_string(1845, "False Start")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_Finished
        Label.Image = My.Resources.internet_finished
        strToolTipText = MLString.ml_string(1386, "Finished")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_Moving
        Label.Image = My.Resources.internet_moving1
        strToolTipText = MLString.ml_string(1979, "Moving")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_NoShow
        Label.Image = My.Resources.internet_noshow_scratched
        strToolTipText = MLString.ml_string(1980, "No Show")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_NotCheckedIn
        Label.Image = My.Resources.internet_notcheckedin
        strToolTipText = MLString.ml_string(1981, "Not Checked In")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_NotConnected
        Label.Image = My.Resources.internet_notconnected
        strToolTipText = MLString.ml_string(422, "Not Connected")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_NotReady
        Label.Image = My.Resources.internet_notready1
        strToolTipText = MLString.ml_string(1982, "Not Ready")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_Ready
        Label.Image = My.Resources.internet_ready
        strToolTipText = MLString.ml_string(1391, "Ready")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_Rowing
        Label.Image = My.Resources.internet_moving1
        strToolTipText = MLString.ml_string(695, "Rowing")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_Withdrawn
        Label.Image = My.Resources.internet_withdrawn
        strToolTipText = MLString.ml_string(1984, "Withdrawn")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_Starter
        Label.Image = My.Resources.internet_checkedin_starter
        strToolTipText = MLString.ml_string(1983, "Starter")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_Typing
        Label.Image = My.Resources.internet_typing
        strToolTipText = MLString.ml_string(1872, "Typing")
      Case Rowpro.Realtime.Interop.RaceClientM.BoatPresenceState.BoatPresence_PrepareToStart
        Label.Image = My.Resources.internet_preparetostart1
        strToolTipText = "Preparing to Start"
    End Select
    ToolTip.SetToolTip(Label, strToolTipText)
    ' Reactivates the tooltip every time, so it shows even if it was switched off elsewhere.
    ToolTip.Active = True
  End Sub

#End Region

#Region "Event Handlers"

  ''' <summary>
  ''' The handlers are shared, so they run for every client callback. Each passes its argument
  ''' unchanged to the matching shared event.
  ''' </summary>
  Private Shared Sub raceClient_OnBoatPresence(ByVal boatPresence As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM) Handles raceClient.OnBoatPresence
    RaiseEvent BoatPresence_Changed(boatPresence)
  End Sub

  Private Shared Sub raceClient_OnSessionInfo(ByVal sessionInfo As com_solvonixwww.InternetSession) Handles raceClient.OnSessionInfo
    RaiseEvent SessionInfo_Changed(sessionInfo)
  End Sub

  Private Shared Sub raceClient_OnSessionState(ByVal raceState As Rowpro.Realtime.Interop.RaceClientM.RaceStateM) Handles raceClient.OnSessionState
    RaiseEvent SessionStatus_Changed(raceState)
  End Sub

  Private Shared Sub raceClient_OnHostState(ByVal hostState As Rowpro.Realtime.Interop.RaceClientM.HostStateM) Handles raceClient.OnHostState
    RaiseEvent HostState_Changed(hostState)
  End Sub

#End Region

End Class
