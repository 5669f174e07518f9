Partial Public Class frmCheckList
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.Container

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents txtCheckList As System.Windows.Forms.TextBox
	Friend WithEvents chkUseCheckList As System.Windows.Forms.CheckBox

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.txtCheckList = New System.Windows.Forms.TextBox
		Me.lblPrompt = New System.Windows.Forms.Label
		Me.btnOK = New System.Windows.Forms.Button
		Me.chkUseCheckList = New System.Windows.Forms.CheckBox
		Me.SuspendLayout()
		'
		'txtCheckList
		'
		Me.txtCheckList.BackColor = System.Drawing.Color.Snow
		Me.txtCheckList.Font = New System.Drawing.Font("Microsoft Sans Serif", 11, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCheckList.Location = New System.Drawing.Point(16, 40)
		Me.txtCheckList.Multiline = True
		Me.txtCheckList.Name = "txtCheckList"
		Me.txtCheckList.ReadOnly = True
		Me.txtCheckList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtCheckList.Size = New System.Drawing.Size(312, 200)
		Me.txtCheckList.TabIndex = 3
		Me.txtCheckList.Text = ""
		'
		'lblPrompt
		'
		Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPrompt.Location = New System.Drawing.Point(16, 16)
		Me.lblPrompt.Name = "lblPrompt"
		Me.lblPrompt.Size = New System.Drawing.Size(320, 24)
		Me.lblPrompt.TabIndex = 2
		Me.lblPrompt.Text = "Check List:"
		'
		'btnOK
		'
		Me.btnOK.BackColor = System.Drawing.Color.Green
		Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnOK.ForeColor = System.Drawing.SystemColors.Window
		Me.btnOK.Location = New System.Drawing.Point(216, 256)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(112, 40)
		Me.btnOK.TabIndex = 1
		Me.btnOK.Text = "OK "
		'
		'chkUseCheckList
		'
		Me.chkUseCheckList.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkUseCheckList.Font = New System.Drawing.Font("Microsoft Sans Serif", 11, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUseCheckList.Location = New System.Drawing.Point(16, 256)
		Me.chkUseCheckList.Name = "chkUseCheckList"
		Me.chkUseCheckList.Size = New System.Drawing.Size(176, 40)
		Me.chkUseCheckList.TabIndex = 27
		Me.chkUseCheckList.Text = "Don't show this again:"
		'
		'frmCheckList
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(344, 310)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkUseCheckList, Me.btnOK, Me.txtCheckList, Me.lblPrompt})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCheckList"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Personalized Check List"
		Me.TopMost = True
		Me.ResumeLayout(False)

	End Sub

End Class
