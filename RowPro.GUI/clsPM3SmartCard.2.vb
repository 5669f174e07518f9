' Wraps a smart card device object to read, rebuild and write a 32768-byte logcard image held in
' the shared arrPM3LogCard array. ReadSmartCard fills that array, GetUserList scans it for
' occupied user slots, and WriteSmartCard builds a fresh image from the old bytes plus the user
' objects, writes it, and adopts it as the new image. Initialise must run first because it creates
' SmartCard, which every device call uses. Read, write and clear report through gvintResult and
' gvblnFinished. The backup methods keep a raw copy of the image on disk and load it back on a
' later start.
Option Explicit On

Imports rowproengine.rowproDataAccess
Imports rowproengine.rowproUtils

Public Class clsPM3SmartCard

    ''' <summary>
    ''' Declared WithEvents so its driver-state changes reach SmartCard_OnDriverStateChanged, which
    ''' re-raises them as DriverState_Changed.
    ''' </summary>
    Public WithEvents SmartCard As PM3SmartCardM

    Public Event LogCardState_Changed(ByVal logcardState As PM3LogcardState)
    Public Event DriverState_Changed(ByVal driverState As PM3DriverState)

    ''' <summary>
    ''' Holds one PM3SmartCardUser per occupied slot found by GetUserList, in slot order;
    ''' WriteSmartCard iterates it to decide which users are written.
    ''' </summary>
    Private objUserList As New ArrayList
    ''' <summary>
    ''' Kept at class level and rebuilt from scratch by each WriteSmartCard or ClearSmartCard call.
    ''' </summary>
    Private arrWriteData() As Byte

    Public Sub New()
        'do nothing
    End Sub

    Public ReadOnly Property UserList() As ArrayList
        Get
            Return objUserList
        End Get
    End Property

    Public Sub Initialise()

        ' Creates the device object only once, so repeated calls re-initialise the existing
        ' instance and keep its event hookup.
        If SmartCard Is Nothing Then SmartCard = New PM3SmartCardM

        SmartCard.Initialise()

    End Sub

    Public Sub ShutDown()

        If SmartCard Is Nothing Then Exit Sub

        SmartCard.Shutdown()
        SmartCard.RestartPolling()

    End Sub

    Public Function GetUserList() As Boolean

        Dim blnReturn As Boolean = False

        Try

            ' With no image read yet there is nothing to scan, and the list keeps its previous
            ' contents.
            If IsNothing(arrPM3LogCard) Then Return blnReturn

            Dim intCount As Integer

            objUserList.Clear()

            ' Five user slots of 58 bytes each start at offset 48; slot 2, for example, is tested
            ' at 48 + 2 * 58 = 164. A first workout byte below 255 marks the slot as used, while
            ' 255 is the blank-card fill value.
            For intCount = 0 To 4

                'read first workout type byte
                If GetIntegerFromBytes(48 + intCount * 58, 1, 0, 7) < 255 Then
                    objUserList.Add(New PM3SmartCardUser(intCount))
                    blnReturn = True
                End If

            Next

            Return blnReturn

        Catch ex As Exception
            ' Discarding the image after a failed scan makes later calls treat the card as unread.
            arrPM3LogCard = Nothing
            DisplayError("Read Smart Card", ex, False)
            Return False
        End Try

    End Function

    Public Function GetUser(ByVal UserNo As Integer) As PM3SmartCardUser

        ' UserNo is a position in UserList, not a slot number, so it differs from UserID whenever
        ' an earlier slot was empty.
        Return CType(objUserList.Item(UserNo), PM3SmartCardUser)

    End Function

    Public Sub ReadSmartCard()

        Try
            Dim arrData(32768) As Byte
            Dim bytesRead As Integer

            ' The read goes into a local buffer, and arrPM3LogCard is replaced only when the
            ' device returns 0, so a failed read keeps the previous image.
            gvintResult = SmartCard.Read(0, 32768, arrData, bytesRead)

            If gvintResult = 0 Then 'did we read anything?
                arrPM3LogCard = arrData
            End If

        Catch ex As Exception
            DisplayError("Read Smart Card", ex, False)
        Finally
            ' Set in Finally so a caller waiting on this flag is released even when the read
            ' throws.
            gvblnFinished = True
        End Try

    End Sub

    Public Sub WriteSmartCard()

        Dim intPos As Integer
        Dim intBytesWritten As Integer

        'create byte array for write data
        ReDim arrWriteData(32768)

        'fill with blank bytes
        For intPos = 0 To 32767
            arrWriteData(intPos) = 255
        Next

        'overwrite user information
        For intPos = 0 To 47
            arrWriteData(intPos) = arrPM3LogCard(intPos)
        Next

        'overwite workouts
        For intPos = 48 To 337
            arrWriteData(intPos) = arrPM3LogCard(intPos)
        Next

        'overwrite old style workouts
        For intPos = 338 To 1447
            arrWriteData(intPos) = arrPM3LogCard(intPos)
        Next

        Dim intNumber, intLogbookEnd, i, intLogbookStart, intIntervalStart, intWorkoutStart, intCheckSum, intMonth As Integer
        Dim intAnnualKm, intRestKm, intAnnualTime, intTotalWorkouts As Integer
        Dim bytCheckSum As Byte
        Dim udeRow As PM3SmartCardRow
        Dim udeUser As PM3SmartCardUser
        Dim udeWorkout As PM3SmartCardWorkout
        Dim udeVariableWorkout As PM3SmartCardWorkoutVariable

        intTotalWorkouts = 0
        intLogbookEnd = 1448

        ' Three bytes of 255 act as a null link, so the first row copied for each user points
        ' nowhere.
        intWorkoutStart = 16777215 '(255*2^16 + 255*2^8 + 255)
        intIntervalStart = 3948

        ' Row data for all users is packed from this offset and is not reset per user; after the
        ' loop it marks the end of all row data.
        intLogbookStart = 3948

        'do each user one at a time
        For Each udeUser In UserList

            '1. interval blocks for new workouts first

            intLogbookEnd = 1448 + udeUser.UserID * 80 '1448 + userno*80
            intIntervalStart = 1848 + udeUser.UserID * 420 '1848 + userno*420

            For i = 0 To 4

                udeWorkout = udeUser.GetWorkout(i)

                'loop through each workout
                If Not IsNothing(udeWorkout) Then

                    'Workout Type & Performance
                    arrWriteData(intLogbookEnd + i * 16) = 131 'performance byte
                    arrWriteData(intLogbookEnd + 1 + i * 16) = CByte(udeWorkout.WorkoutType) 'workout type

                    'Interval Type and Size
                    arrWriteData(intLogbookEnd + 2 + i * 16) = CByte(IIf(udeWorkout.IntervalType = SplitType.Distance, Bits.bit7, 0) Or udeWorkout.NumIntervals) 'interval type byte
                    ' Rest time is stored in steps of 5, so a rest of 60 becomes 12. CByte fails
                    ' if the quotient exceeds 255.
                    arrWriteData(intLogbookEnd + 3 + i * 16) = CByte(udeWorkout.IntervalRestTime / 5) 'rest time

                    arrWriteData(intLogbookEnd + 4 + i * 16) = 0 'nothing byte

                    arrWriteData(intLogbookEnd + 5 + i * 16) = GetByteFromInteger(udeWorkout.IntervalSize, 3, 0) 'interval size (3-bytes)
                    arrWriteData(intLogbookEnd + 6 + i * 16) = GetByteFromInteger(udeWorkout.IntervalSize, 3, 1)
                    arrWriteData(intLogbookEnd + 7 + i * 16) = GetByteFromInteger(udeWorkout.IntervalSize, 3, 2)

                    arrWriteData(intLogbookEnd + 8 + i * 16) = GetByteFromInteger(udeWorkout.PaceTime, 2, 0) 'pace time (2-bytes)
                    arrWriteData(intLogbookEnd + 9 + i * 16) = GetByteFromInteger(udeWorkout.PaceTime, 2, 1)

                    arrWriteData(intLogbookEnd + 10 + i * 16) = GetByteFromInteger(udeWorkout.SplitSize, 2, 0) 'split size (2-bytes)
                    arrWriteData(intLogbookEnd + 11 + i * 16) = GetByteFromInteger(udeWorkout.SplitSize, 2, 1)

                    ' A count of zero means no variable-interval chain, so the pointer bytes are
                    ' zeroed.
                    If udeWorkout.NumIntervals = 0 Then 'is it not varible
                        'interval block pointer and nothing byte (4-bytes)
                        arrWriteData(intLogbookEnd + 12 + i * 16) = 0
                        arrWriteData(intLogbookEnd + 13 + i * 16) = 0
                        arrWriteData(intLogbookEnd + 14 + i * 16) = 0
                        arrWriteData(intLogbookEnd + 15 + i * 16) = 0
                    Else
                        'interval block pointer
                        arrWriteData(intLogbookEnd + 12 + i * 16) = 0
                        ' The pointer holds intIntervalStart before the records are written. That
                        ' value keeps advancing across this user's five favourites, so their
                        ' chains sit one after another in the user's 420-byte area.
                        arrWriteData(intLogbookEnd + 13 + i * 16) = GetByteFromInteger(intIntervalStart, 3, 0)
                        arrWriteData(intLogbookEnd + 14 + i * 16) = GetByteFromInteger(intIntervalStart, 3, 1)
                        arrWriteData(intLogbookEnd + 15 + i * 16) = GetByteFromInteger(intIntervalStart, 3, 2)

                        ' Each variable interval takes a 14-byte record whose bytes 10-13 link to
                        ' the next record.
                        For Each udeVariableWorkout In udeWorkout.VariableIntervals
                            arrWriteData(intIntervalStart) = 132 'interval order
                            arrWriteData(intIntervalStart + 1) = CByte(IIf(udeWorkout.IntervalType = SplitType.Distance, Bits.bit7, 0)) ' interval distance type marker
                            arrWriteData(intIntervalStart + 2) = 0 'split size (2-bytes)

                            arrWriteData(intIntervalStart + 3) = GetByteFromInteger(udeVariableWorkout.IntervalSize, 3, 0) 'interval size (3-bytes)
                            arrWriteData(intIntervalStart + 4) = GetByteFromInteger(udeVariableWorkout.IntervalSize, 3, 1)
                            arrWriteData(intIntervalStart + 5) = GetByteFromInteger(udeVariableWorkout.IntervalSize, 3, 2)

                            arrWriteData(intIntervalStart + 6) = CByte(udeVariableWorkout.IntervalRestTime / 5) 'interval rest time

                            arrWriteData(intIntervalStart + 7) = 0 'nothing byte

                            arrWriteData(intIntervalStart + 8) = GetByteFromInteger(udeVariableWorkout.PaceTime, 2, 0) 'pace time (2-bytes)
                            arrWriteData(intIntervalStart + 9) = GetByteFromInteger(udeVariableWorkout.PaceTime, 2, 1)

                            'calculate interval block pointer

                            If udeVariableWorkout.IntervalNo = udeWorkout.NumIntervals - 1 Then
                                arrWriteData(intIntervalStart + 10) = 0
                                arrWriteData(intIntervalStart + 11) = 255
                                arrWriteData(intIntervalStart + 12) = 255
                                arrWriteData(intIntervalStart + 13) = 255
                            Else
                                arrWriteData(intIntervalStart + 10) = 0
                                arrWriteData(intIntervalStart + 11) = GetByteFromInteger(intIntervalStart + 14, 3, 0)
                                arrWriteData(intIntervalStart + 12) = GetByteFromInteger(intIntervalStart + 14, 3, 1)
                                arrWriteData(intIntervalStart + 13) = GetByteFromInteger(intIntervalStart + 14, 3, 2)
                            End If

                            intIntervalStart = intIntervalStart + 14

                        Next

                    End If
                End If
            Next

            '2. normal info blocks

            intWorkoutStart = 16777215
            intNumber = 16777215
            intTotalWorkouts = 0

            ' The row list is reversed before copying, so rows are written in the opposite order
            ' of the list.
            udeUser.UserRows.Reverse()

            For Each udeRow In udeUser.UserRows

                If Not udeRow.Deleted Then

                    intNumber = intLogbookStart

                    intLogbookEnd = intLogbookStart

                    bytCheckSum = CByte(0)

                    ' UniqueID is used as the row's offset in the old image, and RowSizeInBytes
                    ' bytes are copied from there to the packed position.
                    For i = udeRow.UniqueID To udeRow.UniqueID + udeRow.RowSizeInBytes - 1

                        ' Row bytes 8-11 are replaced by the 4-byte start of the previously
                        ' written row. bytCheckSum serves only as the byte index 0 to 3 here. This
                        ' turns the rows into a backward chain that ends at the null link.
                        If i - udeRow.UniqueID >= 8 And i - udeRow.UniqueID <= 11 Then

                            arrWriteData(intLogbookStart) = GetByteFromInteger(intWorkoutStart, 4, bytCheckSum)
                            bytCheckSum = CByte(bytCheckSum + 1)

                        Else
                            arrWriteData(intLogbookStart) = arrPM3LogCard(i)
                        End If

                        intLogbookStart += 1

                    Next

                    ' intNumber keeps the start of the row just written, so after the loop it is
                    ' the head of this user's chain.
                    intWorkoutStart = intNumber
                    intTotalWorkouts = intTotalWorkouts + 1

                End If

            Next

            ' The same totals are written into all three 74-byte copies of the user's old-style
            ' block at 338 + UserID * 222 + i * 74.
            For i = 0 To 2
                intAnnualKm = udeUser.GetTotalDistance(PM3SmartCardUser.MonthValue.All, 0)
                intRestKm = udeUser.GetTotalRestDistance()
                intAnnualTime = udeUser.GetTotalTime(PM3SmartCardUser.MonthValue.All, False)

                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 5) = GetByteFromInteger(intAnnualKm, 3, 0)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 6) = GetByteFromInteger(intAnnualKm, 3, 1)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 7) = GetByteFromInteger(intAnnualKm, 3, 2)

                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 9) = GetByteFromInteger(intRestKm, 3, 0)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 10) = GetByteFromInteger(intRestKm, 3, 1)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 11) = GetByteFromInteger(intRestKm, 3, 2)

                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 13) = GetByteFromInteger(intAnnualTime, 3, 0)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 14) = GetByteFromInteger(intAnnualTime, 3, 1)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 15) = GetByteFromInteger(intAnnualTime, 3, 2)

                ' intTotalWorkouts counts only rows that are not deleted, reset for each user.
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 16) = GetByteFromInteger(intTotalWorkouts, 2, 0)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 17) = GetByteFromInteger(intTotalWorkouts, 2, 1)

                For intMonth = 1 To 12

                    ' Monthly distance is floored to tenths of the unit GetTotalDistance returns
                    ' and capped at 65535 to fit two bytes; 1234567 becomes 123456 and is capped
                    ' to 65535.
                    intAnnualKm = CInt(Math.Floor(udeUser.GetTotalDistance(CType(intMonth, PM3SmartCardUser.MonthValue), 0) / 10))
                    If intAnnualKm > 65535 Then intAnnualKm = 65535

                    ' Monthly time is divided by 100 and floored, with the same two-byte cap.
                    intAnnualTime = CInt(Math.Floor(udeUser.GetTotalTime(CType(intMonth, PM3SmartCardUser.MonthValue), False) / 100))
                    If intAnnualTime > 65535 Then intAnnualTime = 65535

                    arrWriteData(338 + udeUser.UserID * 222 + i * 74 + (intMonth - 1) * 2 + 22) = GetByteFromInteger(intAnnualKm, 2, 0)
                    arrWriteData(338 + udeUser.UserID * 222 + i * 74 + (intMonth - 1) * 2 + 23) = GetByteFromInteger(intAnnualKm, 2, 1)

                    arrWriteData(338 + udeUser.UserID * 222 + i * 74 + (intMonth - 1) * 2 + 46) = GetByteFromInteger(intAnnualTime, 2, 0)
                    arrWriteData(338 + udeUser.UserID * 222 + i * 74 + (intMonth - 1) * 2 + 47) = GetByteFromInteger(intAnnualTime, 2, 1)

                Next

                ' Stores the head of the row chain, which is 16777215 when the user has no
                ' undeleted rows.
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 71) = GetByteFromInteger(intNumber, 3, 0)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 72) = GetByteFromInteger(intNumber, 3, 1)
                arrWriteData(338 + udeUser.UserID * 222 + i * 74 + 73) = GetByteFromInteger(intNumber, 3, 2)

                intCheckSum = 0

                'calculate check sum
                For intPos = 338 + udeUser.UserID * 222 + 74 * i + 2 To 338 + udeUser.UserID * 222 + 74 * i + 73

                    intCheckSum = intCheckSum + arrWriteData(intPos)

                Next

                arrWriteData(338 + udeUser.UserID * 222 + 74 * i) = GetByteFromInteger(intCheckSum, 2, 0)
                arrWriteData(338 + udeUser.UserID * 222 + 74 * i + 1) = GetByteFromInteger(intCheckSum, 2, 1)

            Next

        Next

        ' The three 16-byte header copies each get the end of all row data at bytes 9-11, then a
        ' two-byte sum of bytes 2-15 at bytes 0-1.
        For i = 0 To 2

            intCheckSum = 0

            arrWriteData(i * 16 + 9) = GetByteFromInteger(intLogbookStart, 3, 0)
            arrWriteData(i * 16 + 9 + 1) = GetByteFromInteger(intLogbookStart, 3, 1)
            arrWriteData(i * 16 + 9 + 2) = GetByteFromInteger(intLogbookStart, 3, 2)

            'calculate check sum
            For intPos = 16 * i + 2 To 16 * i + 15

                intCheckSum = intCheckSum + arrWriteData(intPos)

            Next

            arrWriteData(0 + 16 * i) = GetByteFromInteger(intCheckSum, 2, 0)
            arrWriteData(0 + 16 * i + 1) = GetByteFromInteger(intCheckSum, 2, 1)

        Next

        gvintResult = SmartCard.Write(0, 32768, arrWriteData, intBytesWritten)

        If gvintResult = 0 Then 'did we write anything?
            ' The written buffer becomes the current image only when the write returns 0.
            arrPM3LogCard = arrWriteData
        End If

        gvblnFinished = True

    End Sub

    Public Sub ClearSmartCard()

        Dim intBytesWritten As Integer

        'create byte array for write data
        ReDim arrWriteData(32768)

        'fill with blank bytes
        For intBytesWritten = 0 To 32767
            arrWriteData(intBytesWritten) = 255
        Next

        gvintResult = SmartCard.Write(0, 32768, arrWriteData, intBytesWritten)

        gvblnFinished = True

    End Sub

    Public Sub BackupArrayToFile()

        If IsNothing(arrPM3LogCard) Then Exit Sub

        ' FileMode.Create overwrites any earlier backup with the raw image bytes.
        Dim flsOutput As New System.IO.FileStream(dirAppPath & "\PM3backup.hex", IO.FileMode.Create, IO.FileAccess.Write)

        flsOutput.Write(arrPM3LogCard, 0, arrPM3LogCard.Length)

        flsOutput.Close()

    End Sub

    Public Function RestoreArrayFromFile() As Boolean

        If Not System.IO.File.Exists(dirAppPath & "\PM3backup.hex") Then
            Return False
        End If

        Dim flsInput As New System.IO.FileStream(dirAppPath & "\PM3backup.hex", IO.FileMode.Open, IO.FileAccess.Read)

        ' A non-empty backup at start-up is treated as left over from an interrupted run, and its
        ' bytes replace the in-memory image. An empty file is closed, deleted and reported as no
        ' backup.
        If flsInput.Length > 0 Then
            MsgBox("WARNING: The PM3 LogCard Utility may have been shut down incorrectly the last time it was run. " & _
                   "A backup was made of the last valid LogCard read, and can be used to restore the LogCard back to its original state." & vbCrLf & vbCrLf & _
                   "Using the PM3 itself, check your LogCard Users, Favorites and Results for errors. To Restore your LogCard from the recovery file, click OK and then click the RESTORE button.", MsgBoxStyle.Exclamation, "Recovery File Detected")
            Dim arrData(CInt(flsInput.Length) - 1) As Byte
            flsInput.Read(arrData, 0, arrData.Length)
            arrPM3LogCard = arrData
            flsInput.Close()
            Return True
        Else
            flsInput.Close()
            Call DeleteBackupFile()
            Return False
        End If

    End Function

    Public Sub DeleteBackupFile()

        System.IO.File.Delete(dirAppPath & "\PM3backup.hex")

    End Sub

    Private Sub SmartCard_OnDriverStateChanged(ByVal driverState As PM3DriverState) Handles SmartCard.OnDriverStateChanged

        ' Forwards the device's driver state unchanged to this class's listeners.
        RaiseEvent DriverState_Changed(driverState)

    End Sub

End Class
