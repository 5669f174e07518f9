''' <summary>
''' Clicking any label of a day cell opens a modal details view with the parent's and its own Tag as
''' integers. Rest days and untagged cells skip it.
''' </summary>
Public Class uclTrainingPlanDay
    Inherits System.Windows.Forms.UserControl

    Private Sub uclTrainingPlanDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRowType.Click, lblTotalTime.Click, lblSessionType.Click, lblPace.Click, lblBackground.Click
        Dim frmTrainingPlanDayDetails As New frmTrainingPlanDayDetails

        If lblRest.Visible = False Then
            If CStr(Me.Tag) <> "" Then
                frmTrainingPlanDayDetails.ShowDialog(CInt(Me.Parent.Tag), CInt(Me.Tag), True)
            End If
        End If

        frmTrainingPlanDayDetails.Dispose()

    End Sub
End Class
