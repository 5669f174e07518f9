''' <summary>
''' Holds one rowing split whose SplitType decides which of two stored numbers is the time and which
''' is the distance. GetSplitTime and GetSplitDistance read those fields crosswise according to that
''' type. GetSplitPace combines the two results. If SplitType is neither Distance nor Time, both
''' getters return zero and the pace returns zero.
''' </summary>
Public Class PM3SmartCardRowSplit

    Private intSplitType As SplitType
    Public Property SplitType() As SplitType
        Get
            Return intSplitType
        End Get
        Set(ByVal value As SplitType)
            intSplitType = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the distance when SplitType is Distance and the time when it is Time;
    ''' SplitTimeDistance holds the other value.
    ''' </summary>
    Private intSplitBaseTimeDistance As Integer
    Public Property SplitBaseTimeDistance() As Integer
        Get
            Return intSplitBaseTimeDistance
        End Get
        Set(ByVal value As Integer)
            intSplitBaseTimeDistance = value
        End Set
    End Property

    Private intSplitTimeDistance As Integer
    Public Property SplitTimeDistance() As Integer
        Get
            Return intSplitTimeDistance
        End Get
        Set(ByVal value As Integer)
            intSplitTimeDistance = value
        End Set
    End Property

    Private intStrokeRate As Integer
    Public Property StrokeRate() As Integer
        Get
            Return intStrokeRate
        End Get
        Set(ByVal value As Integer)
            intStrokeRate = value
        End Set
    End Property

    Private intHeartRate As Integer
    Public Property HeartRate() As Integer
        Get
            Return intHeartRate
        End Get
        Set(ByVal value As Integer)
            intHeartRate = value
        End Set
    End Property

    Public Function GetSplitTime() As Integer
        Dim intSplitTimeExact As Integer

        Select Case intSplitType
            Case SplitType.Distance
                intSplitTimeExact = intSplitTimeDistance
            Case SplitType.Time
                intSplitTimeExact = intSplitBaseTimeDistance
        End Select
        ' The stored time is scaled by 100, so a Distance split with SplitTimeDistance 1200
        ' returns 120000.
        intSplitTimeExact = intSplitTimeExact * 100
        Return intSplitTimeExact
    End Function

    ''' <summary>
    ''' distance for the splits
    ''' </summary>
    Public Function GetSplitDistance() As Integer
        Dim intSplitDistanceExact As Integer

        Select Case intSplitType
            Case SplitType.Distance
                intSplitDistanceExact = intSplitBaseTimeDistance
            Case SplitType.Time
                intSplitDistanceExact = intSplitTimeDistance
        End Select
        Return intSplitDistanceExact

    End Function

    ''' <summary>
    ''' Pace of the Split in Seconds/meters (not Pace for 500m!)
    ''' </summary>
    Public Function GetSplitPace() As Decimal
        Dim decSplitPaceExact As Decimal

        ' Guards the division below, so a zero distance gives a pace of 0; this includes the case
        ' where SplitType matches neither case.
        If GetSplitDistance() = 0 Then Return 0D

        ' The scaled time is divided by 1000 and then by the distance, so a time of 120000 over
        ' 500 gives 120 / 500 = 0.24.
        decSplitPaceExact = CDec(GetSplitTime() / 1000) / GetSplitDistance()
        Return decSplitPaceExact
    End Function

End Class
