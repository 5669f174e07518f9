' Models one lane of a field as a base class plus one derived class per lane kind, each setting
' the lane type and a short description in its constructor. The base constructor records
' clsSession.Duration and SessionType, and ValidLane later compares them with the current session
' to detect stale lanes. Each derived class overrides RowerDataM to build new data on every read
' through clsSession.GetRowerData, passing images from clsUser.Visual and a data object for its
' kind: PaceBoatM, PaceSetterM, StrokeM or ErgM. Empty lanes have no rower data and return
' Nothing.
Option Strict Off
Option Explicit On

Public Class clsLane

#Region " CONSTRUCTOR "

	''' <summary>
	''' Records the current session settings so that ValidLane can later tell whether the session
	''' changed after the lane was chosen.
	''' </summary>
	Sub New(ByVal Lane As Integer)

		intLaneNumber = Lane
		intDuration = clsSession.Duration 'this will be changed/cleared by a derived class
		intSessionType = clsSession.SessionType 'this will be changed/cleared by a derived class

	End Sub

#End Region

#Region " DECLARATIONS "

    ''' <summary>
    ''' Compared with clsSession.EventType by the pace boat classes to decide whether a split
    ''' measures distance or time.
    ''' </summary>
    Public Enum EventType
        Distance = 1
        Time = 2
        JustRow = 3
    End Enum

	''' <summary>
	''' Sequential values rather than bit flags, so they differ from the values of
	''' clsField.EnableButton.
	''' </summary>
	Public Enum conLaneType
		Empty = 0
		PastRow = 1
		Competitor = 2
		FriendRower = 3
		PaceBoat = 4
		Myself = 5
		PaceSetter = 6
		QuickPaceBoat = 7
	End Enum

	Friend clsformula As New clsFormula

	Private intLaneNumber As Integer
	Private intDuration As Integer
	Private intSessionType As Integer

	''' <summary>
	''' Friend fields so that derived constructors can set the type, ID and description, which are
	''' read-only from outside.
	''' </summary>
	Friend intID As Integer
	Friend strShortDescription As String
	Friend intLaneType As conLaneType
    ''' <summary>
    ''' Read only by the base RowerDataM; clsLane_Empty sets it to Nothing, and every other derived
    ''' class overrides RowerDataM.
    ''' </summary>
    Friend objRowerDataM As Rowpro.Realtime.Interop.RowerDataM

#End Region

#Region " PUBLIC PROPERTIES "

    Public ReadOnly Property LaneNumber() As Integer
        Get
            LaneNumber = intLaneNumber
        End Get
    End Property
	Public ReadOnly Property Duration() As Integer
		Get
			Duration = intDuration
		End Get
	End Property

	Public ReadOnly Property SessionType() As Integer
		Get
			SessionType = intSessionType
		End Get
	End Property

	Public ReadOnly Property LaneType() As conLaneType
		Get
			LaneType = intLaneType
		End Get
	End Property

	Public ReadOnly Property ID() As Integer
		Get
			ID = intID
		End Get
	End Property

	Public ReadOnly Property ShortDescription() As String
		Get
			ShortDescription = strShortDescription
		End Get
	End Property

	''' <summary>
	''' Only Competitor and PastRow lanes can become invalid. Example: a lane created when Duration
	''' was 2000 reads False once the session is set to 5000, and Check then drops it. Or evaluates
	''' both comparisons.
	''' </summary>
	Public Overridable ReadOnly Property ValidLane() As Boolean
		Get
			Select Case intLaneType
				Case conLaneType.Competitor, conLaneType.PastRow
					If intDuration <> clsSession.Duration Or intSessionType <> clsSession.SessionType Then Return False
			End Select
			ValidLane = True
		End Get
	End Property

    Public Overridable ReadOnly Property RowerDataM() As Rowpro.Realtime.Interop.RowerDataM
        Get
            RowerDataM = objRowerDataM
        End Get
    End Property
#End Region

End Class

#Region " DERIVED - Quick Pace Boat "

'Needs to be invisible when selecting lanes
Public Class clsLane_QuickPaceBoat
    Inherits clsLane

    Public Sub New(ByVal Lane As Integer, ByVal Pace As Decimal, ByVal SPM As Integer)
        MyBase.New(Lane)

        intLaneType = conLaneType.QuickPaceBoat
        ' The description shows Pace divided by 500, the same scale used for the split pace below.
        strShortDescription = "QPB " & clsformula.PaceToString(Pace / 500, 1)
        decPace = Pace
        intSPM = SPM

    End Sub

    Private decPace As Decimal
    Private intSPM As Integer

    Public Overrides ReadOnly Property RowerDataM() As Realtime.Interop.RowerDataM
        Get
            ' A new RowerDataM, carrying a freshly built PaceBoatM, is returned on every read.
            RowerDataM = clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(conLaneType.QuickPaceBoat, LaneNumber, 0), clsUser.Visual.GetOarImage(5, 0), conLaneType.QuickPaceBoat, LaneNumber, PaceBoatM, 0)
        End Get
    End Property
    Public ReadOnly Property Pace() As Decimal
        Get
            Pace = decPace
        End Get
    End Property
    Public ReadOnly Property SPM() As Integer
        Get
            SPM = intSPM
        End Get
    End Property
    ''' <summary>
    ''' Builds a single split covering the whole session: distance or time is set from the event
    ''' type, and JustRow sets neither. A duty cycle of 30 percent becomes 0.3, and a pace of 120
    ''' becomes 0.24.
    ''' </summary>
    Private ReadOnly Property PaceBoatM() As Realtime.Interop.PaceBoatM
        Get
            Dim objData As New Collections.ArrayList
            Dim objSplit As New Realtime.Interop.PaceBoatM.PaceBoatSplitM

            Select Case clsSession.EventType
                Case EventType.Distance
                    objSplit.distance = clsSession.Duration
                Case EventType.Time
                    objSplit.time = clsSession.Duration
            End Select
            objSplit.dutyCycle = clsUser.SessionDefaults.DutyCycle / 100.0
            objSplit.pace = decPace / 500  'Because this is a cumulative average pace and always flats
            objSplit.strokeRate = intSPM
            objData.Add(objSplit)

            Return New Realtime.Interop.PaceBoatM(objData)
        End Get
    End Property
