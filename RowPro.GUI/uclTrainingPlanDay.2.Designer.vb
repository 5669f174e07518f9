<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclTrainingPlanDay
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblRest = New System.Windows.Forms.Label
        Me.lblBackground = New System.Windows.Forms.Label
        Me.lblSessionType = New System.Windows.Forms.Label
        Me.lblTotalTime = New System.Windows.Forms.Label
        Me.lblRowType = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblRest
        '
        Me.lblRest.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRest.Location = New System.Drawing.Point(1, 1)
        Me.lblRest.Name = "lblRest"
        Me.lblRest.Size = New System.Drawing.Size(78, 30)
        Me.lblRest.TabIndex = 2
        Me.lblRest.Text = "Rest"
        Me.lblRest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBackground
        '
        Me.lblBackground.BackColor = System.Drawing.Color.Transparent
        Me.lblBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackground.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackground.Name = "lblBackground"
        Me.lblBackground.Size = New System.Drawing.Size(80, 32)
        Me.lblBackground.TabIndex = 1
        '
        'lblSessionType
        '
        Me.lblSessionType.BackColor = System.Drawing.Color.Transparent
        Me.lblSessionType.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSessionType.ForeColor = System.Drawing.Color.Red
        Me.lblSessionType.Location = New System.Drawing.Point(52, 1)
        Me.lblSessionType.Name = "lblSessionType"
        Me.lblSessionType.Size = New System.Drawing.Size(27, 16)
        Me.lblSessionType.TabIndex = 0
        Me.lblSessionType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalTime
        '
        Me.lblTotalTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalTime.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTime.Location = New System.Drawing.Point(1, 14)
        Me.lblTotalTime.Name = "lblTotalTime"
        Me.lblTotalTime.Size = New System.Drawing.Size(78, 17)
        Me.lblTotalTime.TabIndex = 0
        Me.lblTotalTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRowType
        '
        Me.lblRowType.BackColor = System.Drawing.Color.Transparent
        Me.lblRowType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowType.ForeColor = System.Drawing.Color.Black
        Me.lblRowType.Location = New System.Drawing.Point(1, 1)
        Me.lblRowType.Name = "lblRowType"
        Me.lblRowType.Size = New System.Drawing.Size(54, 16)
        Me.lblRowType.TabIndex = 0
        Me.lblRowType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uclTrainingPlanDay
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblRest, Me.lblTotalTime, Me.lblRowType, Me.lblSessionType, Me.lblBackground})
        Me.Name = "uclTrainingPlanDay"
        Me.Size = New System.Drawing.Size(80, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
