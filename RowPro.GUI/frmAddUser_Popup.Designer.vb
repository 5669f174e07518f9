Partial Class frmAddUser_Popup
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents imgAddUser As System.Windows.Forms.ImageList
    Private components As System.ComponentModel.IContainer

    'THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE FORM EDITOR.  DO NOT MODIFY IT
    'USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddUser_Popup))
        Me.imgAddUser = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imgAddUser
        '
        Me.imgAddUser.ImageStream = CType(resources.GetObject("imgAddUser.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAddUser.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAddUser.Images.SetKeyName(0, "")
        '
        'frmAddUser_Popup
        '
        resources.ApplyResources(Me, "$this")
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAddUser_Popup"
        Me.ResumeLayout(False)

    End Sub

End Class
