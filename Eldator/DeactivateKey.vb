''' <summary>
''' Builds seeded, reproducible shuffle tables: key becomes an ordering of indices 0..MaxKeyIndex,
''' and alpha receives distinct characters from LICENSE_CHARS. Set KeyLength before LoadKey and
''' LicenseChars before LoadChars.
''' </summary>
Public Class DeactivateKey
    Protected Const crcSize As Integer = 0
    Protected Const Mod1 As Integer = 12739
    Protected Const Mod2 As Integer = 73

    Protected MaxKeyIndex As Integer
    Protected key() As Integer
    Protected alpha() As Char
    Protected LICENSE_CHARS As String
    Public keySeed, alphaSeed As Integer

    WriteOnly Property LicenseChars() As String
        Set(ByVal Value As String)
            Try
                LICENSE_CHARS = Value
            Catch
                Throw New Exception("Unable to set License Chars!")
            End Try
        End Set
    End Property

    WriteOnly Property KeyLength(Optional ByVal crc As Boolean = True) As Integer
        Set(ByVal Value As Integer)
            If Value < 15 Then
                Value = 15
            End If
            If crc Then
                If Value > 63 Then
                    Value = 63
                End If
            Else
                If Value > 63 Then
                    Value = 63
                End If
            End If
            ' Rounds to one below a multiple of 4, so key always has a multiple-of-4 length. For
            ' example, 20 becomes 19, and 63 stays 63.
            Value = ((Value + 1) \ 4) * 4 - 1
            If MaxKeyIndex <> Value Then
                MaxKeyIndex = Value
                ' ReDim without Preserve discards any previous key contents.
                ReDim key(MaxKeyIndex)
            End If
        End Set
    End Property

    Protected Sub LoadChars(ByVal seed As Integer)
        Dim i, j, temp As Integer
        Dim licArray() As Char
        licArray = LICENSE_CHARS.ToCharArray
        For i = 0 To UBound(alpha)
            alpha(i) = Chr(0)
        Next i
        ' Rnd(-1) followed by Randomize(seed) restarts the generator, so the same seed always
        ' yields the same table.
        temp = Rnd(-1)
        Randomize(seed)
        alphaSeed = CInt(Rnd() * 10000) Mod (UBound(licArray) + 1)
        ' Only alpha(0) through alpha(15) are filled; any higher slots stay Chr(0). This needs at
        ' least 16 distinct license characters.
        For i = 15 To 0 Step -1
            temp = CInt(Rnd() * 10000) Mod (UBound(licArray) + 1)

            For j = UBound(alpha) To i Step -1
                If alpha(j) = licArray(temp) Then
                    temp = temp + 1
                    If temp > UBound(licArray) Then
                        temp = 0
                    End If
                    ' On a collision, the next character is tried, wrapping to index 0, and the
                    ' scan restarts from the top.
                    j = UBound(alpha) + 1
                End If
            Next
            alpha(i) = licArray(temp)
        Next i
    End Sub

    Protected Sub LoadKey(ByVal seed As Long)
        Dim i, j, temp As Integer
        ' Clearing to -1 keeps stale entries from matching valid indices.
        For i = MaxKeyIndex To 0 Step -1
            key(i) = -1
        Next i
        temp = Rnd(-1)
        Randomize(seed)
        keySeed = (CInt(Rnd() * 10000)) Mod (MaxKeyIndex + 1)
        For i = MaxKeyIndex To 0 Step -1
            temp = (CInt(Rnd() * 10000)) Mod (MaxKeyIndex + 1)

            ' The same probing makes each index appear exactly once.
            For j = MaxKeyIndex To i Step -1
                If key(j) = temp Then
                    temp = temp + 1
                    If temp > MaxKeyIndex Then
                        temp = 0
                    End If
                    j = MaxKeyIndex + 1
                End If
            Next
            key(i) = temp
        Next i
    End Sub
End Class
