Option Strict Off
Option Explicit On

Partial Class uclTrainingPlanWeek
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblWeek = New System.Windows.Forms.Label()
        Me.lblWeekNo = New System.Windows.Forms.Label()
        Me.lblWeekInfo = New System.Windows.Forms.Label()
        Me.lblBackground = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblWeek
        '
        Me.lblWeek.BackColor = System.Drawing.Color.Transparent
        Me.lblWeek.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeek.Location = New System.Drawing.Point(5, 5)
        Me.lblWeek.Name = "lblWeek"
        Me.lblWeek.Size = New System.Drawing.Size(22, 12)
        Me.lblWeek.TabIndex = 3
        Me.lblWeek.Text = "Wk"
        '
        'lblWeekNo
        '
        Me.lblWeekNo.BackColor = System.Drawing.Color.Transparent
        Me.lblWeekNo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeekNo.Location = New System.Drawing.Point(23, 2)
        Me.lblWeekNo.Name = "lblWeekNo"
        Me.lblWeekNo.Size = New System.Drawing.Size(25, 17)
        Me.lblWeekNo.TabIndex = 1
        Me.lblWeekNo.Text = "2"
        Me.lblWeekNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWeekInfo
        '
        Me.lblWeekInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblWeekInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeekInfo.Location = New System.Drawing.Point(1, 17)
        Me.lblWeekInfo.Name = "lblWeekInfo"
        Me.lblWeekInfo.Size = New System.Drawing.Size(48, 12)
        Me.lblWeekInfo.TabIndex = 4
        Me.lblWeekInfo.Text = "2 Jul"
        Me.lblWeekInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBackground
        '
        Me.lblBackground.BackColor = System.Drawing.Color.Transparent
        Me.lblBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackground.Name = "lblBackground"
        Me.lblBackground.Size = New System.Drawing.Size(50, 32)
        Me.lblBackground.TabIndex = 2
        '
        'uclTrainingPlanWeek
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblWeekNo, Me.lblWeek, Me.lblWeekInfo, Me.lblBackground})
        Me.Name = "uclTrainingPlanWeek"
        Me.Size = New System.Drawing.Size(50, 32)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
