' Hands out one shared frmCheckIn, created on first request, with a mutex serializing the
' check-and-create so concurrent callers get one instance.
Imports System.Threading
Public Class CheckInForm
    Private Shared _singleton As frmCheckIn = Nothing
    Private Shared _mu As New Mutex
    Shared Function GetInstance() As frmCheckIn
        _mu.WaitOne()
        Try
            If _singleton Is Nothing Then
                _singleton = New frmCheckIn
            End If
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _singleton
    End Function
End Class
