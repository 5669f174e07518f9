Partial Class ucLicenseCertificate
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

    Friend WithEvents pnlCertificate As System.Windows.Forms.PictureBox
    Friend WithEvents lbUsers As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents lblIssued As System.Windows.Forms.Label
    Friend WithEvents lblExpires As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredTo As System.Windows.Forms.Label
    Friend WithEvents lblEdition As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucLicenseCertificate))
        Me.pnlCertificate = New System.Windows.Forms.PictureBox
        Me.lbUsers = New System.Windows.Forms.Label
        Me.lblKey = New System.Windows.Forms.Label
        Me.lblIssued = New System.Windows.Forms.Label
        Me.lblExpires = New System.Windows.Forms.Label
        Me.lblRegisteredTo = New System.Windows.Forms.Label
        Me.lblEdition = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        CType(Me.pnlCertificate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCertificate
        '
        resources.ApplyResources(Me.pnlCertificate, "pnlCertificate")
        Me.pnlCertificate.Name = "pnlCertificate"
        Me.pnlCertificate.TabStop = False
        '
        'lbUsers
        '
        Me.lbUsers.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbUsers, "lbUsers")
        Me.lbUsers.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbUsers.Name = "lbUsers"
        '
        'lblKey
        '
        Me.lblKey.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblKey, "lblKey")
        Me.lblKey.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblKey.Name = "lblKey"
        '
        'lblIssued
        '
        Me.lblIssued.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblIssued, "lblIssued")
        Me.lblIssued.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblIssued.Name = "lblIssued"
        '
        'lblExpires
        '
        Me.lblExpires.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblExpires, "lblExpires")
        Me.lblExpires.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblExpires.Name = "lblExpires"
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblRegisteredTo, "lblRegisteredTo")
        Me.lblRegisteredTo.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        '
        'lblEdition
        '
        Me.lblEdition.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblEdition, "lblEdition")
        Me.lblEdition.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblEdition.Name = "lblEdition"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.Name = "Label6"
        '
        'ucLicenseCertificate
        '
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblExpires)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblEdition)
        Me.Controls.Add(Me.lbUsers)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.lblIssued)
        Me.Controls.Add(Me.lblRegisteredTo)
        Me.Controls.Add(Me.pnlCertificate)
        Me.Name = "ucLicenseCertificate"
        resources.ApplyResources(Me, "$this")
        CType(Me.pnlCertificate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
