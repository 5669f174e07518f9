' Button for one lane, whose number is held in Tag. Clicking it opens a lane option form, which is
' created once and then reused. That form's Lane_Changed updates the rower label and is raised
' again as this control's own event.
Option Strict Off
Option Explicit On
Public Class uclLaneButton

    Private WithEvents frmLaneOption As frmLaneOption
    Public Event Lane_Changed()

    Private Sub uclLaneButton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.btnLane.Text = Me.Tag & " "
        Me.btnLane.BackColor = Drawing.Color.FromKnownColor(KnownColor.Control)
    End Sub

    Private Sub btnLane_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLane.Click
        If IsNothing(Me.frmLaneOption) Then
            Me.frmLaneOption = New frmLaneOption
        End If
        Me.frmLaneOption.ShowMe(CInt(Me.Tag), Me.ParentForm)

    End Sub

    Private Sub frmLaneOption_Lane_Changed(ByVal Lane As Object) Handles frmLaneOption.Lane_Changed
        Me.lblRower.Text = Lane.ShortDescription
        RaiseEvent Lane_Changed()
    End Sub

    Private Sub uclLaneButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the label 28 px narrower than the control.
        Me.lblRower.Width = sender.width - 28
    End Sub

End Class
