''' <summary>
''' Parses one user's area of a smart card image, through the byte readers in PM3SmartCardFunctions,
''' into a name, five custom workout programs and a chain of log records, and it can write a chosen
''' record to the database. The constructor does all the reading, so every other member works only
''' on the two lists it fills. Totals skip rows whose Deleted flag is set, and DeleteRowFromCard
''' only sets that flag in memory. SaveRowToLog copies one row, with its splits or intervals, into
''' the database inside one transaction. Workouts are keyed by a UniqueID equal to their list
''' position, and rows are keyed by the card offset of their header.
''' </summary>
Public Class PM3SmartCardUser
    ''User data constants
    Public Enum MonthValue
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

    ''' <summary>
    ''' Byte sizes of each part of a log record and a workout record. The parser adds them together
    ''' to find field offsets and to set RowSizeInBytes; for example, a split row with 3 splits is
    ''' 12 + 14 + 3 * 4 = 38 bytes.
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

    Private intUserID As Integer 'Holds the number of the user, indexed starting at zero.
    Public ReadOnly Property UserID() As Integer
        Get
            UserID = intUserID
        End Get
    End Property

    Private strUserIdentifierString As String 'Holds the user's identification string from ROM6 structure
    Public ReadOnly Property UserIdentifierString() As String
        Get
            UserIdentifierString = strUserIdentifierString
        End Get
    End Property

    Private intLogDataLastRecordPointer As Integer 'Holds the pointer to the rower's last log data record from ROM5 structure.  This is in a bass-ackward order, remember.
    Public ReadOnly Property LogDataLastRecordPointer() As Integer
        Get
            LogDataLastRecordPointer = intLogDataLastRecordPointer
        End Get
    End Property

    ''' <summary>
    ''' Filled by the constructor in the order the record chain is walked, starting at the
    ''' last-record pointer. UserRows hands out this same ArrayList instance, so changes made by
    ''' callers show up here.
    ''' </summary>
    Private arrUserRows As New ArrayList 'Holds all user's rows
    Public ReadOnly Property UserRows() As ArrayList
        Get
            UserRows = arrUserRows
        End Get
    End Property

    ''' <summary>
    ''' Always holds exactly five PM3SmartCardWorkout entries after construction, and each entry's
    ''' UniqueID equals its index, which ChangeWorkout depends on.
    ''' </summary>
    Private arrUserWorkouts As New ArrayList 'Holds all user's workouts
    Public ReadOnly Property UserWorkouts() As ArrayList
        Get
            UserWorkouts = arrUserWorkouts
        End Get
    End Property

    ''' <summary>
    ''' All card parsing happens here, once. The zero-based UserID selects this user's slot in each
    ''' per-user table by a fixed stride, so it must match the card's user numbering or every later
    ''' field is read from the wrong place.
    ''' </summary>
    Sub New(ByVal UserID As Integer)
        intUserID = UserID 'Set our UserID to the passed UserID
        Dim arrTmpPerfectScore As New ArrayList(0)

        'Get our user's Identifier string (name)
        Dim intROM6BaseAddress, intWorkoutROM5BaseAddress, intLogDataROM5BaseAddress, intROM5Offset, intCustomWorkoutsOffset As Integer
        ' Each table has a base address plus a fixed block per user. For UserID 1 this gives ROM6
        ' at 48 + 58 = 106, log data at 338 + 222 = 560 and workouts at 1448 + 80 = 1528.
        intROM6BaseAddress = 48 + (intUserID * 58)
        intLogDataROM5BaseAddress = 338 + (intUserID * 222)
        intWorkoutROM5BaseAddress = 1448 + (intUserID * 80)
        ' The user's name is 20 bytes read from 2 bytes into the user's ROM6 block.
        strUserIdentifierString = PM3SmartCardFunctions.GetStringFromBytes(intROM6BaseAddress + 2, 20)

        'Get the most recent record pointer, current row and first record pointers
        intLogDataLastRecordPointer = PM3SmartCardFunctions.GetIntegerFromBytes(intLogDataROM5BaseAddress + 71, 3, 0, 7)

        'First, let's set up our workout program.
        For intROM5Offset = 0 To 4
            'Define our Row
            Dim objWorkout As New PM3SmartCardWorkout
            ' Workout slots are 16 bytes apiece, back to back. For user 0, slot 3 starts at 1448 +
            ' 3 * 16 = 1496.
            intCustomWorkoutsOffset = intWorkoutROM5BaseAddress + intROM5Offset * conCustomWorkoutDataSize
            ' The slot index becomes the UniqueID, which lets GetWorkout find a workout by ID and
            ' lets ChangeWorkout use the ID directly as a list index.
            objWorkout.UniqueID = intROM5Offset
            ' Workout type comes from bits 0 to 3 of byte 1 in the slot.
            objWorkout.WorkoutType = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 1, 1, 0, 3)


            ' Byte 2 of the slot packs two fields. Bit 7 holds the interval type and bits 0 to 6
            ' hold the interval count, so the count can be at most 127.
            objWorkout.IntervalType = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 2, 1, 7, 7)


            objWorkout.NumIntervals = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 2, 1, 0, 6)


            objWorkout.IntervalRestTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 3, 1, 0, 7)


            ' The interval size is 3 bytes starting at byte 5. Pace time and split size follow as
            ' 2-byte fields at bytes 8 and 10.
            objWorkout.IntervalSize = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 5, 3, 0, 7)


            objWorkout.PaceTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 8, 2, 0, 7)


            objWorkout.SplitSize = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 10, 2, 0, 7)


            ' This 3-byte value is used directly as an absolute card offset for the first
            ' variable-interval record, not as an offset relative to the slot.
            objWorkout.NextWorkoutIntervalPointer = PM3SmartCardFunctions.GetIntegerFromBytes(intCustomWorkoutsOffset + 13, 3, 0, 7)


            'Add it to the Workouts
            arrUserWorkouts.Add(objWorkout)

            'Finally, now that we've got the WorkoutProgram by itself, we need to cycle through the number of
            'intervals within, looking for them.
            Dim intVariableIntervalOffset, i As Integer
            ' Only variable-interval workouts follow the interval chain, and a pointer of 0 means
            ' there is nothing to read.
            intVariableIntervalOffset = objWorkout.NextWorkoutIntervalPointer
            If objWorkout.WorkoutType = WorkoutType.VariableInterval Then
                If intVariableIntervalOffset > 0 Then
                    i = 0
                    ' This reads NumIntervals - 1 linked records. For example, NumIntervals = 4
                    ' yields three entries, numbered 0, 1 and 2.
                    Do While i < objWorkout.NumIntervals - 1
                        Dim objWorkoutVariableInterval As New PM3SmartCardWorkoutVariable
                        objWorkoutVariableInterval.IntervalNo = i
                        ' Offsets in this loop are relative to the current interval record, not to
                        ' the workout slot.
                        objWorkoutVariableInterval.IntervalType = PM3SmartCardFunctions.GetIntegerFromBytes(intVariableIntervalOffset + 1, 1, 7, 7)
                        objWorkoutVariableInterval.IntervalSize = PM3SmartCardFunctions.GetIntegerFromBytes(intVariableIntervalOffset + 3, 3, 0, 7)
                        objWorkoutVariableInterval.IntervalRestTime = PM3SmartCardFunctions.GetIntegerFromBytes(intVariableIntervalOffset + 6, 1, 0, 7)
                        objWorkoutVariableInterval.PaceTime = PM3SmartCardFunctions.GetIntegerFromBytes(intVariableIntervalOffset + 8, 2, 0, 7)
                        objWorkoutVariableInterval.NextWorkoutIntervalPointer = PM3SmartCardFunctions.GetIntegerFromBytes(intVariableIntervalOffset + 11, 3, 0, 7)

                        ' Each interval record names the next one, so records are found by
                        ' following pointers rather than by assuming they sit next to each other.
                        intVariableIntervalOffset = objWorkoutVariableInterval.NextWorkoutIntervalPointer
                        objWorkout.VariableIntervals.Add(objWorkoutVariableInterval)
                        i += 1
                    Loop
                End If
            End If
        Next


        Dim intCurrentRecordHeaderOffset As Integer
        ' HashSet.Add returns False for an offset it has already seen. The loop uses that to stop,
        ' so a chain that points back on itself cannot loop forever or add the same row twice.
        Dim hsVisitedRecordOffsets As New System.Collections.Generic.HashSet(Of Integer) 'Each log record is read once only

        ' The walk starts at the record named by the last-record pointer and then follows each
        ' header's next pointer.
        intCurrentRecordHeaderOffset = intLogDataLastRecordPointer 'Set into the current row (top row on Rower, bottom row in array structure)
        ' The walk ends at the first offset at or above 16777199, or at the first offset already
        ' visited.
        Do Until intCurrentRecordHeaderOffset >= 16777199 OrElse Not hsVisitedRecordOffsets.Add(intCurrentRecordHeaderOffset)
            'log record comes off Rower (and comes into the array as bottom-up :)
            'Grab the header, sets final deleted flag as with SPLITs and INTERVAL sessions
            Dim i As Integer

            'New row stuff being set up.
            Dim objRow As New PM3SmartCardRow

            ' The header's card offset serves as the row's UniqueID. The visited set guarantees
            ' that no two rows in the list share one.
            objRow.UniqueID = intCurrentRecordHeaderOffset
            ' Byte 0 of the header packs two fields: bit 6 is the deleted flag and bits 0 to 3 are
            ' the record identifier.
            objRow.Deleted = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset, 1, 6, 6)
            objRow.RecordIdentifier = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset, 1, 0, 3)
            objRow.WorkoutType = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + 1, 1, 0, 3)
            ' The header holds the date at +2, the time at +4 and a 3-byte next pointer at +9, and
            ' it spans conLogHeaderDataSize (12) bytes. Every body offset below is therefore
            ' counted from +12.
            objRow.LogEntryDate = PM3SmartCardFunctions.GetDateFromBytes(intCurrentRecordHeaderOffset + 2)
            objRow.LogEntryTime = PM3SmartCardFunctions.GetTimeFromBytes(intCurrentRecordHeaderOffset + 4)
            objRow.NextLogHeaderRecordPointer = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + 9, 3, 0, 7)

            'Now we know what kind of row we have, we can parse out the info from the rest of that row
            Dim wtTempRowType As WorkoutType
            wtTempRowType = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize, 1, 0, 3)

            ' The header's workout type decides how the body is laid out. A type that matches no
            ' case leaves the body fields unparsed and RowSizeInBytes unassigned here.
            Select Case objRow.WorkoutType
                Case WorkoutType.JustRowNoSplits, WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedTimeNoSplits
                    'Object told us without splits, do not read them, just get workout type
                    objRow.WorkTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 3, 3, 0, 7)
                    objRow.WorkDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 6, 2, 0, 7)
                    objRow.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 8, 1, 0, 7)
                    objRow.HeartRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 12, 1, 0, 7)

                    ' No-split rows are always 12 + 14 = 26 bytes.
                    objRow.RowSizeInBytes = conLogHeaderDataSize + conLogFixedHeaderDataSize

                Case WorkoutType.JustRowSplits, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits
                    objRow.WorkTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 3, 3, 0, 7)
                    objRow.WorkDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 6, 2, 0, 7)
                    objRow.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 8, 1, 0, 7)
                    ' Body byte +9 packs two fields: bit 7 is the split type and bits 0 to 4 are
                    ' the split count, so a row has at most 31 splits.
                    objRow.SplitType = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 9, 1, 7, 7)
                    objRow.NumSplits = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 9, 1, 0, 4)
                    objRow.SplitSize = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 10, 2, 0, 7)
                    objRow.HeartRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 12, 1, 0, 7)
                    Dim intTotalSplitTimeDistance, intTotalActualSplitTimeDistance As Integer
                    intTotalSplitTimeDistance = 0
                    intTotalActualSplitTimeDistance = 0
                    ' Split entries start after the 26-byte fixed part and take 4 bytes each. Each
                    ' holds a 2-byte value at +0, the heart rate at +2 and the stroke rate at +3.
                    For i = 1 To objRow.NumSplits
                        'cycle through, grabbing the row splits.
                        Dim objRowSplit As New PM3SmartCardRowSplit 'Creates splits
                        ' This total is the planned cumulative boundary of each split, capped at
                        ' the workout total. For example, 500 m splits on a 1200 m row give
                        ' boundaries of 500, 1000 and 1200.
                        intTotalSplitTimeDistance += objRow.SplitSize
                        Select Case objRow.SplitType
                            Case SplitType.Distance 'Split is by distance, add the splitsize until you hit the total, then subtract
                                If intTotalSplitTimeDistance > objRow.WorkDistance Then intTotalSplitTimeDistance = objRow.WorkDistance
                            Case SplitType.Time 'SplitType is by time, add the splitsize until you hit the total, then subtract
                                If intTotalSplitTimeDistance > objRow.WorkTime Then intTotalSplitTimeDistance = objRow.WorkTime
                        End Select

                        'Start at the top of the row for splits
                        intTotalActualSplitTimeDistance += PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedHeaderDataSize + conLogSplitDataSize * (i - 1), 2, 0, 7)

                        ' This total is the other measure accumulated from the card, for example
                        ' the running time on distance splits, capped at the row's own total.
                        ' Stored times of 1000 and 1100 give cumulative values of 1000 and 2100.
                        Select Case objRow.SplitType
                            Case SplitType.Distance 'Split is by distance, add the splitsize until you hit the total, then subtract, also can't be longer than total workout time

                                If intTotalActualSplitTimeDistance > objRow.WorkTime Then intTotalActualSplitTimeDistance = objRow.WorkTime
                            Case SplitType.Time 'SplitType is by time, add the splitsize until you hit the total, then subtract, also can't go over total distance
                                If intTotalActualSplitTimeDistance > objRow.WorkDistance Then intTotalActualSplitTimeDistance = objRow.WorkDistance
                        End Select

                        ' Both split values are stored as cumulative figures. SaveRowToLog later
                        ' subtracts the previous split's values to get per-split time and
                        ' distance.
                        objRowSplit.SplitType = objRow.SplitType 'Set up Splits here
                        objRowSplit.SplitBaseTimeDistance = intTotalSplitTimeDistance
                        objRowSplit.SplitTimeDistance = intTotalActualSplitTimeDistance
                        objRowSplit.HeartRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedHeaderDataSize + 2 + conLogSplitDataSize * (i - 1), 1, 0, 7)
                        objRowSplit.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedHeaderDataSize + 3 + conLogSplitDataSize * (i - 1), 1, 0, 7)

                        objRow.RowSplits.Add(objRowSplit)
                    Next
                    ' The row size grows with the split count; for example, 3 splits give 26 + 12
                    ' = 38 bytes.
                    objRow.RowSizeInBytes = conLogHeaderDataSize + conLogFixedHeaderDataSize + (conLogSplitDataSize * objRow.NumSplits)

                ' A fixed-interval body packs the interval type and count into byte +1. It has a
                ' 2-byte interval size at +2, a 2-byte rest time at +4, a 3-byte total at +7 and a
                ' 2-byte total rest distance at +10. The 6-byte interval entries begin after 12 +
                ' 12 = 24 bytes.
                Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval
                    'Grab the row info.
                    objRow.IntervalType = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 1, 1, 7, 7)
                    objRow.NumIntervals = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 1, 1, 0, 6)
                    objRow.IntervalSize = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 2, 2, 0, 7)
                    objRow.IntervalRestTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 4, 2, 0, 7)
                    objRow.TotalWorkTimeDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 7, 3, 0, 7)
                    objRow.TotalRestDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 10, 2, 0, 7)

                    For i = 1 To objRow.NumIntervals
                        'Cycle through, grabbing each interval
                        Dim objRowInterval As New PM3SmartCardRowInterval
                        objRowInterval.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedIntervalHeaderDataSize + 4 + conLogFixedIntervalDataSize * (i - 1), 1, 0, 7)
                        ' The first 2 bytes of each entry hold whichever measure the interval size
                        ' does not fix. For 500 m distance intervals, the distance is 500 and the
                        ' time is read from the card; for timed intervals, the reverse applies.
                        If objRow.IntervalType = SplitType.Distance Then
                            'distance=interval size
                            objRowInterval.WorkIntervalTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedIntervalHeaderDataSize + conLogFixedIntervalDataSize * (i - 1), 2, 0, 7)
                            objRowInterval.WorkIntervalDistance = objRow.IntervalSize
                        Else
                            'time=interval size
                            objRowInterval.WorkIntervalTime = objRow.IntervalSize
                            objRowInterval.WorkIntervalDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedIntervalHeaderDataSize + conLogFixedIntervalDataSize * (i - 1), 2, 0, 7)
                        End If
                        objRowInterval.WorkHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedIntervalHeaderDataSize + 2 + conLogFixedIntervalDataSize * (i - 1), 1, 0, 7)
                        objRowInterval.RestHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogFixedIntervalHeaderDataSize + 3 + conLogFixedIntervalDataSize * (i - 1), 1, 0, 7)
                        objRowInterval.RestIntervalTime = objRow.IntervalRestTime
                        ' The row's total rest distance is split evenly across its intervals and
                        ' rounded by CInt, which rounds halves to even. For example, 250 over 4
                        ' intervals is 62.5, which becomes 62.
                        objRowInterval.RestIntervalDistance = CInt(objRow.TotalRestDistance / objRow.NumIntervals)

                        objRow.RowIntervals.Add(objRowInterval)
                    Next
                    ' For example, 4 fixed intervals give 12 + 12 + 4 * 6 = 48 bytes.
                    objRow.RowSizeInBytes = conLogHeaderDataSize + conLogFixedIntervalHeaderDataSize + (conLogFixedIntervalDataSize * objRow.NumIntervals)

                Case WorkoutType.VariableInterval
                    ' Variable-interval rows store a 4-byte work time at +2 and a 4-byte distance
                    ' at +6. The 16-byte interval entries begin after 12 + 10 = 22 bytes.
                    objRow.NumIntervals = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 1, 1, 0, 6)
                    objRow.WorkTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 2, 4, 0, 7)
                    objRow.WorkDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + 6, 4, 0, 7)
                    For i = 1 To objRow.NumIntervals
                        Dim objRowInterval As New PM3SmartCardRowInterval
                        ' Within each 16-byte entry: the stroke rate is at +1, the time is 4 bytes
                        ' at +2, the distance is 4 bytes at +6, the work and rest heart rates are
                        ' at +10 and +11, the rest time is 2 bytes at +12 and the rest distance is
                        ' 2 bytes at +14.
                        objRowInterval.StrokeRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + 1 + (conLogVariableIntervalDataSize * (i - 1)), 1, 0, 7)
                        objRowInterval.WorkIntervalTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + 2 + (conLogVariableIntervalDataSize * (i - 1)), 4, 0, 7)
                        objRowInterval.WorkIntervalDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + 6 + (conLogVariableIntervalDataSize * (i - 1)), 4, 0, 7)
                        objRowInterval.WorkHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + 10 + (conLogVariableIntervalDataSize * (i - 1)), 1, 0, 7)
                        objRowInterval.RestHeartRate = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + 11 + (conLogVariableIntervalDataSize * (i - 1)), 1, 0, 7)
                        objRowInterval.RestIntervalTime = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + 12 + (conLogVariableIntervalDataSize * (i - 1)), 2, 0, 7)
                        objRowInterval.RestIntervalDistance = PM3SmartCardFunctions.GetIntegerFromBytes(intCurrentRecordHeaderOffset + conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + 14 + (conLogVariableIntervalDataSize * (i - 1)), 2, 0, 7)

                        objRow.RowIntervals.Add(objRowInterval)
                    Next
                    ' For example, 5 intervals give 12 + 10 + 80 = 102 bytes.
                    objRow.RowSizeInBytes = conLogHeaderDataSize + conLogVariableIntervalHeaderDataSize + (conLogVariableIntervalDataSize * objRow.NumIntervals)
            End Select

            ' The next offset is checked against the end bound and the visited set at the top of
            ' the loop before it is parsed.
            intCurrentRecordHeaderOffset = objRow.NextLogHeaderRecordPointer
            arrUserRows.Add(objRow)
        Loop
    End Sub

    ''' <summary>
    ''' Looks up rows whose UniqueID matches and writes each one as a new database row, together
    ''' with its user link and split records. Returns True when nothing fails, even if no row
    ''' matches. Any exception shows the card message and returns False, and in that case Commit is
    ''' never reached.
    ''' </summary>
    Public Function SaveRowToLog(ByVal intUniqueID As Integer) As Boolean
        'This function saves a row to the current PM session in the Rower Perfect Log.  Returns True if successful, False if not.
        Dim APRow As New PM3SmartCardRow
        Dim trans As OleDb.OleDbTransaction
        Dim cmd As OleDb.OleDbCommand
        Dim conn As OleDb.OleDbConnection

        'default to error
        SaveRowToLog = False

        conn = New OleDb.OleDbConnection(db.DBConnectionString)

        Try
            For Each APRow In Me.arrUserRows
                If APRow.UniqueID = intUniqueID Then
                    Dim APRowPace As New clsPace
                    Dim intNewRowID As Integer
                    ' The new RowID is fetched before the connection opens, so getting it is not
                    ' part of the transaction.
                    intNewRowID = db.GetNextID("Row", "RowID")

                    conn.Open()
                    trans = conn.BeginTransaction(IsolationLevel.ReadCommitted)

                    ' One command object, bound to the transaction, runs the row insert, the user
                    ' link and every split insert in turn.
                    cmd = New OleDb.OleDbCommand(db.sqlCreateSmartCardRow, conn)
                    cmd.Transaction = trans

                    'Basic Row Commit
                    With cmd
                        .Parameters.Clear()
                        .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = intNewRowID
                        .Parameters.Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 1
                        .Parameters.Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = SessionOrigin.SmartCard
                        .Parameters.Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = conEventType.Distance
                        ' OleDb matches parameters by the order they were added, not by name, so
                        ' the order of these Adds must follow the placeholders in
                        ' sqlCreateSmartCardRow. A workout type that matches no case adds no
                        ' @SessionTypeID at all.
                        Select Case APRow.WorkoutType
                            Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits
                                .Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = conSessionType.JustRow
                            Case WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits
                                .Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = conSessionType.Continuous
                            Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval
                                .Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = conSessionType.FixedIntervals
                            Case WorkoutType.VariableInterval
                                .Parameters.Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = conSessionType.Modern
                        End Select
                        .Parameters.Add("@Format", OleDb.OleDbType.VarChar, 20).Value = APRow.WorkoutTypeDescription
                        .Parameters.Add("@HairColour", OleDb.OleDbType.VarChar, 20).Value = clsUser.Visual.Hair
                        .Parameters.Add("@SkinColour", OleDb.OleDbType.VarChar, 20).Value = clsUser.Visual.Skin
                        .Parameters.Add("@ShirtColour", OleDb.OleDbType.VarChar, 20).Value = clsUser.Visual.Shirt
                        .Parameters.Add("@ShortsColour", OleDb.OleDbType.VarChar, 20).Value = clsUser.Visual.Shorts
                        .Parameters.Add("@BoatColour", OleDb.OleDbType.VarChar, 20).Value = clsUser.Visual.Boat
                        .Parameters.Add("@OarImage", OleDb.OleDbType.VarChar, 20).Value = clsUser.Visual.OarEmblem
                        ' The record's date and time are joined into one text value in the form dd
                        ' MMM yyyy HH:mm, and that text is passed as the date parameter.
                        .Parameters.Add("@RowDate", OleDb.OleDbType.Date).Value = Format(APRow.LogEntryDate, "dd MMM yyyy") & " " & Format(APRow.LogEntryTime, "HH:mm")
                        .Parameters.Add("@TotalDistance", OleDb.OleDbType.Double).Value = APRow.GetTotalDistance
                        .Parameters.Add("@TotalTime", OleDb.OleDbType.Numeric).Value = APRow.GetTotalTime(True)
                        .Parameters.Add("@AveragePace", OleDb.OleDbType.Double).Value = APRow.GetTotalPace
                        ' GetTotalPace is multiplied by 500 before conversion, because the
                        ' conversion is asked for on a per-500m basis.
                        .Parameters.Add("@AverageWatts", OleDb.OleDbType.Double).Value = APRowPace.ConvertPace(APRow.GetTotalPace * 500, clsPace.Watts, clsPace.per500m)
                        ' The calorie figure scales the converted calorie rate by the row's total
                        ' time including rest, then divides by 3600000.
                        .Parameters.Add("@TotalCalories", OleDb.OleDbType.Double).Value = (APRowPace.ConvertPace(APRow.GetTotalPace * 500, clsPace.Calories, clsPace.per500m) * APRow.GetTotalTime(True)) / 3600000
                        .Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
                        .ExecuteNonQuery()

                        ' A second insert links the new row to the current user under the same
                        ' transaction.
                        .CommandText = db.sqlCreateUserRow
                        .Parameters.Clear()
                        .Parameters.Add("@UserID", OleDb.OleDbType.Numeric).Value = clsUser.UserID
                        .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = intNewRowID
                        .ExecuteNonQuery()

                    End With

                    Dim intInc, intBaseTime, intBaseDistance As Integer
                    Dim decSplitPace As Decimal
                    intInc = 1
                    intBaseTime = 0
                    intBaseDistance = 0

                    With cmd
                        ' Two all-zero placeholder split records come first: SplitID 0 with
                        ' SplitTypeID 2, then SplitID -1 with SplitTypeID 3. The parameter list
                        ' built here is then reused by name for every later split, so its order
                        ' stays fixed.
                        .CommandText = db.sqlCreateSplit
                        .Parameters.Clear()
                        .Parameters.Add("@RowID", OleDb.OleDbType.Numeric).Value = intNewRowID
                        .Parameters.Add("@SplitID", OleDb.OleDbType.Numeric).Value = 0
                        .Parameters.Add("@SplitTypeID", OleDb.OleDbType.Numeric).Value = 2
                        .Parameters.Add("@Time", OleDb.OleDbType.Numeric).Value = 0
                        .Parameters.Add("@Distance", OleDb.OleDbType.Double).Value = 0
                        .Parameters.Add("@StrokeRate", OleDb.OleDbType.Double).Value = 0
                        .Parameters.Add("@Pace", OleDb.OleDbType.Double).Value = 0
                        .Parameters.Add("@HR", OleDb.OleDbType.Double).Value = 0
                        .Parameters.Add("@Calories", OleDb.OleDbType.Double).Value = 0
                        .Parameters.Add("@Watts", OleDb.OleDbType.Double).Value = 0
                        .Parameters.Add("@AverageHR", OleDb.OleDbType.Double).Value = 0
                        .ExecuteNonQuery()

                        .Parameters("@SplitID").Value = -1
                        .Parameters("@SplitTypeID").Value = 3
                        .Parameters("@Time").Value = 0
                        .Parameters("@Distance").Value = 0
                        .Parameters("@StrokeRate").Value = 0
                        .Parameters("@Pace").Value = 0
                        .Parameters("@HR").Value = 0
                        .Parameters("@Calories").Value = 0
                        .Parameters("@Watts").Value = 0
                        .Parameters("@AverageHR").Value = 0
                        .ExecuteNonQuery()

                        Select Case APRow.WorkoutType
                            ' Rows without splits get only the two placeholder records.
                            Case WorkoutType.JustRowNoSplits, WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedTimeNoSplits
                                'No intervals, nothing to do.

                            Case WorkoutType.JustRowSplits, WorkoutType.FixedDistanceSplits, WorkoutType.FixedTimeSplits
                                Dim APSplit As PM3SmartCardRowSplit
                                For Each APSplit In APRow.RowSplits
                                    ' Split values on the row are cumulative. A split that adds no
                                    ' distance is skipped, which avoids dividing by zero in the
                                    ' pace calculation below.
                                    If APSplit.GetSplitDistance - intBaseDistance = 0 Then
                                        'do nothing
                                    Else
                                        ' Pace is the time difference divided by 1000, then by the
                                        ' distance difference. A split reaching 500 with time
                                        ' 100000 after a base of 0 gives 100 / 500 = 0.2, which
                                        ' becomes 100 once multiplied by 500.
                                        decSplitPace = CDec((APSplit.GetSplitTime - intBaseTime) / 1000) / (APSplit.GetSplitDistance - intBaseDistance)

                                        ' SplitID counts only the splits actually written, so
                                        ' skipped splits leave no gaps. Time and Distance are
                                        ' saved as cumulative values, while pace, calories and
                                        ' watts come from the difference.
                                        .Parameters("@SplitID").Value = intInc
                                        .Parameters("@SplitTypeID").Value = conSplitType.Active
                                        .Parameters("@Time").Value = APSplit.GetSplitTime
                                        .Parameters("@Distance").Value = APSplit.GetSplitDistance
                                        .Parameters("@StrokeRate").Value = APSplit.StrokeRate
                                        .Parameters("@Pace").Value = decSplitPace
                                        .Parameters("@HR").Value = APSplit.HeartRate
                                        .Parameters("@Calories").Value = (APRowPace.ConvertPace(decSplitPace * 500, clsPace.Calories, clsPace.per500m) * (APSplit.GetSplitTime - intBaseTime)) / 3600000
                                        .Parameters("@Watts").Value = APRowPace.ConvertPace(decSplitPace * 500, clsPace.Watts, clsPace.per500m)
                                        .Parameters("@AverageHR").Value = 0
                                        .ExecuteNonQuery()

                                        ' The base values move forward only after a split has been
                                        ' written.
                                        intBaseDistance = APSplit.GetSplitDistance
                                        intBaseTime = APSplit.GetSplitTime
                                        intInc = intInc + 1
                                    End If
                                Next

                            Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval, WorkoutType.VariableInterval
                                'Get intervals, work and recovery
                                Dim APInterval As PM3SmartCardRowInterval
                                ' Each interval writes two records, work then recovery, so the
                                ' first interval gets IDs 1 and 2 and the second gets 3 and 4.
                                intInc = 1
                                For Each APInterval In APRow.RowIntervals
                                    .Parameters("@SplitID").Value = intInc
                                    .Parameters("@SplitTypeID").Value = conSplitType.Active
                                    .Parameters("@Time").Value = APInterval.WorkIntervalTime
                                    .Parameters("@Distance").Value = APInterval.WorkIntervalDistance
                                    .Parameters("@StrokeRate").Value = APInterval.StrokeRate
                                    ' GetSplitPace is called with 1 alongside the work values and
                                    ' with 0 alongside the rest values.
                                    .Parameters("@Pace").Value = APInterval.GetSplitPace(1)
                                    .Parameters("@HR").Value = APInterval.WorkHeartRate
                                    .Parameters("@Calories").Value = (APRowPace.ConvertPace(APInterval.GetSplitPace(1) * 500, clsPace.Calories, clsPace.per500m) * APInterval.WorkIntervalTime) / 3600000
                                    .Parameters("@Watts").Value = APRowPace.ConvertPace(APInterval.GetSplitPace(1) * 500, clsPace.Watts, clsPace.per500m)
                                    .Parameters("@AverageHR").Value = 0
                                    .ExecuteNonQuery()
                                    intInc = intInc + 1

                                    .Parameters("@SplitID").Value = intInc
                                    .Parameters("@SplitTypeID").Value = conSplitType.Recovery
                                    .Parameters("@Time").Value = APInterval.RestIntervalTime
                                    .Parameters("@Distance").Value = APInterval.RestIntervalDistance
                                    ' The recovery record reuses the interval's work stroke rate.
                                    .Parameters("@StrokeRate").Value = APInterval.StrokeRate
                                    .Parameters("@Pace").Value = APInterval.GetSplitPace(0)
                                    .Parameters("@HR").Value = APInterval.RestHeartRate
                                    .Parameters("@Calories").Value = (APRowPace.ConvertPace(APInterval.GetSplitPace(0) * 500, clsPace.Calories, clsPace.per500m) * APInterval.RestIntervalTime) / 3600000
                                    .Parameters("@Watts").Value = APRowPace.ConvertPace(APInterval.GetSplitPace(0) * 500, clsPace.Watts, clsPace.per500m)
                                    .Parameters("@AverageHR").Value = 0
                                    .ExecuteNonQuery()
                                    intInc = intInc + 1
                                Next
                        End Select
                        ' Commit runs only after every insert for this row has succeeded. The
                        ' connection itself is disposed in Finally.
                        trans.Commit()
                        .Dispose()
                    End With
                End If
            Next
            SaveRowToLog = True
        Catch ex As Exception
            ' A failure at any step shows the card message and returns False.
            PM3SmartCardFunctions.DisplayReadCardMessage()
            SaveRowToLog = False
        Finally
            conn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Sums GetTotalDistance over rows not flagged Deleted. Rest distance is subtracted unless
    ''' IncludeRestDistance is non-zero. With a specific month, only rows dated within one year
    ''' before Now and falling in that month count.
    ''' </summary>
    Public Function GetTotalDistance(Optional ByVal MonthValue As MonthValue = MonthValue.All, Optional ByVal IncludeRestDistance As Integer = 0) As Integer
        'This function returns the total distance of the rower, by month if selected, minus the rest distance.  
        Dim MyRow As New PM3SmartCardRow
        For Each MyRow In arrUserRows
            If Not MyRow.Deleted Then
                If MonthValue = MonthValue.All Then
                    GetTotalDistance += MyRow.GetTotalDistance - IIf(IncludeRestDistance <> 0, 0, MyRow.TotalRestDistance) 'subtract rest distance from total distance
                ElseIf MyRow.LogEntryDate >= DateAdd(DateInterval.Year, -1, Now) And (Month(MyRow.LogEntryDate) = MonthValue) Then
                    GetTotalDistance += MyRow.GetTotalDistance - IIf(IncludeRestDistance <> 0, 0, MyRow.TotalRestDistance) 'subtract rest distance from total distance
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Totals the rest distance of every row not flagged Deleted, with no month filter.
    ''' </summary>
    Public Function GetTotalRestDistance() As Integer
        Dim MyRow As New PM3SmartCardRow
        For Each MyRow In arrUserRows
            If Not MyRow.Deleted Then
                GetTotalRestDistance += MyRow.TotalRestDistance
            End If
        Next
    End Function

    ''' <summary>
    ''' Adds each non-deleted row's GetTotalTime, with or without rest as requested, using the same
    ''' month and one-year filter as GetTotalDistance.
    ''' </summary>
    Public Function GetTotalTime(Optional ByVal MonthValue As MonthValue = MonthValue.All, Optional ByVal IncludeRestTime As Boolean = True) As Integer
        'This function returns the total time of the rower, by month if selected.
        Dim MyRow As New PM3SmartCardRow
        For Each MyRow In arrUserRows
            If Not MyRow.Deleted Then
                If MonthValue = MonthValue.All Then
                    GetTotalTime += MyRow.GetTotalTime(IncludeRestTime)
                ElseIf MyRow.LogEntryDate >= DateAdd(DateInterval.Year, -1, Now) And (Month(MyRow.LogEntryDate) = MonthValue) Then
                    GetTotalTime += MyRow.GetTotalTime(IncludeRestTime)
                End If
            End If
        Next

        ' The sum is divided by 100 and rounded by CInt; for example, 123450 becomes 1234.5, which
        ' rounds to even as 1234.
        Return CInt(GetTotalTime / 100)
    End Function

    ''' <summary>
    ''' Only sets Deleted on every row with a matching UniqueID in memory, and writes nothing to the
    ''' card. The totals then leave those rows out.
    ''' </summary>
    Public Sub DeleteRowFromCard(ByVal intUniqueID As Integer)
        'This function deletes a log record from the array of user records
        Dim MyRow As New PM3SmartCardRow
        For Each MyRow In arrUserRows
            If MyRow.UniqueID = intUniqueID Then
                MyRow.Deleted = True
            End If
        Next
    End Sub


    ''' <summary>
    ''' Performs a linear search by UniqueID and returns Nothing when no workout matches.
    ''' </summary>
    Public Function GetWorkout(ByVal intUniqueID As Integer) As PM3SmartCardWorkout
        Dim MyRow As New PM3SmartCardWorkout
        For Each MyRow In arrUserWorkouts
            If MyRow.UniqueID = intUniqueID Then
                Return MyRow
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The ID is used as a list position, which works because the constructor gives slot i the
    ''' UniqueID i. An ID outside 0 to 4 makes ArrayList throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub ChangeWorkout(ByVal intUniqueID As Integer, ByVal NewWorkout As PM3SmartCardWorkout)
        arrUserWorkouts.Item(intUniqueID) = NewWorkout
    End Sub
End Class
