''' <summary>
''' Declares a plain UserControl subclass that adds no members of its own.
''' </summary>
Public Class uclTrainingPlanWeek
    Inherits System.Windows.Forms.UserControl

End Class
