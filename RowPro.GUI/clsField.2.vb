''' <summary>
''' Holds the lanes of a race field as a collection keyed by lane number, storing only lanes that
''' are set and creating empty lanes when one is looked up. Add replaces any lane with the same
''' number through Delete, Reset leaves a single Myself lane, and Check removes lanes whose
''' ValidLane is False and, when AllowPaceSetter is False, pacesetter lanes. GetLane and
''' GetFieldArray supply rower data for lanes 4 down to 1, and GetTargets reads pace, stroke-rate
''' and heart-rate bounds from the first Myself lane. Items are used late-bound, so each must expose
''' LaneNumber, LaneType, ValidLane and RowerDataM.
''' </summary>
<Serializable()> Public Class clsField : Inherits CollectionBase

    ''' <summary>
    ''' Bit flags: each combined member is a sum of single bits, e.g. AllExceptPacesetter is
    ''' 1+4+8+16+32 = 61, which is All (63) without the Pacesetter bit 2.
    ''' </summary>
    Enum EnableButton
		None = 0
		PaceBoat = 1
		Pacesetter = 2
		PastRow = 4
		Competitor = 8
		Myself = 16
		Empty = 32
		AllExceptPacesetter = 1 + 4 + 8 + 16 + 32
		AllExceptMyselfAndPaceSetter = 1 + 4 + 8 + 32
		AllExceptMyself = 1 + 2 + 4 + 8 + 32
		All = 1 + 2 + 4 + 8 + 16 + 32
	End Enum

	Private blnAllowPaceSetter As Boolean
	Public Property AllowPaceSetter() As Boolean
		Get
			AllowPaceSetter = blnAllowPaceSetter
		End Get
		Set(ByVal Value As Boolean)
			blnAllowPaceSetter = Value
		End Set
	End Property

	Private blnPlaybackSession As Boolean

	Public Property PlaybackSession() As Boolean
		Get
			' Worked out again on every read: True only when no lane is a Myself lane, so the
			' result depends only on the lanes in the list.
			blnPlaybackSession = True
            For Each objLane As Object In Me.List
                If objLane.LaneType = clsLane.conLaneType.Myself Then blnPlaybackSession = False
            Next
			PlaybackSession = blnPlaybackSession
		End Get
		Set(ByVal Value As Boolean)
			blnPlaybackSession = Value
		End Set
	End Property


	Public Sub Add(ByVal objLane As Object)

		' Removing first keeps at most one lane per lane number, as long as every addition goes
		' through Add.
		Delete(objLane.LaneNumber)
		Me.List.Add(objLane)

	End Sub

	Public Sub Delete(ByVal LaneNumber As Integer)

		'Note: this is so that empty lanes don't result
		'in the need to store them or search for them.

        For Each objLane As Object In Me.List
            If objLane.LaneNumber = LaneNumber Then
                ' Exit For straight after Remove is needed because enumerating a list that changed
                ' inside the loop would throw; only the first matching lane is removed.
                Me.List.Remove(objLane)
                Exit For
            End If
        Next

	End Sub

	''' <summary>
	''' Afterwards the field holds exactly one lane: a Myself lane numbered 4 with all targets at
	''' zero.
	''' </summary>
	Public Sub Reset()

        Me.List.Clear()
		Me.List.Add(New clsLane_Myself(4)) 'by default, myself is status quo

    End Sub

    Private Sub ReplaceList(ByRef Array As ArrayList)
        Me.List().Clear()

        For Each objLane As Object In Array
            Me.List.Add(objLane)
        Next

        ' Clearing the source lets Check reuse the same ArrayList for its second pass, so the
        ' lanes kept by the first pass are not added twice.
        Array.Clear()
    End Sub

	Public Sub Check()

		'Removes invalid row lanes, i.e. changed distance or changed event type

        Dim objTempArray As New ArrayList

        For Each objLane As Object In Me.List
            If objLane.ValidLane = True Then objTempArray.Add(objLane)
        Next

        ReplaceList(objTempArray)

		' Runs on the list already filtered by the validity pass.
		If AllowPaceSetter = False Then
            For Each objLane As Object In Me.List
                If objLane.LaneType <> clsLane.conLaneType.PaceSetter Then objTempArray.Add(objLane)
            Next

            ReplaceList(objTempArray)
        End If

	End Sub

    Public Function GetLane(ByVal LaneNumber As Integer) As Object
        'Note: if not set, will return an empty lane

        Dim objReturn As Object, objLane As Object

        For Each objLane In Me.List
            If objLane.LaneNumber = LaneNumber Then
                objReturn = objLane
                Exit For
            End If
        Next

        ' Empty lanes are created on demand and never stored, so repeated calls return separate
        ' clsLane_Empty objects.
        If IsNothing(objReturn) Then objReturn = New clsLane_Empty(LaneNumber)

        GetLane = objReturn

    End Function

    Public Function GetFieldArray() As ArrayList
        Dim objArray As New ArrayList

        ' Lane 4 comes first, so index 0 holds lane 4 and index 3 holds lane 1; an unset lane adds
        ' Nothing, the value a clsLane_Empty returns.
        For intCount As Integer = 4 To 1 Step -1
            objArray.Add(GetLane(intCount).RowerDataM)
        Next

        Return objArray
    End Function

    Public Function GetTargets(Optional ByVal ZeroTargets As Boolean = False) As Realtime.Interop.SegmentM.SegmentTarget
        Dim m_Targets As New Realtime.Interop.SegmentM.SegmentTarget

        If ZeroTargets = True Then
            With m_Targets
                .PaceLo = 0
                .PaceHi = 0
                .StrokeRateLo = 0
                .StrokeRateHi = 0
                .HeartRateLo = 0
                .HeartRateHi = 0
                .HeartRateText = "No HR targets"
            End With
        Else
            Dim objMyself As clsLane_Myself

            For Each objLane As Object In Me.List
                If objLane.LaneType = clsLane.conLaneType.Myself Then
                    objMyself = DirectCast(objLane, clsLane_Myself)
                    Exit For
                End If
            Next

            ' When there is no Myself lane, e.g. a field of past rows only, the targets are all
            ' zero, the same as with ZeroTargets.
            If IsNothing(objMyself) Then
                With m_Targets
                    .PaceLo = 0
                    .PaceHi = 0
                    .StrokeRateLo = 0
                    .StrokeRateHi = 0
                    .HeartRateLo = 0
                    .HeartRateHi = 0
                    .HeartRateText = "No HR targets"
                End With
            Else
                With m_Targets
                    ' The pace bounds are already divided by 500 by clsLane_Myself; a Myself lane
                    ' built without targets gives zeros everywhere.
                    .PaceLo = objMyself.PaceMin
                    .PaceHi = objMyself.PaceMax
                    .StrokeRateLo = objMyself.SPMMin
                    .StrokeRateHi = objMyself.SPMMax
                    .HeartRateLo = objMyself.HRMin
                    .HeartRateHi = objMyself.HRMax
                    .HeartRateText = "No HR targets"
                End With
            End If
        End If

        Return m_Targets
    End Function

End Class
