' The licence-key codec of the Eldator library: its key tables and the routines that encode and
' decode codes are not part of this code. Each member below only fails, so no code is ever
' encoded and no typed key ever validates.

Partial Public Class DKEncode
    ''' <summary>The codec's seeded constructor; the tables it would load are not here.</summary>
    Public Sub New(ByVal seed As Integer, ByVal chars As Object)
    End Sub

    ''' <summary>The key codec is not here: encoding always fails.</summary>
    Protected Function sEncrypt(ByVal value As Long, ByVal seed As Integer, ByVal bits As Integer) As String
        Throw New NotSupportedException("The licence-key codec is not available.")
    End Function
End Class

Partial Public Class regKey
    ''' <summary>The codec's seeded constructor; the tables it would load are not here. The characters
    ''' default to the set LicenseChars documents.</summary>
    Public Sub New(ByVal seed As Integer, ByVal chars As Object)
        LICENSE_CHARS = If(chars, "ABCDEFGHJKLMNPQRSTUVWXYZ23456789")
    End Sub

    ''' <summary>The key codec is not here: decoding always fails.</summary>
    Protected Function sDecrypt(ByVal value As String, ByVal seed As Integer, ByVal bits As Integer) As Long
        Throw New NotSupportedException("The licence-key codec is not available.")
    End Function

    ''' <summary>The key codec is not here: decoding always fails.</summary>
    Public Function nDecrypt(ByVal value As Long, ByVal seed As Integer, ByVal bits As Integer) As Long
        Throw New NotSupportedException("The licence-key codec is not available.")
    End Function

    ''' <summary>The key codec is not here: decoding always fails.</summary>
    Public Function CTDecodes(ByVal value As Long, ByVal entryNo As Integer, ByVal computerId As Integer, ByVal seed As Integer, ByVal bits As Integer) As Long
        Throw New NotSupportedException("The licence-key codec is not available.")
    End Function
End Class
