''' <summary>
''' Module-level helpers that decode fields from a card image held in the shared byte array
''' arrPM3LogCard, plus simple text-file reading and writing and a card-read error message. Every
''' decoder reads the array through GetIntegerFromBytes, so the array must be filled before any of
''' them is called. The string, date, time and record-identifier readers each pull a bit range from
''' one or two bytes and turn the number into its own type. File helpers report failure through
''' ErrInfo instead of throwing.
''' </summary>
Module PM3SmartCardFunctions
    Public arrPM3LogCard() As Byte
    Public gvintResult As Integer
    Public gvblnFinished As Boolean
    Public Const conArraySize As Integer = 32768

    Enum Bits
        bit7 = &H80
        bit6 = &H40
        bit5 = &H20
        bit4 = &H10
        bit3 = &H8
        bit2 = &H4
        bit1 = &H2
        bit0 = &H1
    End Enum

    Public Function GetByteFromInteger(ByVal Value As Integer, ByVal NumBytes As Integer, ByVal ByteNo As Integer) As Byte
        Dim strValue As String

        ' The value is split through its hex text, so ByteNo 0 is the most significant byte; for
        ' example Value 258 with NumBytes 2 gives "0102", so ByteNo 0 returns 1 and ByteNo 1
        ' returns 2. PadLeft never shortens, so a value wider than NumBytes is read from its
        ' leftmost digits.
        strValue = Hex(Value)
        strValue = strValue.PadLeft(NumBytes * 2, "0"c)
        strValue = Mid(strValue, (1 + ByteNo * 2), 2)
        Return Convert.ToByte(strValue, 16)
    End Function

    Public Function GetIntegerFromBytes(ByVal StartRec As Long, Optional ByVal NumBytes As Integer = 1, Optional ByVal StartBit As Integer = 0, Optional ByVal EndBit As Integer = 7) As Integer
        Dim intBit As Integer
        Dim I As Integer
        Dim intValue As Integer
        Dim intBytePosition As Integer
        Dim intCurBitMask As Integer
        Dim intCurByte As Integer
        Dim intReturnValue As Integer

        ' Bytes are read from the last one back to the first, so the last byte supplies the lowest
        ' bits (big-endian); bytes 01 and 02 with all bits give 258.
        For I = 0 To NumBytes - 1
            intCurByte = arrPM3LogCard(CInt(StartRec + (NumBytes - 1 - I)))
            For intBit = 0 To 7
                intCurBitMask = CInt(2 ^ intBit)
                intValue = intCurByte And intCurBitMask
                ' The same StartBit..EndBit window applies to every byte, and the kept bits are
                ' packed from bit 0 upward; for example bits 4 to 7 of A5 hex give 10.
                If intBit >= StartBit And intBit <= EndBit Then
                    If intValue > 0 Then _
                        intReturnValue = CInt(intReturnValue + 2 ^ intBytePosition)
                    intBytePosition += 1
                End If
            Next
        Next
        Return intReturnValue
    End Function

    Public Function GetStringFromBytes(ByVal StartRec As Long, ByVal NumBytes As Long) As String
        Dim intI As Integer
        Dim intValue As Integer
        Dim strChar As String
        Dim strRetVal As String = Nothing

        ' Each byte becomes one character through Chr, and spaces at both ends are trimmed off the
        ' result.
        For intI = CInt(StartRec) To CInt(StartRec + NumBytes - 1)
            intValue = GetIntegerFromBytes(intI, 1, 0, 7)
            strChar = CStr(Chr(intValue))
            strRetVal += strChar
        Next
        Return LTrim(RTrim(strRetVal))
    End Function


    Public Function GetDateFromBytes(ByVal StartRec As Long) As Date
        Dim intYear As Integer
        Dim intDayOfMonth As Integer
        Dim intMonth As Integer

        ' Bit 0 of the first byte is the high bit of the year field, above the four year bits in
        ' the second byte's upper nibble, which gives year values 0 to 31; the day takes the other
        ' seven bits of that first byte.
        intDayOfMonth = GetIntegerFromBytes(StartRec, 1, 1, 7)
        intMonth = GetIntegerFromBytes(StartRec + 1, 1, 0, 3)
        intYear = CInt(IIf(GetIntegerFromBytes(StartRec, 1, 0, 0) = 1, 16, 0) + GetIntegerFromBytes(StartRec + 1, 1, 4, 7))
        ' A month of 0 or above 12 is not passed to MonthName and falls to the Else branch.
        ' Nothing converts to Date.MinValue.
        If intMonth >= 1 AndAlso intMonth <= 12 AndAlso IsDate(intYear & "-" & MonthName(intMonth, True) & "-20" & Format(intDayOfMonth, "00")) Then
            ' The same text that IsDate accepted is parsed here, so DateValue is only reached with
            ' input it can read.
            Return DateValue(intYear & "-" & MonthName(intMonth, True) & "-20" & Format(intDayOfMonth, "00"))
        Else
            Return Nothing
        End If
    End Function

    Public Function GetTimeFromBytes(ByVal StartRec As Long) As Date
        Dim intMinutes As Integer
        Dim intSeconds As Integer

        ' Minutes use five bits (0 to 31) and seconds six bits (0 to 63); the "nn:nn" text goes to
        ' TimeValue, which reads the first pair as hours and the second as minutes.
        intMinutes = GetIntegerFromBytes(StartRec, 1, 0, 4)
        intSeconds = GetIntegerFromBytes(StartRec + 1, 1, 0, 5)
        Return TimeValue(Format(intMinutes, "00") & ":" & Format(intSeconds, "00"))
    End Function

    Public Function GetRecordIdentifier(ByVal StartRec As Integer) As RecordIdentifier
        ' The record type sits in the upper nibble of the byte, giving 0 to 15 before the cast.
        Return CType(GetIntegerFromBytes(StartRec, 1, 4, 7), RecordIdentifier)
    End Function

    Public Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        '**************************************************************************
        '   NAME:               GetFileContents
        '
        '   PURPOSE:            Return the text inside a file
        '
        '   PARAMETERS:         FullPath
        '                       ErrInfo
        '
        '   RETURNS:            String                      'Contents of the file
        '**************************************************************************
        Try
            Dim strReader As New System.IO.StreamReader(FullPath)
            Dim strFileContents As String = strReader.ReadToEnd()
            strReader.Close()
            Return strFileContents
        Catch ex As Exception
            ' On any failure the message goes to ErrInfo and Nothing is returned, so callers must
            ' check for Nothing.
            ErrInfo = ex.Message
        End Try
        Return Nothing
    End Function

    Public Function SaveTextToFile(ByVal strData As String, _
                                   ByVal FullPath As String, _
                                   Optional ByRef ErrInfo As String = "") As Boolean
        '**************************************************************************
        '   NAME:               SaveTextToFile
        '
        '   PURPOSE:            Save a string to a file
        '
        '   PARAMETERS:         strData                     : Text to be saved
        '                       FullPath                    : Full path & File name
        '
        '   RETURNS:            Boolean
        '**************************************************************************
        Dim blnReturnValue As Boolean = False
        Try
            ' False means an existing file is overwritten, not appended to.
            Dim SW As New System.IO.StreamWriter(FullPath, False)
            SW.Write(strData)
            SW.Close()
            ' True is set only after Close succeeds, so a write or flush error returns False with
            ' ErrInfo filled.
            blnReturnValue = True
        Catch ex As Exception
            ErrInfo = ex.Message
        End Try
        Return blnReturnValue
    End Function

    Public Sub DisplayReadCardMessage()
        Dim strMessage As String

        ' The text is looked up by number with the English as fallback; {0} is filled with a line
        ' break and {1} with the assistance e-mail address.
        strMessage = String.Format(MLString.ml_string(1035, _
            "The data on this card appears to have some corruption!{0}{0}Please use the Concept2 Logcard Utility to try to fix the corruption.  If the problem{0}persists, please contact {1} for help."), vbNewLine, GlobalStrings.GetInstance.AssistEmail)
        Messaging.MessageBox(MLString.ml_string(1036, "Problem reading Logcard"), strMessage, Messaging.MessageBoxStyle.Exclamation)

    End Sub

End Module
