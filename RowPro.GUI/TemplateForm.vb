Option Strict On
Option Explicit On 
''' <summary>
''' Fixed-size dialog base: no resizing, minimize, maximize or taskbar entry.
''' </summary>
Public Class templateForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
