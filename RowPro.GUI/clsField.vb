' Holds the lanes of a race as lane objects identified by lane number and turns them into data for
' a session. Add replaces any lane already at the same number, so lanes added through Add never
' share a number. The Reset methods rebuild the whole list for fixed layouts. Check prunes lanes
' that no longer fit the current session and, unless AllowPaceSetter is set, the pacesetter.
' GetFieldArray and GetTargets then read the list, with GetLane filling any gap with an empty
' lane.
Imports Rowpro.Realtime.Interop

<Serializable()> _
Public Class clsField
   Inherits CollectionBase

   ''' <summary>
   ''' Bit flags that can be combined; the composite values are sums of single flags, e.g. All =
   ''' 1+2+4+8+16+32 = 63 and AllExceptPacesetter = 63 - 2 = 61.
   ''' </summary>
   Enum EnableButton
      None = 0
      PaceBoat = 1
      Pacesetter = 2
      PastRow = 4
      Competitor = 8
      Myself = 16
      Empty = 32

      AllExceptPacesetter = 61
      ''' <summary>
      ''' 45 is 63 minus Myself (16) and Pacesetter (2); AllExceptMyself below is 63 - 16 = 47.
      ''' </summary>
      AllExceptMyselfAndPaceSetter = 45
      AllExceptMyself = 47
      All = 63

   End Enum

#Region " Class Variables "
   Private blnAllowPaceSetter As Boolean
   Private blnPlaybackSession As Boolean
#End Region

#Region " Property Procedures "
   Public Property AllowPaceSetter() As Boolean
      Get
         Return blnAllowPaceSetter
      End Get
      Set(ByVal value As Boolean)
         blnAllowPaceSetter = value
      End Set
   End Property

   ''' <summary>
   ''' Reading recomputes the flag from the lanes and overwrites the stored value: it is True unless
   ''' any lane is Myself or Crew, so an empty field reads True. A value set here only lasts until
   ''' the next read.
   ''' </summary>
   Public Property PlaybackSession() As Boolean
      Get
         blnPlaybackSession = True
         Dim objLane As Object
         For Each objLane In List
            If objLane.LaneType = clsLane.conLaneType.Myself Or objLane.LaneType = clsLane.conLaneType.Crew Then blnPlaybackSession = False
         Next
         Return blnPlaybackSession
      End Get
      Set(ByVal value As Boolean)
         blnPlaybackSession = value
      End Set
   End Property
#End Region

#Region " Public Subroutines "
   ''' <summary>
   ''' Deleting first keeps lane numbers unique: adding a lane for lane 3 drops whatever lane 3 held
   ''' before appending the new one.
   ''' </summary>
   Public Sub Add(ByVal objLane As Object)
      Delete(objLane.LaneNumber)
      List.Add(objLane)
   End Sub

   ''' <summary>
   ''' Removes only the first lane with this number and leaves the loop at once, before the changed
   ''' list is enumerated again; no match leaves the list unchanged.
   ''' </summary>
   Public Sub Delete(ByVal LaneNumber As Integer)
      Dim objLane As Object
      For Each objLane In List
         If objLane.LaneNumber = LaneNumber Then
            List.Remove(objLane)
            Exit Sub
         End If
      Next
   End Sub

   Public Sub Reset()
      List.Clear()
   End Sub

   ''' <summary>
   ''' A field with one live Myself lane in lane 4 and nothing else.
   ''' </summary>
   Public Sub ResetMe()
      List.Clear()
      List.Add(New clsLane_Myself(4))
   End Sub

   ''' <summary>
   ''' Four pace boats in lanes 1 to 4, using pace boat IDs 8, 5, 10 and 9.
   ''' </summary>
   Public Sub ResetDemo()
      List.Clear()
      List.Add(New clsLane_PaceBoat(1, 8))
      List.Add(New clsLane_PaceBoat(2, 5))
      List.Add(New clsLane_PaceBoat(3, 10))
      List.Add(New clsLane_PaceBoat(4, 9))
   End Sub

   ''' <summary>
   ''' Builds one crew per lane from NoLanes down to 1, each with a single erg numbered as its lane
   ''' and named by letter: lane 1 gives Crew A, lane 3 gives Crew C.
   ''' </summary>
   Public Sub ResetVenue(ByVal NoLanes As Integer)
      List.Clear()
      Dim Lane As Integer
      Dim Ergs As ArrayList, LaneName As Char
      For Lane = NoLanes To 1 Step -1
         Ergs = New ArrayList
         Ergs.Add(Lane)
         LaneName = Chr(64 + Lane)
         ' Gender and visual theme follow the lane number, with lanes 9 to 16 repeating the
         ' pattern of 1 to 8; any lane not listed, such as 3 or 7, gets theme 6 and female.
         Select Case Lane
            Case 1, 9
               List.Add(New clsLane_Crew(Lane, "Crew " & LaneName, SessionServer.GenderEnum.Male, 1, Ergs))
            Case 2, 10
               List.Add(New clsLane_Crew(Lane, "Crew " & LaneName, SessionServer.GenderEnum.Female, 2, Ergs))
            Case 5, 13
               List.Add(New clsLane_Crew(Lane, "Crew " & LaneName, SessionServer.GenderEnum.Male, 3, Ergs))
            Case 6, 14
               List.Add(New clsLane_Crew(Lane, "Crew " & LaneName, SessionServer.GenderEnum.Female, 4, Ergs))
            Case 8, 16
               List.Add(New clsLane_Crew(Lane, "Crew " & LaneName, SessionServer.GenderEnum.Male, 5, Ergs))
            Case Else
               List.Add(New clsLane_Crew(Lane, "Crew " & LaneName, SessionServer.GenderEnum.Female, 6, Ergs))
         End Select
      Next
   End Sub

   ''' <summary>
   ''' Clearing the source afterwards lets the caller reuse the same ArrayList; Check depends on it
   ''' being empty before its second pass.
   ''' </summary>
   Private Sub ReplaceList(ByRef Array As ArrayList)
      Dim objLane As Object

      List.Clear()
      For Each objLane In Array
         List.Add(objLane)
      Next
      Array.Clear()

   End Sub

   ''' <summary>
   ''' Order matters: invalid lanes are removed first, then the pacesetter is filtered from what
   ''' remains.
   ''' </summary>
   Public Sub Check()

      '/// Remove Invalid Lanes \\\
      Dim arrValidLanes As New ArrayList

      Dim objLane As Object
      For Each objLane In List
         If objLane.ValidLane Then
            arrValidLanes.Add(objLane)
         End If
      Next
      ReplaceList(arrValidLanes)

      '/// Remove Pacesetter if not allowed \\\
      If Not blnAllowPaceSetter Then
         ' arrValidLanes was emptied by the first ReplaceList, so it collects only the lanes kept
         ' by this pass.
         For Each objLane In List
            If objLane.LaneType <> clsLane.conLaneType.PaceSetter Then
               arrValidLanes.Add(objLane)
            End If
         Next
         ReplaceList(arrValidLanes)
      End If

   End Sub
