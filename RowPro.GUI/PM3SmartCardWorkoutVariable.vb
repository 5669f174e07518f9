''' <summary>
''' Holds one entry of a variable-interval workout: an interval number and the per-interval type,
''' size, rest, pace and next-pointer values that PM3SmartCardWorkout also carries. Every property
''' stores its value unchanged except IntervalRestTime, which applies the same five-fold scaling as
''' the workout class. Because of that, values copied between the two classes through their
''' properties get scaled again on every assignment.
''' </summary>
Public Class PM3SmartCardWorkoutVariable
    ' This class is very specific to work as the variable intervals array for a PM3 smartcard workout

#Region "Class Variables"
    Private Formula As New clsFormula
    Private intIntervalNo As Integer
    Private intIntervalType As SplitType
    Private intIntervalSize As Integer
    Private intIntervalRestTime As Integer
    Private intPaceTime As Integer
    Private intNextWorkoutIntervalPointer As Integer
#End Region

#Region "Properties"
    ''' <summary>
    ''' The number is stored exactly as given. Nothing checks its range or whether it is unique
    ''' across a workout's intervals.
    ''' </summary>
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
            ' Reads return the scaled value. Setting 12 returns 60, and copying that 60 into
            ' another rest-time property would scale it again.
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
