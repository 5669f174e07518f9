''' <summary>
''' The base form of the program's current-version forms (X.vb + X.Designer.vb). Each form sets
''' its own size, fonts and scaling in its InitializeComponent, so the base adds nothing to Form.
''' </summary>
Public Class Template
    Inherits Form

End Class
