' Two property holders describe a workout and its individual intervals, and GetDescription turns a
' workout into a compact label made of size, rest and repeat count. Almost every property simply
' stores and returns its backing field. The exceptions are the rest-time setters, which multiply
' the input by 5, and WorkoutTypeDescription, which maps workout types to localized names. A
' workout keeps its interval entries in an ArrayList that callers fill through VariableIntervals.
Imports rowpro.controls
Imports rowpro.RK

Public Class PM3SmartCardWorkout
    ''' <summary>
    ''' Used only by GetDescription to format times.
    ''' </summary>
    Private Formula As New clsFormula
#Region "Variables"
    Private intUniqueID As Integer
    Private intWorkoutType As WorkoutType
    Private intIntervalType As SplitType
    Private intNumIntervals As Integer
    Private intIntervalSize As Integer
    Private intIntervalRestTime As Integer
    Private intPaceTime As Integer
    Private intSplitSize As Integer
    Private intNextWorkoutIntervalPointer As Integer
    Private arrVariableIntervals As New ArrayList(0)
#End Region
#Region "Properties"
    Public Property UniqueID() As Integer
        Get
            Return intUniqueID
        End Get
        Set(ByVal value As Integer)
            intUniqueID = value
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
    ''' Groups the WorkoutType values into three display names fetched with ml_string, whose second
    ''' argument is the fallback text. Any value outside these groups falls back to the WorkoutType
    ''' converted to a string.
    ''' </summary>
    Public ReadOnly Property WorkoutTypeDescription() As String
        Get
            Select Case intWorkoutType
                Case GUI.WorkoutType.JustRowNoSplits, GUI.WorkoutType.JustRowSplits
                    Return ml_string(850, "Just Row") 'Just Row
                Case GUI.WorkoutType.FixedDistanceNoSplits, GUI.WorkoutType.FixedDistanceSplits, GUI.WorkoutType.FixedTimeNoSplits, GUI.WorkoutType.FixedTimeSplits
                    Return ml_string(860, "Continuous") 'Continuous
                Case GUI.WorkoutType.FixedDistanceInterval, GUI.WorkoutType.FixedTimeInterval, GUI.WorkoutType.VariableInterval
                    Return ml_string(863, "Fixed Interval") 'Fixed Interval
            End Select

            Return intWorkoutType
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
    ''' <summary>
    ''' The setter stores five times the value given while the getter returns the stored value
    ''' unchanged, so setting 6 reads back as 30. GetDescription treats the stored value as
    ''' milliseconds.
    ''' </summary>
    Public Property IntervalRestTime() As Integer
        Get
            Return intIntervalRestTime
        End Get
        Set(ByVal Value As Integer)
            intIntervalRestTime = Value * 5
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
    ''' <summary>
    ''' The list instance cannot be replaced, but callers add and remove entries on the returned
    ''' list directly.
    ''' </summary>
    Public ReadOnly Property VariableIntervals() As ArrayList
        Get
            Return arrVariableIntervals
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Times are formatted with clsFormula.MillisecondsToString, so for time intervals IntervalSize
    ''' is read as milliseconds.
    ''' </summary>
    Public Function GetDescription() As String
        ' When the formatted rest starts with "0:", Mid keeps three characters from the second one
        ' on, so "0:30" becomes ":30".
        Dim RestTime As String = IIf(Left(Formula.MillisecondsToString(IntervalRestTime, False), 2) = "0:", Mid(Formula.MillisecondsToString(IntervalRestTime, False), 2, 3), Formula.MillisecondsToString(IntervalRestTime, False))

        Select Case intNumIntervals
            ' Zero or one interval gives a single piece: a distance of 2000 with no rest gives
            ' "2000m". The rest part is added only when the stored rest is above zero.
            Case 0, 1
                If intIntervalType = SplitType.Distance Then
                    Return IntervalSize & "m" & IIf(intIntervalRestTime > 0, "/" & RestTime & "r", "")
                Else
                    Return Formula.MillisecondsToString(IntervalSize, False) & IIf(intIntervalRestTime > 0, "/" & RestTime & "r", "")
                End If
            ' Several intervals always show the rest and the count after "...": 500 with distance
            ' type, a rest formatted as "1:00" and 8 intervals give "500m/1:00r...8".
            Case Else
                If intIntervalType = SplitType.Distance Then
                    Return intIntervalSize & "m/" & RestTime & "r..." & intNumIntervals
                Else
                    Return Formula.MillisecondsToString(intIntervalSize, False) & "/" & RestTime & "r..." & intNumIntervals
                End If
        End Select
    End Function
End Class

''' <summary>
''' Holds one interval's settings, mirroring the interval fields of PM3SmartCardWorkout, including
''' the times-five rest setter.
''' </summary>
Public Class PM3SmartCardWorkoutVariable
    Private Formula As New clsFormula
#Region "Variables"
    Private intIntervalNo As Integer
    Private intIntervalType As SplitType
    Private intIntervalSize As Integer
    Private intIntervalRestTime As Integer
    Private intPaceTime As Integer
    Private intNextWorkoutIntervalPointer As Integer
#End Region
#Region "Properties"
    Public Property IntervalNo() As Integer
        Get
            Return intIntervalNo
        End Get
        Set(ByVal Value As Integer)
            intIntervalNo = Value
        End Set
    End Property
    Public Property IntervalType() As SplitType
        Get
            Return intIntervalType
        End Get
        Set(ByVal Value As SplitType)
            intIntervalType = Value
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
            ' As in the workout class, the stored rest is five times the value set, so a round
            ' trip does not return the input.
            intIntervalRestTime = Value * 5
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
    Public Property NextWorkoutIntervalPointer() As Integer
        Get
            Return intNextWorkoutIntervalPointer
        End Get
        Set(ByVal Value As Integer)
            intNextWorkoutIntervalPointer = Value
        End Set
    End Property
#End Region
End Class
