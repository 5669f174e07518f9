Public Class MlRuntimeTests
    Private Shared Raised As Integer

    Private Shared Sub OnChanged()
        Raised += 1
    End Sub

    <Fact>
    Public Sub BroadcastRaisesLanguageChanged()
        AddHandler Global.MlRuntime.MlRuntime.LanguageChanged, AddressOf OnChanged
        Raised = 0
        Global.MlRuntime.MlRuntime.BroadcastLanguageChanged()
        RemoveHandler Global.MlRuntime.MlRuntime.LanguageChanged, AddressOf OnChanged
        Assert.Equal(1, Raised)
    End Sub
End Class

Public Class EldatorTests
    <Fact>
    Public Sub TypedKeyNeverValidates()
        Dim key As New Eldator.regKey(47, Nothing)
        key.LicenseChars = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789"
        Assert.ThrowsAny(Of Exception)(Function() key.RPDecryptV2("ABCDE-FGHJK-LMNPQ-RSTUV", 1234, 1, 213, 0, 44))
    End Sub
End Class
