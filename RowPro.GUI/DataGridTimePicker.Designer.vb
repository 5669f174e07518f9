Partial Class DataGridTimePicker
    Inherits TimePicker

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        'DataGridTimePicker
        Me.Name = "DataGridTimePicker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
