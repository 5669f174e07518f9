Option Strict Off
Option Explicit On

Partial Class uclTrainingPlanDayOld
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    Friend WithEvents lblRest As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblPace As System.Windows.Forms.Label
    Friend WithEvents lblMedianSPM As System.Windows.Forms.Label
    Friend WithEvents lblSessionType As System.Windows.Forms.Label
    Friend WithEvents lblTotalTime As System.Windows.Forms.Label
    Friend WithEvents lblRowType As System.Windows.Forms.Label
    Friend WithEvents lblBackground As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblRest = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblPace = New System.Windows.Forms.Label()
        Me.lblMedianSPM = New System.Windows.Forms.Label()
        Me.lblSessionType = New System.Windows.Forms.Label()
        Me.lblTotalTime = New System.Windows.Forms.Label()
        Me.lblRowType = New System.Windows.Forms.Label()
        Me.lblBackground = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblRest
        '
        Me.lblRest.BackColor = System.Drawing.Color.Transparent
        Me.lblRest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRest.ForeColor = System.Drawing.Color.Blue
        Me.lblRest.Location = New System.Drawing.Point(6, 16)
        Me.lblRest.Name = "lblRest"
        Me.lblRest.Size = New System.Drawing.Size(83, 20)
        Me.lblRest.TabIndex = 0
        Me.lblRest.Text = "Rest"
        Me.lblRest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(3, 16)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(24, 20)
        Me.lblDate.TabIndex = 0
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPace
        '
        Me.lblPace.BackColor = System.Drawing.Color.Transparent
        Me.lblPace.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPace.ForeColor = System.Drawing.Color.Blue
        Me.lblPace.Location = New System.Drawing.Point(14, 24)
        Me.lblPace.Name = "lblPace"
        Me.lblPace.Size = New System.Drawing.Size(83, 20)
        Me.lblPace.TabIndex = 0
        Me.lblPace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPace.Visible = False
        '
        'lblMedianSPM
        '
        Me.lblMedianSPM.BackColor = System.Drawing.Color.Transparent
        Me.lblMedianSPM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMedianSPM.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedianSPM.ForeColor = System.Drawing.Color.Black
        Me.lblMedianSPM.Location = New System.Drawing.Point(60, 0)
        Me.lblMedianSPM.Name = "lblMedianSPM"
        Me.lblMedianSPM.Size = New System.Drawing.Size(30, 16)
        Me.lblMedianSPM.TabIndex = 0
        Me.lblMedianSPM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSessionType
        '
        Me.lblSessionType.BackColor = System.Drawing.Color.Transparent
        Me.lblSessionType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSessionType.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSessionType.ForeColor = System.Drawing.Color.Red
        Me.lblSessionType.Location = New System.Drawing.Point(54, 36)
        Me.lblSessionType.Name = "lblSessionType"
        Me.lblSessionType.Size = New System.Drawing.Size(36, 16)
        Me.lblSessionType.TabIndex = 0
        Me.lblSessionType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalTime
        '
        Me.lblTotalTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTime.Location = New System.Drawing.Point(0, 36)
        Me.lblTotalTime.Name = "lblTotalTime"
        Me.lblTotalTime.Size = New System.Drawing.Size(55, 16)
        Me.lblTotalTime.TabIndex = 0
        Me.lblTotalTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRowType
        '
        Me.lblRowType.BackColor = System.Drawing.Color.Transparent
        Me.lblRowType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRowType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowType.ForeColor = System.Drawing.Color.Black
        Me.lblRowType.Name = "lblRowType"
        Me.lblRowType.Size = New System.Drawing.Size(61, 16)
        Me.lblRowType.TabIndex = 0
        Me.lblRowType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBackground
        '
        Me.lblBackground.BackColor = System.Drawing.Color.Transparent
        Me.lblBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackground.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackground.Name = "lblBackground"
        Me.lblBackground.Size = New System.Drawing.Size(90, 52)
        Me.lblBackground.TabIndex = 1
        '
        'uclTrainingPlanDayOld
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblRest, Me.lblDate, Me.lblPace, Me.lblMedianSPM, Me.lblSessionType, Me.lblTotalTime, Me.lblRowType, Me.lblBackground})
        Me.Name = "uclTrainingPlanDayOld"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
