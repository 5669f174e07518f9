''' <summary>
''' Carries a single public Boolean field that starts out True.
''' </summary>
Public Class DataGridPacePicker

    Public isInEditOrNavigateMode As Boolean = True

End Class
