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
    Friend WithEvents lblTotalTime As System.Windows.Forms.Label
    Friend WithEvents lblSessionType As System.Windows.Forms.Label
    Friend WithEvents lblPace As System.Windows.Forms.Label
    Friend WithEvents lblBackground As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uclTrainingPlanDay))
        Me.lblRest = New System.Windows.Forms.Label
        Me.lblBackground = New System.Windows.Forms.Label
        Me.lblSessionType = New System.Windows.Forms.Label
        Me.lblTotalTime = New System.Windows.Forms.Label
        Me.lblRowType = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblRest
        '
        resources.ApplyResources(Me.lblRest, "lblRest")
        Me.lblRest.Name = "lblRest"
        '
        'lblBackground
        '
        Me.lblBackground.BackColor = System.Drawing.Color.Transparent
        Me.lblBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblBackground, "lblBackground")
        Me.lblBackground.Name = "lblBackground"
        '
        'lblSessionType
        '
        Me.lblSessionType.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSessionType, "lblSessionType")
        Me.lblSessionType.ForeColor = System.Drawing.Color.Red
        Me.lblSessionType.Name = "lblSessionType"
        '
        'lblTotalTime
        '
        Me.lblTotalTime.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTotalTime, "lblTotalTime")
        Me.lblTotalTime.Name = "lblTotalTime"
        '
        'lblRowType
        '
        Me.lblRowType.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblRowType, "lblRowType")
        Me.lblRowType.ForeColor = System.Drawing.Color.Black
        Me.lblRowType.Name = "lblRowType"
        '
        'uclTrainingPlanDay
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Controls.Add(Me.lblRest)
        Me.Controls.Add(Me.lblTotalTime)
        Me.Controls.Add(Me.lblRowType)
        Me.Controls.Add(Me.lblSessionType)
        Me.Controls.Add(Me.lblBackground)
        Me.Name = "uclTrainingPlanDay"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRowType As System.Windows.Forms.Label
    Friend WithEvents lblRest As System.Windows.Forms.Label

End Class