End Class

#End Region

#Region " DERIVED - Pace Boat "

Public Class clsLane_PaceBoat
	Inherits clsLane

	Public Sub New(ByVal Lane As Integer, ByVal ID As Integer)
		MyBase.New(Lane)

		intLaneType = conLaneType.PaceBoat

		intID = ID
		' Creates a PaceBoat only to read the pace of split 1 for the description.
		With New PaceBoat(intID)
			strShortDescription = "PB " & clsformula.PaceToString(.SplitPace(1) / 500, 1)
		End With

	End Sub

    Public Overrides ReadOnly Property RowerDataM() As Realtime.Interop.RowerDataM
        Get
            RowerDataM = clsSession.GetRowerData(clsUser.Visual.GetPaceBoatImage(ID), clsUser.Visual.GetBoatImage(conLaneType.PaceBoat, LaneNumber, ID), clsUser.Visual.GetOarImage(conLaneType.PaceBoat, ID), conLaneType.PaceBoat, LaneNumber, PaceBoatM, ID)
        End Get
    End Property

    Private ReadOnly Property PaceBoatM() As Realtime.Interop.PaceBoatM
        Get
            Dim objData As New Collections.ArrayList
            ' A new PaceBoat is loaded on each read and gives one split per entry, with indices
            ' starting at 1. Duty cycle and pace are scaled the same way as in
            ' clsLane_QuickPaceBoat.
            With New PaceBoat(intID)
                For intCount As Integer = 1 To .SplitCount
                    Dim objSplit As New Realtime.Interop.PaceBoatM.PaceBoatSplitM

                    Select Case clsSession.EventType
                        Case EventType.Distance
                            objSplit.distance = .SplitDuration(intCount)
                        Case EventType.Time
                            objSplit.time = .SplitDuration(intCount)
                    End Select
                    objSplit.dutyCycle = .SplitDutyCycle(intCount) / 100.0
                    objSplit.pace = .SplitPace(intCount) / 500
                    objSplit.strokeRate = .SplitSPM(intCount)
                    objData.Add(objSplit)
                Next
            End With

            Return New Realtime.Interop.PaceBoatM(objData)
        End Get
    End Property

End Class

#End Region

#Region " DERIVED - Pace Setter "

Public Class clsLane_PaceSetter
	Inherits clsLane

	Public Sub New(ByVal Lane As Integer)
		MyBase.New(Lane)

		intLaneType = conLaneType.PaceSetter
		strShortDescription = "Pacesetter"

	End Sub

    Public Overrides ReadOnly Property RowerDataM() As Realtime.Interop.RowerDataM
        Get
            RowerDataM = clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(conLaneType.PaceSetter, LaneNumber, 0), clsUser.Visual.GetOarImage(conLaneType.PaceSetter, 0), conLaneType.PaceSetter, LaneNumber, PaceSetterM, 0)
        End Get
    End Property

    Private intDuration As Integer
	Private intEventType As EventType
    Private ReadOnly Property PaceSetterM() As Realtime.Interop.PaceSetterM
        Get
            ' The pacesetter receives only the default duty cycle as a fraction, e.g. 30 becomes
            ' 0.3.
            PaceSetterM = New Rowpro.Realtime.Interop.PaceSetterM(clsUser.SessionDefaults.DutyCycle / 100.0)
        End Get
    End Property
End Class

#End Region

#Region " DERIVED - Past Row "

