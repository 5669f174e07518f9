<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNotes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNotes))
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtItem1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtItem2 = New System.Windows.Forms.TextBox
        Me.TxtItem3 = New System.Windows.Forms.TextBox
        Me.BtnClear = New System.Windows.Forms.Button
        Me.chkItem4 = New System.Windows.Forms.CheckBox
        Me.TxtItem5 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(8, 8)
        Me.TxtNotes.MaxLength = 250
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(388, 148)
        Me.TxtNotes.TabIndex = 0
        Me.TxtNotes.Text = ""
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(316, 232)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "Close"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Lactate"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtItem1
        '
        Me.TxtItem1.Location = New System.Drawing.Point(60, 166)
        Me.TxtItem1.MaxLength = 250
        Me.TxtItem1.Name = "TxtItem1"
        Me.TxtItem1.Size = New System.Drawing.Size(60, 20)
        Me.TxtItem1.TabIndex = 14
        Me.TxtItem1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(136, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Temperature"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(280, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Humidity"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtItem2
        '
        Me.TxtItem2.Location = New System.Drawing.Point(208, 166)
        Me.TxtItem2.MaxLength = 250
        Me.TxtItem2.Name = "TxtItem2"
        Me.TxtItem2.Size = New System.Drawing.Size(60, 20)
        Me.TxtItem2.TabIndex = 17
        Me.TxtItem2.Text = ""
        '
        'TxtItem3
        '
        Me.TxtItem3.Location = New System.Drawing.Point(336, 166)
        Me.TxtItem3.MaxLength = 250
        Me.TxtItem3.Name = "TxtItem3"
        Me.TxtItem3.Size = New System.Drawing.Size(60, 20)
        Me.TxtItem3.TabIndex = 18
        Me.TxtItem3.Text = ""
        '
        'BtnClear
        '
        Me.BtnClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClear.Location = New System.Drawing.Point(228, 232)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(80, 24)
        Me.BtnClear.TabIndex = 19
        Me.BtnClear.Text = "Clear"
        '
        'chkItem4
        '
        Me.chkItem4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkItem4.Location = New System.Drawing.Point(18, 200)
        Me.chkItem4.Name = "chkItem4"
        Me.chkItem4.Size = New System.Drawing.Size(56, 24)
        Me.chkItem4.TabIndex = 20
        Me.chkItem4.Text = "Slide"
        Me.chkItem4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtItem5
        '
        Me.TxtItem5.Location = New System.Drawing.Point(208, 200)
        Me.TxtItem5.MaxLength = 250
        Me.TxtItem5.Name = "TxtItem5"
        Me.TxtItem5.Size = New System.Drawing.Size(190, 20)
        Me.TxtItem5.TabIndex = 22
        Me.TxtItem5.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(116, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "User Reference"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmNotes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(404, 263)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TxtItem5, Me.Label4, Me.chkItem4, Me.BtnClear, Me.TxtItem3, Me.TxtItem2, Me.TxtItem1, Me.TxtNotes, Me.Label3, Me.Label2, Me.Label1, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Notes"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
