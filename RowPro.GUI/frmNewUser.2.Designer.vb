<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNewUser
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNewUser))
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.lblFirstNames = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblSurname = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtFirstNames = New System.Windows.Forms.TextBox()
        Me.rdbNewRowProUser = New System.Windows.Forms.RadioButton()
        Me.rdbFromC2Logbook = New System.Windows.Forms.RadioButton()
        Me.comLogbookUsers = New System.Windows.Forms.ComboBox()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.pnlName.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSurname
        '
        Me.txtSurname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurname.Location = New System.Drawing.Point(208, 88)
        Me.txtSurname.MaxLength = 40
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(208, 23)
        Me.txtSurname.TabIndex = 1
        Me.txtSurname.Text = ""
        '
        'lblFirstNames
        '
        Me.lblFirstNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstNames.Location = New System.Drawing.Point(112, 48)
        Me.lblFirstNames.Name = "lblFirstNames"
        Me.lblFirstNames.Size = New System.Drawing.Size(96, 20)
        Me.lblFirstNames.TabIndex = 2
        Me.lblFirstNames.Text = "First Name:"
        Me.lblFirstNames.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(448, 48)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'lblSurname
        '
        Me.lblSurname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSurname.Location = New System.Drawing.Point(112, 88)
        Me.lblSurname.Name = "lblSurname"
        Me.lblSurname.Size = New System.Drawing.Size(96, 20)
        Me.lblSurname.TabIndex = 2
        Me.lblSurname.Text = "Surname:"
        Me.lblSurname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(448, 88)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'txtFirstNames
        '
        Me.txtFirstNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstNames.Location = New System.Drawing.Point(208, 48)
        Me.txtFirstNames.MaxLength = 40
        Me.txtFirstNames.Name = "txtFirstNames"
        Me.txtFirstNames.Size = New System.Drawing.Size(208, 23)
        Me.txtFirstNames.TabIndex = 0
        Me.txtFirstNames.Text = ""
        '
        'rdbNewRowProUser
        '
        Me.rdbNewRowProUser.Checked = True
        Me.rdbNewRowProUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbNewRowProUser.Location = New System.Drawing.Point(8, 48)
        Me.rdbNewRowProUser.Name = "rdbNewRowProUser"
        Me.rdbNewRowProUser.Size = New System.Drawing.Size(144, 20)
        Me.rdbNewRowProUser.TabIndex = 25
        Me.rdbNewRowProUser.TabStop = True
        Me.rdbNewRowProUser.Text = "New User:"
        '
        'rdbFromC2Logbook
        '
        Me.rdbFromC2Logbook.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFromC2Logbook.Location = New System.Drawing.Point(8, 16)
        Me.rdbFromC2Logbook.Name = "rdbFromC2Logbook"
        Me.rdbFromC2Logbook.Size = New System.Drawing.Size(160, 20)
        Me.rdbFromC2Logbook.TabIndex = 24
        Me.rdbFromC2Logbook.Text = "From Logbook:"
        '
        'comLogbookUsers
        '
        Me.comLogbookUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comLogbookUsers.DropDownWidth = 240
        Me.comLogbookUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comLogbookUsers.Location = New System.Drawing.Point(136, 16)
        Me.comLogbookUsers.Name = "comLogbookUsers"
        Me.comLogbookUsers.Size = New System.Drawing.Size(280, 24)
        Me.comLogbookUsers.TabIndex = 26
        Me.comLogbookUsers.Visible = False
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.btnCancel)
        Me.pnlName.Controls.Add(Me.lblSurname)
        Me.pnlName.Controls.Add(Me.btnOK)
        Me.pnlName.Controls.Add(Me.lblFirstNames)
        Me.pnlName.Controls.Add(Me.txtSurname)
        Me.pnlName.Controls.Add(Me.comLogbookUsers)
        Me.pnlName.Controls.Add(Me.rdbFromC2Logbook)
        Me.pnlName.Controls.Add(Me.rdbNewRowProUser)
        Me.pnlName.Controls.Add(Me.txtFirstNames)
        Me.pnlName.Location = New System.Drawing.Point(0, 0)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(552, 128)
        Me.pnlName.TabIndex = 27
        '
        'frmNewUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(554, 128)
        Me.Controls.Add(Me.pnlName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewUser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter New User Details"
        Me.pnlName.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
#End Region
End Class
