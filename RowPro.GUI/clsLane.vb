' Defines the kinds of lane a race field can hold and how each turns into RowerDataM for the
' session. The base class records the lane number and snapshots the session's duration and session
' type at construction. Each subclass sets its lane type and short description in its constructor,
' and most kinds replace RowerDataM to pass images from clsUser.Visual and a motion model to
' clsSession. These models are produced on every read of RowerDataM rather than stored, from
' session settings, stored pace boat splits or stored strokes. ValidLane compares the snapshot
' with the current session so clsField.Check can drop lanes that no longer match.
Imports Rowpro.Realtime.Interop
Public Class clsLane
#Region " Enumerations "
   Enum EventType
      Distance = 1
      Time = 2
      JustRow = 3
   End Enum

   Enum conLaneType
      Empty = 0
      PastRow = 1
      Competitor = 2
      FriendRower = 3
      PaceBoat = 4
      Myself = 5
      PaceSetter = 6
      QuickPaceBoat = 7
      Crew = 8
   End Enum
#End Region

#Region " Class Variables "
   ''' <summary>
   ''' Each lane has its own formatter, which constructors use to turn a pace into the short
   ''' description.
   ''' </summary>
   Friend clsformula As New clsFormula
   Private intLaneNumber As Integer
   Private intDuration As Integer
   Private intSessionType As Integer

   ''' <summary>
   ''' Friend so subclass constructors can set the ID, description, type and data directly, while
   ''' the matching public properties stay read-only.
   ''' </summary>
   Friend intID As Integer
   Friend strShortDescription As String
   ''' <summary>
   ''' Stays Empty (0) until a subclass constructor assigns it.
   ''' </summary>
   Friend intLaneType As conLaneType
   ''' <summary>
   ''' Only clsLane_Empty assigns this, setting it to Nothing; the other kinds supply RowerDataM
   ''' through their own property instead.
   ''' </summary>
   Friend objRowerDataM As RowerDataM
#End Region

#Region " Properties "
   Public ReadOnly Property LaneNumber() As Integer
      Get
         Return intLaneNumber
      End Get
   End Property

   Public ReadOnly Property Duration() As Integer
      Get
         Return intDuration
      End Get
   End Property

   Public ReadOnly Property SessionType() As Integer
      Get
         Return intSessionType
      End Get
   End Property

   Public ReadOnly Property LaneType() As conLaneType
      Get
         Return intLaneType
      End Get
   End Property

   Public ReadOnly Property ID() As Integer
      Get
         Return intID
      End Get
   End Property

   Public ReadOnly Property ShortDescription() As String
      Get
         Return strShortDescription
      End Get
   End Property

   ''' <summary>
   ''' Past row and competitor lanes are valid only while both the snapshot duration and session
   ''' type equal the current session's; Not (a &lt;&gt; b Or c &lt;&gt; d) is the same as both
   ''' pairs being equal. Every other lane type is always valid.
   ''' </summary>
   Public Overridable ReadOnly Property ValidLane() As Boolean
      Get
         Select Case intLaneType
            Case conLaneType.PastRow, conLaneType.Competitor
               Return Not (intDuration <> clsSession.Duration Or intSessionType <> clsSession.SessionType)
            Case Else
               Return True
         End Select
      End Get
   End Property

   Public Overridable ReadOnly Property RowerDataM() As RowerDataM
      Get
         Return objRowerDataM
      End Get
   End Property
#End Region

#Region " Sub New "
   ''' <summary>
   ''' Captures the session's duration and type at creation; later session changes make past row and
   ''' competitor lanes invalid rather than updating them.
   ''' </summary>
   Public Sub New(ByVal Lane As Integer)
      intLaneNumber = Lane
      intDuration = clsSession.Duration
      intSessionType = clsSession.SessionType
   End Sub
#End Region

End Class

Public Class clsLane_QuickPaceBoat
   Inherits clsLane

   Private decPace As Decimal
