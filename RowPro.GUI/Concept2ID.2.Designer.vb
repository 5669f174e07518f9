Partial Class Concept2ID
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
  Friend WithEvents btnExportRow As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Concept2ID))
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.btnExportRow = New System.Windows.Forms.Button
        Me.TxtUserId = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.llbForgotID = New System.Windows.Forms.LinkLabel
        Me.llbNoID = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.BtnCancel.BackColor = System.Drawing.Color.Transparent
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(304, 40)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "Cancel"
        '
        'btnExportRow
        '
        Me.btnExportRow.BackColor = System.Drawing.Color.Transparent
        Me.btnExportRow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportRow.Location = New System.Drawing.Point(304, 8)
        Me.btnExportRow.Name = "btnExportRow"
        Me.btnExportRow.Size = New System.Drawing.Size(72, 24)
        Me.btnExportRow.TabIndex = 2
        Me.btnExportRow.Text = "OK"
        '
        'TxtUserId
        '
        Me.TxtUserId.Location = New System.Drawing.Point(176, 96)
        Me.TxtUserId.MaxLength = 20
        Me.TxtUserId.Name = "TxtUserId"
        Me.TxtUserId.TabIndex = 5
        Me.TxtUserId.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Your Concept2 Ranking ID #"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(288, 64)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Please enter your Concept2 Ranking ID # as listed in the Profile Settings area of " & _
        "your Concept2 on-line logbook.  This is required so that Concept2 knows which log" & _
        "book to use when adding your Rowfile."
        '
        'llbForgotID
        '
        Me.llbForgotID.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llbForgotID.Location = New System.Drawing.Point(176, 136)
        Me.llbForgotID.Name = "llbForgotID"
        Me.llbForgotID.Size = New System.Drawing.Size(184, 16)
        Me.llbForgotID.TabIndex = 8
        Me.llbForgotID.TabStop = True
        Me.llbForgotID.Text = "Forgotten your Ranking ID #?"
        '
        'llbNoID
        '
        Me.llbNoID.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llbNoID.Location = New System.Drawing.Point(176, 120)
        Me.llbNoID.Name = "llbNoID"
        Me.llbNoID.Size = New System.Drawing.Size(184, 16)
        Me.llbNoID.TabIndex = 9
        Me.llbNoID.TabStop = True
        Me.llbNoID.Text = "Don't Have a Ranking ID #?"
        '
        'Concept2ID
        '
        Me.AcceptButton = Me.btnExportRow
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(386, 166)
        Me.ControlBox = False
        Me.Controls.Add(Me.llbNoID)
        Me.Controls.Add(Me.llbForgotID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtUserId)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.btnExportRow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Concept2ID"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Concept2 Ranking ID #"
        Me.ResumeLayout(False)

    End Sub

End Class
