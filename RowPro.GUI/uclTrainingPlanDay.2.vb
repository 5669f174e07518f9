''' <summary>
''' On a click on a rowing day, opens the day details dialog, passing the plan ID from the parent's
''' Tag and the day from this control's Tag.
''' </summary>
Public Class uclTrainingPlanDay

    Private Sub uclTrainingPlanDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBackground.Click, lblRowType.Click, lblTotalTime.Click, lblPace.Click, lblSessionType.Click

        Dim frmTpd As New frmTrainingPlanDayDetails

        ' Only proceed if user clicked on rowing day
        If lblRest.Visible = False Then
            If Me.Tag <> "" Then
                Dim intTrainingPlanID As Integer = CInt(Me.Parent.Tag)
                frmTpd.ShowDialog(intTrainingPlanID, Me.Tag, True)
            End If
        End If
        frmTpd.Dispose()

    End Sub

End Class
