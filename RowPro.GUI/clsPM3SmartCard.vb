Imports Atalasoft

Imports System.IO

''' <summary>
''' Wraps the card driver and holds the last card image in arrPM3LogCard. All read, rebuild,
''' clear and backup work goes through that one shared image.
''' </summary>
Public Class clsPM3SmartCard


#Region "Declarations"

    Public WithEvents SmartCard As SmartCardM


    Dim objUserList As New ArrayList

    Dim arrWriteData() As Byte

#End Region

#Region "public properties"

    Public ReadOnly Property UserList() As ArrayList
        Get
            Return objUserList
        End Get
    End Property

#End Region

#Region "public functions"

    Public Sub Initialise()

        ' Reuses an existing driver object, but Initialise is called again on every call.
        If SmartCard Is Nothing Then
            SmartCard = New SmartCardM
        End If

        SmartCard.Initialise()

    End Sub

    Public Sub ShutDown()

        If Not SmartCard Is Nothing Then
            SmartCard.Shutdown()
            SmartCard.RestartPolling()
        End If

    End Sub


#End Region

#Region "Public Events"

    Public Event DriverState_Changed(ByVal driverState As DriverState)
    Public Event LogCardState_Changed(ByVal logcardState As LogcardState)

#End Region

#Region "Public Functions"


    Public Function GetUserList() As Boolean

        Dim blnSuccess As Boolean = False

        Try

            ' Needs a card image from ReadSmartCard or RestoreArrayFromFile first. Returns
            ' False until one exists, and also when no slot is in use.
            If IsNothing(arrPM3LogCard) Then Return blnSuccess

            'default code 00
            'owner        01
            'Byte number = UserID * (Size of Row) + Start Byte
            'in this case 0 *58 + 48

            objUserList.Clear()

            Dim intLoop As Integer

            For intLoop = 0 To 4

                ' Each user slot record is 58 bytes from byte 48. For example, slot 2 is read
                ' at 164. A code of 255 means an erased, empty slot.
                Dim intUserCode As Integer = GetIntegerFromBytes(48 + intLoop * 58, 1, 0, 7)

                If intUserCode < 255 Then

                    ' Slots below 255 are added in slot order, and empty slots are skipped, so
                    ' a user's position in UserList can differ from its UserID.
                    objUserList.Add(New PM3SmartCardUser(intLoop))

                    blnSuccess = True

                End If

            Next

            Return blnSuccess

        Catch ex As Exception
            ' The image is dropped so later calls need a fresh read rather than reusing bytes
            ' that failed to parse.
            arrPM3LogCard = Nothing
            DisplayReadCardMessage()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' UserNo is a position in UserList, not a card slot number. Out of range throws.
    ''' </summary>
    Public Function GetUser(ByVal UserNo As Integer) As PM3SmartCardUser

        Return objUserList.Item(UserNo)

    End Function

    Public Sub ReadSmartCard()

        Dim arrNewCardData(32768) As Byte

        Dim intBytesTransferred As Integer

        Try
            ' The cached image is replaced only when the driver returns 0. A failed read keeps
            ' the previous image.
            gvintResult = SmartCard.Read(0, arrNewCardData.Length - 1, arrNewCardData, intBytesTransferred)
            If gvintResult = 0 Then
                arrPM3LogCard = arrNewCardData
            End If
        Catch ex As Exception
            DisplayReadCardMessage()
            DisplayError(ml_string(857, "Read Smart Card"), ex, False)
        Finally
            ' Set on every path, including exceptions, so whatever waits on this flag does not
            ' hang.
            gvblnFinished = True
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the whole card image from the last read (arrPM3LogCard must be set) plus
    ''' UserList, then writes it. GetUserList must have filled UserList first, since only users
    ''' in it get workouts, rows and totals.
    ''' </summary>
    Public Sub WriteSmartCard()


        ' 32769 elements. Only 0-32767 are filled with 255 below, so index 32768 stays 0.
        ' Anything this method does not rebuild reads back as erased.
        ReDim arrWriteData(32768)

        'Copy in default bytes for 0-32767
        Dim intLoop As Integer

        For intLoop = 0 To 32767
            arrWriteData(intLoop) = 255
        Next intLoop

        ' These are the three 16-byte card header records. Their pointer and checksum are
        ' rebuilt after all users are written.
        For intLoop = 0 To 47    'Default
            arrWriteData(intLoop) = arrPM3LogCard(intLoop)
        Next intLoop

        ' The five 58-byte user records (48 + 5 * 58 = 338) are copied unchanged, so user
        ' details are never edited by this method.
        For intLoop = 48 To 337  '5 users Active Users
            arrWriteData(intLoop) = arrPM3LogCard(intLoop)
        Next intLoop

        ' The totals blocks (5 users * 222 bytes = 1110, ending at 1447) are copied from the
        ' old card. They are then overwritten below only for users in UserList, so empty slots
        ' keep their old bytes.
        For intLoop = 338 To 1447    'Remains Unused
            arrWriteData(intLoop) = arrPM3LogCard(intLoop)
        Next intLoop

        Dim objUser As PM3SmartCardUser
        Dim objRow As PM3SmartCardRow
        Dim objWorkIntervals As PM3SmartCardWorkout
        Dim objWorkoutVariable As PM3SmartCardWorkoutVariable


        'Replace User Data and rows
