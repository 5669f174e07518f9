''' <summary>
''' Integer entry box that accepts digit keystrokes, then on leaving the field checks the text
''' against MinValue and MaxValue. It keeps the accepted number in Value and raises Number_Changed
''' whenever that number changes through typing. DefaultValue sets both the shown text and Value,
''' while the Value setter changes only the stored number and leaves the text as it is.
''' </summary>
Public Class ctlNumberBox
    Inherits System.Windows.Forms.UserControl

#Region " Methods "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region


#Region " Events "
    Public Event Number_Changed(ByVal sender As Object)

    Private Sub txtNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumber.KeyPress
        ' Setting Handled to True discards the key, so only characters IsNumeric accepts and
        ' Backspace reach the text box.
        e.Handled = Not IsNumericKeyPress(e.KeyChar)
    End Sub

    Private Function IsNumericKeyPress(ByVal keyChar As Char) As Object
        Select Case True
            Case IsNumeric(keyChar) Or keyChar = ControlChars.Back
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Sub txtNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.Leave
        Dim intParsed As Integer
        ' Text that does not parse, such as an empty box or digits beyond the Integer range, is
        ' replaced with the last accepted value and focus returns to the box without raising an
        ' event.
        If Not Integer.TryParse(txtNumber.Text, intParsed) Then
            Beep()
            txtNumber.Text = intValue.ToString()
            txtNumber.Focus()
            Return
        End If
        ' Out-of-range numbers are clamped and reported; with MinValue 1 and MaxValue 10, typing
        ' 25 shows 10, sets Value to 10 and raises Number_Changed once.
        If CInt(sender.Text) < intMinValue Then
            Beep()
            sender.Text = intMinValue
            txtNumber.Focus()
            intValue = intMinValue
            RaiseEvent Number_Changed(Me)
        ElseIf CInt(sender.Text) > intMaxValue Then
            Beep()
            sender.Text = intMaxValue
            txtNumber.Focus()
            intValue = intMaxValue
            RaiseEvent Number_Changed(Me)
        End If
        ' After clamping, the text already equals intValue, so this check raises the event only
        ' for an in-range number that differs from the previous Value, such as 5 after 3.
        If intValue <> CInt(txtNumber.Text) Then
            intValue = CInt(txtNumber.Text)
            RaiseEvent Number_Changed(Me)
        End If
    End Sub

    Private Sub ctlNumberBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        txtNumber.Width = Me.Width
        txtNumber.Height = Me.Height
    End Sub
#End Region

#Region " Properties "
    Private intMinValue As Integer
    Public Property MinValue() As Integer
        Get
            Return intMinValue
        End Get
        Set(ByVal Value As Integer)
            intMinValue = Value
        End Set
    End Property


    Private intMaxValue As Integer
    Public Property MaxValue() As Integer
        Get
            Return intMaxValue
        End Get
        Set(ByVal Value As Integer)
            intMaxValue = Value
        End Set
    End Property

    Private intDefaultValue As Integer

    Public Property DefaultValue() As Integer
        Get
            Return intDefaultValue
        End Get
        Set(ByVal Value As Integer)
            intDefaultValue = Value
            ' DefaultValue also becomes the current Value and the shown text, and raises no
            ' Number_Changed.
            txtNumber.Text = Value.ToString()
            intValue = Value
        End Set
    End Property

    Private intMaxLength As Integer
    Public Property MaxLength() As Integer
        Get
            Return intMaxLength
        End Get
        Set(ByVal Value As Integer)
            intMaxLength = Value
            txtNumber.MaxLength = Value
        End Set
    End Property

    Private intValue As Integer
    Public Property Value() As Integer
        Get
            Return intValue
        End Get
        Set(ByVal Value As Integer)
            ' Only the stored number changes here; the text box keeps its old text until
            ' DefaultValue is set or the user edits it.
            intValue = Value
        End Set
    End Property

    Private strToolTip As String

    Public Property ToolTip() As String
        Get
            Return strToolTip
        End Get
        Set(ByVal Value As String)
            strToolTip = Value
            ' The tip is attached to the inner text box, which covers the whole control after
            ' every resize.
            tipNumberBox.SetToolTip(txtNumber, Value)
        End Set
    End Property

#End Region

End Class