Public Class clsLane_PastRow
	Inherits clsLane

	Public Sub New(ByVal Lane As Integer, ByVal ID As Integer)
		MyBase.New(Lane)

		intLaneType = conLaneType.PastRow

		intID = ID
		' The description comes from the AveragePace stored for this RowID; the integer ID is
		' placed directly into the query text.
		strShortDescription = "PR " & clsformula.PaceToString(db.GetString("SELECT AveragePace FROM [Row] WHERE RowID = " & ID), 1)

	End Sub

    Public Overrides ReadOnly Property RowerDataM() As Realtime.Interop.RowerDataM
        Get
            RowerDataM = clsSession.GetRowerData(clsUser.Visual.GetRowImage(ID), clsUser.Visual.GetBoatImage(conLaneType.PastRow, LaneNumber, ID), clsUser.Visual.GetOarImage(conLaneType.PastRow, ID), conLaneType.PastRow, LaneNumber, StrokeM, ID)
        End Get
    End Property

    Private ReadOnly Property StrokeM() As Realtime.Interop.StrokeM
        Get
            ' Replays the strokes recorded for this row, and is reloaded through clsSession on
            ' every read.
            StrokeM = clsSession.GetStrokes(intID)
        End Get
    End Property

End Class

#End Region

#Region " DERIVED - Competitor "

Public Class clsLane_Competitor
	Inherits clsLane

	Public Sub New(ByVal Lane As Integer, ByVal ID As Integer)
		MyBase.New(Lane)

		intLaneType = conLaneType.Competitor

		intID = ID
		' Built the same way as clsLane_PastRow; only the lane type and the "Co" prefix differ, so
		' Check treats both kinds of lane alike.
		strShortDescription = "Co " & clsformula.PaceToString(db.GetString("SELECT AveragePace FROM [Row] WHERE RowID = " & ID), 1)

	End Sub

    Public Overrides ReadOnly Property RowerDataM() As Realtime.Interop.RowerDataM
        Get
            RowerDataM = clsSession.GetRowerData(clsUser.Visual.GetRowImage(ID), clsUser.Visual.GetBoatImage(conLaneType.Competitor, LaneNumber, ID), clsUser.Visual.GetOarImage(conLaneType.Competitor, ID), conLaneType.Competitor, LaneNumber, StrokeM, ID)
        End Get
    End Property

    Private ReadOnly Property StrokeM() As Realtime.Interop.StrokeM
        Get
            StrokeM = clsSession.GetStrokes(intID)
        End Get
    End Property

End Class

#End Region

#Region " DERIVED - Myself "

Public Class clsLane_Myself
	Inherits clsLane

	''' <summary>
	''' All targets remain zero, so clsField.GetTargets returns zeros for this lane.
	''' </summary>
	Public Sub New(ByVal Lane As Integer)
		MyBase.New(Lane)

		intLaneType = conLaneType.Myself
		strShortDescription = "Me Live"

	End Sub

	''' <summary>
	''' The target bounds are stored unscaled; the pace bounds are divided by 500 only when PaceMin
	''' and PaceMax are read.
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
		strShortDescription = "Me Live (t)"

	End Sub

	Private decPaceMin, decPaceMax As Decimal
	Private intSPMMin, intSPMMax As Integer
	Private intHRMin, intHRMax As Integer

    Public Overrides ReadOnly Property RowerDataM() As Realtime.Interop.RowerDataM
        Get
            ' A new ErgM is used because this lane carries live rowing, not recorded or generated
            ' data.
            RowerDataM = clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(conLaneType.Myself, LaneNumber, 0), clsUser.Visual.GetOarImage(conLaneType.Myself, 0), conLaneType.Myself, LaneNumber, New Realtime.Interop.ErgM, 0)
        End Get
    End Property

    Public ReadOnly Property PaceMin() As Decimal
		Get
			' For example, a stored minimum of 100 reads as 0.2.
			PaceMin = decPaceMin / 500
		End Get
	End Property

	Public ReadOnly Property PaceMax() As Decimal
		Get
			PaceMax = decPaceMax / 500
		End Get
	End Property

	Public ReadOnly Property SPMMin() As Integer
		Get
			SPMMin = intSPMMin
		End Get
	End Property

	Public ReadOnly Property SPMMax() As Integer
		Get
			SPMMax = intSPMMax
		End Get
	End Property

	Public ReadOnly Property HRMin() As Integer
		Get
			HRMin = intHRMin
		End Get
	End Property

	Public ReadOnly Property HRMax() As Integer
		Get
			HRMax = intHRMax
		End Get
	End Property

End Class

#End Region

#Region " DERIVED - Empty "

Public Class clsLane_Empty : Inherits clsLane

	''' <summary>
	''' Used by clsField.GetLane for any lane number that has no stored lane; RowerDataM is not
	''' overridden, so it returns Nothing.
	''' </summary>
	Public Sub New(ByVal Lane As Integer)
		MyBase.New(Lane)

		intLaneType = conLaneType.Empty
		strShortDescription = "Empty"
        objRowerDataM = Nothing
	End Sub

End Class

#End Region
