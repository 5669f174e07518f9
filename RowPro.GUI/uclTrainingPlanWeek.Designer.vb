<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uclTrainingPlanWeek
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblWeekNo As System.Windows.Forms.Label
    Friend WithEvents lblBackground As System.Windows.Forms.Label
    Friend WithEvents lblWeek As System.Windows.Forms.Label
    Friend WithEvents lblWeekInfo As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uclTrainingPlanWeek))
        Me.lblWeek = New System.Windows.Forms.Label
        Me.lblWeekNo = New System.Windows.Forms.Label
        Me.lblWeekInfo = New System.Windows.Forms.Label
        Me.lblBackground = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblWeek
        '
        Me.lblWeek.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblWeek, "lblWeek")
        Me.lblWeek.Name = "lblWeek"
        '
        'lblWeekNo
        '
        Me.lblWeekNo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblWeekNo, "lblWeekNo")
        Me.lblWeekNo.Name = "lblWeekNo"
        '
        'lblWeekInfo
        '
        Me.lblWeekInfo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblWeekInfo, "lblWeekInfo")
        Me.lblWeekInfo.Name = "lblWeekInfo"
        '
        'lblBackground
        '
        Me.lblBackground.BackColor = System.Drawing.Color.Transparent
        Me.lblBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblBackground, "lblBackground")
        Me.lblBackground.Name = "lblBackground"
        '
        'uclTrainingPlanWeek
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Controls.Add(Me.lblWeekNo)
        Me.Controls.Add(Me.lblWeek)
        Me.Controls.Add(Me.lblWeekInfo)
        Me.Controls.Add(Me.lblBackground)
        Me.Name = "uclTrainingPlanWeek"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub

End Class
