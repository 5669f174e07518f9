Partial Class PaceTimePicker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtTime As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaceTimePicker))
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.spnTime = New System.Windows.Forms.NumericUpDown()
        CType(Me.spnTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTime
        '
        resources.ApplyResources(Me.txtTime, "txtTime")
        Me.txtTime.Name = "txtTime"
        '
        'spnTime
        '
        Me.spnTime.InterceptArrowKeys = False
        resources.ApplyResources(Me.spnTime, "spnTime")
        Me.spnTime.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnTime.Name = "spnTime"
        Me.spnTime.TabStop = False
        '
        'PaceTimePicker
        '
        Me.Controls.Add(Me.spnTime)
        Me.Controls.Add(Me.txtTime)
        Me.Name = "PaceTimePicker"
        resources.ApplyResources(Me, "$this")
        CType(Me.spnTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents spnTime As System.Windows.Forms.NumericUpDown

End Class
