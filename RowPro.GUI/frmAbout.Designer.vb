<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits Controls.Template

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtAbout As System.Windows.Forms.TextBox
    Friend WithEvents lblBuild As System.Windows.Forms.Label
    Friend WithEvents lblEdition As System.Windows.Forms.Label
    Friend WithEvents lblLicence As System.Windows.Forms.Label
    Friend WithEvents lblVersionHeader As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.txtAbout = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblBuild = New System.Windows.Forms.Label
        Me.lblEdition = New System.Windows.Forms.Label
        Me.lblLicence = New System.Windows.Forms.Label
        Me.lblVersionHeader = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLogo
        '
        Me.picLogo.AccessibleDescription = Nothing
        Me.picLogo.AccessibleName = Nothing
        resources.ApplyResources(Me.picLogo, "picLogo")
        Me.picLogo.BackgroundImage = Nothing
        Me.picLogo.Font = Nothing
        Me.picLogo.ImageLocation = Nothing
        Me.picLogo.Name = "picLogo"
        Me.picLogo.TabStop = False
        '
        'txtAbout
        '
        Me.txtAbout.AccessibleDescription = Nothing
        Me.txtAbout.AccessibleName = Nothing
        resources.ApplyResources(Me.txtAbout, "txtAbout")
        Me.txtAbout.BackColor = System.Drawing.SystemColors.Control
        Me.txtAbout.BackgroundImage = Nothing
        Me.txtAbout.Name = "txtAbout"
        Me.txtAbout.ReadOnly = True
        Me.txtAbout.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = Nothing
        Me.btnOK.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackgroundImage = Nothing
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblBuild
        '
        Me.lblBuild.AccessibleDescription = Nothing
        Me.lblBuild.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBuild, "lblBuild")
        Me.lblBuild.BackColor = System.Drawing.Color.Transparent
        Me.lblBuild.Name = "lblBuild"
        '
        'lblEdition
        '
        Me.lblEdition.AccessibleDescription = Nothing
        Me.lblEdition.AccessibleName = Nothing
        resources.ApplyResources(Me.lblEdition, "lblEdition")
        Me.lblEdition.BackColor = System.Drawing.Color.Transparent
        Me.lblEdition.Name = "lblEdition"
        '
        'lblLicence
        '
        Me.lblLicence.AccessibleDescription = Nothing
        Me.lblLicence.AccessibleName = Nothing
        resources.ApplyResources(Me.lblLicence, "lblLicence")
        Me.lblLicence.BackColor = System.Drawing.Color.Transparent
        Me.lblLicence.Name = "lblLicence"
        '
        'lblVersionHeader
        '
        Me.lblVersionHeader.AccessibleDescription = Nothing
        Me.lblVersionHeader.AccessibleName = Nothing
        resources.ApplyResources(Me.lblVersionHeader, "lblVersionHeader")
        Me.lblVersionHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblVersionHeader.Name = "lblVersionHeader"
        '
        'lblVersion
        '
        Me.lblVersion.AccessibleDescription = Nothing
        Me.lblVersion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Name = "lblVersion"
        '
        'frmAbout
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.lblLicence)
        Me.Controls.Add(Me.lblEdition)
        Me.Controls.Add(Me.lblBuild)
        Me.Controls.Add(Me.lblVersionHeader)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtAbout)
        Me.Controls.Add(Me.picLogo)
        Me.Font = Nothing
        Me.Name = "frmAbout"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
