''' <summary>
''' Holds the settings of one PM3 smart card workout in private fields behind plain properties, and
''' builds a short text label for it. Most setters store the value unchanged; IntervalRestTime is
''' the exception and stores five times what it is given, so later reads and GetDescription both use
''' the scaled value. WorkoutTypeDescription sorts the workout types into three broad groups.
''' VariableIntervals hands out the list itself rather than a copy, so callers fill it directly, and
''' nothing in this class adds to it.
''' </summary>
Public Class PM3SmartCardWorkout
    ' This class is very specific to work as a PM3 smart card workout class

#Region "Class Variables"
    ''' <summary>
    ''' Only GetDescription uses this, to turn the rest time and time-based interval sizes into
    ''' text.
    ''' </summary>
    Private Formula As New clsFormula

    Private intUniqueID As Integer
    Private intWorkoutType As WorkoutType
    Private intIntervalType As SplitType
    Private intNumIntervals As Integer
    Private intIntervalSize As Integer
    Private intIntervalRestTime As Integer
    Private intPaceTime As Integer
    Private intSplitSize As Integer
    Private intNextWorkoutIntervalPointer As Integer
    ''' <summary>
    ''' Starts empty and is never filled here. Items that callers add through VariableIntervals land
    ''' in this same list.
    ''' </summary>
    Private arrVariableIntervals As New ArrayList(0)
#End Region

#Region "Properties"
    Public Property UniqueID() As Integer
        Get
            Return intUniqueID
        End Get
        Set(ByVal Value As Integer)
            intUniqueID = Value
        End Set
    End Property

    Public Property WorkoutType() As WorkoutType
        Get
            Return intWorkoutType
        End Get
        Set(ByVal Value As WorkoutType)
            intWorkoutType = Value
        End Set
    End Property

    ''' <summary>
    ''' Any type outside the three groups falls to Case Else. There the enum is implicitly converted
    ''' to String, which gives its underlying number as text rather than a name.
    ''' </summary>
    Public ReadOnly Property WorkoutTypeDescription() As String
        Get
            Select Case intWorkoutType
                Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits
                    Return "Just Row"
                Case WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits
                    Return "Continuous"
                Case WorkoutType.FixedDistanceInterval, WorkoutType.FixedTimeInterval, WorkoutType.VariableInterval
                    Return "Fixed Interval"
                Case Else
                    Return intWorkoutType
            End Select
        End Get
    End Property

    Public Property IntervalType() As SplitType
        Get
            Return intIntervalType
        End Get
        Set(ByVal Value As SplitType)
            intIntervalType = Value
        End Set
    End Property

    Public Property NumIntervals() As Integer
        Get
            Return intNumIntervals
        End Get
        Set(ByVal Value As Integer)
            intNumIntervals = Value
        End Set
    End Property

    Public Property IntervalSize() As Integer
        Get
            Return intIntervalSize
        End Get
        Set(ByVal Value As Integer)
            intIntervalSize = Value
        End Set
    End Property

    Public Property IntervalRestTime() As Integer
        Get
            Return intIntervalRestTime
        End Get
        Set(ByVal Value As Integer)
            ' Reads return the scaled value, not the assigned one. Setting 30 makes the getter
            ' return 150, and setting 0 leaves 0.
            intIntervalRestTime = Value * 5 '(Because rest time has to be converted into 200ms intervals)
        End Set
    End Property

    Public Property PaceTime() As Integer
        Get
            Return intPaceTime
        End Get
        Set(ByVal Value As Integer)
            intPaceTime = Value
        End Set
    End Property

    Public Property SplitSize() As Integer
        Get
            Return intSplitSize
        End Get
        Set(ByVal Value As Integer)
            intSplitSize = Value
        End Set
    End Property

    Public Property NextWorkoutIntervalPointer() As Integer
        Get
            Return intNextWorkoutIntervalPointer
        End Get
        Set(ByVal Value As Integer)
            intNextWorkoutIntervalPointer = Value
        End Set
    End Property

    Public ReadOnly Property VariableIntervals() As ArrayList
        Get
            Return arrVariableIntervals
        End Get
    End Property
#End Region

#Region "API"
    Public Function GetDescription() As String
        ' The rest text is built from the scaled rest value. If the formatted text starts with
        ' "0:", Mid keeps the three characters from position 2, so a result of "0:30" becomes
        ' ":30". Any other result is used whole. The formatter is called up to three times for the
        ' same value.
        Dim Rest As String = IIf(Left(Formula.MillisecondsToString(intIntervalRestTime, 0), 2) = "0:", Mid(Formula.MillisecondsToString(intIntervalRestTime, 0), 2, 3), Formula.MillisecondsToString(intIntervalRestTime, 0))
        Dim strDescription As String

        ' With zero or one interval, the label is a single size, plus "/restr" only when rest is
        ' above zero. For example, distance 500 with no rest gives "500m". With two or more
        ' intervals, the rest and "..." plus the count are always added, so 4 × 500m with rest
        ' text ":30" gives "500m/:30r...4".
        Select Case intNumIntervals
            Case 0, 1
                ' Any type other than Distance treats IntervalSize as a time and passes it to the
                ' formatter.
                If intIntervalType = SplitType.Distance Then
                    strDescription = CStr(intIntervalSize) & "m" & IIf(intIntervalRestTime > 0, "/" & Rest & "r", "")
                Else
                    strDescription = Formula.MillisecondsToString(intIntervalSize, 0) & IIf(intIntervalRestTime > 0, "/" & Rest & "r", "")
                End If
            Case Else
                If intIntervalType = SplitType.Distance Then
                    strDescription = intIntervalSize & "m/" & Rest & "r..." & intNumIntervals
                Else
                    strDescription = Formula.MillisecondsToString(intIntervalSize, 0) & "/" & Rest & "r..." & intNumIntervals
                End If
        End Select

        Return strDescription
    End Function
#End Region
End Class
