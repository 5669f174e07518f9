''' <summary>
''' Makes a label act as a refresh button: it swaps image index 1 in while hovered, restores index 0
''' on leave, and raises InternetRefresh_Click when clicked.
''' </summary>
Public Class uclInternetRefresh

  Public Event InternetRefresh_Click()

  Public Sub New()
    InitializeComponent()
  End Sub

  Private Sub lblRefresh_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRefresh.MouseEnter
    lblRefresh.ImageIndex = 1
  End Sub

  Private Sub lblRefresh_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRefresh.MouseLeave
    lblRefresh.ImageIndex = 0
  End Sub

  Private Sub lblRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRefresh.Click
    RaiseEvent InternetRefresh_Click()
  End Sub

End Class
