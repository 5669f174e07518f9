''' <summary>
''' Carries a single public Boolean field that starts out True.
''' </summary>
Public Class DataGridTimePicker

    Public isInEditOrNavigateMode As Boolean = True

End Class
