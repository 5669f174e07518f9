' Reads one user's data from smart card bytes and can copy a chosen row into the database. The
' constructor derives this user's base offsets from UserID, then reads the identifier string, five
' stored workouts and the row log. Variable-interval workouts follow a chain of extra interval
' records, and the log is walked as a linked list starting at the last-record pointer. All reads
' go through PM3SmartCardFunctions with absolute byte offsets, and the parsed objects are kept in
' two lists that the later functions only read or flag, so every list is complete once New
' returns. SaveRowToLog writes one parsed row with its splits or intervals inside a single
' transaction, and the total functions sum over rows not flagged Deleted.
Option Explicit On 

Imports System.Data.OleDb
Imports System.Collections.Generic

Public Class PM3SmartCardUser

    ''' <summary>
    ''' Byte sizes of card record layouts. conLogSplitDataSize is the stride between split records
    ''' and conLogVariableIntervalHeaderDataSize is the header length before variable-interval
    ''' records when the constructor computes offsets; the other layouts it walks hard-code matching
    ''' sizes such as 4, 6 and 16.
    ''' </summary>
    Public Const conLogHeaderDataSize As Integer = 12
    Public Const conLogFixedHeaderDataSize As Integer = 14
    Public Const conLogSplitDataSize As Integer = 4
    Public Const conLogFixedIntervalHeaderDataSize As Integer = 12
    Public Const conLogFixedIntervalDataSize As Integer = 6
    Public Const conLogVariableIntervalHeaderDataSize As Integer = 10
    Public Const conLogVariableIntervalDataSize As Integer = 16
    Public Const conCustomWorkoutDataSize As Integer = 16
    Public Const conCustomWorkoutIntervalDataSize As Integer = 14

    ''' <summary>
    ''' Index of this user on the card; every base offset in the constructor is scaled by it.
    ''' </summary>
    Private intUserID As Integer
    Private strUserIdentifierString As String
    ''' <summary>
    ''' Card offset of the log header where the constructor starts walking the row chain.
    ''' </summary>
    Private intLogDataLastRecordPointer As Integer

    ''' <summary>
    ''' Rows in the order the log chain is walked; each row's UniqueID is its header offset.
    ''' </summary>
    Private arrUserRows As New ArrayList
    ''' <summary>
    ''' Holds exactly five workouts after construction, stored so that list index and UniqueID are
    ''' the same value, which ChangeWorkout relies on.
    ''' </summary>
    Private arrUserWorkouts As New ArrayList


#Region "Properties"

    ReadOnly Property UserID As Integer
        Get
            Return intUserID
        End Get
    End Property

    ReadOnly Property UserIdentifierString As String
        Get
            Return strUserIdentifierString
        End Get
    End Property

    ReadOnly Property LogDataLastRecordPointer As Integer
        Get
            Return intLogDataLastRecordPointer
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list rather than a copy, so callers that add, remove or change rows alter
    ''' what the totals and SaveRowToLog see.
    ''' </summary>
    ReadOnly Property UserRows As ArrayList
        Get
            Return arrUserRows
        End Get
    End Property

    ReadOnly Property UserWorkouts As ArrayList
        Get
            Return arrUserWorkouts
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Parses everything for one user up front. The three base offsets are linear in UserID. For
    ''' UserID 1 they are 48+58=106 for user info, 338+222=560 for the log block and 1448+80=1528
    ''' for workouts. The identifier string is 20 bytes at info+2, and the last-record pointer is 3
    ''' bytes at log+71.
    ''' </summary>
    Public Sub New(ByVal UserID As Integer)

        Dim arrBlockData As New ArrayList(0)
        Dim lngCurrentIndex As Integer
        Dim lngCurrentWorkoutIndex As Integer
        Dim lngCurrentIntervalIndex As Integer
        Dim lngUserInfoFirstIndex As Integer
        Dim lngUserLogEntriesFirstIndex As Integer
        Dim lngUserWorkoutsFirstIndex As Integer

        intUserID = UserID

        'work out pointers for start of this user's workouts, user info block etc
        lngUserInfoFirstIndex = 48 + intUserID * 58
        lngUserLogEntriesFirstIndex = 338 + intUserID * 222
        lngUserWorkoutsFirstIndex = 1448 + intUserID * 80

        'read Row info
        'User identifier string
        strUserIdentifierString = PM3SmartCardFunctions.GetStringFromBytes((lngUserInfoFirstIndex + 2), 20)

        'read Log Entry flags and data and store into an array
        'Row Data Last Row Pointer
        intLogDataLastRecordPointer = PM3SmartCardFunctions.GetIntegerFromBytes((lngUserLogEntriesFirstIndex + 71), 3, 0, 7)


        'read workout info and store into an array
        For lngCurrentWorkoutIndex = 0 To 4
            ' Workout records are 16 bytes apart, so workout 3 of user 1 starts at 1528+3*16=1576.
            ' Each field below is read at a fixed offset from that start, and IntervalType and
            ' NumIntervals both come from the byte at +2 with different trailing arguments.
            Dim objWorkout As New PM3SmartCardWorkout
            lngCurrentIndex = lngUserWorkoutsFirstIndex + lngCurrentWorkoutIndex * 16

            objWorkout.UniqueID = lngCurrentWorkoutIndex
            'Workout Type
            objWorkout.WorkoutType = CType(PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 1), 1, 0, 3), WorkoutType)

            'Split Type
            objWorkout.IntervalType = CType(PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 2), 1, 7, 7), SplitType)
            'NoOfIntervals Type
            objWorkout.NumIntervals = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 2), 1, 0, 6)

            'Rest Time
            objWorkout.IntervalRestTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 3), 1, 0, 7)

            'Length of Interval
            objWorkout.IntervalSize = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 5), 3, 0, 7)

            'Pace Time
            objWorkout.PaceTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 8), 2, 0, 7)

            'Split Size
            objWorkout.SplitSize = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 10), 2, 0, 7)
            ' Head of the chain of extra interval records, 3 bytes at +13; zero is treated below
            ' as no chain.
            objWorkout.NextWorkoutIntervalPointer = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 13), 3, 0, 7)

            ' Added before its variable intervals are read; they go into the same object, so the
            ' list entry sees them.
            arrUserWorkouts.Add(objWorkout)

            'deal with variable workouts
            lngCurrentIntervalIndex = objWorkout.NextWorkoutIntervalPointer
            ' Only variable-interval workouts follow the chain, and only when its head pointer is
            ' above zero; otherwise VariableIntervals stays empty.
            If objWorkout.WorkoutType = WorkoutType.VariableInterval Then
                If lngCurrentIntervalIndex > 0 Then
                    ' Reads NumIntervals-1 chained records, so 4 intervals give indices 0 to 2;
                    ' with NumIntervals of 0 or 1 the body never runs. Records are reached through
                    ' each one's next pointer, not by a fixed stride.
                    For lngCurrentScanIndex As Integer = 0 To objWorkout.NumIntervals - 2
                        Dim objWorkoutVariableInterval As New PM3SmartCardWorkoutVariable
                        objWorkoutVariableInterval.IntervalNo = lngCurrentScanIndex

                        'Split Type
                        objWorkoutVariableInterval.IntervalType = CType(PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIntervalIndex + 1), 1, 7, 7), SplitType)

                        'Interval Size
                        objWorkoutVariableInterval.IntervalSize = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIntervalIndex + 3), 3, 0, 7)

                        'Rest Time
                        objWorkoutVariableInterval.IntervalRestTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIntervalIndex + 6), 1, 0, 7)
                        'Pace Time
                        objWorkoutVariableInterval.PaceTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIntervalIndex + 8), 2, 0, 7)

                        'Next pointer
                        objWorkoutVariableInterval.NextWorkoutIntervalPointer = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIntervalIndex + 11), 3, 0, 7)
                        ' Advances along the chain; the loop count, not a zero pointer, decides
                        ' when reading stops.
                        lngCurrentIntervalIndex = objWorkoutVariableInterval.NextWorkoutIntervalPointer


                        'Add to workout intervals
                        objWorkout.VariableIntervals.Add(objWorkoutVariableInterval)
                    Next

                End If
            End If

        Next

        ' Each log header holds the offset of the next header, so rows are reached one pointer at
        ' a time.
        lngCurrentIndex = intLogDataLastRecordPointer
        Dim objVisitedRecordPointers As New HashSet(Of Integer)
        ' The walk stops once the offset is 16777199 or more, or when HashSet.Add returns False
        ' because the offset was already visited, so a looping chain ends instead of running
        ' forever. AndAlso keeps out-of-range offsets out of the set, and the set makes every
        ' row's UniqueID distinct.
        Do While lngCurrentIndex < 16777199 AndAlso objVisitedRecordPointers.Add(lngCurrentIndex)
            Dim objRow As New PM3SmartCardRow
            Dim enmLogWorkoutType As WorkoutType


            ' The header offset doubles as the row's UniqueID, which SaveRowToLog and
            ' DeleteRowFromCard match against.
            objRow.UniqueID = lngCurrentIndex
            'Deleted
            objRow.Deleted = (PM3SmartCardFunctions.GetIntegerFromBytes(lngCurrentIndex, 1, 6, 6) <> 0)

            'RecordIdentifier
            objRow.RecordIdentifier = CType(PM3SmartCardFunctions.GetIntegerFromBytes(lngCurrentIndex, 1, 0, 3), RecordIdentifier)
            'WorkoutType ID
            objRow.WorkoutType = CType(PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 1), 1, 0, 3), WorkoutType)

            'Log Entry Date
            objRow.LogEntryDate = PM3SmartCardFunctions.GetDateFromBytes((lngCurrentIndex + 2))

            'Log Entry Time
            objRow.LogEntryTime = PM3SmartCardFunctions.GetTimeFromBytes((lngCurrentIndex + 4))

            'Pointer to Next Row
            objRow.NextLogHeaderRecordPointer = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 9), 3, 0, 7)

            'Workout Type in log data
            enmLogWorkoutType = CType(PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12), 1, 0, 3), WorkoutType)

            ' Fields after the 12-byte header depend on the workout type. Each branch sets
            ' RowSizeInBytes to the offset just past its last record. A type that none of the
            ' cases lists keeps only the header fields.
            Select Case objRow.WorkoutType
                Case WorkoutType.JustRowNoSplits, WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedTimeNoSplits
                    'Work Time
                    objRow.WorkTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 3), 3, 0, 7)

                    'Work Distance
                    objRow.WorkDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 6), 2, 0, 7)

                    'Stroke Rate
                    objRow.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 8), 1, 0, 7)

                    'Heart Rate
                    objRow.HeartRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 12), 1, 0, 7)
                    ' 12 header bytes plus 14 summary bytes, the same point where split records
                    ' begin in the next branch.
                    objRow.RowSizeInBytes = 26

                Case WorkoutType.JustRowSplits, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits
                    'Work Time
                    objRow.WorkTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 3), 3, 0, 7)

                    'Work Distance
                    objRow.WorkDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 6), 2, 0, 7)

                    'Stroke Rate
                    objRow.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 8), 1, 0, 7)

                    'Split Flag
                    objRow.SplitType = CType(PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 9), 1, 7, 7), SplitType)

                    'No of Splits
                    objRow.NumSplits = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 9), 1, 0, 4)

                    'Split Length
                    objRow.SplitSize = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 10), 2, 0, 7)

                    'Heart Rate
                    objRow.HeartRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 12), 1, 0, 7)

                    'Splits

                    Dim lngTotalSplitsDistance As Integer = 0
                    ' Both totals are cumulative across splits. The base advances by SplitSize
                    ' each time, while the measured total sums the 2-byte field of each split
                    ' record.
                    Dim lngTotalSplitsTime As Integer = 0
                    For lngCurrentScanIndex As Integer = 1 To objRow.NumSplits
                        Dim objRowSplit As New PM3SmartCardRowSplit
                        ' The base is capped at WorkDistance for distance splits and at WorkTime
                        ' for time splits, so the last split may be short. For example, SplitSize
                        ' 500 with WorkDistance 1200 and 3 splits gives 500, 1000 and 1200.
                        lngTotalSplitsDistance += objRow.SplitSize
                        Select Case objRow.SplitType
                            Case SplitType.Distance
                                If lngTotalSplitsDistance > objRow.WorkDistance Then
                                    lngTotalSplitsDistance = objRow.WorkDistance
                                End If
                            Case SplitType.Time
                                If lngTotalSplitsDistance > objRow.WorkTime Then
                                    lngTotalSplitsDistance = objRow.WorkTime
                                End If
                        End Select

                        ' The record for split i starts at header+26+4*(i-1). Its first 2 bytes
                        ' are added to the running total, which is capped at WorkTime for distance
                        ' splits and at WorkDistance for time splits.
                        lngTotalSplitsTime += PM3SmartCardFunctions.GetIntegerFromBytes(lngCurrentIndex + 12 + 14 + conLogSplitDataSize * (lngCurrentScanIndex - 1), 2, 0, 7)
                        Select Case objRow.SplitType
                            Case SplitType.Distance
                                If lngTotalSplitsTime > objRow.WorkTime Then
                                    lngTotalSplitsTime = objRow.WorkTime
                                End If
                            Case SplitType.Time
                                If lngTotalSplitsTime > objRow.WorkDistance Then
                                    lngTotalSplitsTime = objRow.WorkDistance
                                End If
                        End Select

                        ' The split stores running totals, not per-split amounts; SaveRowToLog
                        ' subtracts the previously written split's values when it needs per-split
                        ' figures.
                        objRowSplit.SplitType = objRow.SplitType
                        objRowSplit.SplitBaseTimeDistance = lngTotalSplitsDistance
                        objRowSplit.SplitTimeDistance = lngTotalSplitsTime

                        ' Bytes 2 and 3 of the same 4-byte split record hold heart rate and stroke
                        ' rate.
                        objRowSplit.HeartRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 14 + 2 + 4 * (lngCurrentScanIndex - 1)), 1, 0, 7)
                        objRowSplit.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 14 + 3 + 4 * (lngCurrentScanIndex - 1)), 1, 0, 7)

                        objRow.RowSplits.Add(objRowSplit)
                    Next
                    ' For example, 3 splits give 26+12=38 bytes.
                    objRow.RowSizeInBytes = 26 + 4 * objRow.NumSplits

                ' Interval records are 6 bytes each, starting at header+24. Bytes 0–1 hold the
                ' measured value, 2 the work heart rate, 3 the rest heart rate and 4 the stroke
                ' rate.
                Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval
                    'Split Type
                    objRow.IntervalType = CType(PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 1), 1, 7, 7), SplitType)

                    'NoOfIntervals Type
                    objRow.NumIntervals = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 1), 1, 0, 6)

                    'Interval Size
                    objRow.IntervalSize = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 2), 2, 0, 7)

                    'Rest Time
                    objRow.IntervalRestTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 4), 2, 0, 7)

                    'Work Time/Distance
                    objRow.TotalWorkTimeDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 7), 3, 0, 7)

                    'Rest Distance
                    objRow.TotalRestDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 10), 2, 0, 7)

                    'Intervals
                    For lngCurrentScanIndex As Integer = 1 To objRow.NumIntervals
                        Dim objRowInterval As New PM3SmartCardRowInterval
                        objRowInterval.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 12 + 4 + 6 * (lngCurrentScanIndex - 1)), 1, 0, 7)
                        ' The measured value is a time when intervals are set by distance and a
                        ' distance otherwise; the other side comes from the shared IntervalSize.
                        If objRow.IntervalType = SplitType.Distance Then
                            objRowInterval.WorkIntervalTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 12 + 6 * (lngCurrentScanIndex - 1)), 2, 0, 7)
                            objRowInterval.WorkIntervalDistance = objRow.IntervalSize
                        Else
                            objRowInterval.WorkIntervalTime = objRow.IntervalSize
                            objRowInterval.WorkIntervalDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 12 + 6 * (lngCurrentScanIndex - 1)), 2, 0, 7)
                        End If
                        objRowInterval.WorkHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 12 + 2 + 6 * (lngCurrentScanIndex - 1)), 1, 0, 7)
                        objRowInterval.RestHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 12 + 3 + 6 * (lngCurrentScanIndex - 1)), 1, 0, 7)

                        objRowInterval.RestIntervalTime = objRow.IntervalRestTime
                        ' Total rest distance is split evenly and rounded by CInt's banker's
                        ' rounding, so 250 over 4 intervals is 62.5 and is stored as 62. This line
                        ' runs only when NumIntervals is at least 1, so it never divides by zero.
                        objRowInterval.RestIntervalDistance = CInt(objRow.TotalRestDistance / objRow.NumIntervals)
                        objRow.RowIntervals.Add(objRowInterval)
                    Next
                    ' For example, 5 intervals give 24+30=54 bytes.
                    objRow.RowSizeInBytes = 24 + 6 * objRow.NumIntervals

                ' Records are 16 bytes each, starting at header+22 (12 plus
                ' conLogVariableIntervalHeaderDataSize). Each record carries its own stroke rate
                ' at +1, work time at +2 and work distance at +6 (4 bytes each), heart rates, and
                ' rest time at +12 and rest distance at +14 (2 bytes each). Nothing here is
                ' derived from row-level values.
                Case WorkoutType.VariableInterval
                    'NoOfIntervals Type
                    objRow.NumIntervals = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 1), 1, 0, 6)

                    'Work Time
                    objRow.WorkTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 2), 4, 0, 7)

                    'Work Distance
                    objRow.WorkDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + 6), 4, 0, 7)

                    'Intervals
                    For lngCurrentScanIndex As Integer = 1 To objRow.NumIntervals
                        Dim objRowInterval As New PM3SmartCardRowInterval

                        objRowInterval.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + conLogVariableIntervalHeaderDataSize + 1 + 16 * (lngCurrentScanIndex - 1)), 1, 0, 7)
                        objRowInterval.WorkIntervalTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + conLogVariableIntervalHeaderDataSize + 2 + 16 * (lngCurrentScanIndex - 1)), 4, 0, 7)
                        objRowInterval.WorkIntervalDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + conLogVariableIntervalHeaderDataSize + 6 + 16 * (lngCurrentScanIndex - 1)), 4, 0, 7)
                        objRowInterval.WorkHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + conLogVariableIntervalHeaderDataSize + conLogVariableIntervalHeaderDataSize + 16 * (lngCurrentScanIndex - 1)), 1, 0, 7)
                        objRowInterval.RestHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + conLogVariableIntervalHeaderDataSize + 11 + 16 * (lngCurrentScanIndex - 1)), 1, 0, 7)

                        objRowInterval.RestIntervalTime = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + conLogVariableIntervalHeaderDataSize + 12 + 16 * (lngCurrentScanIndex - 1)), 2, 0, 7)
                        objRowInterval.RestIntervalDistance = PM3SmartCardFunctions.GetIntegerFromBytes((lngCurrentIndex + 12 + conLogVariableIntervalHeaderDataSize + 14 + 16 * (lngCurrentScanIndex - 1)), 2, 0, 7)

                        objRow.RowIntervals.Add(objRowInterval)
                    Next
                    ' Size runs to the end of the last 16-byte record, so 2 intervals give
                    ' 22+32=54.
                    objRow.RowSizeInBytes = 22 + 16 * objRow.NumIntervals

            End Select

            ' The next offset is taken from this header; the While test decides whether it is
            ' read.
            lngCurrentIndex = objRow.NextLogHeaderRecordPointer
            arrUserRows.Add(objRow)
        Loop

    End Sub

#Region "Rowdata related functions"


    ''' <summary>
    ''' Writes each parsed row whose UniqueID equals intUniqueID; since UniqueIDs are distinct after
    ''' construction, that is at most one row. Returns True even when nothing matched, and False
    ''' only after an exception was caught and shown through DisplayError. A write runs in one
    ''' ReadCommitted transaction: the Row record, the UserRow link, two zeroed marker splits, then
    ''' the split or interval records, all committed at the end.
    ''' </summary>
    Function SaveRowToLog(ByVal intUniqueID As Integer) As Boolean

        Dim objRow As New PM3SmartCardRow
        ' The connection is disposed in Finally, whether the method returns True or False.
        Dim objDBConn As New OleDbConnection(DBConnectionString), objDBTrans As OleDbTransaction

        'Locate the desired row
        Try
            For Each objRow In Me.arrUserRows
                'the same row can be downloaded repeatedly
                If objRow.UniqueID = intUniqueID Then
                    Dim cmdCreateRow As OleDb.OleDbCommand
                    Dim lngRowID As Integer
                    Dim objPace As New clsPace

                    ' The new RowID is fetched before the connection opens and is reused as the
                    ' key in every insert below.
                    lngRowID = CType(db.GetNextID("Row", "RowID"), Integer)

                    objDBConn.Open()
                    'begin transaction
                    objDBTrans = objDBConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    cmdCreateRow = New OleDb.OleDbCommand(db.sqlCreateSmartCardRow, objDBConn)

                    'Set up transaction  
                    cmdCreateRow.Transaction = objDBTrans

                    ' OleDb binds parameters by position, so the order of these Add calls must
                    ' match the placeholders in the SQL text.
                    cmdCreateRow.Parameters.Clear()
                    cmdCreateRow.Parameters.Add("@RowID", OleDbType.Numeric).Value = lngRowID
                    cmdCreateRow.Parameters.Add("@RowerTypeID", OleDbType.Numeric).Value = 1
                    cmdCreateRow.Parameters.Add("@SessionOriginID", OleDbType.Numeric).Value = conSessionOrigin.SmartCard
                    cmdCreateRow.Parameters.Add("@EventTypeID", OleDbType.Numeric).Value = conEventType.Distance
                    ' Fixed-distance and fixed-time workouts both map to Continuous; only the
                    ' interval types get their own session types.
                    Select Case objRow.WorkoutType
                        Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits
                            cmdCreateRow.Parameters.Add("@SessionTypeID", OleDbType.Numeric).Value = conSessionType.JustRow
                        Case WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits
                            cmdCreateRow.Parameters.Add("@SessionTypeID", OleDbType.Numeric).Value = conSessionType.Continuous
                        Case WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits
                            cmdCreateRow.Parameters.Add("@SessionTypeID", OleDbType.Numeric).Value = conSessionType.Continuous
                        Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval
                            cmdCreateRow.Parameters.Add("@SessionTypeID", OleDbType.Numeric).Value = conSessionType.FixedIntervals
                        Case WorkoutType.VariableInterval
                            cmdCreateRow.Parameters.Add("@SessionTypeID", OleDbType.Numeric).Value = conSessionType.Modern
                    End Select
                    cmdCreateRow.Parameters.Add("@Format", OleDbType.VarChar, 20).Value = objRow.WorkoutTypeDescription
                    cmdCreateRow.Parameters.Add("@HairColour", OleDbType.VarChar, 20).Value = clsUser.Visual.Hair
                    cmdCreateRow.Parameters.Add("@SkinColour", OleDbType.VarChar, 20).Value = clsUser.Visual.Skin
                    cmdCreateRow.Parameters.Add("@ShirtColour", OleDbType.VarChar, 20).Value = clsUser.Visual.Shirt
                    cmdCreateRow.Parameters.Add("@ShortsColour", OleDbType.VarChar, 20).Value = clsUser.Visual.Shorts
                    cmdCreateRow.Parameters.Add("@BoatColour", OleDbType.VarChar, 20).Value = clsUser.Visual.Boat
                    cmdCreateRow.Parameters.Add("@OarImage", OleDbType.VarChar, 20).Value = clsUser.Visual.OarEmblem
                    ' Date and time are read separately from the card and are joined here into one
                    ' "dd MMM yyyy HH:mm" value.
                    cmdCreateRow.Parameters.Add("@RowDate", OleDbType.Date).Value = Format(objRow.LogEntryDate, "dd MMM yyyy") & " " & Format(objRow.LogEntryTime, "HH:mm")
                    cmdCreateRow.Parameters.Add("@TotalDistance", OleDbType.Double).Value = objRow.GetTotalDistance
                    cmdCreateRow.Parameters.Add("@TotalTime", OleDbType.Numeric).Value = objRow.GetTotalTime(True)
                    cmdCreateRow.Parameters.Add("@AveragePace", OleDbType.Double).Value = objRow.GetTotalPace
                    ' GetTotalPace times 500 gives the per-500 m pace that ConvertPace expects.
                    ' Calories multiply the converted rate by the total time and divide by
                    ' 3600000.
                    cmdCreateRow.Parameters.Add("@AverageWatts", OleDbType.Double).Value = objPace.ConvertPace(objRow.GetTotalPace * 500, clsPace.Watts, clsPace.per500m)
                    cmdCreateRow.Parameters.Add("@TotalCalories", OleDbType.Double).Value = (objPace.ConvertPace(objRow.GetTotalPace * 500, clsPace.Calories, clsPace.per500m) * objRow.GetTotalTime(True)) / 3600000
                    cmdCreateRow.Parameters.Add("@UserID", OleDbType.Numeric).Value = clsUser.UserID

                    cmdCreateRow.ExecuteNonQuery()

                    'create link between rower and row in UserRow table
                    cmdCreateRow.CommandText = db.sqlCreateUserRow
                    ' The same command and transaction are reused with new text and cleared
                    ' parameters, so every insert belongs to the one transaction committed at the
                    ' end.
                    cmdCreateRow.Parameters.Clear()
                    cmdCreateRow.Parameters.Add("@UserID", OleDbType.Numeric).Value = clsUser.UserID
                    cmdCreateRow.Parameters.Add("@RowID", OleDbType.Numeric).Value = lngRowID
                    cmdCreateRow.ExecuteNonQuery()

                    'create Row Split based on information to save
                    cmdCreateRow.CommandText = db.sqlCreateSplit
                    ' Split parameters are added once here; later inserts change only their values
                    ' by name, which keeps the positional order intact.
                    cmdCreateRow.Parameters.Clear()
                    cmdCreateRow.Parameters.Add("@RowID", OleDbType.Numeric).Value = lngRowID
                    ' Every saved row gets two all-zero splits before any real one: SplitID 0 with
                    ' type 2, then SplitID -1 with type 3.
                    cmdCreateRow.Parameters.Add("@SplitID", OleDbType.Numeric).Value = 0
                    cmdCreateRow.Parameters.Add("@SplitTypeID", OleDbType.Numeric).Value = 2

                    cmdCreateRow.Parameters.Add("@Time", OleDbType.Numeric).Value = 0
                    cmdCreateRow.Parameters.Add("@Distance", OleDbType.Double).Value = 0

                    cmdCreateRow.Parameters.Add("@StrokeRate", OleDbType.Double).Value = 0
                    cmdCreateRow.Parameters.Add("@Pace", OleDbType.Double).Value = 0

                    cmdCreateRow.Parameters.Add("@HR", OleDbType.Double).Value = 0

                    cmdCreateRow.Parameters.Add("@Calories", OleDbType.Double).Value = 0
                    cmdCreateRow.Parameters.Add("@Watts", OleDbType.Double).Value = 0
                    cmdCreateRow.Parameters.Add("@AverageHR", OleDbType.Double).Value = 0

                    cmdCreateRow.ExecuteNonQuery()

                    cmdCreateRow.Parameters("@SplitID").Value = -1
                    cmdCreateRow.Parameters("@SplitTypeID").Value = 3

                    cmdCreateRow.Parameters("@Time").Value = 0
                    cmdCreateRow.Parameters("@Distance").Value = 0

                    cmdCreateRow.Parameters("@StrokeRate").Value = 0
                    cmdCreateRow.Parameters("@Pace").Value = 0

                    cmdCreateRow.Parameters("@HR").Value = 0

                    cmdCreateRow.Parameters("@Calories").Value = 0
                    cmdCreateRow.Parameters("@Watts").Value = 0
                    cmdCreateRow.Parameters("@AverageHR").Value = 0

                    cmdCreateRow.ExecuteNonQuery()

                    ' No-split types write nothing beyond the two zeroed splits.
                    Select Case objRow.WorkoutType
                        Case WorkoutType.JustRowNoSplits, WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedTimeNoSplits
                        Case WorkoutType.JustRowSplits, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits
                            Dim decActiveSplitPace As Decimal
                            Dim intSplitID As Integer = 1
                            ' The base values track the previously written split, so pace and
                            ' calories use per-split differences while Time and Distance are
                            ' stored as running totals.
                            Dim intBaseDistance As Integer = 0, intBaseTime As Integer = 0

                            For Each objSplit As PM3SmartCardRowSplit In objRow.RowSplits

                                ' Splits that add no distance are skipped without using an ID,
                                ' which keeps written SplitIDs consecutive from 1 and prevents a
                                ' division by zero in the pace.
                                If objSplit.GetSplitDistance - intBaseDistance <> 0 Then
                                    ' The time difference is divided by 1000 and then by the
                                    ' distance difference. A difference of 120000 over 500 gives
                                    ' 0.24, and times 500 gives 120 for ConvertPace.
                                    decActiveSplitPace = (CDec((objSplit.GetSplitTime - intBaseTime) / 1000) / (objSplit.GetSplitDistance - intBaseDistance))

                                    cmdCreateRow.Parameters("@SplitID").Value = intSplitID

                                    'Type
                                    cmdCreateRow.Parameters("@SplitTypeID").Value = modInit.conSplitType.Active
                                    cmdCreateRow.Parameters("@Time").Value = objSplit.GetSplitTime
                                    cmdCreateRow.Parameters("@Distance").Value = objSplit.GetSplitDistance

                                    cmdCreateRow.Parameters("@StrokeRate").Value = objSplit.StrokeRate
                                    cmdCreateRow.Parameters("@Pace").Value = decActiveSplitPace

                                    cmdCreateRow.Parameters("@HR").Value = objSplit.HeartRate
                                    ' Calories apply the row-level formula to this split alone:
                                    ' converted rate times this split's time difference, divided
                                    ' by 3600000.
                                    cmdCreateRow.Parameters("@Calories").Value = (objPace.ConvertPace((decActiveSplitPace * 500), clsPace.Calories, clsPace.per500m) * (objSplit.GetSplitTime - intBaseTime)) / 3600000
                                    cmdCreateRow.Parameters("@Watts").Value = objPace.ConvertPace(decActiveSplitPace * 500, clsPace.Watts, clsPace.per500m)
                                    cmdCreateRow.Parameters("@AverageHR").Value = 0

                                    cmdCreateRow.ExecuteNonQuery()
                                    ' The base values move only after a split has been written.
                                    intBaseDistance = objSplit.GetSplitDistance
                                    intBaseTime = objSplit.GetSplitTime
                                    intSplitID += 1
                                End If
                            Next
                        ' Each interval writes two splits, work then recovery, so interval n gets
                        ' IDs 2n-1 and 2n; the third interval uses 5 and 6.
                        Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval, WorkoutType.VariableInterval
                            Dim intSplitID As Integer = 1

                            For Each objInterval As PM3SmartCardRowInterval In objRow.RowIntervals

                                cmdCreateRow.Parameters("@SplitID").Value = intSplitID
                                cmdCreateRow.Parameters("@SplitTypeID").Value = modInit.conSplitType.Active
                                cmdCreateRow.Parameters("@Time").Value = objInterval.WorkIntervalTime
                                cmdCreateRow.Parameters("@Distance").Value = objInterval.WorkIntervalDistance
                                cmdCreateRow.Parameters("@StrokeRate").Value = objInterval.StrokeRate
                                ' GetSplitPace(1) feeds the work record here and GetSplitPace(0)
                                ' feeds the recovery record below; each record's calories use its
                                ' own time.
                                cmdCreateRow.Parameters("@Pace").Value = objInterval.GetSplitPace(1)
                                cmdCreateRow.Parameters("@HR").Value = objInterval.WorkHeartRate

                                cmdCreateRow.Parameters("@Calories").Value = (objPace.ConvertPace((objInterval.GetSplitPace(1) * 500), clsPace.Calories, clsPace.per500m) * (objInterval.WorkIntervalTime)) / 3600000
                                cmdCreateRow.Parameters("@Watts").Value = objPace.ConvertPace(objInterval.GetSplitPace(1) * 500, clsPace.Watts, clsPace.per500m)
                                cmdCreateRow.Parameters("@AverageHR").Value = 0
                                cmdCreateRow.ExecuteNonQuery()


                                intSplitID += 1
                                cmdCreateRow.Parameters("@SplitID").Value = intSplitID
                                cmdCreateRow.Parameters("@SplitTypeID").Value = modInit.conSplitType.Recovery
                                cmdCreateRow.Parameters("@Time").Value = objInterval.RestIntervalTime
                                cmdCreateRow.Parameters("@Distance").Value = objInterval.RestIntervalDistance
                                ' The recovery record repeats the interval's stroke rate, because
                                ' the interval holds no separate rest stroke rate.
                                cmdCreateRow.Parameters("@StrokeRate").Value = objInterval.StrokeRate
                                cmdCreateRow.Parameters("@Pace").Value = objInterval.GetSplitPace(0)
                                cmdCreateRow.Parameters("@HR").Value = objInterval.RestHeartRate


                                cmdCreateRow.Parameters("@Calories").Value = (objPace.ConvertPace((objInterval.GetSplitPace(0) * 500), clsPace.Calories, clsPace.per500m) * (objInterval.RestIntervalTime)) / 3600000
                                cmdCreateRow.Parameters("@Watts").Value = objPace.ConvertPace(objInterval.GetSplitPace(0) * 500, clsPace.Watts, clsPace.per500m)
                                cmdCreateRow.Parameters("@AverageHR").Value = 0
                                cmdCreateRow.ExecuteNonQuery()
                                intSplitID += 1

                            Next

                    End Select

                    'finally commit transaction
                    objDBTrans.Commit()
                    cmdCreateRow.Dispose()
                End If
            Next

            Return True
        Catch ex As Exception
            DisplayError("PM3 Smart Card", ex, False)
            Return False
        Finally
            objDBConn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Sums GetTotalDistance over rows not flagged Deleted. With MonthValue.All every such row
    ''' counts; otherwise only rows dated within a year before Now whose calendar month equals the
    ''' argument are included. IncludeRestDistance of 0 subtracts each row's TotalRestDistance and
    ''' any other value keeps it, so a 5000 row with 500 rest gives 4500 by default.
    ''' </summary>
    Function GetTotalDistance(Optional ByVal MonthValue As MonthValue = MonthValue.All, Optional ByVal IncludeRestDistance As Integer = 0) As Integer

        Dim objRow As New PM3SmartCardRow
        Dim lngDistance As Integer

        For Each objRow In Me.arrUserRows
            If objRow.Deleted = False Then

                If MonthValue = MonthValue.All Then
                    lngDistance += objRow.GetTotalDistance - IIf(IncludeRestDistance <> 0, 0, objRow.TotalRestDistance)
                ElseIf (objRow.LogEntryDate >= DateAdd(DateInterval.Year, -1, Now)) And Month(objRow.LogEntryDate) = MonthValue Then
                    lngDistance += objRow.GetTotalDistance - IIf(IncludeRestDistance <> 0, 0, objRow.TotalRestDistance)
                End If
            End If
        Next

        Return lngDistance
    End Function

    ''' <summary>
    ''' Sums TotalRestDistance of rows not flagged Deleted, with no date filter.
    ''' </summary>
    Function GetTotalRestDistance() As Integer

        Dim objRow As New PM3SmartCardRow
        Dim lngDistance As Integer

        For Each objRow In Me.arrUserRows
            If objRow.Deleted = False Then
                lngDistance += objRow.TotalRestDistance
            End If
        Next

        Return lngDistance
    End Function

    ''' <summary>
    ''' Uses the same Deleted and month filter as GetTotalDistance and passes IncludeRestTime to
    ''' each row. The sum is divided by 100 and rounded by CInt's banker's rounding, so 250 becomes
    ''' 2 and 350 becomes 4.
    ''' </summary>
    Function GetTotalTime(Optional ByVal MonthValue As MonthValue = MonthValue.All, Optional ByVal IncludeRestTime As Boolean = True) As Integer

        Dim objRow As New PM3SmartCardRow
        Dim lngTime As Integer

        For Each objRow In Me.arrUserRows
            If objRow.Deleted = False Then
                If MonthValue = MonthValue.All Then
                    lngTime += objRow.GetTotalTime(IncludeRestTime)
                ElseIf (objRow.LogEntryDate >= DateAdd(DateInterval.Year, -1, Now)) And Month(objRow.LogEntryDate) = MonthValue Then
                    lngTime += objRow.GetTotalTime(IncludeRestTime)
                End If
            End If
        Next

        Return CInt(lngTime / 100)
    End Function

    ''' <summary>
    ''' Sets Deleted on each row whose UniqueID matches. The row stays in the list and can still be
    ''' written by SaveRowToLog, but the totals skip it.
    ''' </summary>
    Sub DeleteRowFromCard(ByVal intUniqueID As Integer)
        Dim objRow As New PM3SmartCardRow

        For Each objRow In Me.arrUserRows
            If objRow.UniqueID = intUniqueID Then
                objRow.Deleted = True
            End If
        Next

    End Sub

