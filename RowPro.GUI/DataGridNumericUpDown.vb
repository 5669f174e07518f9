''' <summary>
''' NumericUpDown adding only the public edit-or-navigate flag, True by default.
''' </summary>
Public Class DataGridNumericUpDown
    Inherits System.Windows.Forms.NumericUpDown

    Public isInEditOrNavigateMode As Boolean = True
End Class
