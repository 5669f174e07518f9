''' <summary>
''' This Class is used for Encrypting/Decrypting and valiating Product Activation Codes,
''' Serial Numbers and other Alpha-Numeric codes.
''' </summary>
''' <remarks>This class contains several "Friend Shared" functions that provide a low level
''' interface to the encryption and validation functions.  This class contains functions
''' to provide high level support for creating keys and validating keys.
''' </remarks>
Partial Public Class regKey

    '*******************************  CLASS ENCAPSULATIONS ********************************
    '*************************************************************************************
    Protected Const crcSize As Integer = 6      'length of CRC in chars
    Protected MaxKeyIndex As Integer            'Length of Encrypted String is MaxKeyIndex Divided by 4
    Protected key() As Int32                'Used in Key Scrambling Functions
    Protected alpha() As Char               'Used in String Scrambling Functions
    Protected LICENSE_CHARS As String       'Commonly Avaliable Chars to use
    Public keySeed As Integer
    Public alphaSeed As Integer

    '************************************** SUB DEFINITIONS ******************************
    '*************************************************************************************
    ''' <summary>Set the available characters used to ecrypt information.</summary>
    ''' <remarks>By default LICENSE_CHARS = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789".</remarks>
    Public WriteOnly Property LicenseChars() As String
        Set(ByVal value As String)
            Try
                LICENSE_CHARS = value
            Catch
                Throw New Exception("Unable to set License Chars!")
            End Try
        End Set
    End Property

    ''' <summary>Set the length of the ecrypted string.</summary>
    ''' <remarks>The length of the ecrypted key is always divisible by 4.
    ''' The maximum key length that can be encrypted depends upon the CRC length.
    ''' With a CRC of 6 chars, a 57 char string can be ecrypted (max of 38 chars without
    ''' a CRC).</remarks>
    Public WriteOnly Property KeyLength(Optional ByVal crc As Boolean = True) As Integer
        Set(ByVal value As Integer)
            If value < 15 Then value = 15                   'ensure minimum is set, less than
            If crc Then                                     ' 15 and crc cannot be computed
                If value > 57 Then value = 57
            Else
                If value > 63 Then value = 63
            End If
            value = (value + 1) \ 4 * 4 - 1                 'length after calculations
            If MaxKeyIndex <> value Then                    'if different than previous
                MaxKeyIndex = value                         'set new key length and
                ReDim key(MaxKeyIndex)                      'redefine the key array
            End If
        End Set
    End Property

    '************************************* SUB PROCEDURES ********************************
    '*************************************************************************************
    Protected Sub LoadChars(ByVal seed As Integer)
        Dim m, n, p As Integer
        Dim a() As Char = LICENSE_CHARS.ToCharArray
        For m = 0 To 15
            alpha(m) = Nothing
        Next
        p = Rnd(-1)                                                         'suspend randomness
        Randomize(seed)
        alphaSeed = CInt(Rnd() * 10000) Mod (a.Length)                      ' get random initializer
        For m = 15 To 0 Step -1
            p = CInt(Rnd() * 10000) Mod (a.Length)
            For n = 15 To m Step -1
                If alpha(n) = a(p) Then
                    p += 1
                    If p > a.Length - 1 Then p = 0
                    n = 16
                End If
            Next
            alpha(m) = a(p)
        Next
    End Sub

    Protected Sub LoadKey(ByVal seed As Integer)
        Dim m, n, p As Integer
        For m = MaxKeyIndex To 0 Step -1                                    ' initialize key
            key(m) = -1
        Next
        p = Rnd(-1)                                                         ' suspend randomness
        Randomize(seed)                                                     ' scramble the key
        keySeed = CInt(Rnd() * 10000) Mod (MaxKeyIndex + 1)                 ' get random initializer
        For m = MaxKeyIndex To 0 Step -1
            p = CInt(Rnd() * 10000) Mod (MaxKeyIndex + 1)
            For n = MaxKeyIndex To m Step -1
                If key(n) = p Then
                    p += 1                                                  'increment to next, wrapping
                    If p > MaxKeyIndex Then p = 0                           ' when necessary
                    n = MaxKeyIndex + 1
                End If
            Next n
            key(m) = p
        Next m
    End Sub

    '******************************* STATIC SUB DEFINITIONS **************************
    '*********************************************************************************
    ''' <summary>Method attempts to decrypt the Product Code and return the Pyamid Customer Code</summary>
    ''' <remarks>This method truely reverses the effect of EncryptNumber.
    ''' </remarks>
    Public Function RPDecrypt(ByVal value As String, ByVal ComputerId As Integer,
               ByVal CodeEntryNo As Integer, ByVal seed As Integer,
               ByRef ActivationCode As Integer) As Long

        ' now do pyramid decrypt
        Dim i, CodedCustomerLicense, CodedActivationCode As Long
        Dim v As Char

        For Each v In value.ToCharArray
            If LICENSE_CHARS.IndexOf(v) = -1 Then
                value = value.Replace(CStr(v), "")
            End If
        Next

        If value.Length <> 20 Then
            Throw New Exception("The key entered is not the correct length!")
        End If

        i = &H8000000000 'i = 2 ^ 39
        CodedCustomerLicense = sDecrypt(value.Substring(0, 10), CodeEntryNo Mod 255, 39)
        CodedCustomerLicense = i - CodedCustomerLicense - (CodeEntryNo Mod 71234)
        CodedActivationCode = sDecrypt(value.Substring(10, 10), ComputerId Mod 255, 39)
        CodedActivationCode = i - CodedActivationCode - (CodeEntryNo Mod 987213) - (ComputerId * 7L)
        If CodedActivationCode = 0 Or CodedCustomerLicense = 0 Then
            Throw New Exception("The key is not valid!")
        End If
        ActivationCode = CInt(CodedActivationCode)
        Return CodedCustomerLicense  'i returns the responding encoded user info 

    End Function

    ''' <summary>Method attempts to decrypt the Product Code and return the Activation Code</summary>
    ''' <remarks>This method truely reverses the effect of EncryptNumber.
    ''' </remarks>
    Public Function RPDecryptV2(ByVal value As String, ByVal ComputerId As Integer,
               ByVal CodeEntryNo As Integer, ByVal seed As Integer,
               ByRef ActivationCode As Integer, Optional ByVal KeyLength As Integer = 39) As Long

        ' now do pyramid decrypt
        Dim i, CodedCustomerLicense, CodedActivationCode As Long
        Dim v As Char

        For Each v In value.ToCharArray
            If LICENSE_CHARS.IndexOf(v) = -1 Then
                value = value.Replace(CStr(v), "")
            End If
        Next

        i = 2 ^ KeyLength
        CodedCustomerLicense = sDecrypt(value.Substring(0, value.Length - 9), CodeEntryNo Mod 255, KeyLength)
        CodedCustomerLicense = i - CodedCustomerLicense - (CodeEntryNo Mod 71234)
        CodedActivationCode = sDecrypt(value.Substring(value.Length - 9, 9), ComputerId Mod 255, 35)
        CodedActivationCode = 2 ^ 35 - CodedActivationCode - (CodeEntryNo Mod 987213) - (ComputerId * 7L)
        If CodedActivationCode = 0 Or CodedCustomerLicense = 0 Then
            Throw New Exception("The key is not valid!")
        End If
        ActivationCode = CInt(CodedActivationCode)
        Return CodedCustomerLicense  'i returns the responding encoded user info

    End Function

End Class