#End Region


#Region "Workout related functions"


    ''' <summary>
    ''' Linear search by UniqueID; returns Nothing when no workout matches.
    ''' </summary>
    Function GetWorkout(ByVal intUniqueID As Integer) As PM3SmartCardWorkout
        Dim objWorkout As New PM3SmartCardWorkout

        For Each objWorkout In arrUserWorkouts
            If objWorkout.UniqueID = intUniqueID Then
                Return objWorkout
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Replaces by list index instead of searching by UniqueID. That is the same workout only
    ''' because the constructor stores workouts 0–4 in index order. The new object keeps whatever
    ''' UniqueID it already has, and an index outside 0–4 makes ArrayList throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Sub ChangeWorkout(ByVal intUniqueID As Integer, ByVal NewWorkout As PM3SmartCardWorkout)
        Me.arrUserWorkouts.Item(intUniqueID) = NewWorkout
    End Sub

#End Region

    ''' <summary>
    ''' All (0) selects every row; 1–12 are compared with Month() of each row's log date.
    ''' </summary>
    Enum MonthValue
        All = 0
        January = 1
        February = 2
        March = 3
        April = 4
        May = 5
        June = 6
        July = 7
        August = 8
        September = 9
        October = 10
        November = 11
        December = 12
    End Enum

    
End Class