#Region "User Data"

        'Header Data - 1448 + ((UserID) * Row Size) + Start Byte + ByteNum
        'Row Data - 1848 + ((UserID) * (Row Size)(5 * 80)) + ((RowNum -1) * (Row Size)(43 * Rows)) + Start Byte + ByteNum

        Dim intCardPosHeader As Integer = 1448      'intCardPosHeader clocks along Card Pos...
        Dim intCardPosRows As Integer = 3948        '#### its position where header record 1 belongs, 
        Dim intCurrentRowStartByte As Integer       'intCardPosRows clocks along the the row lengths, 
        Dim intWorkoutStartByte As Integer          'showing position where row record 1 begin/belongs

        Dim intLoop1 As Integer
        Dim intLoop2 As Integer
        Dim intLoop3 As Integer
        Dim intNewCheckSum As Integer
        Dim intOldCheckSum As Integer = 0
        Dim intNewRowPointer As Integer = 3948

        Dim intNumOfPastRows As Integer


        For Each objUser In UserList    'One pass for each Active user in rowpro database

            'write in workout structures

            intCardPosHeader = 1448 + (objUser.UserID * 80)
            'used to count up the byte locations that each workout and their intervals
            intWorkoutStartByte = 1848 + objUser.UserID * 420

            For intLoop1 = 0 To 4

                objWorkIntervals = objUser.GetWorkout(intLoop1)
                ' A missing workout leaves its 16 bytes at the 255 fill, so the slot reads as
                ' empty.
                If IsNothing(objWorkIntervals) = False Then 'is not empty

                    'Write data to byte array
                    'Byte 0  - Workout Type
                    arrWriteData(intCardPosHeader + intLoop1 * 16) = 131

                    'Byte 1  - Workout Type
                    arrWriteData(intCardPosHeader + 1 + intLoop1 * 16) = objWorkIntervals.WorkoutType

                    'Byte 2  - Interval Type
                    arrWriteData(intCardPosHeader + 2 + intLoop1 * 16) = IIf(objWorkIntervals.IntervalType = SplitType.Distance, Bits.bit7, 0) Or _
                                                                       objWorkIntervals.NumIntervals

                    'Byte 3  - Rest Time
                    arrWriteData(intCardPosHeader + 3 + intLoop1 * 16) = objWorkIntervals.IntervalRestTime / 5

                    'Byte 4  - Number of Intervals
                    arrWriteData(intCardPosHeader + 4 + intLoop1 * 16) = 0

                    'Byte 5-7  - Interval Time/Distance Value
                    arrWriteData(intCardPosHeader + 5 + intLoop1 * 16) = GetByteFromInteger(objWorkIntervals.IntervalSize, 3, 0)
                    arrWriteData(intCardPosHeader + 6 + intLoop1 * 16) = GetByteFromInteger(objWorkIntervals.IntervalSize, 3, 1)
                    arrWriteData(intCardPosHeader + 7 + intLoop1 * 16) = GetByteFromInteger(objWorkIntervals.IntervalSize, 3, 2)

                    'Byte 8-9 - Pace Time
                    arrWriteData(intCardPosHeader + 8 + intLoop1 * 16) = GetByteFromInteger(objWorkIntervals.PaceTime, 2, 0)
                    arrWriteData(intCardPosHeader + 9 + intLoop1 * 16) = GetByteFromInteger(objWorkIntervals.PaceTime, 2, 1)

                    'Byte 10-11 - Split Value
                    arrWriteData(intCardPosHeader + 10 + intLoop1 * 16) = GetByteFromInteger(objWorkIntervals.SplitSize, 2, 0)
                    arrWriteData(intCardPosHeader + 11 + intLoop1 * 16) = GetByteFromInteger(objWorkIntervals.SplitSize, 2, 1)

                    ' With no intervals the variable-interval pointer is zero and no 14-byte
                    ' records are used.
                    If objWorkIntervals.NumIntervals = 0 Then

                        'Byte 12  - Work Start Byte
                        arrWriteData(intCardPosHeader + 12 + intLoop1 * 16) = 0
                        'Byte 13-15  - Variable Start Byte
                        arrWriteData(intCardPosHeader + 13 + intLoop1 * 16) = 0
                        arrWriteData(intCardPosHeader + 14 + intLoop1 * 16) = 0
                        arrWriteData(intCardPosHeader + 15 + intLoop1 * 16) = 0

                    Else

                        'Byte 12  - Work Start Byte
                        arrWriteData(intCardPosHeader + 12 + intLoop1 * 16) = 0
                        'Byte 13-15  - Variable Start Byte
                        arrWriteData(intCardPosHeader + 13 + intLoop1 * 16) = GetByteFromInteger(intWorkoutStartByte, 3, 0)
                        arrWriteData(intCardPosHeader + 14 + intLoop1 * 16) = GetByteFromInteger(intWorkoutStartByte, 3, 1)
                        arrWriteData(intCardPosHeader + 15 + intLoop1 * 16) = GetByteFromInteger(intWorkoutStartByte, 3, 2)

                        'write in interval structures

                        For Each objWorkoutVariable In objWorkIntervals.VariableIntervals

                            'Byte 0  - Workout Type
                            arrWriteData(intWorkoutStartByte + 0) = 132

                            'Byte 1  - Workout Type
                            arrWriteData(intWorkoutStartByte + 1) = IIf(objWorkIntervals.IntervalType = SplitType.Distance, Bits.bit7, 0)

                            'Byte 2  - Interval Type
                            arrWriteData(intWorkoutStartByte + 2) = 0

                            'Byte 3-5  - Interval Time/Distance Value
                            arrWriteData(intWorkoutStartByte + 3) = GetByteFromInteger(objWorkoutVariable.IntervalSize, 3, 0)
                            arrWriteData(intWorkoutStartByte + 4) = GetByteFromInteger(objWorkoutVariable.IntervalSize, 3, 1)
                            arrWriteData(intWorkoutStartByte + 5) = GetByteFromInteger(objWorkoutVariable.IntervalSize, 3, 2)

                            'Byte 6  - Rest Time
                            arrWriteData(intWorkoutStartByte + 6) = objWorkoutVariable.IntervalRestTime / 5

                            'Byte 7  - Number of Intervals
                            arrWriteData(intWorkoutStartByte + 7) = 0

                            'Byte 8-9 - Pace Time / NA
                            arrWriteData(intWorkoutStartByte + 8) = GetByteFromInteger(objWorkoutVariable.PaceTime, 2, 0)
                            arrWriteData(intWorkoutStartByte + 9) = GetByteFromInteger(objWorkoutVariable.PaceTime, 2, 1)


                            ' Only the record whose IntervalNo equals NumIntervals - 1 gets
                            ' the 255,255,255 end marker. VariableIntervals must contain that
                            ' number, or the chain has no end.
                            If objWorkoutVariable.IntervalNo = objWorkIntervals.NumIntervals - 1 Then

                                'Byte 10 - Next work start byte
                                arrWriteData(intWorkoutStartByte + 10) = 0
                                arrWriteData(intWorkoutStartByte + 11) = 255
                                arrWriteData(intWorkoutStartByte + 12) = 255
                                arrWriteData(intWorkoutStartByte + 13) = 255

                            Else

                                'Byte 10 - Next work start byte
                                arrWriteData(intWorkoutStartByte + 10) = 0
                                ' Points at the next 14-byte record. For example, the first
                                ' record for user 0 is at 1848 and points to 1862.
                                arrWriteData(intWorkoutStartByte + 11) = GetByteFromInteger(intWorkoutStartByte + 14, 3, 0)
                                arrWriteData(intWorkoutStartByte + 12) = GetByteFromInteger(intWorkoutStartByte + 14, 3, 1)
                                arrWriteData(intWorkoutStartByte + 13) = GetByteFromInteger(intWorkoutStartByte + 14, 3, 2)

                            End If

                            intWorkoutStartByte += 14

                        Next


                    End If 'is zero

                Else
                    'Empty workout

                End If

            Next

