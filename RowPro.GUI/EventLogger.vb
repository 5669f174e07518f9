''' <summary>
''' Hands out one shared instance, created lazily on the first GetInstance call; a shared mutex
''' serializes that check-and-create so concurrent callers receive the same object.
''' </summary>
Public Class EventLogger
    Private Shared _eventlogger As EventLogger
    Private Shared _mu As New System.Threading.Mutex
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As EventLogger

        _mu.WaitOne()
        Try
            If _eventlogger Is Nothing Then
                _eventlogger = New EventLogger

            End If
        Finally
            _mu.ReleaseMutex()
        End Try

        GetInstance = _eventlogger

    End Function
    Public Sub LogEvent()

    End Sub
End Class
