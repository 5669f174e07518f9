Partial Public Class DKEncode : Inherits DeactivateKey
    Public Overloads Function ActionEncode(ByVal code As Integer, _
    ByVal RequestId As Long, ByVal LicensesId As Integer, _
    ByVal seed As Long) As String
        Dim a As Long
        Dim n As Long
        n = 549755813888&
        ' Encode the action
        Dim sRet As String

        ' The result is two sEncrypt blocks joined together. For example, code 5 and RequestId
        ' 10000 give a = n - 5 - 2877, because 10000 Mod 7123 is 2877.
        a = n - code - (RequestId Mod 7123)
        sRet = sEncrypt(a, (RequestId Mod 255), 39)
        ' The second block mixes in LicensesId times 13, which also keys its sEncrypt call.
        a = n - 1 - (LicensesId * 13&) - (RequestId Mod 587213)
        sRet = sRet & sEncrypt(a, (LicensesId Mod 255), 39)

        ActionEncode = sRet
    End Function
End Class
