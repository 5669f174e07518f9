Partial Class frmImport
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmImport))
		Me.dlgImport = New System.Windows.Forms.OpenFileDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblRowFile = New System.Windows.Forms.Label
        Me.optRowFile = New System.Windows.Forms.RadioButton
        Me.LbleRowWorkout = New System.Windows.Forms.Label
        Me.opteRowWorkout = New System.Windows.Forms.RadioButton
        Me.optRestoreDB = New System.Windows.Forms.RadioButton
        Me.lblRestoreDB = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 24)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Import Rows from:"
        '
        'lblRowFile
        '
        Me.lblRowFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRowFile.Location = New System.Drawing.Point(152, 48)
        Me.lblRowFile.Name = "lblRowFile"
        Me.lblRowFile.Size = New System.Drawing.Size(268, 36)
        Me.lblRowFile.TabIndex = 15
        Me.lblRowFile.Text = "Imports a row into your Rowing Log from a valid RowPro RowFile."
        Me.lblRowFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optRowFile
        '
        Me.optRowFile.Appearance = System.Windows.Forms.Appearance.Button
        Me.optRowFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRowFile.Location = New System.Drawing.Point(40, 48)
        Me.optRowFile.Name = "optRowFile"
        Me.optRowFile.Size = New System.Drawing.Size(104, 36)
        Me.optRowFile.TabIndex = 13
        Me.optRowFile.TabStop = True
        Me.optRowFile.Tag = "1"
        Me.optRowFile.Text = "RowFile"
        Me.optRowFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbleRowWorkout
        '
        Me.LbleRowWorkout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbleRowWorkout.Location = New System.Drawing.Point(152, 88)
        Me.LbleRowWorkout.Name = "LbleRowWorkout"
        Me.LbleRowWorkout.Size = New System.Drawing.Size(268, 36)
        Me.LbleRowWorkout.TabIndex = 11
        Me.LbleRowWorkout.Text = "Imports a row into your Rowing Log from a valid eRow Workout file."
        Me.LbleRowWorkout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'opteRowWorkout
        '
        Me.opteRowWorkout.Appearance = System.Windows.Forms.Appearance.Button
        Me.opteRowWorkout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opteRowWorkout.Location = New System.Drawing.Point(40, 88)
        Me.opteRowWorkout.Name = "opteRowWorkout"
        Me.opteRowWorkout.Size = New System.Drawing.Size(104, 36)
        Me.opteRowWorkout.TabIndex = 10
        Me.opteRowWorkout.TabStop = True
        Me.opteRowWorkout.Tag = "2"
        Me.opteRowWorkout.Text = "eRow Workout"
        Me.opteRowWorkout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optRestoreDB
        '
        Me.optRestoreDB.Appearance = System.Windows.Forms.Appearance.Button
        Me.optRestoreDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRestoreDB.Location = New System.Drawing.Point(40, 168)
        Me.optRestoreDB.Name = "optRestoreDB"
        Me.optRestoreDB.Size = New System.Drawing.Size(104, 36)
        Me.optRestoreDB.TabIndex = 12
        Me.optRestoreDB.TabStop = True
        Me.optRestoreDB.Tag = "3"
        Me.optRestoreDB.Text = "Restore"
        Me.optRestoreDB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRestoreDB
        '
        Me.lblRestoreDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRestoreDB.Location = New System.Drawing.Point(152, 168)
        Me.lblRestoreDB.Name = "lblRestoreDB"
        Me.lblRestoreDB.Size = New System.Drawing.Size(268, 36)
        Me.lblRestoreDB.TabIndex = 14
        Me.lblRestoreDB.Text = "Restores a previous RowPro or Concept2 Logbook database. OVERWRITES the current d" & _
            "atabase!"
        Me.lblRestoreDB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Transparent
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(288, 232)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "Cancel"
        '
        'btnImport
        '
        Me.btnImport.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnImport.Enabled = False
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Location = New System.Drawing.Point(368, 232)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 4
        Me.btnImport.Text = "Import"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 24)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Import Database:"
        '
        'frmImport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(458, 270)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblRowFile)
        Me.Controls.Add(Me.optRowFile)
        Me.Controls.Add(Me.LbleRowWorkout)
        Me.Controls.Add(Me.opteRowWorkout)
        Me.Controls.Add(Me.optRestoreDB)
        Me.Controls.Add(Me.lblRestoreDB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RowPro Import Utility"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
