Option Strict Off
Option Explicit On

Public Class uclTrainingPlanDayOld

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shared click handler for every label except lblRest, which is not listed.
    ''' </summary>
    Private Sub uclTrainingPlanDayOld_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSessionType.Click, lblRowType.Click, lblTotalTime.Click, lblBackground.Click, lblDate.Click, lblPace.Click, lblMedianSPM.Click
    End Sub
End Class
