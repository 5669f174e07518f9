Partial Class frmResPrompt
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmResPrompt))
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.rtbPrompt = New System.Windows.Forms.RichTextBox()
        Me.chkShowAgain = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        Me.lblPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.Location = New System.Drawing.Point(8, 16)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(368, 216)
        Me.lblPrompt.TabIndex = 4
        Me.lblPrompt.Text = "If you wish to save the stroke data from this row so you can row against it in th" & _
        "e future then select Save Strokes.  Otherwise click OK or press ENTER when you a" & _
        "re ready to start your warm down."
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(264, 248)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(112, 40)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK "
        '
        'btnSettings
        '
        Me.btnSettings.BackColor = System.Drawing.SystemColors.Control
        Me.btnSettings.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettings.ForeColor = System.Drawing.Color.Black
        Me.btnSettings.Location = New System.Drawing.Point(144, 248)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(112, 40)
        Me.btnSettings.TabIndex = 6
        Me.btnSettings.Text = "Settings... "
        '
        'rtbPrompt
        '
        Me.rtbPrompt.BackColor = System.Drawing.Color.White
        Me.rtbPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbPrompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbPrompt.DetectUrls = False
        Me.rtbPrompt.Location = New System.Drawing.Point(8, 8)
        Me.rtbPrompt.Name = "rtbPrompt"
        Me.rtbPrompt.ReadOnly = True
        Me.rtbPrompt.Size = New System.Drawing.Size(368, 224)
        Me.rtbPrompt.TabIndex = 9
        Me.rtbPrompt.Text = ""
        Me.rtbPrompt.Visible = False
        '
        'chkShowAgain
        '
        Me.chkShowAgain.Location = New System.Drawing.Point(8, 256)
        Me.chkShowAgain.Name = "chkShowAgain"
        Me.chkShowAgain.Size = New System.Drawing.Size(376, 40)
        Me.chkShowAgain.TabIndex = 10
        Me.chkShowAgain.Text = "Show me again"
        Me.chkShowAgain.Visible = False
        '
        'frmResPrompt
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(386, 303)
        Me.Controls.Add(Me.rtbPrompt)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.chkShowAgain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResPrompt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmResPrompt"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
