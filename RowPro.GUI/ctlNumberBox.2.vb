' Accepts an integer by letting only digits and backspace be typed. When focus leaves the box, it
' parses the text, clamps it to MinValue..MaxValue and raises Number_Changed if the stored value
' changed. Option Strict Off is needed because the Leave handler reaches Text through the untyped
' sender and assigns text to Integer fields. MinValue and MaxValue are only read on Leave.
Option Strict Off
Option Explicit On 
Public Class ctlNumberBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub

    Private intMinValue As Integer
    Private intMaxValue As Integer
    Private intDefaultValue As Integer
    Private intValue As Integer
    Private intMaxLength As Integer
    Private strToolTip As String
    Public Event Number_Changed(ByVal sender As Object)

    Public Property MinValue() As Integer
        Get
            Return (intMinValue)
        End Get
        Set(ByVal Value As Integer)
            intMinValue = Value
        End Set
    End Property

    Public Property MaxValue() As Integer
        Get
            Return (intMaxValue)
        End Get
        Set(ByVal Value As Integer)
            intMaxValue = Value
            
        End Set
    End Property

    Public Property DefaultValue() As Integer
        Get
            Return (intDefaultValue)
        End Get
        Set(ByVal Value As Integer)
            intDefaultValue = Value
            Me.txtNumber.Text = CStr(Value)
            ' DefaultValue updates both the display and the stored value. Value updates only the
            ' stored field.
            intValue = Value

        End Set
    End Property

    Public Property MaxLength() As Integer
        Get
            Return (intMaxLength)
        End Get
        Set(ByVal Value As Integer)
            intMaxLength = Value
            txtNumber.MaxLength = Value
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return (intValue)
        End Get
        Set(ByVal Value As Integer)
            intValue = Value
        End Set
    End Property

    Public Property ToolTip() As String
        Get
            Return (strToolTip)
        End Get
        Set(ByVal Value As String)
            strToolTip = Value
            Me.tipNumberBox.SetToolTip(Me.txtNumber, Value)
        End Set
    End Property

    ' Validate numeric input from Key Pressed event,
    ' ASCII 8 (back space) is allowed
    Private Sub txtNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumber.KeyPress
        ' Setting Handled discards the character, so a minus sign or decimal point cannot be
        ' typed.
        e.Handled = Not IsNumericKeyPress(e.KeyChar)

    End Sub

    Private Function IsNumericKeyPress(ByVal keyChar As Char)

        If IsNumeric(keyChar) Or keyChar = ControlChars.Back Then
            Return True
        Else
            Return False
        End If
    End Function


    ' Validation occurs when field loses focus
    ' calls set value with newly entered value
    Private Sub txtNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.Leave
        Dim intParsed As Integer
        ' Empty or out-of-Integer-range text restores the last accepted number and keeps focus
        ' without raising the event.
        If Not Integer.TryParse(txtNumber.Text, intParsed) Then
            Beep()
            txtNumber.Text = intValue.ToString()
            Me.txtNumber.Focus()
            Return
        End If
        'If less than MinValue
        If CInt(sender.Text) < intMinValue Then
            Beep()
            sender.Text = intMinValue
            Me.txtNumber.Focus()
            intValue = intMinValue
            RaiseEvent Number_Changed(Me)
            'If more than MaxValue
        ElseIf CInt(sender.Text) > intMaxValue Then
            Beep()
            sender.Text = intMaxValue
            Me.txtNumber.Focus()
            intValue = intMaxValue
            RaiseEvent Number_Changed(Me)

        End If


        ' This handles in-range input. If the stored value is 3 and the user types "7", the value
        ' becomes 7 and the event fires.
        If intValue <> CInt(txtNumber.Text) Then
            intValue = txtNumber.Text
            RaiseEvent Number_Changed(Me)
        End If
    End Sub
    'Make sure drawing area follows control area
    Private Sub ctlNumberBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The text box fills the whole control, so the control's size sets the input area.
        Me.txtNumber.Width = Me.Width
        Me.txtNumber.Height = Me.Height
    End Sub


End Class
