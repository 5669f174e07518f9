Option Strict Off
Option Explicit On
Partial Class uclLaneButton
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnLane As System.Windows.Forms.Button
    Friend WithEvents lblRower As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnLane = New System.Windows.Forms.Button
        Me.lblRower = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnLane
        '
        Me.btnLane.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLane.Location = New System.Drawing.Point(0, 0)
        Me.btnLane.Name = "btnLane"
        Me.btnLane.Size = New System.Drawing.Size(22, 22)
        Me.btnLane.TabIndex = 7
        '
        'lblRower
        '
        Me.lblRower.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRower.Location = New System.Drawing.Point(28, 0)
        Me.lblRower.Name = "lblRower"
        Me.lblRower.Size = New System.Drawing.Size(74, 22)
        Me.lblRower.TabIndex = 8
        Me.lblRower.Text = "Empty"
        Me.lblRower.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uclLaneButton
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblRower)
        Me.Controls.Add(Me.btnLane)
        Me.Name = "uclLaneButton"
        Me.Size = New System.Drawing.Size(102, 22)
        Me.ResumeLayout(False)

    End Sub

End Class
