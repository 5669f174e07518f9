Option Strict On

''' <summary>
''' Draws the first image of imgAddUser at the form's top-left corner, sizes the form to that image
''' and hides its background; a click closes it through clsUser.CloseAddUserPopup.
''' </summary>
Public Class frmAddUser_Popup

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Image As System.Drawing.Image
        Dim Origin As System.Drawing.Point

        Image = imgAddUser.Images.Item(0)
        Origin = New System.Drawing.Point(0, 0)
        ' The form is resized to the image's size on each paint.
        Width = Image.Width
        Height = Image.Height
        e.Graphics.DrawImage(Image, Origin)
    End Sub

    Private Sub frmAddUser_Popup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        clsUser.CloseAddUserPopup()
    End Sub

    Private Sub fDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = Color.Magenta
        ' Magenta areas, including any magenta pixels in the image, become see-through.
        TransparencyKey = BackColor
    End Sub

End Class