#End Region

            'copy over rows for each user:

            intNewRowPointer = 16777215
            intNumOfPastRows = 0
            ' 16777215 fills three bytes with 255, the same as erased card bytes. The first
            ' row copied for a user gets this as its link, so it marks the end of that user's
            ' chain. If a user has no rows left, the first-row pointer written below also
            ' keeps this value.
            intOldCheckSum = 16777215

            ' Reverse works in place on the user's own list, so after this call UserRows stays
            ' reversed, and calling WriteSmartCard again copies the rows in the opposite
            ' order. The reversal makes each copied row link back to the row copied before it,
            ' and the last row copied becomes the head of the chain.
            objUser.UserRows.Reverse()

            'NB... reversing the order at which you copy over causes the last row done to be the row number 0
            For Each objRow In objUser.UserRows

                ' Rows marked deleted are skipped rather than blanked, so later rows move down
                ' and no gap is left.
                If objRow.Deleted = False Then

                    intCurrentRowStartByte = intCardPosRows
                    intNewRowPointer = intCardPosRows

                    'Replace Pointer
                    intLoop2 = 0

                    ' Copies RowSizeInBytes bytes from the old image, starting at UniqueID, so
                    ' UniqueID must be the row's byte offset in the last card read.
                    ' intCardPosRows is never reset between users, so rows are packed one
                    ' after another for all users from 3948 up. The old offset plus size, and
                    ' the packed total, must stay below 32768, or the array index fails.
                    For intLoop1 = objRow.UniqueID To objRow.UniqueID + objRow.RowSizeInBytes - 1

                        'Copy Header data
                        If intLoop1 >= objRow.UniqueID + 8 And intLoop1 <= objRow.UniqueID + 11 Then

                            'Copy in new pointer if header
                            arrWriteData(intCardPosRows) = GetByteFromInteger(intOldCheckSum, 4, intLoop2)
                            intLoop2 += 1

                        Else

                            arrWriteData(intCardPosRows) = arrPM3LogCard(intLoop1)

                        End If

                        intCardPosRows = intCardPosRows + 1

                    Next

                    ' The name is historical: this holds the start address of the row just
                    ' written, which becomes the link stored in the next row copied.
                    intOldCheckSum = intCurrentRowStartByte
                    intNumOfPastRows += 1

                End If

            Next

            ' Each user has three copies of a 74-byte totals block, all 222 bytes filled with
            ' the same figures. For example, user 1's blocks start at 560, 634 and 708.
            For intLoop2 = 0 To 2

                'Replace necessary Header Data - 338 + (objUser.UserID * 222) + ((RowNum -1) * 74) + Start Byte + ByteNum

                Dim intTotalDistance As Integer = objUser.GetTotalDistance(PM3SmartCardUser.MonthValue.All, 0)
                Dim intTotalRestDistance As Integer = objUser.GetTotalRestDistance()
                Dim intTotalTime As Integer = objUser.GetTotalTime(PM3SmartCardUser.MonthValue.All, False)

                'total distance (5)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 5) = GetByteFromInteger(intTotalDistance, 3, 0)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 6) = GetByteFromInteger(intTotalDistance, 3, 1)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 7) = GetByteFromInteger(intTotalDistance, 3, 2)

                'total rest distance (9)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 9) = GetByteFromInteger(intTotalRestDistance, 3, 0)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 10) = GetByteFromInteger(intTotalRestDistance, 3, 1)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 11) = GetByteFromInteger(intTotalRestDistance, 3, 2)

                'total time
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 13) = GetByteFromInteger(intTotalTime, 3, 0)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 14) = GetByteFromInteger(intTotalTime, 3, 1)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 15) = GetByteFromInteger(intTotalTime, 3, 2)

                'total workouts
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 16) = GetByteFromInteger(intNumOfPastRows, 2, 0)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 17) = GetByteFromInteger(intNumOfPastRows, 2, 1)

                'total workout distances
                For intLoop3 = 1 To 12
                    ' Monthly distance is stored in units of 10 and capped at two bytes. For
                    ' example, 123,456 gives 12345.
                    Dim intDistance As Integer = Math.Floor(objUser.GetTotalDistance(intLoop3, 0) / 10)
                    If intDistance > 65535 Then intDistance = 65535
                    Dim intTime As Integer = Math.Floor(objUser.GetTotalTime(intLoop3, False) / 100)
                    If intTime > 65535 Then intTime = 65535
                    arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + (intLoop3 - 1) * 2 + 22) = GetByteFromInteger(intDistance, 2, 0)
                    arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + (intLoop3 - 1) * 2 + 23) = GetByteFromInteger(intDistance, 2, 1)
                    arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + (intLoop3 - 1) * 2 + 46) = GetByteFromInteger(intTime, 2, 0)
                    arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + (intLoop3 - 1) * 2 + 47) = GetByteFromInteger(intTime, 2, 1)
                Next

                'pointer to first row address
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 71) = GetByteFromInteger(intNewRowPointer, 3, 0)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 72) = GetByteFromInteger(intNewRowPointer, 3, 1)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 73) = GetByteFromInteger(intNewRowPointer, 3, 2)

                'replace checksum
                Dim intChecksum As Integer = 0

                For intLoop = (340 + objUser.UserID * 222 + intLoop2 * 74) To 411 + objUser.UserID * 222 + 74 * intLoop2

                    intChecksum = intChecksum + arrWriteData(intLoop)
                Next

                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74) = GetByteFromInteger(intChecksum, 2, 0)
                arrWriteData(338 + objUser.UserID * 222 + intLoop2 * 74 + 1) = GetByteFromInteger(intChecksum, 2, 1)

            Next intLoop2

        Next objUser

        'Replace user checksums:
        For intLoop1 = 0 To 2

            intNewCheckSum = 0

            'Replace pointer to latest row
            arrWriteData(intLoop1 * 16 + 9) = GetByteFromInteger(intCardPosRows, 3, 0)
            arrWriteData(intLoop1 * 16 + 10) = GetByteFromInteger(intCardPosRows, 3, 1)
            arrWriteData(intLoop1 * 16 + 11) = GetByteFromInteger(intCardPosRows, 3, 2)

            'Replace Checksum
            For intLoop2 = (2 + 16 * intLoop1) To 15 + (16 * intLoop1)

                intNewCheckSum = intNewCheckSum + arrWriteData(intLoop2)
            Next

            arrWriteData(0 + (16 * intLoop1)) = GetByteFromInteger(intNewCheckSum, 2, 0)
            arrWriteData(0 + (16 * intLoop1) + 1) = GetByteFromInteger(intNewCheckSum, 2, 1)

        Next

        Dim intBytesTransferred As Integer

        gvintResult = SmartCard.Write(0, arrWriteData.Length - 1, arrWriteData, intBytesTransferred)


        ' The cached image is replaced only on success, so a failed write leaves the next
        ' rebuild based on the last known card contents.
        If gvintResult = 0 Then
            arrPM3LogCard = arrWriteData
        End If

        gvblnFinished = True


    End Sub

    ''' <summary>
    ''' Writes 255 to every byte, the erased state. A later GetUserList on a fresh read finds no
    ''' users. The cached image is not changed.
    ''' </summary>
    Public Sub ClearSmartCard()

        ReDim arrWriteData(32768)

        'Copy in default bytes for 0-32767
        Dim intLoop As Integer

        For intLoop = 0 To 32767
            arrWriteData(intLoop) = 255
        Next intLoop

        Dim intBytesTransferred As Integer

        gvintResult = SmartCard.Write(0, arrWriteData.Length - 1, arrWriteData, intBytesTransferred)

        gvblnFinished = True

    End Sub
    Public Sub BackupArrayToFile(Optional ByVal blnBackupRead As Boolean = False)

        ' Does nothing until a card has been read or restored.
        If IsNothing(arrPM3LogCard) = False Then

            Dim strFilePath As String

            If blnBackupRead Then
                ' Timestamped copies go under Backups, which must already exist, because
                ' FileStream does not create folders.
                strFilePath = "\Backups\LogCardRead" & Format(Now, "yyyyMMddHHmmss") & ".hex"
            Else
                ' This fixed name is the only file RestoreArrayFromFile looks for.
                ' FileMode.Create overwrites any earlier backup.
                strFilePath = "\LogCardBackup.hex"
            End If

            Dim fsBackupFile As New FileStream(dirAppPath & strFilePath, FileMode.Create, FileAccess.Write)
            Dim bwBackupWriter As New BinaryWriter(fsBackupFile)

            bwBackupWriter.Write(arrPM3LogCard)

            fsBackupFile.Close()
        End If

    End Sub

    Public Function RestoreArrayFromFile() As Boolean

        If File.Exists(dirAppPath & "\LogCardBackup.hex") Then

            Dim fsBackupFile As New FileStream(dirAppPath & "\LogCardBackup.hex", FileMode.Open, FileAccess.Read)
            Dim brBackupReader As New BinaryReader(fsBackupFile)

            ' A non-empty backup replaces the cached card image after the warning is shown,
            ' and True tells the caller an image was loaded. An empty file is deleted and
            ' treated as no backup.
            If fsBackupFile.Length > 0 Then

                MessageBox(ml_string(859, "Recovery File Detected"), String.Format(ml_string(1334, "WARNING: The LogCard Utility may have been shut down incorrectly the last time it was run. A backup was made of the last valid LogCard read, and can be used to restore the LogCard back to its original state.{0}{0}Using the PM itself, check your LogCard Users, Favorites and Results for errors. To Restore your LogCard from the recovery file, click OK and then click the RESTORE button."), vbNewLine), MessageBoxStyle.Exclamation)
                arrPM3LogCard = brBackupReader.ReadBytes(CInt(fsBackupFile.Length))
                fsBackupFile.Close()
                Return True

            Else

                fsBackupFile.Close()
                DeleteBackupFile()
                Return False

            End If

        Else

            Return False

        End If

    End Function

    Public Sub DeleteBackupFile()

        ' File.Delete does not throw when the file is already gone.
        File.Delete(dirAppPath & "\LogCardBackup.hex")

    End Sub