#Region " Properties "
   Public Overrides ReadOnly Property RowerDataM() As RowerDataM
      Get
         ' Uses the plain rower image and the Myself oar image, with the QuickPaceBoat boat image
         ' for this lane.
         Return clsSession.GetRowerData(clsUser.Visual.GetRowerImage(), clsUser.Visual.GetBoatImage(conLaneType.QuickPaceBoat, LaneNumber, 0, ""), clsUser.Visual.GetOarImage(conLaneType.Myself, 0), conLaneType.QuickPaceBoat, LaneNumber, PaceBoatM, 0)
      End Get
   End Property

   Public ReadOnly Property Pace() As Decimal
      Get
         Return decPace
      End Get
   End Property

   Private intSPM As Integer
   Public ReadOnly Property SPM() As Integer
      Get
         Return intSPM
      End Get
   End Property

   ''' <summary>
   ''' Builds a single split covering the whole session: its distance or its time, chosen by event
   ''' type, is the session duration, so a JustRow event sets neither.
   ''' </summary>
   Private ReadOnly Property PaceBoatM() As PaceBoatM
      Get
         Dim arrSplitM As New ArrayList
         Dim objSplitM As New PaceBoatM.PaceBoatSplitM

         Select Case clsSession.EventType
            Case EventType.Distance
               objSplitM.distance = clsSession.Duration
            Case EventType.Time
               objSplitM.time = clsSession.Duration
         End Select

         ' Duty cycle goes from percent to a fraction, e.g. 35 becomes 0.35. Pace is divided by
         ' 500, e.g. 120 becomes 0.24, the same scaling used for the description.
         objSplitM.dutyCycle = clsUser.SessionDefaults.DutyCycle / 100
         objSplitM.pace = decPace / 500
         objSplitM.strokeRate = intSPM
         arrSplitM.Add(objSplitM)

         Return New PaceBoatM(arrSplitM)
      End Get
   End Property
#End Region

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer, ByVal Pace As Decimal, ByVal SPM As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.QuickPaceBoat
      ' The description applies the same division by 500 as the model before formatting.
      strShortDescription = "QPB " & clsformula.PaceToString(Pace / 500, 1)
      decPace = Pace
      intSPM = SPM
   End Sub
#End Region

End Class

Public Class clsLane_PaceBoat
   Inherits clsLane

#Region " Properties "
   Public Overrides ReadOnly Property RowerDataM() As RowerDataM
      Get
         Return clsSession.GetRowerData(clsUser.Visual.GetPaceBoatImage(ID), clsUser.Visual.GetBoatImage(conLaneType.PaceBoat, LaneNumber, ID, ""), clsUser.Visual.GetOarImage(conLaneType.PaceBoat, ID), conLaneType.PaceBoat, LaneNumber, PaceBoatM, ID)
      End Get
   End Property


   ''' <summary>
   ''' Loads the stored pace boat for intID and maps its splits, numbered 1 to SplitCount, one to
   ''' one into PaceBoatM splits, scaling duty cycle and pace as the quick pace boat does.
   ''' </summary>
   Private ReadOnly Property PaceBoatM() As PaceBoatM
      Get
         Dim arrSplitM As New ArrayList
         Dim objSplitM As PaceBoatM.PaceBoatSplitM
         Dim Split As Integer

         Dim objPaceBoat As New PaceBoat(intID)
         For Split = 1 To objPaceBoat.SplitCount
            objSplitM = New PaceBoatM.PaceBoatSplitM

            Select Case clsSession.EventType
               Case EventType.Distance
                  objSplitM.distance = objPaceBoat.SplitDuration(Split)
               Case EventType.Time
                  objSplitM.time = objPaceBoat.SplitDuration(Split)
            End Select

            objSplitM.dutyCycle = objPaceBoat.SplitDutyCycle(Split) / 100
            objSplitM.pace = objPaceBoat.SplitPace(Split) / 500
            objSplitM.strokeRate = objPaceBoat.SplitSPM(Split)
            arrSplitM.Add(objSplitM)
         Next

         Return New PaceBoatM(arrSplitM)
      End Get
   End Property
#End Region

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer, ByVal ID As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.PaceBoat
      intID = ID
      Dim objPaceBoat As New PaceBoat(ID)
      ' Four IDs get fixed display names; any other ID shows PB followed by the pace of its first
      ' split.
      Select Case ID
         Case 5
            strShortDescription = "X.Muller"
         Case 8
            strShortDescription = "M.Hacker"
         Case 9
            strShortDescription = "R.Waddell"
         Case 10
            strShortDescription = "D.Porter"
         Case Else
            strShortDescription = "PB " & clsformula.PaceToString(objPaceBoat.SplitPace(1) / 500, 1)
      End Select
   End Sub
#End Region

End Class

