<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucLicenseCertificate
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ucLicenseCertificate))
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
        Me.SuspendLayout()
        '
        'pnlCertificate
        '
        Me.pnlCertificate.Image = CType(resources.GetObject("pnlCertificate.Image"), System.Drawing.Image)
        Me.pnlCertificate.Location = New System.Drawing.Point(-6, -6)
        Me.pnlCertificate.Name = "pnlCertificate"
        Me.pnlCertificate.Size = New System.Drawing.Size(536, 200)
        Me.pnlCertificate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pnlCertificate.TabIndex = 14
        Me.pnlCertificate.TabStop = False
        '
        'lbUsers
        '
        Me.lbUsers.BackColor = System.Drawing.Color.White
        Me.lbUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUsers.ForeColor = System.Drawing.Color.Navy
        Me.lbUsers.Location = New System.Drawing.Point(128, 88)
        Me.lbUsers.Name = "lbUsers"
        Me.lbUsers.Size = New System.Drawing.Size(200, 16)
        Me.lbUsers.TabIndex = 18
        '
        'lblKey
        '
        Me.lblKey.BackColor = System.Drawing.Color.White
        Me.lblKey.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKey.ForeColor = System.Drawing.Color.Red
        Me.lblKey.Location = New System.Drawing.Point(40, 16)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(296, 32)
        Me.lblKey.TabIndex = 22
        '
        'lblIssued
        '
        Me.lblIssued.BackColor = System.Drawing.Color.White
        Me.lblIssued.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssued.ForeColor = System.Drawing.Color.Navy
        Me.lblIssued.Location = New System.Drawing.Point(128, 108)
        Me.lblIssued.Name = "lblIssued"
        Me.lblIssued.Size = New System.Drawing.Size(200, 16)
        Me.lblIssued.TabIndex = 21
        '
        'lblExpires
        '
        Me.lblExpires.BackColor = System.Drawing.Color.White
        Me.lblExpires.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpires.ForeColor = System.Drawing.Color.Navy
        Me.lblExpires.Location = New System.Drawing.Point(128, 128)
        Me.lblExpires.Name = "lblExpires"
        Me.lblExpires.Size = New System.Drawing.Size(200, 16)
        Me.lblExpires.TabIndex = 20
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.BackColor = System.Drawing.Color.White
        Me.lblRegisteredTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisteredTo.ForeColor = System.Drawing.Color.Red
        Me.lblRegisteredTo.Location = New System.Drawing.Point(168, 152)
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        Me.lblRegisteredTo.Size = New System.Drawing.Size(336, 16)
        Me.lblRegisteredTo.TabIndex = 19
        '
        'lblEdition
        '
        Me.lblEdition.BackColor = System.Drawing.Color.White
        Me.lblEdition.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdition.ForeColor = System.Drawing.Color.Navy
        Me.lblEdition.Location = New System.Drawing.Point(40, 52)
        Me.lblEdition.Name = "lblEdition"
        Me.lblEdition.Size = New System.Drawing.Size(296, 24)
        Me.lblEdition.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(56, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Users:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(56, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Issued:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(56, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Expires:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(56, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Registered to:"
        '
        'ucLicenseCertificate
        '
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblEdition)
        Me.Controls.Add(Me.lbUsers)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.lblIssued)
        Me.Controls.Add(Me.lblExpires)
        Me.Controls.Add(Me.lblRegisteredTo)
        Me.Controls.Add(Me.pnlCertificate)
        Me.Name = "ucLicenseCertificate"
        Me.Size = New System.Drawing.Size(527, 191)
        Me.ResumeLayout(False)

    End Sub

End Class
