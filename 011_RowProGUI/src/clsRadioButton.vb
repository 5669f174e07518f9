Public Class clsRadioButton

    Private intColour As Integer = &HFFFF0000

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region " Public Class Properties "
    Public Property Colour() As Integer
        Get
            Return intColour
        End Get

        Set(ByVal Value As Integer)
            intColour = Value
        End Set
    End Property

#End Region

#Region " Private Class Methods "
    Private Sub clsRadioButton_Paint(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Get the size of one 3D border.
        Dim objColour As Color = Drawing.Color.FromArgb(intColour)
        Dim objRect As New Rectangle(4, e.ClipRectangle.Top + 4, e.ClipRectangle.Height - 9, e.ClipRectangle.Height - 9)

        e.Graphics.DrawRectangle(New Pen(objColour), objRect)

        ' Fill the body so the user can see it changed
        e.Graphics.FillRectangle(New SolidBrush(objColour), objRect)

        objRect.Inflate(1, 1)
        e.Graphics.DrawRectangle(System.Drawing.Pens.Gray, objRect)

        ' Draw a raised border.
        ControlPaint.DrawBorder(e.Graphics, e.ClipRectangle, _
            Color.FromName("Control"), ButtonBorderStyle.Solid)
    End Sub
#End Region

#Region " Protected Class Methods "
    Protected Overrides Sub OnCheckedChanged(ByVal e As System.EventArgs)

        If Checked Then Me.Parent.Hide()
    End Sub
#End Region

End Class
