Partial Public Class ctlTimePicker

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Module Variables "

#End Region

#Region " Properties "

    Public WriteOnly Property DefaultTime() As Integer
        Set(ByVal Value As Integer)
            intDefaultTime = Value
        End Set
    End Property
    Public WriteOnly Property MinTime() As Integer
        Set(ByVal Value As Integer)
            intMinTime = Value
        End Set
    End Property
    Public WriteOnly Property MaxTime() As Integer
        Set(ByVal Value As Integer)
            intMaxTime = Value
        End Set
    End Property

    Public Property Time() As Integer
        Get
            Return intTime
        End Get
        Set(ByVal Value As Integer)
            ' Setting Time does not check the limits, but it does update the display.
            intTime = Value
            txtDisplay.Text = GetTimeString(intTime)
        End Set
    End Property

#End Region

#Region " Form Events "

    ''' <summary>
    ''' MinTime, MaxTime and DefaultTime must be set before Load, because the tooltip text quotes
    ''' them only once here.
    ''' </summary>
    Private Sub ctlTimePicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set up tool tip strings
        Dim strTooltip As String = "The time is shown in MM:SS format. Use the Drop Down arrow" & ControlChars.CrLf & _
        "to get a short list of common times. Otherwise, type in a" & ControlChars.CrLf & _
        "time string (see the examples below):" & ControlChars.CrLf & ControlChars.CrLf & _
        " - type 030  for  0:30" & ControlChars.CrLf & _
        " - type 6    for  6:00" & ControlChars.CrLf & _
        " - type 10   for 10:00" & ControlChars.CrLf & _
        " - type 120  for  1:20" & ControlChars.CrLf & _
        " - type 3520 for 35:20" & ControlChars.CrLf & ControlChars.CrLf & _
        "The time must be between " & GetTimeString(intMinTime) & " and " & GetTimeString(intMaxTime) & _
        " (default " & GetTimeString(intDefaultTime) & ")."
        tipTime.SetToolTip(Me.comDropDown, strTooltip)
        tipTime.SetToolTip(Me.txtDisplay, strTooltip)

        'Set up combo box width
        comDropDown.Width = Me.Width
        ' The text box covers the combo's text area but leaves 24 pixels at the right for the
        ' drop-down arrow.
        txtDisplay.Width = Me.Width - 24

        'Add items to the combo box
        comDropDown.Items.Add("0:30")
        comDropDown.Items.Add("1:00")
        comDropDown.Items.Add("2:00")
        comDropDown.Items.Add("3:00")
        comDropDown.Items.Add("4:00")
        comDropDown.Items.Add("5:00")
        comDropDown.Items.Add("10:00")
        comDropDown.Items.Add("15:00")
        comDropDown.Items.Add("20:00")
        ' A time of 0 counts as unset, so a Time of 0 set before Load is replaced by the default.
        If intTime = 0 Then intTime = intDefaultTime
        txtDisplay.Text = GetTimeString(intTime)

        'Let calling method know that the time has been set
        RaiseEvent TimeChanged()

    End Sub

    'When focus leaves txtTime, calidate the value typed in.
    Private Sub txtDisplay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisplay.Leave
        ValidateText(txtDisplay.Text)
    End Sub

#End Region

#Region " Module Functions - Logical "

    'Function to validate the value typed in txtTime, beeps if it is not valid
    Private Sub ValidateText(ByVal Text As String)

        Dim blnError As Boolean = False     'Error flag
        Dim intSeconds As Integer           'Number of seconds found

        'Get the number value
        Dim strSeconds As String = Text
        ' Separators are stripped so "1:20", "1.20" and "120" read the same; a drop-down item such
        ' as "10:00" becomes "1000".
        strSeconds = Replace(strSeconds, ":", "")
        strSeconds = Replace(strSeconds, ".", "")
        strSeconds = Replace(strSeconds, ",", "")
        strSeconds = Replace(strSeconds, "-", "")

        'Is it numnbers?
        If IsNumeric(strSeconds) AndAlso Not strSeconds Like "*[!0-9]*" Then
            'Yes. Now validate
            Select Case Len(strSeconds)
                Case 0             'Empty
                    blnError = True
                Case 1, 2          'Minutes only, same as typing MM:00
                    ' Example: "10" gives 10 * 60 = 600 seconds, shown as 10:00.
                    intSeconds = CInt(strSeconds) * 60
                Case 3             'Same as typing M:SS
                    If CInt(Mid(strSeconds, 2, 2)) > 59 Then
                        blnError = True
                    Else
                        ' Example: "120" gives 1 * 60 + 20 = 80 seconds, shown as 1:20.
                        intSeconds = CInt(Mid(strSeconds, 1, 1)) * 60 + CInt(Mid(strSeconds, 2, 2))
                    End If
                Case 4             'Same as typing MM:SS
                    If CInt(Mid(strSeconds, 3, 2)) > 59 Then
                        blnError = True
                    Else
                        ' Example: "3520" gives 35 * 60 + 20 = 2120 seconds, shown as 35:20.
                        intSeconds = CInt(Mid(strSeconds, 1, 2)) * 60 + CInt(Mid(strSeconds, 3, 2))
                    End If
                ' Five or more digits are rejected, so no entry can go past 99:59.
                Case Else          'More tan one hour of search, no way!
                    blnError = True
            End Select
        Else
            blnError = True
        End If
        'Any errors?
        If intSeconds < intMinTime Or intSeconds > intMaxTime Or blnError Then
            ' An empty or malformed entry leaves intSeconds at 0, so blnError is what rejects it
            ' even when 0 lies within range.
            Beep()
            ' A rejected entry shows the last accepted time again instead of the bad value.
            intSeconds = intTime
        Else
            intTime = intSeconds
        End If

        ' The display refresh and TimeChanged event follow even when the entry was rejected.
        txtDisplay.Text = GetTimeString(intSeconds)

        'Let calling method know that the time has been set
        RaiseEvent TimeChanged()

    End Sub

    'Function ti return time sting in mm:ss given time in seconds
    Private Function GetTimeString(ByVal Time As Integer) As String

        ' Example: 125 seconds gives 5 seconds and (125 - 5) / 60 = 2 minutes, so "2:05"; minutes
        ' are not padded.
        Dim intMin As Integer   'Minutes
        Dim intSec As Integer   'Seconds

        'Seconds
        intSec = Time Mod 60

        'Minutes
        intMin = (Time - intSec) / 60

        'Returning string
        GetTimeString = CType(intMin, String) & ":" & Format(intSec, "00")

    End Function

#End Region

#Region " Control Events "

    'Combo dropdown clicked, validate new time, set focus back to txtDisplay
    Private Sub comDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comDropDown.SelectedIndexChanged
        ValidateText(CType(comDropDown.SelectedItem, String))
        txtDisplay.Focus()
        txtDisplay.Refresh()
    End Sub

    'Combo dropdown clicked, move to front and set focus
    Private Sub comDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comDropDown.Click
        txtDisplay.BringToFront()
        txtDisplay.Refresh()
    End Sub

    'Do not allow any input in txtDisplay except numbers
    Private Sub txtDisplay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisplay.KeyPress
        ' Control characters pass so Backspace and clipboard shortcuts work; pasted text is not
        ' filtered here and is checked only by ValidateText.
        If Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

#End Region

#Region " Events "

#End Region

End Class
