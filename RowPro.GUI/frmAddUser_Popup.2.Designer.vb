Partial Public Class frmAddUser_Popup
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAddUser_Popup))
        Me.imgAddUser = New System.Windows.Forms.ImageList(Me.components)
        '
        'imgAddUser
        '
        Me.imgAddUser.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgAddUser.ImageSize = New System.Drawing.Size(223, 52)
        Me.imgAddUser.ImageStream = CType(resources.GetObject("imgAddUser.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAddUser.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmAddUser_Popup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddUser_Popup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmAddUser_Popup"
        Me.TopMost = True

    End Sub

#End Region

End Class
