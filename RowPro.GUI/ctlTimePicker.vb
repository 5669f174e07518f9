' A time-entry control that holds a duration in whole seconds and shows it as M:SS in a text box
' layered over a drop-down of preset times. Typed text is checked when the text box loses focus,
' and a preset is checked when it is picked. Both go through ValidateText, which parses the
' digits, applies the seconds and min/max limits, restores the previous time on failure and raises
' TimeChanged either way. Load builds the tooltip from the limits and the default and fills in the
' default time, so DefaultTime, MinTime and MaxTime should be set before Load.
Partial Public Class ctlTimePicker

#Region " Enumerations, Attributes, Fields, Delegates "
    ''' <summary>
    ''' All times are in seconds: 120 is 2:00 and 3600 is 60:00.
    ''' </summary>
    Private intDefaultTime As Integer = 120
    Private intMinTime As Integer = 0
    Private intMaxTime As Integer = 3600
    ''' <summary>
    ''' The current time in seconds; 0 counts as unset and is replaced by the default at Load.
    ''' </summary>
    Private intTime As Integer
    ''' <summary>
    ''' Raised at Load and after every validation attempt, including rejected ones, but never by the
    ''' Time setter.
    ''' </summary>
    Public Event TimeChanged()
#End Region


#Region " Properties and Methods "
    ''' <summary>
    ''' These setters do not check ordering; if MinTime is above MaxTime, every entry fails
    ''' validation.
    ''' </summary>
    WriteOnly Property DefaultTime() As Integer
        Set(ByVal Value As Integer)
            intDefaultTime = Value
        End Set
    End Property
    WriteOnly Property MinTime() As Integer
        Set(ByVal Value As Integer)
            intMinTime = Value
        End Set
    End Property
    WriteOnly Property MaxTime() As Integer
        Set(ByVal Value As Integer)
            intMaxTime = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter stores the value without a range check, updates the text box and does not raise
    ''' TimeChanged. A value set before Load is displayed at Load.
    ''' </summary>
    Property Time() As Integer
        Get
            Return intTime
        End Get
        Set(ByVal Value As Integer)
            intTime = Value
            txtDisplay.Text = GetTimeString(intTime)
        End Set
    End Property

#End Region