Public Class clsLane_PaceSetter
   Inherits clsLane

#Region " Class Variables "
   Private intDuration As Integer
   Private intEventType As EventType
#End Region

#Region " Properties "
   Public Overrides ReadOnly Property RowerDataM() As RowerDataM
      Get
         Return clsSession.GetRowerData(clsUser.Visual.GetRowerImage(), clsUser.Visual.GetBoatImage(conLaneType.PaceSetter, LaneNumber, 0, ""), clsUser.Visual.GetOarImage(conLaneType.PaceSetter, 0), conLaneType.PaceSetter, LaneNumber, PaceSetterM, 0)
      End Get
   End Property


   ''' <summary>
   ''' The user's default duty cycle, as a fraction, is the only input to the pacesetter model.
   ''' </summary>
   Private ReadOnly Property PaceSetterM() As PaceSetterM
      Get
         Return New PaceSetterM(clsUser.SessionDefaults.DutyCycle / 100)
      End Get
   End Property
#End Region

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.PaceSetter
      strShortDescription = "Pacesetter"
   End Sub
#End Region

End Class

Public Class clsLane_PastRow
   Inherits clsLane

#Region " Properties "
   Public Overrides ReadOnly Property RowerDataM() As RowerDataM
      Get
         Return clsSession.GetRowerData(clsUser.Visual.GetRowImage(ID), clsUser.Visual.GetBoatImage(conLaneType.PastRow, LaneNumber, ID, ""), clsUser.Visual.GetOarImage(conLaneType.PastRow, ID), conLaneType.PastRow, LaneNumber, StrokeM, ID)
      End Get
   End Property


   ''' <summary>
   ''' Stroke data for the row with this ID, fetched from the session on each read.
   ''' </summary>
   Private ReadOnly Property StrokeM() As StrokeM
      Get
         Return clsSession.GetStrokes(intID)
      End Get
   End Property
#End Region

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer, ByVal ID As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.PastRow

      intID = ID
      ' The description shows PR and the stored average pace of the row with this ID, looked up
      ' once when the lane is built.
      strShortDescription = "PR " & clsformula.PaceToString(db.GetString("SELECT AveragePace FROM [Row] WHERE RowID = " & ID), 1)
   End Sub
#End Region

End Class

Public Class clsLane_Competitor
   Inherits clsLane

#Region " Properties "
   Public Overrides ReadOnly Property RowerDataM() As RowerDataM
      Get
         Return clsSession.GetRowerData(clsUser.Visual.GetRowImage(ID), clsUser.Visual.GetBoatImage(conLaneType.Competitor, LaneNumber, ID, ""), clsUser.Visual.GetOarImage(conLaneType.Competitor, ID), conLaneType.Competitor, LaneNumber, StrokeM, ID)
      End Get
   End Property


   Private ReadOnly Property StrokeM() As StrokeM
      Get
         Return clsSession.GetStrokes(intID)
      End Get
   End Property
#End Region

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer, ByVal ID As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.Competitor
      intID = ID
      ' Built like a past row but with a Co prefix; ValidLane applies the same session check to
      ' both kinds.
      strShortDescription = "Co " & clsformula.PaceToString(db.GetString("SELECT AveragePace FROM [Row] WHERE RowID = " & ID), 1)
   End Sub
#End Region

End Class


Public Class clsLane_Myself
   Inherits clsLane

#Region " Class Variables "
   ''' <summary>
   ''' Target ranges, set only by the constructor that takes them; the other constructors leave them
   ''' at zero, which GetTargets passes on as zero targets.
   ''' </summary>
   Private decPaceMin As Decimal
   Private decPaceMax As Decimal
   Private intSPMMin As Integer
   Private intSPMMax As Integer
   Private intHRMin As Integer
   Private intHRMax As Integer
#End Region

