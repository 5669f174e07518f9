Partial Public Class frmRowingLogEntries
	Inherits System.Windows.Forms.Form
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
	Private components As System.ComponentModel.Container
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents dgrRowingLogEntries As System.Windows.Forms.DataGrid
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRowingLogEntries))
		Me.btnClose = New System.Windows.Forms.Button
		Me.dgrRowingLogEntries = New System.Windows.Forms.DataGrid
		CType(Me.dgrRowingLogEntries, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'btnClose
		'
		Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnClose.Location = New System.Drawing.Point(536, 384)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(96, 24)
		Me.btnClose.TabIndex = 1
		Me.btnClose.Text = "Close"
		'
		'dgrRowingLogEntries
		'
		Me.dgrRowingLogEntries.AllowSorting = False
		Me.dgrRowingLogEntries.CaptionText = "Rowed on Monday 2 July 2001"
		Me.dgrRowingLogEntries.DataMember = ""
		Me.dgrRowingLogEntries.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.dgrRowingLogEntries.Location = New System.Drawing.Point(16, 16)
		Me.dgrRowingLogEntries.Name = "dgrRowingLogEntries"
		Me.dgrRowingLogEntries.Size = New System.Drawing.Size(616, 352)
		Me.dgrRowingLogEntries.TabIndex = 2
		'
		'frmRowingLogEntries
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.btnClose
		Me.ClientSize = New System.Drawing.Size(662, 435)
		Me.Controls.Add(Me.dgrRowingLogEntries)
		Me.Controls.Add(Me.btnClose)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.HelpButton = True
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmRowingLogEntries"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Rowing Log Entries"
		CType(Me.dgrRowingLogEntries, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
