' Holds one PM3 smart card log entry in memory, with its split and interval records, and derives
' totals and paces from the stored values. PM3SmartCardRow keeps the entry's header and interval
' and split settings. It also exposes two lists that callers fill in place. Its GetTotalTime,
' GetTotalDistance and GetTotalPace pick a formula by workout type and, for interval workouts, by
' interval type. PM3SmartCardRowSplit and PM3SmartCardRowInterval each compute a pace as scaled
' time divided by distance, returning 0 when the distance is 0. Every Get function reads the
' fields directly and caches nothing, so the properties must be set before those functions are
' called.
Option Strict Off
Option Explicit On 

''' <summary>
''' One split of a row. SplitBaseTimeDistance and SplitTimeDistance swap meaning between time and
''' distance depending on SplitType, and GetSplitTime and GetSplitDistance sort out which is which.
''' </summary>
Public Class PM3SmartCardRowSplit
    Private intSplitType As SplitType
    Private intSplitBaseTimeDistance As Integer
    Private intSplitTimeDistance As Integer
    Private intStrokeRate As Integer
    Private intHeartRate As Integer

    Public Property SplitType() As Rowpro.Gui.SplitType
        Get
            Return intSplitType
        End Get
        Set(ByVal Value As Rowpro.Gui.SplitType)
            intSplitType = Value
        End Set
    End Property

    Public Property SplitBaseTimeDistance() As Integer
        Get
            Return intSplitBaseTimeDistance
        End Get
        Set(ByVal Value As Integer)
            intSplitBaseTimeDistance = Value
        End Set
    End Property

    Public Property SplitTimeDistance() As Integer
        Get
            Return intSplitTimeDistance
        End Get
        Set(ByVal Value As Integer)
            intSplitTimeDistance = Value
        End Set
    End Property

    Public Property StrokeRate() As Integer
        Get
            Return intStrokeRate
        End Get
        Set(ByVal Value As Integer)
            intStrokeRate = Value
        End Set
    End Property

    Public Property HeartRate() As Integer
        Get
            Return intHeartRate
        End Get
        Set(ByVal Value As Integer)
            intHeartRate = Value
        End Set
    End Property

    'Get the split time
    'For a split type of time, the distance is the time
    'For a split type of distance, the time is the base time

    Public Function GetSplitTime() As Integer
        ' Stays 0 when SplitType is neither Distance nor Time, because the Select has no Case
        ' Else. The chosen value is then multiplied by 100, so a stored 1200 comes back as 120000.
        Dim intSplitTime As Integer

        ' A distance split keeps its measured time in SplitTimeDistance, while a time split keeps
        ' its fixed time in SplitBaseTimeDistance.
        Select Case intSplitType
            Case SplitType.Distance
                intSplitTime = intSplitTimeDistance

            Case SplitType.Time
                intSplitTime = intSplitBaseTimeDistance
        End Select

        'Stored in the database in seconds and converted to milliseconds
        GetSplitTime = intSplitTime * 100

    End Function

    'Get the split distance
    'For a split type of time, the time is the distance
    'For a split type of distance, the distance is the distance

    Public Function GetSplitDistance() As Integer
        Dim intSplitDistance As Integer

        ' Mirrors GetSplitTime. The base value is the distance for a distance split, and the
        ' measured value is the distance for a time split. Any other type gives 0.
        Select Case intSplitType
            Case SplitType.Distance
                intSplitDistance = intSplitBaseTimeDistance

            Case SplitType.Time
                intSplitDistance = intSplitTimeDistance
        End Select

        GetSplitDistance = intSplitDistance

    End Function

    'Get the split pace

    Public Function GetSplitPace() As Decimal
        Dim decResult As Decimal

        ' Returns 0 for a zero distance rather than dividing by zero. That also covers an unknown
        ' SplitType, since GetSplitDistance then yields 0.
        If GetSplitDistance() = 0 Then
            decResult = 0
        Else
            ' Integer / Integer yields a Double, which CDec turns into Decimal before the division
            ' by distance. Example: a stored time of 1200 gives GetSplitTime 120000, which becomes
            ' 120 after /1000 and 0.24 after dividing by a distance of 500.
            decResult = CDec(GetSplitTime() / 1000) / GetSplitDistance()
        End If

        GetSplitPace = decResult
    End Function

End Class


