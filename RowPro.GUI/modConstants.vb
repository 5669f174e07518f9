' Defines numeric codes for record kinds, workout kinds and split kinds. RecordIdentifier skips 12
' and 13, so Deleted is 14 and Null is 15, while WorkoutType runs 0 through 8 without gaps.
Option Explicit On 
Option Strict On

Public Enum RecordIdentifier
    CardInfo = 0
    UserStaticInfo = 1
    UserDynamicInfo = 2
    CustomWorkoutInfo = 3
    CustomWorkoutInterval = 4
    LogDataHeader = 5
    LogFixedHeaderData = 6
    LogSplitData = 7
    LogFixedIntervalHeaderData = 8
    LogFixedIntervalData = 9
    LogVariableIntervalHeaderData = 10
    LogVariableIntervalData = 11
    Deleted = 14
    Null = 15
End Enum

Public Enum WorkoutType
    JustRowNoSplits = 0
    JustRowSplits = 1
    FixedDistanceNoSplits = 2
    FixedDistanceSplits = 3
    FixedTimeNoSplits = 4
    FixedTimeSplits = 5
    FixedTimeInterval = 6
    FixedDistanceInterval = 7
    VariableInterval = 8
End Enum

Public Enum SplitType
    Time = 0
    Distance = 1
End Enum
