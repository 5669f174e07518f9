' Shows a borderless add-user popup drawn from the first image in imgAddUser, resizing the form to
' that image on each paint; magenta is both back colour and transparency key, so magenta areas
' show through.
Option Strict On
Option Explicit On 

Public Class frmAddUser_Popup

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " My Methods "
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim img As Image
        Dim p As System.Drawing.Point

        img = imgAddUser.Images(0)
        p = New Point(0, 0)
        Me.Width = img.Width
        Me.Height = img.Height

        e.Graphics.DrawImage(img, p)

    End Sub
#End Region

    Private Sub fDisplay_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.BackColor = Color.Magenta
        Me.TransparencyKey = Me.BackColor


    End Sub
End Class
