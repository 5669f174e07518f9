''' <summary>
''' Helper class for global functions
''' </summary>
Public NotInheritable Class MlRuntime
    ''' <summary>
    ''' Event which is fired whenever language changes;
    ''' see MlRuntime.BroadcastLanguageChanged for raising it.
    ''' </summary>
    Public Shared Event LanguageChanged()

    ''' <summary>
    ''' Private constructor keeps this shared-only class from being instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Broadcast language change to any module supporting RuntimeML
    ''' </summary>
    Public Shared Sub BroadcastLanguageChanged()
        ' Handlers run synchronously on the calling thread.
        RaiseEvent LanguageChanged()
    End Sub

End Class