#Region " Properties "
   Public Overrides ReadOnly Property RowerDataM() As RowerDataM
      Get
         Return clsSession.GetRowerData(clsUser.Visual.GetRowerImage(), clsUser.Visual.GetBoatImage(conLaneType.Myself, LaneNumber, 0, ""), clsUser.Visual.GetOarImage(conLaneType.Myself, 0), conLaneType.Myself, LaneNumber, _
         New ErgM(0, -1), 0)
      End Get
   End Property

   Public ReadOnly Property PaceMin() As Decimal
      Get
         ' Stored unscaled and divided by 500 on each read, e.g. 110 gives 0.22, which GetTargets
         ' copies into PaceLo.
         Return decPaceMin / 500
      End Get
   End Property

   Public ReadOnly Property PaceMax() As Decimal
      Get
         Return decPaceMax / 500
      End Get
   End Property

   Public ReadOnly Property SPMMin() As Integer
      Get
         Return intSPMMin
      End Get
   End Property

   Public ReadOnly Property SPMMax() As Integer
      Get
         Return intSPMMax
      End Get
   End Property

   Public ReadOnly Property HRMin() As Integer
      Get
         Return intHRMin
      End Get
   End Property

   Public ReadOnly Property HRMax() As Integer
      Get
         Return intHRMax
      End Get
   End Property
#End Region

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.Myself
      strShortDescription = ml_string(592, "Me Live")
   End Sub

   ''' <summary>
   ''' Uses the same four fixed names as the pace boat IDs; any other ID keeps the live description.
   ''' </summary>
   Public Sub New(ByVal Lane As Integer, ByVal ID As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.Myself
      intID = ID
      Select Case ID
         Case 5
            strShortDescription = "X.Muller"
         Case 8
            strShortDescription = "M.Hacker"
         Case 9
            strShortDescription = "R.Waddell"
         Case 10
            strShortDescription = "D.Porter"
         Case Else
            strShortDescription = ml_string(592, "Me Live")
      End Select
   End Sub

   ''' <summary>
   ''' The only constructor that sets targets, and it gives the lane a different description from
   ''' the plain live lane.
   ''' </summary>
   Public Sub New(ByVal Lane As Integer, ByVal MinimumPace As Decimal, ByVal MaximumPace As Decimal, ByVal MinimumSPM As Integer, ByVal MaximumSPM As Integer, ByVal MinimumHR As Integer, ByVal MaximumHR As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.Myself
      decPaceMin = MinimumPace
      decPaceMax = MaximumPace
      intSPMMin = MinimumSPM
      intSPMMax = MaximumSPM
      intHRMin = MinimumHR
      intHRMax = MaximumHR
      strShortDescription = ml_string(855, "Me Live (t)")
   End Sub
#End Region

End Class

Public Class clsLane_Crew
   Inherits clsLane

#Region " Class Variables "
   Dim intGender As SessionServer.GenderEnum
   ''' <summary>
   ''' The constructor replaces this with the caller's list, which is kept by reference, so ErgNos
   ''' returns that same ArrayList and changes made through either side are shared.
   ''' </summary>
   Dim arrErgs As New ArrayList
   Dim intVisualThemeID As Integer
#End Region

#Region " Properties "
   ''' <summary>
   ''' Crew lanes use the venue race call, which also takes the crew name and gender; the boat image
   ''' is chosen by theme and crew name.
   ''' </summary>
   Public Overloads ReadOnly Property RowerDataM() As RowerDataM
      Get
         Return clsSession.GetVenueRaceRowerData(clsUser.Visual.GetVenueRowerImage(intGender, intVisualThemeID), clsUser.Visual.GetBoatImage(conLaneType.Crew, LaneNumber, intVisualThemeID, strShortDescription), clsUser.Visual.GetOarImage(conLaneType.Crew, intVisualThemeID), LaneNumber, New ErgM(arrErgs, -1), strShortDescription, intGender)
      End Get
   End Property

   Public ReadOnly Property ErgNos() As ArrayList
      Get
         Return arrErgs
      End Get
   End Property
#End Region

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer, ByVal Name As String, ByVal Gender As SessionServer.GenderEnum, ByVal VisualThemeID As Integer, ByVal Ergs As ArrayList)
      MyBase.New(Lane)
      intLaneType = conLaneType.Crew
      strShortDescription = Name
      intGender = Gender
      intVisualThemeID = VisualThemeID
      arrErgs = Ergs
   End Sub
#End Region

End Class

''' <summary>
''' Stands in for lane numbers that hold no lane; ValidLane is True for it, and the base RowerDataM
''' returns the Nothing set below.
''' </summary>
Public Class clsLane_Empty
   Inherits clsLane

#Region " Sub New "
   Public Sub New(ByVal Lane As Integer)
      MyBase.New(Lane)
      intLaneType = conLaneType.Empty
      strShortDescription = ml_string(594, "Empty")
      objRowerDataM = Nothing
   End Sub
#End Region

End Class