#Region " Event Handlers "
    Private Sub ctlTimePicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' {0} is a line break, and {1}, {2} and {3} are the minimum, maximum and default written
        ' as M:SS.
        Dim ToolTipText As String = ml_string(948, "The time is shown in MM:SS format. Use the Drop Down arrow{0}to get a short list of common times. Otherwise, type in a{0}time string (see the examples below):{0}{0} - type 030  for  0:30{0} - type 6    for  6:00{0} - type 10   for 10:00{0} - type 120  for  1:20{0} - type 3520 for 35:20{0}{0}The time must be between {1} and {2}(default {3}).")
        Dim toolTipMessage As String = String.Format(ToolTipText, ControlChars.CrLf, GetTimeString(intMinTime), GetTimeString(intMaxTime), GetTimeString(intDefaultTime))
        tipTime.SetToolTip(comDropDown, toolTipMessage)
        tipTime.SetToolTip(txtDisplay, toolTipMessage)

        comDropDown.Width = Me.Width
        txtDisplay.Width = Me.Width - 24

        'Dropdown box gets some popular times
        comDropDown.Items.Add("0:30")
        ' Presets use the same M:SS form that ValidateText parses after dropping the colon, so
        ' "10:00" becomes "1000", which is 600 seconds.
        comDropDown.Items.Add("1:00")
        comDropDown.Items.Add("2:00")
        comDropDown.Items.Add("3:00")
        comDropDown.Items.Add("4:00")
        comDropDown.Items.Add("5:00")
        comDropDown.Items.Add("10:00")
        comDropDown.Items.Add("15:00")
        comDropDown.Items.Add("20:00")

        ' Because zero means unset, a Time of 0 set before Load becomes the default, even when
        ' MinTime is 0.
        If intTime = 0 Then intTime = intDefaultTime
        txtDisplay.Text = GetTimeString(intTime)
        RaiseEvent TimeChanged()
    End Sub

    Private Sub txtDisplay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisplay.Leave
        Me.ValidateText(txtDisplay.Text)
    End Sub

    Private Sub ValidateText(ByVal Text As String)
        Dim intValidTime As Integer
        Dim blnError As Boolean = False
        Dim strTime As String = Text

        ' Separators are stripped first, so "1:20", "1.20" and "1-20" all become "120".
        strTime = Replace(strTime, ":", "") 'remove any colons
        strTime = Replace(strTime, ".", "") 'remove any periods
        strTime = Replace(strTime, ",", "") 'remove any commas
        strTime = Replace(strTime, "-", "") 'remove any hyphens

        ' IsNumeric alone would accept signs or spaces; the Like pattern rejects any remaining
        ' non-digit, so only plain digit strings reach the length cases.
        If IsNumeric(strTime) AndAlso Not strTime Like "*[!0-9]*" Then
            Select Case Len(strTime)
                Case 0
                    blnError = True 'Empty string is not acceptable
                Case 1, 2
                    ' One or two digits are whole minutes, so "6" gives 360 seconds and "10" gives
                    ' 600.
                    intValidTime = CInt(strTime) * 60 'one or two digits are whole minutes
                Case 3
                    If CInt(Mid(strTime, 2, 2)) > 59 Then
                        blnError = True
                    Else
                        ' Three digits are M followed by SS, so "120" gives 1*60+20 = 80 seconds;
                        ' "199" is rejected because 99 > 59.
                        intValidTime = CInt(Mid(strTime, 1, 1)) * 60 + CInt(Mid(strTime, 2, 2))
                    End If
                Case 4
                    If CInt(Mid(strTime, 3, 2)) > 59 Then
                        blnError = True
                    Else
                        ' Four digits are MM followed by SS, so "3520" gives 35*60+20 = 2120
                        ' seconds; five or more digits fall to Case Else and are rejected.
                        intValidTime = CInt(Mid(strTime, 1, 2)) * 60 + CInt(Mid(strTime, 3, 2))
                    End If
                Case Else
                    blnError = True
            End Select
        Else
            blnError = True
        End If

        ' On a parse error intValidTime may still be 0, which could pass the range test, so
        ' blnError must stay in this condition; a rejected entry beeps and falls back to the last
        ' accepted time.
        If intValidTime < intMinTime Or intValidTime > intMaxTime Or blnError Then
            Beep()
            intValidTime = intTime
        Else
            intTime = intValidTime
        End If
        ' The text is always rewritten in M:SS form, so a typed "030" is shown back as "0:30".
        txtDisplay.Text = GetTimeString(intValidTime)
        RaiseEvent TimeChanged()
    End Sub

    'converts seconds to minute:second format
    Private Function GetTimeString(ByVal Time As Integer) As String
        Dim intSeconds As Integer
        Dim intMinutes As Integer

        ' Minutes are not wrapped into hours, so 2120 shows as 35:20 and 3600 as 60:00.
        intSeconds = Time Mod 60
        intMinutes = (Time - intSeconds) / 60
        Return CType(intMinutes, String) & ":" & Format(intSeconds, "00")
    End Function

    ''' <summary>
    ''' A preset goes through the same validation as typed text, and focus then returns to the text
    ''' box.
    ''' </summary>
    Private Sub comDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comDropDown.SelectedIndexChanged
        Me.ValidateText(CType(Me.comDropDown.SelectedItem, String))
        Me.txtDisplay.Focus()
        Me.txtDisplay.Refresh()
    End Sub

    ''' <summary>
    ''' The text box is raised above the drop-down again so the shown value stays on top.
    ''' </summary>
    Private Sub comDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comDropDown.Click
        Me.txtDisplay.BringToFront()
        Me.txtDisplay.Refresh()
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace reach the text box, so typed input takes the
    ''' digit-only form shown in the tooltip, for example 120 for 1:20.
    ''' </summary>
    Private Sub txtDisplay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisplay.KeyPress
        If Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

#End Region


End Class
