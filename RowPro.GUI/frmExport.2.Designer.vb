Partial Public Class frmExport
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnExportRow As System.Windows.Forms.Button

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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExport))
        Me.OptMe = New System.Windows.Forms.RadioButton
        Me.OptOther = New System.Windows.Forms.RadioButton
        Me.btnExportRow = New System.Windows.Forms.Button
        Me.dlgExport = New System.Windows.Forms.SaveFileDialog
        Me.OptConcept2 = New System.Windows.Forms.RadioButton
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.lblCSVFile = New System.Windows.Forms.Label
        Me.optCSVFile = New System.Windows.Forms.RadioButton
        Me.LblOther = New System.Windows.Forms.Label
        Me.LblConcept2 = New System.Windows.Forms.Label
        Me.LblMe = New System.Windows.Forms.Label
        Me.BtnPassword = New System.Windows.Forms.Button
        Me.BtnC2Id = New System.Windows.Forms.Button
        Me.lblCSVRowingLog = New System.Windows.Forms.Label
        Me.optCSVRowingLog = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'OptMe
        '
        Me.OptMe.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptMe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMe.Location = New System.Drawing.Point(40, 168)
        Me.OptMe.Name = "OptMe"
        Me.OptMe.Size = New System.Drawing.Size(104, 36)
        Me.OptMe.TabIndex = 2
        Me.OptMe.Text = "Myself@Home"
        Me.OptMe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OptOther
        '
        Me.OptOther.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptOther.Location = New System.Drawing.Point(40, 248)
        Me.OptOther.Name = "OptOther"
        Me.OptOther.Size = New System.Drawing.Size(104, 36)
        Me.OptOther.TabIndex = 2
        Me.OptOther.Text = "Someone Else "
        Me.OptOther.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnExportRow
        '
        Me.btnExportRow.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.btnExportRow.BackColor = System.Drawing.Color.Transparent
        Me.btnExportRow.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnExportRow.Enabled = False
        Me.btnExportRow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportRow.Location = New System.Drawing.Point(368, 312)
        Me.btnExportRow.Name = "btnExportRow"
        Me.btnExportRow.Size = New System.Drawing.Size(72, 24)
        Me.btnExportRow.TabIndex = 1
        Me.btnExportRow.Text = "Export"
        '
        'dlgExport
        '
        Me.dlgExport.FileName = "doc1"
        '
        'OptConcept2
        '
        Me.OptConcept2.Appearance = System.Windows.Forms.Appearance.Button
        Me.OptConcept2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptConcept2.Location = New System.Drawing.Point(40, 208)
        Me.OptConcept2.Name = "OptConcept2"
        Me.OptConcept2.Size = New System.Drawing.Size(104, 36)
        Me.OptConcept2.TabIndex = 2
        Me.OptConcept2.Text = "Concept2 "
        Me.OptConcept2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Transparent
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(288, 312)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "Cancel"
        '
        'lblCSVFile
        '
        Me.lblCSVFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCSVFile.Location = New System.Drawing.Point(152, 128)
        Me.lblCSVFile.Name = "lblCSVFile"
        Me.lblCSVFile.Size = New System.Drawing.Size(268, 36)
        Me.lblCSVFile.TabIndex = 7
        Me.lblCSVFile.Text = "Creates an comma seperated text file that you can use to open up in Excel and vie" & _
        "w the raw data."
        Me.lblCSVFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optCSVFile
        '
        Me.optCSVFile.Appearance = System.Windows.Forms.Appearance.Button
        Me.optCSVFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCSVFile.Location = New System.Drawing.Point(40, 128)
        Me.optCSVFile.Name = "optCSVFile"
        Me.optCSVFile.Size = New System.Drawing.Size(104, 36)
        Me.optCSVFile.TabIndex = 6
        Me.optCSVFile.Text = "CSV File"
        Me.optCSVFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblOther
        '
        Me.LblOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblOther.Location = New System.Drawing.Point(152, 248)
        Me.LblOther.Name = "LblOther"
        Me.LblOther.Size = New System.Drawing.Size(268, 36)
        Me.LblOther.TabIndex = 5
        Me.LblOther.Text = "Creates an export file that you can send to someone else so that they can row agai" & _
        "nst it."
        Me.LblOther.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblConcept2
        '
        Me.LblConcept2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblConcept2.Location = New System.Drawing.Point(152, 208)
        Me.LblConcept2.Name = "LblConcept2"
        Me.LblConcept2.Size = New System.Drawing.Size(268, 36)
        Me.LblConcept2.TabIndex = 4
        Me.LblConcept2.Text = "Creates an export file to send to Concept2 to add to your rowing log and the worl" & _
        "d rankings."
        Me.LblConcept2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMe
        '
        Me.LblMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMe.Location = New System.Drawing.Point(152, 168)
        Me.LblMe.Name = "LblMe"
        Me.LblMe.Size = New System.Drawing.Size(268, 36)
        Me.LblMe.TabIndex = 3
        Me.LblMe.Text = "Creates an export file that you can use for backup or to update your rowing log o" & _
        "n another machine"
        Me.LblMe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnPassword
        '
        Me.BtnPassword.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.BtnPassword.BackColor = System.Drawing.Color.Transparent
        Me.BtnPassword.Enabled = False
        Me.BtnPassword.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPassword.Location = New System.Drawing.Point(16, 312)
        Me.BtnPassword.Name = "BtnPassword"
        Me.BtnPassword.Size = New System.Drawing.Size(80, 24)
        Me.BtnPassword.TabIndex = 4
        Me.BtnPassword.Text = "Password "
        '
        'BtnC2Id
        '
        Me.BtnC2Id.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.BtnC2Id.BackColor = System.Drawing.Color.Transparent
        Me.BtnC2Id.Enabled = False
        Me.BtnC2Id.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnC2Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnC2Id.Location = New System.Drawing.Point(104, 312)
        Me.BtnC2Id.Name = "BtnC2Id"
        Me.BtnC2Id.Size = New System.Drawing.Size(80, 24)
        Me.BtnC2Id.TabIndex = 5
        Me.BtnC2Id.Text = "Ranking ID # "
        '
        'lblCSVRowingLog
        '
        Me.lblCSVRowingLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCSVRowingLog.Location = New System.Drawing.Point(152, 48)
        Me.lblCSVRowingLog.Name = "lblCSVRowingLog"
        Me.lblCSVRowingLog.Size = New System.Drawing.Size(268, 36)
        Me.lblCSVRowingLog.TabIndex = 7
        Me.lblCSVRowingLog.Text = "Creates an comma seperated text file that you can use to open up in Excel and vie" & _
        "w the raw data."
        Me.lblCSVRowingLog.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optCSVRowingLog
        '
        Me.optCSVRowingLog.Appearance = System.Windows.Forms.Appearance.Button
        Me.optCSVRowingLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCSVRowingLog.Location = New System.Drawing.Point(40, 48)
        Me.optCSVRowingLog.Name = "optCSVRowingLog"
        Me.optCSVRowingLog.Size = New System.Drawing.Size(104, 36)
        Me.optCSVRowingLog.TabIndex = 6
        Me.optCSVRowingLog.Text = "CSV File"
        Me.optCSVRowingLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 23)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Export Rowing Log to:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Export Selected Row to:"
        '
        'frmExport
        '
        Me.AcceptButton = Me.btnExportRow
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(458, 351)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnC2Id)
        Me.Controls.Add(Me.BtnPassword)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.btnExportRow)
        Me.Controls.Add(Me.OptConcept2)
        Me.Controls.Add(Me.lblCSVFile)
        Me.Controls.Add(Me.optCSVFile)
        Me.Controls.Add(Me.LblOther)
        Me.Controls.Add(Me.LblConcept2)
        Me.Controls.Add(Me.LblMe)
        Me.Controls.Add(Me.OptMe)
        Me.Controls.Add(Me.OptOther)
        Me.Controls.Add(Me.optCSVRowingLog)
        Me.Controls.Add(Me.lblCSVRowingLog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RowPro Export Utility"
        Me.ResumeLayout(False)

    End Sub

End Class
