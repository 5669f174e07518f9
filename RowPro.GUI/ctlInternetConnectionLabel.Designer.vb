<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlInternetConnectionLabel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblInternet As System.Windows.Forms.Label
    Friend WithEvents btnDetails As System.Windows.Forms.Button
    Friend WithEvents txtBorder As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Control Designer
    'It can be modified using the Control Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlInternetConnectionLabel))
        Me.lblInternet = New System.Windows.Forms.Label()
        Me.btnDetails = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtBorder = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblInternet
        '
        Me.lblInternet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblInternet, "lblInternet")
        Me.lblInternet.Name = "lblInternet"
        '
        'btnDetails
        '
        Me.btnDetails.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btnDetails, "btnDetails")
        Me.btnDetails.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'txtBorder
        '
        resources.ApplyResources(Me.txtBorder, "txtBorder")
        Me.txtBorder.Name = "txtBorder"
        Me.txtBorder.TabStop = False
        '
        'ctlInternetConnectionLabel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.lblInternet)
        Me.Controls.Add(Me.txtBorder)
        Me.Name = "ctlInternetConnectionLabel"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
