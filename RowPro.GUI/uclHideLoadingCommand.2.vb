''' <summary>
''' Command that hides the loading form given to its constructor whenever Execute is called.
''' </summary>
Public Class uclHideLoadingCommand
    Inherits Rowpro.Realtime.Callback.CommandM

    Dim frmLoading As frmLoading

    Public Sub New(ByVal f As frmLoading)
        Me.frmLoading = f
    End Sub

    Public Overrides Sub Execute()

        Me.frmLoading.Hide()

    End Sub


End Class
