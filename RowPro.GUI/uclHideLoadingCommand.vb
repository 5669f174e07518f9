' Wraps a loading form as a CommandM whose Execute hides that form through HideForm.
Imports Rowpro.Realtime.Interop

Public Class uclHideLoadingCommand
    Inherits CommandM
    Private frmLoading As frmLoading

    Public Sub New(ByVal f As frmLoading)
        Me.frmLoading = f
    End Sub

    Public Overrides Sub Execute()
        Me.frmLoading.HideForm()
    End Sub
End Class
