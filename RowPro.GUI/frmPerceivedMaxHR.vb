''' <summary>
''' Asked at the end of a perceived-effort test (sessions 14 and 15): the user gives how hard the
''' test felt as a percentage of an all-out effort, and clsSessionA scales the measured heart rate
''' by it before storing the test result. 100 leaves the measured value as it is.
''' </summary>
Public Class frmPerceivedMaxHR

    Public Function GetPerceivedMaxHR() As Integer
        Return CInt(nudPerceivedMaxHR.Value)
    End Function

    Private Sub frmPerceivedMaxHR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ml_UpdateControls()
    End Sub

    Public Sub ml_UpdateControls()
        Me.Text = ml_string(2121, "Perceived Maximum Heart Rate")
        lblPrompt.Text = ml_string(2122, "How hard did this test feel? Enter your effort as a percentage of an all-out effort.")
        btnOK.Text = ml_string(17, "OK")
    End Sub

End Class