#End Region

#Region " Public Functions "
   ''' <summary>
   ''' The function's return variable starts as Nothing; when no lane matches, a new empty lane for
   ''' that number is returned but not added to the list.
   ''' </summary>
   Public Function GetLane(ByVal LaneNumber As Integer) As Object
      Dim Lane As Object
      For Each Lane In List
         If Lane.LaneNumber = LaneNumber Then
            GetLane = Lane
            Exit For
         End If
      Next
      If GetLane Is Nothing Then GetLane = New clsLane_Empty(LaneNumber)
   End Function

   ''' <summary>
   ''' Entries run from the highest lane down to lane 1, so for 4 lanes index 0 holds lane 4; an
   ''' empty lane contributes its RowerDataM, which its constructor sets to Nothing.
   ''' </summary>
   Public Function GetFieldArray(ByVal NoLanes As Integer) As ArrayList
      Dim Lane As Integer
      GetFieldArray = New ArrayList
      For Lane = NoLanes To 1 Step -1
         GetFieldArray.Add(GetLane(Lane).RowerDataM)
      Next
   End Function

   ''' <summary>
   ''' Targets come from the first Myself lane; with ZeroTargets, or with no Myself lane, every
   ''' range is zero. HeartRateText is NoHRCue in every branch.
   ''' </summary>
   Public Function GetTargets(Optional ByVal ZeroTargets As Boolean = False) As SegmentM.SegmentTarget

      'LIBRARY: SegmentM [classes]
      Dim objSegmentTarget As New SegmentM.SegmentTarget

      If ZeroTargets Then
         With objSegmentTarget
            .PaceLo = 0
            .PaceHi = 0
            .StrokeRateLo = 0
            .StrokeRateHi = 0
            .HeartRateLo = 0
            .HeartRateHi = 0
            .HeartRateText = RowPro.GUI.GlobalStrings.GetInstance.NoHRCue
         End With
      Else
         Dim objMyself As clsLane_Myself
         Dim objLane As Object
         For Each objLane In List
            If objLane.LaneType = clsLane.conLaneType.Myself Then
               objMyself = objLane
               Exit For
            End If
         Next

         If objMyself Is Nothing Then
            With objSegmentTarget
               .PaceLo = 0
               .PaceHi = 0
               .StrokeRateLo = 0
               .StrokeRateHi = 0
               .HeartRateLo = 0
               .HeartRateHi = 0
               .HeartRateText = RowPro.GUI.GlobalStrings.GetInstance.NoHRCue
            End With
         Else
            With objSegmentTarget
               ' PaceMin and PaceMax already divide the stored pace by 500; a Myself lane built
               ' without targets gives zeros here.
               .PaceLo = objMyself.PaceMin
               .PaceHi = objMyself.PaceMax
               .StrokeRateLo = objMyself.SPMMin
               .StrokeRateHi = objMyself.SPMMax
               .HeartRateLo = objMyself.HRMin
               .HeartRateHi = objMyself.HRMax
               .HeartRateText = RowPro.GUI.GlobalStrings.GetInstance.NoHRCue
            End With
         End If
      End If

      GetTargets = objSegmentTarget

   End Function
#End Region

End Class
