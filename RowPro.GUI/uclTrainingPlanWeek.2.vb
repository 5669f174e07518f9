Option Strict Off
Option Explicit On

''' <summary>
''' Week tile built entirely from designer labels; lblBackground supplies the border.
''' </summary>
Public Class uclTrainingPlanWeek

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
