Imports System.IO

Module PM3SmartCardFunctions

    Public Enum Bits
        bit7 = 128
        bit6 = 64
        bit5 = 32
        bit4 = 16
        bit3 = 8
        bit2 = 4
        bit1 = 2
        bit0 = 1
    End Enum

    Public Const conArraySize As Integer = 32768

    ''' <summary>
    ''' Every decoding routine reads from this array, so it must be filled before any of them is
    ''' called.
    ''' </summary>
    Public arrPM3LogCard() As Byte

    Public gvintResult As Integer
    Public gvblnFinished As Boolean


    ' -------------------------------------------------------------------------------------------­­--
    ' Purpose: Formats integer values into single byte
    '
    ' Parameters: None
    '
    ' Assumptions: None
    '
    ' Effects: None
    '
    ' Date Created: 29/06/2012 
    '
    ' Date Modified: 29/06/2012 
    '
    ' Modifications: None
    ' ---------------------------------------------------------------------------------------------
    Public Function GetByteFromInteger(ByVal Value As Integer, _
                                       ByVal NumBytes As Integer, _
                                       ByVal ByteNo As Integer _
                                        ) As Byte

        ' ByteNo 0 is the most significant byte, matching the byte order GetIntegerFromBytes
        ' reads. For example, Value 258 with NumBytes 2 gives "0102", so ByteNo 0 gives 1 and
        ' ByteNo 1 gives 2. Value must fit in NumBytes bytes, because PadLeft never shortens a
        ' longer hex string.
        Dim ValueStr As String
        Dim NewValue As Byte
        Dim FormatString As String

        ' Convert integer value to hex string
        ValueStr = Hex(Value)

        ' Pad out the string with 0's to that NumBytes per string
        ValueStr = ValueStr.PadLeft(NumBytes * 2, "0"c)

        ' Isolate the specific byte from the string
        FormatString = Mid(ValueStr, 1 + (ByteNo * 2), 2)

        ' Format into byte
        NewValue = Convert.ToByte(FormatString, 16)

        Return NewValue

    End Function

    ' -------------------------------------------------------------------------------------------­­--
    ' Purpose: Formats string values into integer
    '
    ' Parameters: None
    '
    ' Assumptions: None
    '
    ' Effects: None
    '
    ' Date Created: 29/06/2012 
    '
    ' Date Modified: 29/06/2012 
    '
    ' Modifications: None
    ' ---------------------------------------------------------------------------------------------
    Public Function GetIntegerFromBytes(ByVal StartRec As Long, _
                                        Optional ByVal NumBytes As Integer = 1, _
                                        Optional ByVal StartBit As Integer = 0, _
                                        Optional ByVal EndBit As Integer = 7 _
                                        ) As Integer

        ' Bytes are read from the last to the first, and the chosen bits of each fill the result
        ' from its low end upward, so the last byte is least significant. For example, bytes 01 02
        ' with NumBytes 2 give 258. The same bit range is applied to every byte.
        Dim m As Integer
        Dim n As Integer
        Dim Byte1 As Integer
        Dim ByteBit As Integer
        Dim BitLoop As Integer
        Dim Count As Integer
        Dim ByteCount As Integer

        GetIntegerFromBytes = 0

        ByteBit = 0
        Count = 0

        ' Primary Loop - For each byte
        For ByteCount = 0 To NumBytes - 1

            ' Load the first byte into the variable
            Byte1 = arrPM3LogCard(StartRec + (NumBytes - 1 - ByteCount))

            ' For each of the 8 bit positions
            For BitLoop = 0 To 7
                n = (2 ^ BitLoop)
                m = Byte1 And n
                ' Only bits StartBit to EndBit count, packed together without gaps. For example,
                ' bits 4 to 7 of A5 hex give 10.
                If BitLoop >= StartBit And BitLoop <= EndBit Then

                    ' If bit is equal to 1, then add the value
                    If m > 0 Then
                        Count = Count + (2 ^ ByteBit)
                    End If

                    ' Increment the bit count by 1
                    ByteBit = ByteBit + 1

                End If

            Next BitLoop

        Next ByteCount

        ' Return value
        GetIntegerFromBytes = Count

    End Function

    ' -------------------------------------------------------------------------------------------­­--
    ' Purpose: Formats integer value into string
    '
    ' Parameters: None
    '
    ' Assumptions: None
    '
    ' Effects: None
    '
    ' Date Created: 29/06/2012 
    '
    ' Date Modified: 29/06/2012 
    '
    ' Modifications: None
    ' ---------------------------------------------------------------------------------------------
    Public Function GetStringFromBytes(ByVal StartRec As Long, _
                                     ByVal NumBytes As Long _
                                     ) As String

        ' Each whole byte becomes one character through Chr. Spaces are trimmed from both ends.
        Dim Loop1 As Integer
        Dim returnStr As String

        GetStringFromBytes = ""

        For Loop1 = StartRec To StartRec + NumBytes - 1
            returnStr = returnStr & Chr(GetIntegerFromBytes(Loop1))
        Next Loop1

        ' Return value
        GetStringFromBytes = LTrim(RTrim(returnStr))

    End Function

    ' -------------------------------------------------------------------------------------------­­--
    ' Purpose: Formats date into string
    '
    ' Parameters: None
    '
    ' Assumptions: None
    '
    ' Effects: None
    '
    ' Date Created: 29/06/2012 
    '
    ' Date Modified: 29/06/2012 
    '
    ' Modifications: None
    ' ---------------------------------------------------------------------------------------------
    Public Function GetDateFromBytes(ByVal StartRec As Long) As Date

        Dim Day As Integer
        Dim Month As Integer
        Dim Year As Integer

        ' The day is bits 1 to 7 of the first byte, because bit 0 belongs to the year.
        Day = GetIntegerFromBytes(StartRec, 1, 1, 7)

        Month = (GetIntegerFromBytes(StartRec + 1, 1, 0, 3))
        ' The year is 5 bits, 0 to 31. Bit 0 of the first byte adds 16, and the upper nibble of
        ' the second byte gives 0 to 15.
        Year = CInt(IIf(GetIntegerFromBytes(StartRec, 1, 0, 0) = 1, 16, 0) + (GetIntegerFromBytes(StartRec + 1, 1, 4, 7)))

        If Month >= 1 AndAlso Month <= 12 AndAlso IsDate(Year & "-" & MonthName(Month, True) & "-20" & Format(Day, "00")) Then
            GetDateFromBytes = DateValue(Year & "-" & MonthName(Month, True) & "-20" & Format(Day, "00"))
        Else
            ' Text that does not parse as a date gives the default Date value instead of an error.
            GetDateFromBytes = CDate(Nothing)
        End If

    End Function

    ' -------------------------------------------------------------------------------------------­­--
    ' Purpose: Formats time into string
    '
    ' Parameters: None
    '
    ' Assumptions: None
    '
    ' Effects: None
    '
    ' Date Created: 29/06/2012 
    '
    ' Date Modified: 29/06/2012 
    '
    ' Modifications: None
    ' ---------------------------------------------------------------------------------------------
    Public Function GetTimeFromBytes(ByVal StartRec As Long) As Date

        ' The hour has 5 bits (0 to 31) and the minute has 6 bits (0 to 63). TimeValue throws if
        ' the hour is above 23 or the minute is above 59.
        Dim Hour As Integer
        Dim Minute As Integer

        ' Cycle through first 5 bits of first byte
        Hour = GetIntegerFromBytes(StartRec, 1, 0, 4)

        ' Cycle through first 6 bits of second byte
        Minute = GetIntegerFromBytes(StartRec + 1, 1, 0, 5)

        ' Format result and return value
        GetTimeFromBytes = TimeValue(Format(Hour, "00") & ":" & Format(Minute, "00"))

    End Function

    Public Function GetRecordIdentifier(ByVal StartRec As Integer) As RecordIdentifier

        ' The record type is the upper nibble of the byte, so it is always 0 to 15.
        GetRecordIdentifier = CType(GetIntegerFromBytes(StartRec, 1, 4, 7), RecordIdentifier)
        Return GetRecordIdentifier
    End Function


    ' -------------------------------------------------------------------------------------------­­--
    ' Purpose: Retrieves text from a text file
    '
    ' Parameters: None
    '
    ' Assumptions: None
    '
    ' Effects: None
    '
    ' Date Created: 16/08/2012 
    '
    ' Date Modified: 16/08/2012 
    '
    ' Modifications: None
    ' ---------------------------------------------------------------------------------------------
    Public Function GetFileContents(ByVal FullPath As String, _
                            Optional ByRef ErrInfo As String = "") As String

        ' Declare Local Variables
        Dim strContents As String

        ' On failure the function returns Nothing. The message is passed back through ByRef
        ' ErrInfo.
        Try

            ' Read in all the contents
            Dim objReader As New System.IO.StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()

            ' Return value
            GetFileContents = strContents

        Catch exp As Exception
            ErrInfo = exp.Message
        End Try

    End Function

    ' -------------------------------------------------------------------------------------------­­--
    ' Purpose: Writes text to a text file
    '
    ' Parameters: None
    '
    ' Assumptions: None
    '
    ' Effects: None
    '
    ' Date Created: 16/08/2012 
    '
    ' Date Modified: 24/08/2012 
    '
    ' Modifications: Array Structure
    ' ---------------------------------------------------------------------------------------------
    Public Function SaveTextToFile(ByVal strData As String, _
                            ByVal FullPath As String, _
                            Optional ByRef ErrInfo As String = "") As Boolean

        ' Declare Local Variables
        Dim objWriter As System.IO.StreamWriter
        Dim blnReturn As Boolean

        ' Default Return Values
        blnReturn = False

        ' The file is overwritten rather than appended to.
        Try

            ' Write out all the contents
            objWriter = New System.IO.StreamWriter(FullPath, False)
            objWriter.Write(strData)
            objWriter.Close()

            ' This is reached only after the write and the close both succeed.
            blnReturn = True

        Catch exp As Exception
            ErrInfo = exp.Message
        End Try

        Return blnReturn

    End Function

End Module
