Partial Class DataGridPacePicker
    Inherits ctlPaceBox

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataGridPacePicker))
        Me.SuspendLayout()
        'DataGridPacePicker
        resources.ApplyResources(Me, "$this")
        Me.Name = "DataGridPacePicker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
