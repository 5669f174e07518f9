' Stand-in for the native licence-file library that the GUI declares as PPP_Definitions (the
' pp_* calls, the lfhandle and compno globals and the field enums). That library can't be had.
' This one keeps each licence file as plain text, one "kind.field=value" line a field, and holds
' no key logic: it stores what it is told and nothing else. The password is not used (the file is
' not encrypted). A missing file starts as a new, unlicensed file with the fields that the GUI's
' own create path (RowProLicense.CreateLicenceFile) writes: a locked evaluation copy.
Imports System.Collections.Generic
Imports System.IO

Public Module PPP_Definitions

    ''' <summary>Handle of the licence file that LicenseInfo's accessors use.</summary>
    Public lfhandle As Integer
    ''' <summary>Computer number of this machine, as the GUI sets it.</summary>
    Public compno As Integer

    Public Enum CharacterField
        VAR_NAME = 1
        VAR_EXPIRE_TYPE
        LicenseType
        LicenseNo
        NoErgs
        eMailAddress
        PP_Cenum
        Version
    End Enum

    Public Enum NumberField
        NoUsers = 1
        ExpiryDays
        MaxTPRuns
        TPRuns
        MaxRowProRuns
        RowProRuns
        VAR_UDEF_NUM_5
    End Enum

    ''' <summary>A date field holds month, day and year; VAR_LAST_TIME holds hour, minute and
    ''' second in the same three places.</summary>
    Public Enum DateField
        ExpiryDate = 1
        VAR_EXPIRY_DATE
        VAR_LAST_DATE
        VAR_LAST_TIME
    End Enum

    Private Const PP_SUCCESS As Integer = 1
    Private Const PP_BADHANDLE As Integer = -1
    Private Const PP_FILEERROR As Integer = -2
    Private Const PP_NOVALUE As Integer = -3

    Private Class LicenceFile
        Public Path As String
        Public AliasPath As String
        Public Values As New Dictionary(Of String, String)
        Public Copies As New List(Of Integer)
    End Class

    Private ReadOnly objLock As New Object
    Private ReadOnly colOpen As New Dictionary(Of Integer, LicenceFile)
    Private intNextHandle As Integer = 1
    Private ReadOnly rndCenum As New Random

    Public Function pp_lfopen(ByVal FileName As String, ByVal Flags As Integer, ByVal FileType As Integer, ByVal Password As String, ByRef Handle As Integer) As Integer
        SyncLock objLock
            Dim lf As New LicenceFile
            lf.Path = FileName
            Try
                If File.Exists(FileName) Then
                    For Each strLine As String In File.ReadAllLines(FileName)
                        Dim intEq As Integer = strLine.IndexOf("="c)
                        If intEq <= 0 Then Continue For
                        Dim strKey As String = strLine.Substring(0, intEq)
                        Dim strValue As String = strLine.Substring(intEq + 1)
                        If strKey = "copies" Then
                            For Each strCopy As String In strValue.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                                lf.Copies.Add(CInt(strCopy))
                            Next
                        Else
                            lf.Values(strKey) = strValue
                        End If
                    Next
                Else
                    SetChar(lf, CharacterField.VAR_NAME, "Evaluation Copy")
                    SetChar(lf, CharacterField.LicenseType, "NewLocked")
                    SetChar(lf, CharacterField.LicenseNo, "")
                    SetChar(lf, CharacterField.NoErgs, "16")
                    lf.Values("N." & NumberField.NoUsers.ToString()) = "1"
                    lf.Values("N." & NumberField.TPRuns.ToString()) = "0"
                    lf.Values("N." & NumberField.MaxTPRuns.ToString()) = "2"
                    SetChar(lf, CharacterField.VAR_EXPIRE_TYPE, "E")
                    SetChar(lf, CharacterField.PP_Cenum, CStr(pp_cenum()))
                    Save(lf)
                End If
            Catch ex As IOException
                Handle = 0
                Return PP_FILEERROR
            End Try
            Handle = intNextHandle
            intNextHandle += 1
            colOpen(Handle) = lf
            Return PP_SUCCESS
        End SyncLock
    End Function

    Public Function pp_lfclose(ByVal Handle As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            colOpen.Remove(Handle)
            Return Save(lf)
        End SyncLock
    End Function

    ''' <summary>Names the second copy of the file, which every later write keeps up to date.</summary>
    Public Function pp_lfalias(ByVal Handle As Integer, ByVal AliasName As String, ByVal FileType As Integer, ByVal Flags As Integer, ByVal Password As String, ByVal Reserved As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            If lf.AliasPath = AliasName Then Return PP_SUCCESS
            lf.AliasPath = AliasName
            Return Save(lf)
        End SyncLock
    End Function

    ''' <summary>Fills Buffer with the field's text, cut to Buffer's length as a native buffer
    ''' would be; an unset field gives an empty text.</summary>
    Public Function pp_getvarchar(ByVal Handle As Integer, ByVal Field As Integer, ByRef Buffer As String) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            Dim strValue As String = Nothing
            If Not lf.Values.TryGetValue("C." & CType(Field, CharacterField).ToString(), strValue) Then strValue = ""
            If Buffer IsNot Nothing AndAlso Buffer.Length > 0 AndAlso strValue.Length > Buffer.Length Then strValue = strValue.Substring(0, Buffer.Length)
            Buffer = strValue
            Return PP_SUCCESS
        End SyncLock
    End Function

    Public Function pp_setvarchar(ByVal Handle As Integer, ByVal Field As Integer, ByVal Value As String) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            SetChar(lf, CType(Field, CharacterField), Value)
            Return Save(lf)
        End SyncLock
    End Function

    Public Function pp_getvarnum(ByVal Handle As Integer, ByVal Field As Integer, ByRef Number As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            Dim strValue As String = Nothing
            Number = 0
            If Not lf.Values.TryGetValue("N." & CType(Field, NumberField).ToString(), strValue) Then Return PP_NOVALUE
            Number = CInt(strValue)
            Return PP_SUCCESS
        End SyncLock
    End Function

    Public Function pp_setvarnum(ByVal Handle As Integer, ByVal Field As Integer, ByVal Number As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            lf.Values("N." & CType(Field, NumberField).ToString()) = CStr(Number)
            Return Save(lf)
        End SyncLock
    End Function

    ''' <summary>An unset date reads as 0, 0, 0.</summary>
    Public Function pp_getvardate(ByVal Handle As Integer, ByVal Field As Integer, ByRef Month As Integer, ByRef Day As Integer, ByRef Year As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            Dim strValue As String = Nothing
            Month = 0 : Day = 0 : Year = 0
            If Not lf.Values.TryGetValue("D." & CType(Field, DateField).ToString(), strValue) Then Return PP_NOVALUE
            Dim strParts() As String = strValue.Split("/"c)
            Month = CInt(strParts(0)) : Day = CInt(strParts(1)) : Year = CInt(strParts(2))
            Return PP_SUCCESS
        End SyncLock
    End Function

    Public Function pp_setvardate(ByVal Handle As Integer, ByVal Field As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Year As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            lf.Values("D." & CType(Field, DateField).ToString()) = Month & "/" & Day & "/" & Year
            Return Save(lf)
        End SyncLock
    End Function

    ''' <summary>Stamps the last-use date and time with the clock of this machine and writes the
    ''' file.</summary>
    Public Function pp_upddate(ByVal Handle As Integer, ByVal Flags As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            Dim dtNow As Date = Now
            lf.Values("D." & DateField.VAR_LAST_DATE.ToString()) = dtNow.Month & "/" & dtNow.Day & "/" & dtNow.Year
            lf.Values("D." & DateField.VAR_LAST_TIME.ToString()) = dtNow.Hour & "/" & dtNow.Minute & "/" & dtNow.Second
            Return Save(lf)
        End SyncLock
    End Function

    ''' <summary>Adds a computer number to the copies the file allows.</summary>
    Public Function pp_copyadd(ByVal Handle As Integer, ByVal Flags As Integer, ByVal ComputerNo As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            If Not lf.Copies.Contains(ComputerNo) Then lf.Copies.Add(ComputerNo)
            Return Save(lf)
        End SyncLock
    End Function

    ''' <summary>Removes a computer number from the copies; -1 removes them all.</summary>
    Public Function pp_copydelete(ByVal Handle As Integer, ByVal ComputerNo As Integer) As Integer
        SyncLock objLock
            Dim lf As LicenceFile = Nothing
            If Not colOpen.TryGetValue(Handle, lf) Then Return PP_BADHANDLE
            If ComputerNo = -1 Then
                lf.Copies.Clear()
            Else
                lf.Copies.Remove(ComputerNo)
            End If
            Return Save(lf)
        End SyncLock
    End Function

    ''' <summary>A new random code entry number.</summary>
    Public Function pp_cenum() As Integer
        SyncLock objLock
            Return rndCenum.Next(100000000, Integer.MaxValue)
        End SyncLock
    End Function

    Public Function pp_errorstr(ByVal ErrorNo As Integer, ByRef Buffer As String) As Integer
        Select Case ErrorNo
            Case PP_SUCCESS
                Buffer = "No error"
            Case PP_BADHANDLE
                Buffer = "Licence file is not open"
            Case PP_FILEERROR
                Buffer = "Licence file can't be read or written"
            Case PP_NOVALUE
                Buffer = "Field holds no value"
            Case Else
                Buffer = "Unknown error " & ErrorNo
        End Select
        Return PP_SUCCESS
    End Function

    Private Sub SetChar(ByVal lf As LicenceFile, ByVal Field As CharacterField, ByVal Value As String)
        lf.Values("C." & Field.ToString()) = If(Value, "").Replace(vbCr, "").Replace(vbLf, "")
    End Sub

    Private Function Save(ByVal lf As LicenceFile) As Integer
        Dim colLines As New List(Of String)
        For Each kv As KeyValuePair(Of String, String) In lf.Values
            colLines.Add(kv.Key & "=" & kv.Value)
        Next
        colLines.Add("copies=" & String.Join(",", lf.Copies))
        Try
            File.WriteAllLines(lf.Path, colLines)
            If Not String.IsNullOrEmpty(lf.AliasPath) Then File.WriteAllLines(lf.AliasPath, colLines)
        Catch ex As IOException
            Return PP_FILEERROR
        Catch ex As UnauthorizedAccessException
            Return PP_FILEERROR
        End Try
        Return PP_SUCCESS
    End Function

End Module
