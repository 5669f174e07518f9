<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmChat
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

    Friend WithEvents btnUnselectAll As System.Windows.Forms.Button
    Friend WithEvents lsvComputers As System.Windows.Forms.ListView
    Friend WithEvents UserName As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgSmall As System.Windows.Forms.ImageList
    Friend WithEvents chkDoNotDisturb As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmChat))
        Me.txtSendText = New System.Windows.Forms.TextBox()
        Me.txtDialog = New System.Windows.Forms.TextBox()
        Me.btnUnselectAll = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClearHistory = New System.Windows.Forms.Button()
        Me.lsvComputers = New System.Windows.Forms.ListView()
        Me.UserName = New System.Windows.Forms.ColumnHeader()
        Me.imgSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.chkDoNotDisturb = New System.Windows.Forms.CheckBox()
        Me.tmrIdle = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtSendText
        '
        Me.txtSendText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSendText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSendText.Location = New System.Drawing.Point(8, 258)
        Me.txtSendText.Name = "txtSendText"
        Me.txtSendText.Size = New System.Drawing.Size(352, 22)
        Me.txtSendText.TabIndex = 7
        Me.txtSendText.Text = ""
        '
        'txtDialog
        '
        Me.txtDialog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDialog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDialog.Location = New System.Drawing.Point(8, 8)
        Me.txtDialog.Multiline = True
        Me.txtDialog.Name = "txtDialog"
        Me.txtDialog.ReadOnly = True
        Me.txtDialog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDialog.Size = New System.Drawing.Size(352, 212)
        Me.txtDialog.TabIndex = 6
        Me.txtDialog.TabStop = False
        Me.txtDialog.Text = ""
        '
        'btnUnselectAll
        '
        Me.btnUnselectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnselectAll.Location = New System.Drawing.Point(480, 228)
        Me.btnUnselectAll.Name = "btnUnselectAll"
        Me.btnUnselectAll.Size = New System.Drawing.Size(56, 24)
        Me.btnUnselectAll.TabIndex = 11
        Me.btnUnselectAll.Text = "&None"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(456, 258)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "&Close"
        '
        'btnSend
        '
        Me.btnSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.Location = New System.Drawing.Point(368, 258)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(80, 24)
        Me.btnSend.TabIndex = 8
        Me.btnSend.Text = "&Send"
        '
        'btnClearHistory
        '
        Me.btnClearHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearHistory.Location = New System.Drawing.Point(240, 228)
        Me.btnClearHistory.Name = "btnClearHistory"
        Me.btnClearHistory.Size = New System.Drawing.Size(120, 24)
        Me.btnClearHistory.TabIndex = 12
        Me.btnClearHistory.Text = "Clear &History"
        '
        'lsvComputers
        '
        Me.lsvComputers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UserName})
        Me.lsvComputers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvComputers.FullRowSelect = True
        Me.lsvComputers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvComputers.HideSelection = False
        Me.lsvComputers.LabelWrap = False
        Me.lsvComputers.Location = New System.Drawing.Point(368, 8)
        Me.lsvComputers.Name = "lsvComputers"
        Me.lsvComputers.Size = New System.Drawing.Size(168, 212)
        Me.lsvComputers.SmallImageList = Me.imgSmall
        Me.lsvComputers.TabIndex = 13
        Me.lsvComputers.View = System.Windows.Forms.View.SmallIcon
        '
        'UserName
        '
        Me.UserName.Text = "UserName"
        Me.UserName.Width = 146
        '
        'imgSmall
        '
        Me.imgSmall.ImageSize = New System.Drawing.Size(13, 13)
        Me.imgSmall.ImageStream = CType(resources.GetObject("imgSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'chkDoNotDisturb
        '
        Me.chkDoNotDisturb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotDisturb.Location = New System.Drawing.Point(8, 228)
        Me.chkDoNotDisturb.Name = "chkDoNotDisturb"
        Me.chkDoNotDisturb.Size = New System.Drawing.Size(128, 24)
        Me.chkDoNotDisturb.TabIndex = 14
        Me.chkDoNotDisturb.Text = "Do not &disturb"
        '
        'tmrIdle
        '
        Me.tmrIdle.Interval = 1000
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(368, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Select:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.Location = New System.Drawing.Point(416, 228)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(56, 24)
        Me.btnSelectAll.TabIndex = 16
        Me.btnSelectAll.Text = "&All"
        '
        'frmChat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(546, 292)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkDoNotDisturb)
        Me.Controls.Add(Me.lsvComputers)
        Me.Controls.Add(Me.btnClearHistory)
        Me.Controls.Add(Me.btnUnselectAll)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.txtSendText)
        Me.Controls.Add(Me.txtDialog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.Name = "frmChat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "RowPro Chat"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