#End Region

#Region "Event Handlers"

    Private Sub SmartCard_OnDriverStateChanged(ByVal driverState As DriverState) Handles SmartCard.OnDriverStateChanged
        RaiseEvent DriverState_Changed(driverState)

    End Sub

#End Region

End Class


#Region "Smart Card Data Structure"

Public Class PM3SmartCardRow

    Private Formula As New clsFormula

    'unique row identifier - will be used later
    Private intUniqueID As Integer
    'shows the size of this row
    Private intRowSizeInBytes As Integer

    'holds whether row has been marked for deletion
    Private blnDeleted As Boolean

    'Total Row bytes 0-11 (7-11 are blank for rows)

    '0-1 Row Size
    '2-3 Checksum (1A 00)  (blank for rows)
    '4-7 Pointer (blank for rows)
    '8   Record Identifier (90 for rows)
    Private intRecordIdentifier As RecordIdentifier

    '9   Workout Type (0 for rows)
    Private intWorkoutType As WorkoutType

    '10-13 Entry Date (blank for rows)
    Private datLogEntryDate As Date

    '14-17 Entry Time (blank for rows)
    Private datLogEntryTime As Date

    '18-20 Work Distance
    Private intWorkDistance As Integer

    '21-23 Work Time (multiply by 100 for milliseconds)
    Private intWorkTime As Integer

    '24-25 Checksum (blank for rows)
    '26-27 Rand Seed (blank for rows)

    Private intIntervalType As SplitType            'NA for Just Row and Continous workouts

    Private intNumIntervals As Integer              'NA for Just Row and Continous workouts

    Private intIntervalSize As Integer              'NA for Just Row and Continous workouts

    Private intIntervalRestTime As Integer           'NA for Just Row and Continous workouts
    'this is the overall work time (or distance for interval. Rest distance is recorded seperately in the intervals...)
    Private intTotalWorkTimeDistance As Integer     'NA for Just Row and Continous workouts

    Private intTotalRestDistance As Integer         'NA for Just Row and Continous workouts
    '12-13 Header Checksum (blank for rows)
    '14-15 ?
    '16-59 ?

    'Row Intervals

    Private arrRowIntervals As New ArrayList(0)
    '#Everything from here is specific to row data


    '60-61 Header Checksum (blank for rows)
    '62-63 ?
    '64-67 ?

    '68-71 ?
    Private intStrokeRate As Integer
    '72    Split type (1=quick split, 0 = timed)
    Private intSplitType As SplitType
    '73    Number of splits
    Private intNumSplits As Integer
    '74-75 Split size (multiply by 100 for milliseconds)
    Private intSplitSize As Integer

    'num of splits times four bytes long.
    'splits go in get from long for each byte
    'splits[0] = get unsigned from long: intMyValue and 255
    'intMyValue = intMyValue >> 8
    'end for
    'Splits are held by number and their times (or distances)

    Private arrRowSplits As New ArrayList(0)    'stores splitSize values for the number of splits


    'Heartbeat - 4*Number of splits (x-3)
    '76 (handled above)
    '77 (handled above)
    'two three byte values for each split..
    '####

    'heartbeat is held by number (0-4 [or five])
    '###

    Private intHeartRate As Integer

    'start by declaring values:
    Private intNextLogHeaderRecordPointer As Integer

    'x to x+1 Checksum
    'x+2 to x+5 Next user record pointer
    'x+6 to x+11 unknown

    'x+12 to x+15 Next log header
    'pointer x+16 to x+19 Relative position of next user row (or 255...)
    Public Sub New()
    End Sub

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
        Set(ByVal value As Boolean)
            blnDeleted = value
        End Set
    End Property
    Public Property RecordIdentifier() As RecordIdentifier
        Get
            Return intRecordIdentifier
        End Get
        Set(ByVal Value As RecordIdentifier)
            intRecordIdentifier = Value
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
    Public ReadOnly Property WorkoutTypeDescription() As String
        Get
            Select Case intWorkoutType
                Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits
                    WorkoutTypeDescription = ml_string(850, "Just Row")
                Case WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, _
                    WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits
                    WorkoutTypeDescription = ml_string(860, "Continuous")
                Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval, WorkoutType.VariableInterval
                    WorkoutTypeDescription = ml_string(861, "Interval")
                Case Else
                    ' A type not listed shows its numeric value.
                    WorkoutTypeDescription = intWorkoutType
            End Select
        End Get
    End Property

    'date of workout end
    Public Property LogEntryDate() As Date
        Get
            Return datLogEntryDate
        End Get
        Set(ByVal Value As Date)
            datLogEntryDate = Value
        End Set
    End Property

    'Time and date of workout end
    Public Property LogEntryTime() As Date
        Get
            Return datLogEntryTime
        End Get
        Set(ByVal Value As Date)
            datLogEntryTime = Value
        End Set
    End Property

    'Total distance worked
    Public Property WorkDistance() As Integer
        Get
            Return intWorkDistance
        End Get
        Set(ByVal Value As Integer)
            intWorkDistance = Value
        End Set
    End Property

    'Total time worked (x 100 for milliseconds)
    Public Property WorkTime() As Integer
        Get
            Return intWorkTime
        End Get
        Set(ByVal Value As Integer)
            intWorkTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Includes rest time, scaled from milliseconds to seconds before formatting.
    ''' </summary>
    Public ReadOnly Property DisplayTotalWorkTime() As String
        Get
            Return Formula.MillisecondsToString(CDec(GetTotalTime(True) / 1000), 0)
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

    '#Everything from here is specific to row data
    'normally 48
    Public Property StrokeRate() As Integer
        Get
            Return intStrokeRate
        End Get
        Set(ByVal Value As Integer)
            intStrokeRate = Value
        End Set
    End Property

    'Only one type of splits - weird eh...
    Public Property SplitType() As SplitType
        Get
            Return intSplitType
        End Get
        Set(ByVal Value As SplitType)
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

    'Their heartrate just gets the current one (like what we do now...)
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

    'Other unknown values... there are a few more question marks that we could fill in.... 
    'we don't need this information for our application, just recording...
    '86    Challenge =1
    '87
    '88

    'Version (low byte first - ie. read second char first)
    'Checksum (first 2 bytes)

    'Another set of (pointer) values that are unknown...


    Public Function GetTotalTime(ByVal IncludeRestTime As Boolean) As Integer

        Select Case intWorkoutType

            Case WorkoutType.JustRowNoSplits, WorkoutType.JustRowSplits, _
                WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, _
                WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits, _
                WorkoutType.VariableInterval

                Return (intWorkTime * 100)

            Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval

                If IntervalType = RowPro.GUI.SplitType.Time Then

                    Return (intNumIntervals * intIntervalSize + IIf(IncludeRestTime, intNumIntervals * (intIntervalRestTime * 5) * 10, 0)) * 100

                Else

                    Return (intTotalWorkTimeDistance + IIf(IncludeRestTime, intNumIntervals * (intIntervalRestTime * 5) * 10, 0)) * 100

                End If

        End Select

    End Function

    ''' <summary>
    ''' A workout type not listed returns 0. For interval workouts, the rest distance is added
    ''' to the work distance.
    ''' </summary>
    Public Function GetTotalDistance() As Integer

        Select Case intWorkoutType

            Case RowPro.GUI.WorkoutType.JustRowNoSplits, RowPro.GUI.WorkoutType.JustRowSplits, _
                WorkoutType.FixedDistanceNoSplits, WorkoutType.FixedDistanceSplits, _
                WorkoutType.FixedTimeNoSplits, WorkoutType.FixedTimeSplits, _
                WorkoutType.VariableInterval

                Return intWorkDistance

            Case WorkoutType.FixedTimeInterval, WorkoutType.FixedDistanceInterval

                If IntervalType = RowPro.GUI.SplitType.Distance Then

                    Return intNumIntervals * intIntervalSize + intTotalRestDistance

                Else

                    Return intTotalWorkTimeDistance + intTotalRestDistance

                End If

        End Select

    End Function


    ''' <summary>
    ''' Total time including rest, in seconds, per unit of distance. For example, 1,440,000 ms
    ''' over 4800 gives 0.3. Zero distance returns 0 instead of dividing.
    ''' </summary>
    Public Function GetTotalPace() As Decimal

        If GetTotalDistance() = 0 Then

            Return 0D

        Else
            Return CDec(GetTotalTime(True) / 1000) / GetTotalDistance()

        End If

    End Function

End Class

Public Class PM3SmartCardRowInterval
    'Everything from here is specific to row interval data

    'Fixed Time intervals = seconds
    'Fixed Distance intervals = meters
    '4-7 Interval
    Private intIntervalTimeDistance As Integer

    '8     Stroke rate
    Private intStrokeRate As Integer

    '9-11  Work Interval
    Private intWorkIntervalTime As Integer


    '12-13 Work Interval Distance
    Private intWorkIntervalDistance As Integer

    '14    Work Heartrate (maximum)
    Private intWorkHeartRate As Integer

    '15-16 Rest Interval
    Private intRestIntervalTime As Integer

    '17-18 Rest Distance
    Private intRestIntervalDistance As Integer

    '18    Rest Heartrate (maximum)
    Private intRestHeartRate As Integer

    'RowPro is a pointer, 0,1,2,3 are bytes
    'Beneath...
    Public Property IntervalTimeDistance() As Integer
        Get
            Return intIntervalTimeDistance
        End Get
        Set(ByVal Value As Integer)
            intIntervalTimeDistance = Value
        End Set
    End Property

    'normally 48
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
            ' The setter scales by 100 but the getter does not, so reading a value and setting
            ' it back multiplies it again. For example, 50 becomes 5000.
            intWorkIntervalTime = (Value * 100)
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
            ' Rest arrives in 5-second units and is kept in milliseconds: 12 becomes 60000.
            ' The getter returns the scaled value, so writing it back scales twice.
            intRestIntervalTime = (Value * 5000)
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
    ''' Zero distance returns 0 instead of dividing. A split type other than Distance or Time
    ''' returns 0.
    ''' </summary>
    Public Function GetSplitPace(ByVal intSplitType As Integer) As Decimal

        Select Case intSplitType

            Case SplitType.Distance

                If intWorkIntervalDistance = 0 Then

                    Return 0D

                Else
                    Return CDec(intWorkIntervalTime / 1000) / intWorkIntervalDistance

                End If

            Case SplitType.Time


                If intRestIntervalDistance = 0 Then

                    Return 0D

                Else
                    Return CDec(intRestIntervalTime / 1000) / intRestIntervalDistance

                End If

        End Select

    End Function


End Class

#End Region