''' <summary>
''' Work and rest values of one interval. Both time setters scale the value on the way in, so a
''' getter returns the scaled number, and reading a time and writing it back scales it again.
''' </summary>
Public Class PM3SmartCardRowInterval
    Private intIntervalTimeDistance As Integer
    Private intStrokeRate As Integer
    ''' <summary>
    ''' Holds the set value times 100. Setting 1200 stores 120000.
    ''' </summary>
    Private intWorkIntervalTime As Integer
    Private intWorkIntervalDistance As Integer
    Private intWorkHeartRate As Integer
    ''' <summary>
    ''' Holds the set value times 5000, not 100. Setting 6 stores 30000.
    ''' </summary>
    Private intRestIntervalTime As Integer
    Private intRestIntervalDistance As Integer
    Private intRestHeartRate As Integer

    Public Property IntervalTimeDistance() As Integer
        Get
            Return intIntervalTimeDistance
        End Get
        Set(ByVal Value As Integer)
            intIntervalTimeDistance = Value
        End Set
    End Property

    Public Property StrokeRate() As Integer
        Get
            Return intStrokeRate
        End Get
        Set(ByVal Value As Integer)
            intStrokeRate = Value
        End Set
    End Property

    Public Property WorkIntervalTime() As Integer
        Get
            Return intWorkIntervalTime
        End Get
        Set(ByVal Value As Integer)
            'Stored in the database in seconds and converted to milliseconds
            intWorkIntervalTime = Value * 100
        End Set
    End Property

    Public Property WorkIntervalDistance() As Integer
        Get
            Return intWorkIntervalDistance
        End Get
        Set(ByVal Value As Integer)
            intWorkIntervalDistance = Value
        End Set
    End Property

    Public Property WorkHeartRate() As Integer
        Get
            Return intWorkHeartRate
        End Get
        Set(ByVal Value As Integer)
            intWorkHeartRate = Value
        End Set
    End Property

    Public Property RestIntervalTime() As Integer
        Get
            Return intRestIntervalTime
        End Get
        Set(ByVal Value As Integer)
            'Stored in the database in seconds and converted to milliseconds
            intRestIntervalTime = Value * 5000
        End Set
    End Property

    Public Property RestIntervalDistance() As Integer
        Get
            Return intRestIntervalDistance
        End Get
        Set(ByVal Value As Integer)
            intRestIntervalDistance = Value
        End Set
    End Property

    Public Property RestHeartRate() As Integer
        Get
            Return intRestHeartRate
        End Get
        Set(ByVal Value As Integer)
            intRestHeartRate = Value
        End Set
    End Property

    ''' <summary>
    ''' The intSplitType argument is a plain Integer selector here, not the SplitType enum or a
    ''' field. A value of 1 picks the work values, 0 picks the rest values, and any other number
    ''' returns 0.
    ''' </summary>
    Public Function GetSplitPace(ByVal intSplitType As Integer) As Decimal
        Dim decResult As Decimal

        Select Case intSplitType

            Case 1 'Work interval

                If intWorkIntervalDistance = 0 Then
                    decResult = 0
                Else
                    ' Example: WorkIntervalTime set to 1200 stores 120000, which becomes 120 after
                    ' /1000 and 0.24 per unit over a distance of 500.
                    decResult = CDec(intWorkIntervalTime / 1000) / intWorkIntervalDistance
                End If

            Case 0 'Rest interval

                If intRestIntervalDistance = 0 Then
                    decResult = 0
                Else
                    ' Example: RestIntervalTime set to 6 stores 30000, which becomes 30 after
                    ' /1000 and 0.3 over a rest distance of 100.
                    decResult = CDec(intRestIntervalTime / 1000) / intRestIntervalDistance
                End If

        End Select

        GetSplitPace = decResult

    End Function

End Class

''' <summary>
''' One log entry. It holds header fields, interval settings and totals, split settings, and the
''' lists of interval and split records that the totals and paces are derived from.
''' </summary>
Public Class PM3SmartCardRow

    ''' <summary>
    ''' Used only by DisplayTotalWorkTime to format the total time as text.
    ''' </summary>
    Private Formula As New clsFormula

    'PM3SmartCard fields
    Private intUniqueID As Integer
    Private intRowSizeInBytes As Integer
    Private blnDeleted As Boolean
    Private intRecordIdentifier As RecordIdentifier
    Private intWorkoutType As WorkoutType
    Private datLogEntryDate As Date
    Private datLogEntryTime As Date
    Private intWorkDistance As Integer
    Private intWorkTime As Integer
    ''' <summary>
    ''' Decides, in GetTotalTime and GetTotalDistance, whether IntervalSize is treated as a time or
    ''' as a distance.
    ''' </summary>
    Private intIntervalType As SplitType
    Private intNumIntervals As Integer
    Private intIntervalSize As Integer
    Private intIntervalRestTime As Integer
    ''' <summary>
    ''' Read as a time when intervals are distance-based and as a distance when they are time-based.
    ''' GetTotalTime and GetTotalDistance each use it in only one of those cases.
    ''' </summary>
    Private intTotalWorkTimeDistance As Integer
    Private intTotalRestDistance As Integer
    ''' <summary>
    ''' Returned as is by the read-only RowIntervals property, so callers add to this same list and
    ''' cannot replace it. The list starts with capacity 0 and grows as items are added.
    ''' </summary>
    Private arrRowIntervals As New ArrayList(0)
    Private intStrokeRate As Integer
    Private intSplitType As SplitType
    Private intNumSplits As Integer
    Private intSplitSize As Integer
    ''' <summary>
    ''' Exposed the same way through RowSplits. It is never replaced, only filled by callers.
    ''' </summary>
    Private arrRowSplits As New ArrayList(0)
    Private intHeartRate As Integer
    Private intNextLogHeaderRecordPointer As Integer

    Public Property UniqueID() As Integer
        Get
            Return intUniqueID
        End Get
        Set(ByVal Value As Integer)
            intUniqueID = Value
        End Set
    End Property

    Public Property RowSizeInBytes() As Integer
        Get
            Return intRowSizeInBytes
        End Get
        Set(ByVal Value As Integer)
            intRowSizeInBytes = Value
        End Set
    End Property

    Public Property Deleted() As Boolean
        Get
            Return blnDeleted
        End Get
        Set(ByVal Value As Boolean)
            blnDeleted = Value
        End Set
    End Property

    Public Property RecordIdentifier() As Rowpro.Gui.RecordIdentifier
        Get
            Return intRecordIdentifier
        End Get
        Set(ByVal Value As Rowpro.Gui.RecordIdentifier)
            intRecordIdentifier = Value
        End Set
    End Property

    Public Property WorkoutType() As Rowpro.Gui.WorkoutType
        Get
            Return intWorkoutType
        End Get
        Set(ByVal Value As Rowpro.Gui.WorkoutType)
            intWorkoutType = Value
        End Set
    End Property

    Public ReadOnly Property WorkoutTypeDescription() As String
        Get
            ' Groups the workout types into three labels. A type outside these cases is shown as
            ' its numeric value converted to text.
            Select Case intWorkoutType
                Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits
                    Return "Just Row"
                Case WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits
                    Return "Continuous"
                Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval, WorkoutType.VariableInterval
                    Return "Interval"
                Case Else
                    Return CStr(intWorkoutType)
            End Select
        End Get
    End Property

    Public Property LogEntryDate() As Date
        Get
            Return datLogEntryDate
        End Get
        Set(ByVal Value As Date)
            datLogEntryDate = Value
        End Set
    End Property

    Public Property LogEntryTime() As Date
        Get
            Return datLogEntryTime
        End Get
        Set(ByVal Value As Date)
            datLogEntryTime = Value
        End Set
    End Property

    Public Property WorkDistance() As Integer
        Get
            Return intWorkDistance
        End Get
        Set(ByVal Value As Integer)
            intWorkDistance = Value
        End Set
    End Property

    Public Property WorkTime() As Integer
        Get
            Return intWorkTime
        End Get
        Set(ByVal Value As Integer)
            intWorkTime = Value
        End Set
    End Property

    Public ReadOnly Property DisplayTotalWorkTime() As String
        Get
            ' GetTotalTime is called with rest included and already scaled by 100. Dividing by
            ' 1000 with / gives a Double before it is formatted.
            Return Formula.MillisecondsToString(GetTotalTime(True) / 1000, 0)
        End Get
    End Property

    Public Property IntervalType() As Rowpro.Gui.SplitType
        Get
            Return intIntervalType
        End Get
        Set(ByVal Value As Rowpro.Gui.SplitType)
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
            intIntervalRestTime = Value
        End Set
    End Property

    Public Property TotalWorkTimeDistance() As Integer
        Get
            Return intTotalWorkTimeDistance
        End Get
        Set(ByVal Value As Integer)
            intTotalWorkTimeDistance = Value
        End Set
    End Property

    Public Property TotalRestDistance() As Integer
        Get
            Return intTotalRestDistance
        End Get
        Set(ByVal Value As Integer)
            intTotalRestDistance = Value
        End Set
    End Property

    Public ReadOnly Property RowIntervals() As ArrayList
        Get
            Return arrRowIntervals
        End Get
    End Property

    Public Property StrokeRate() As Integer
        Get
            Return intStrokeRate
        End Get
        Set(ByVal Value As Integer)
            intStrokeRate = Value
        End Set
    End Property

    Public Property SplitType() As Rowpro.Gui.SplitType
        Get
            Return intSplitType
        End Get
        Set(ByVal Value As Rowpro.Gui.SplitType)
            intSplitType = Value
        End Set
    End Property

    Public Property NumSplits() As Integer
        Get
            Return intNumSplits
        End Get
        Set(ByVal Value As Integer)
            intNumSplits = Value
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

    Public ReadOnly Property RowSplits() As ArrayList
        Get
            Return arrRowSplits
        End Get
    End Property

    Public Property HeartRate() As Integer
        Get
            Return intHeartRate
        End Get
        Set(ByVal Value As Integer)
            intHeartRate = Value
        End Set
    End Property

    Public Property NextLogHeaderRecordPointer() As Integer
        Get
            Return intNextLogHeaderRecordPointer
        End Get
        Set(ByVal Value As Integer)
            intNextLogHeaderRecordPointer = Value
        End Set
    End Property

    Public Function GetTotalTime(ByVal IncludeRestTime As Boolean) As Integer
        Dim intTotalTime As Integer

        ' Non-interval workouts and VariableInterval take the stored work time as is.
        ' IncludeRestTime affects only fixed time and fixed distance intervals, and any other type
        ' leaves the total at 0.
        Select Case intWorkoutType

            Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits, WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, _
                WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits, WorkoutType.VariableInterval

                intTotalTime = intWorkTime

            Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval

                If IntervalType = SplitType.Time Then
                    ' Option Strict Off is what lets the Object returned by IIf be added to an
                    ' Integer, and IIf evaluates both branches. Example: 4 intervals of 600 with a
                    ' rest of 12, rest included, gives 2400 + 4*12*50 = 4800, which is returned as
                    ' 480000.
                    intTotalTime = intNumIntervals * intIntervalSize + IIf(IncludeRestTime, intNumIntervals * (intIntervalRestTime * 5) * 10, 0)
                Else
                    ' For distance-based intervals the work time comes from TotalWorkTimeDistance
                    ' rather than IntervalSize, and the rest time is added the same way as in the
                    ' time case.
                    intTotalTime = intTotalWorkTimeDistance + IIf(IncludeRestTime, intNumIntervals * (intIntervalRestTime * 5) * 10, 0)
                End If

        End Select

        'Always return in milliseconds which is different from the database column design
        GetTotalTime = intTotalTime * 100

    End Function

    Public Function GetTotalDistance() As Integer
        Dim intTotalDistance As Integer

        ' Unlike GetTotalTime, rest distance is always added for fixed interval workouts, with no
        ' flag. Any other workout type leaves the total at 0.
        Select Case intWorkoutType

            Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits, WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, _
                WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits, WorkoutType.VariableInterval

                intTotalDistance = intWorkDistance

            Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval

                If IntervalType = SplitType.Distance Then
                    ' Example: 4 distance intervals of 500 with 120 rest distance gives 2000 + 120
                    ' = 2120.
                    intTotalDistance = intNumIntervals * intIntervalSize + intTotalRestDistance
                Else
                    intTotalDistance = intTotalWorkTimeDistance + intTotalRestDistance
                End If

        End Select

        GetTotalDistance = intTotalDistance

    End Function

    Public Function GetTotalPace() As Decimal
        Dim decResult As Decimal

        ' Divides total time including rest by total distance including rest distance. Example: a
        ' WorkTime of 4800 becomes 480000, then 480 after /1000, then 0.24 over 2000 distance. A
        ' zero distance returns 0.
        If GetTotalDistance() = 0 Then
            decResult = 0
        Else
            decResult = CDec(GetTotalTime(True) / 1000) / GetTotalDistance()
        End If

        GetTotalPace = decResult

    End Function

End Class
