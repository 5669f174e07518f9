Partial Class frmConnection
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConnection))
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDetails = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.imgProgress = New System.Windows.Forms.ImageList(Me.components)
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.btnTryAgain = New System.Windows.Forms.Button()
        Me.tmrProgress = New System.Timers.Timer()
        CType(Me.tmrProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(8, 8)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(344, 72)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "RowPro is connecting to the Internet."
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(272, 112)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'btnDetails
        '
        Me.btnDetails.Enabled = False
        Me.btnDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetails.Location = New System.Drawing.Point(8, 112)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.TabIndex = 4
        Me.btnDetails.Text = "Details"
        '
        'btnHelp
        '
        Me.btnHelp.Enabled = False
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(88, 112)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        '
        'imgProgress
        '
        Me.imgProgress.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgProgress.ImageSize = New System.Drawing.Size(256, 5)
        Me.imgProgress.ImageStream = CType(resources.GetObject("imgProgress.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProgress.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblProgress
        '
        Me.lblProgress.ImageIndex = 0
        Me.lblProgress.ImageList = Me.imgProgress
        Me.lblProgress.Location = New System.Drawing.Point(24, 80)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(312, 23)
        Me.lblProgress.TabIndex = 6
        '
        'btnTryAgain
        '
        Me.btnTryAgain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTryAgain.Location = New System.Drawing.Point(192, 112)
        Me.btnTryAgain.Name = "btnTryAgain"
        Me.btnTryAgain.TabIndex = 7
        Me.btnTryAgain.Text = "Try Again"
        '
        'tmrProgress
        '
        Me.tmrProgress.SynchronizingObject = Me
        '
        'frmConnection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(354, 144)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnTryAgain)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Internet Connection"
        CType(Me.tmrProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
