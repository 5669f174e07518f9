Partial Class frmConnection
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents imgProgress As System.Windows.Forms.ImageList
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents tmrProgress As System.Timers.Timer
    Friend WithEvents btnTryAgain As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnDetails As System.Windows.Forms.Button
    Friend WithEvents bgwConnection As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnection))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.imgProgress = New System.Windows.Forms.ImageList(Me.components)
        Me.lblProgress = New System.Windows.Forms.Label
        Me.tmrProgress = New System.Timers.Timer
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnDetails = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnTryAgain = New System.Windows.Forms.Button
        Me.bgwConnection = New System.ComponentModel.BackgroundWorker
        CType(Me.tmrProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'imgProgress
        '
        Me.imgProgress.ImageStream = CType(resources.GetObject("imgProgress.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProgress.TransparentColor = System.Drawing.Color.Transparent
        Me.imgProgress.Images.SetKeyName(0, "")
        Me.imgProgress.Images.SetKeyName(1, "")
        Me.imgProgress.Images.SetKeyName(2, "")
        Me.imgProgress.Images.SetKeyName(3, "")
        Me.imgProgress.Images.SetKeyName(4, "")
        Me.imgProgress.Images.SetKeyName(5, "")
        Me.imgProgress.Images.SetKeyName(6, "")
        Me.imgProgress.Images.SetKeyName(7, "")
        Me.imgProgress.Images.SetKeyName(8, "")
        Me.imgProgress.Images.SetKeyName(9, "")
        Me.imgProgress.Images.SetKeyName(10, "")
        Me.imgProgress.Images.SetKeyName(11, "")
        Me.imgProgress.Images.SetKeyName(12, "")
        Me.imgProgress.Images.SetKeyName(13, "")
        Me.imgProgress.Images.SetKeyName(14, "")
        Me.imgProgress.Images.SetKeyName(15, "")
        '
        'lblProgress
        '
        resources.ApplyResources(Me.lblProgress, "lblProgress")
        Me.lblProgress.ImageList = Me.imgProgress
        Me.lblProgress.Name = "lblProgress"
        '
        'tmrProgress
        '
        Me.tmrProgress.SynchronizingObject = Me
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDetails
        '
        resources.ApplyResources(Me.btnDetails, "btnDetails")
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnTryAgain
        '
        resources.ApplyResources(Me.btnTryAgain, "btnTryAgain")
        Me.btnTryAgain.Name = "btnTryAgain"
        Me.btnTryAgain.UseVisualStyleBackColor = True
        '
        'bgwConnection
        '
        Me.bgwConnection.WorkerSupportsCancellation = True
        '
        'frmConnection
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnTryAgain)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmConnection"
        CType(Me.tmrProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
