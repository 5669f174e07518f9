' A time entry box that holds a pace as seconds. It strips separators from the typed digits, reads
' them by position in a layout chosen by MaxTime (H:MM:SS at 3600 or more, MM:SS at 600 or more,
' otherwise M:SS), checks the result against the limits and writes it back formatted. Leaving the
' box, typing the full digit count and setting Time all go through ValidateText, the only place
' that changes decTime and raises Pace_Changed. GetTimeString formats seconds in the same layout,
' so the Time setter round-trips its value through text. Setting a limit, DecimalPlaces or a zero
' option rebuilds the tooltip through ChangeToolTip.
Option Explicit On


Public Class ctlPaceBox

    Public Event Pace_Changed(ByVal sender As Object)
    ''' <summary>
    ''' Seconds, read only by the DefaultTime property and the tooltip text; nothing here assigns it
    ''' to decTime.
    ''' </summary>
    Private decDefaultTime As Decimal = 120
    ''' <summary>
    ''' Inclusive lower limit in seconds; changing it later only rebuilds the tooltip and does not
    ''' recheck the current time.
    ''' </summary>
    Private decMinTime As Decimal = 60
    ''' <summary>
    ''' Inclusive upper limit in seconds, which also picks the entry and display layout in
    ''' ValidateText, GetTimeString, GetFormatString and the KeyUp digit count.
    ''' </summary>
    Private decMaxTime As Decimal = 180
    ''' <summary>
    ''' Last accepted time in seconds; it starts at 0, and a rejected entry falls back to it.
    ''' </summary>
    Private decTime As Decimal
    ''' <summary>
    ''' Formatted copy of the last validated time, returned by Text.
    ''' </summary>
    Private strTime As String
    ''' <summary>
    ''' Digits after the seconds' point, used both for rounding and for formatting; entry and
    ''' display handle at most three.
    ''' </summary>
    Private intDecimalPlaces As Integer = 1
    ''' <summary>
    ''' Set once a click has selected the text, so later clicks place the caret normally.
    ''' </summary>
    Private blnFirstClickDone As Boolean = False
    ''' <summary>
    ''' When True, exactly 0 is accepted even though it lies below MinTime.
    ''' </summary>
    Private blnAllowZeroTime As Boolean = True
    ''' <summary>
    ''' When False, a zero time is displayed as an empty string.
    ''' </summary>
    Private blnShowZeroTime As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Properties "

    Public Property DefaultTime() As Decimal
        Set(ByVal Value As Decimal)
            decDefaultTime = Value
            ChangeToolTip()
        End Set
        Get
            Return decDefaultTime
        End Get
    End Property

    Public Property MinTime() As Decimal
        Set(ByVal Value As Decimal)
            decMinTime = Value
            ChangeToolTip()
        End Set
        Get
            Return decMinTime
        End Get
    End Property

    Public Property MaxTime() As Decimal
        Set(ByVal Value As Decimal)
            decMaxTime = Value
            ChangeToolTip()
        End Set
        Get
            Return decMaxTime
        End Get
    End Property

    Public Property DecimalPlaces() As Integer
        Set(ByVal value As Integer)
            intDecimalPlaces = value
            ChangeToolTip()
        End Set
        Get
            Return intDecimalPlaces
        End Get
    End Property

    ''' <summary>
    ''' Setting the value formats it and parses it back, so it is range-checked, rounded, displayed
    ''' and announced through Pace_Changed like typed input; an out-of-range value beeps and keeps
    ''' the old time.
    ''' </summary>
    Public Property Time() As Decimal
        'store the pace as the number of seconds in the decimal variable decTime
        Set(ByVal Value As Decimal)
            ' For 125 with MaxTime 180 and one place, GetTimeString gives "2:05.0", CleanPace
            ' gives "2050", and the four-digit M:SS case reads 2*60 + 5 + 0/10 = 125.
            ValidateText(GetTimeString(Value))
        End Set
        Get
            Return decTime
        End Get
    End Property

    ''' <summary>
    ''' Setting only replaces the stored string; it neither parses the value nor changes the
    ''' displayed text or Time.
    ''' </summary>
    Public Overloads Property Text() As String
        Set(ByVal Value As String)
            strTime = Value
        End Set
        Get
            Return strTime
        End Get
    End Property

    Public Property AllowZeroTime() As Boolean
        Set(ByVal Value As Boolean)
            blnAllowZeroTime = Value
            ChangeToolTip()
        End Set
        Get
            Return blnAllowZeroTime
        End Get
    End Property

    Public Property ShowZeroTime() As Boolean
        Set(ByVal Value As Boolean)
            blnShowZeroTime = Value
            ChangeToolTip()
        End Set
        Get
            Return blnShowZeroTime
        End Get
    End Property

#End Region

#Region " Creation "



    Private Sub PaceBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the tooltip from whatever limits are set by the time the control loads.
        ChangeToolTip()
    End Sub

    ''' <summary>
    ''' The limits are formatted with GetTimeString, so when ShowZeroTime is False a zero limit
    ''' appears as an empty string in the tooltip.
    ''' </summary>
    Private Sub ChangeToolTip()
        Dim strToolTipText As String
        ' {0} is a line break, {1} the format pattern, {2} and {3} the limits, and {4} the default
        ' time.
        strToolTipText = String.Format(MLString.ml_string(2010, "The time is shown in {1} format. Type in a time string (see{0}the examples below):{0}{0} •  type 030  for  0:30{0} •  type 6    for  6:00{0} •  type 10   for 10:00{0} •  type 120  for  1:20{0} •  type 03520 for 0:35:20{0}{0}The time must be between {2} and {3} (default {4})."), _
            Chr(13) & Chr(10), GetFormatString, GetTimeString(decMinTime), GetTimeString(decMaxTime), GetTimeString(decDefaultTime))
        tipPaceBox.SetToolTip(txtDisplay, strToolTipText)
    End Sub
#End Region

#Region " Data Entry "

    Private Sub txtDisplay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisplay.Leave
        ' Leaving commits whatever was typed, even a partial entry, and resets the flag so that
        ' the next click selects all the text again.
        blnFirstClickDone = False
        'clean input of nondigits
        ValidateText(txtDisplay.Text)
    End Sub

    ''' <summary>
    ''' Digits are read from the left, largest unit first: short entries stand for whole units, and
    ''' longer ones add fraction digits after the seconds. Whatever the outcome, the box and Text
    ''' are rewritten and Pace_Changed is raised, including when a rejected entry restores the
    ''' previous time.
    ''' </summary>
    Private Sub ValidateText(ByVal Text As String)
        Dim decNewTime As Decimal
        Dim strNewTime As String = CleanPace(Text)

        Dim blnError As Boolean = False
        ' An empty box arrives here as "0" from CleanPace, so it means zero seconds and passes
        ' only when AllowZeroTime is set.
        If IsNumeric(strNewTime) Then
            Dim intLen As Integer = Len(strNewTime)
            ' The layout depends on MaxTime, not on the entry, so the same digits differ: "120" is
            ' 1:20 (80 s) under M:SS but 1:20:00 (4800 s) under H:MM:SS.
            Select Case decMaxTime
                'use H:MM:SS format
                Case Is >= 3600

                    Select Case intLen

                        Case 0
                            blnError = True

                        Case 1
                            ' A single digit is whole hours, so "2" gives 7200.
                            decNewTime = CInt(strNewTime) * 3600

                        Case 2
                            If CDbl(strNewTime) > 59 Then
                                blnError = True
                            Else
                                ' Two digits are whole minutes, so "45" gives 2700.
                                decNewTime = CInt(strNewTime) * 60
                            End If

                        Case 3
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 3600) + (CInt(Mid(strNewTime, 2, 2)) * 60)
                            End If

                        Case 4
                            ' Four digits are read as MMSS, and none of the Mid calls below reads
                            ' the appended "0"; "3520" gives 35*60 + 20 = 2120.
                            strNewTime = strNewTime & "0"
                            If CInt(Mid(strNewTime, 1, 2)) > 59 Or CInt(Mid(strNewTime, 3, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 2)) * 60) + CInt(Mid(strNewTime, 3, 2))
                            End If

                        Case 5
                            ' Five digits are H, MM and SS: "12345" gives 3600 + 23*60 + 45 =
                            ' 5025.
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Or CInt(Mid(strNewTime, 4, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 3600) + (CInt(Mid(strNewTime, 2, 2)) * 60) + CDbl(Mid(strNewTime, 4, 2))
                            End If

                        Case 6
                            ' Six to eight digits add tenths, hundredths or thousandths after
                            ' HMMSS.
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Or CInt(Mid(strNewTime, 4, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 3600) + (CInt(Mid(strNewTime, 2, 2)) * 60) + CDbl(Mid(strNewTime, 4, 2)) + CDbl(Mid(strNewTime, 6, 1)) / 10
                            End If

                        Case 7
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Or CInt(Mid(strNewTime, 4, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 3600) + (CInt(Mid(strNewTime, 2, 2)) * 60) + CDbl(Mid(strNewTime, 4, 2)) + CDbl(Mid(strNewTime, 6, 2)) / 100
                            End If

                        Case 8
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Or CInt(Mid(strNewTime, 4, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 3600) + (CInt(Mid(strNewTime, 2, 2)) * 60) + CDbl(Mid(strNewTime, 4, 2)) + CDbl(Mid(strNewTime, 6, 3)) / 1000
                            End If

                        Case Else
                            blnError = True

                    End Select

                Case Is >= 600

                    Select Case intLen

                        Case 0
                            blnError = True

                        Case 1, 2
                            ' One or two digits are whole minutes, so "12" is 720.
                            decNewTime = CInt(strNewTime) * 60

                        Case 3
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 60) + CInt(Mid(strNewTime, 2, 2))
                            End If

                        Case 4
                            strNewTime = strNewTime & "0"
                            If CInt(Mid(strNewTime, 1, 2)) > 59 Or CInt(Mid(strNewTime, 3, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 2)) * 60) + CInt(Mid(strNewTime, 3, 2))
                            End If

                        Case 5
                            ' Five to seven digits are MMSS plus a fraction: "12345" gives 12*60 +
                            ' 34 + 5/10 = 754.5.
                            If CInt(Mid(strNewTime, 1, 2)) > 59 Or CInt(Mid(strNewTime, 3, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 2)) * 60) + CInt(Mid(strNewTime, 3, 2)) + CDbl(Mid(strNewTime, 5, 1)) / 10
                            End If

                        Case 6
                            If CInt(Mid(strNewTime, 1, 2)) > 59 Or CInt(Mid(strNewTime, 3, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 2)) * 60) + CInt(Mid(strNewTime, 3, 2)) + CDbl(Mid(strNewTime, 5, 2)) / 100
                            End If

                        Case 7
                            If CInt(Mid(strNewTime, 1, 2)) > 59 Or CInt(Mid(strNewTime, 3, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 2)) * 60) + CInt(Mid(strNewTime, 3, 2)) + CDbl(Mid(strNewTime, 5, 3)) / 1000
                            End If

                        Case Else
                            blnError = True

                    End Select

                Case Is < 600

                    Select Case intLen

                        Case 0
                            blnError = True

                        Case 1, 2
                            ' Under M:SS, "030" gives 30 and "6" gives 360, while "10" gives 600,
                            ' which always exceeds a MaxTime below 600 and is rejected.
                            decNewTime = CInt(strNewTime) * 60

                        Case 3
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 60) + CInt(Mid(strNewTime, 2, 2))
                            End If

                        Case 4
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Then
                                blnError = True
                            Else
                                ' Four to six digits are M, SS and a fraction: "2050" gives 2*60 +
                                ' 5 + 0/10 = 125.
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 60) + CInt(Mid(strNewTime, 2, 2)) + CDbl(Mid(strNewTime, 4, 1)) / 10
                            End If

                        Case 5
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 60) + CInt(Mid(strNewTime, 2, 2)) + CDbl(Mid(strNewTime, 4, 2)) / 100
                            End If

                        Case 6
                            If CInt(Mid(strNewTime, 2, 2)) > 59 Then
                                blnError = True
                            Else
                                decNewTime = (CInt(Mid(strNewTime, 1, 1)) * 60) + CInt(Mid(strNewTime, 2, 2)) + CDbl(Mid(strNewTime, 4, 3)) / 1000
                            End If

                        Case Else
                            blnError = True

                    End Select

            End Select
        Else
            blnError = True
        End If

        ' An error leaves decNewTime at 0, so the error flag is what keeps a bad entry out of the
        ' zero case.
        If ((decNewTime >= decMinTime) And (decNewTime <= decMaxTime) And Not blnError) _
            Or (blnAllowZeroTime And (decNewTime = 0) And Not blnError) Then
            ' Math.Round on a Decimal rounds halves to even by default, so with one place 125.25
            ' is stored as 125.2.
            decNewTime = Math.Round(decNewTime, intDecimalPlaces)
            decTime = decNewTime
        Else
            ' A rejected entry beeps and falls back to the last accepted time, so the box never
            ' keeps an unaccepted value.
            Beep()
            decNewTime = decTime
        End If

        txtDisplay.Text = GetTimeString(decNewTime)
        strTime = GetTimeString(decNewTime)

        RaiseEvent Pace_Changed(Me)
    End Sub

    'decimal time in seconds is converted into a string in H:MM:SS.dd or MM:SS.dd format
    Private Function GetTimeString(ByVal Time As Decimal) As String
        ' Seconds are split off with Mod 60 and the minutes with Mod 3600; the MM:SS and M:SS
        ' layouts print only the minutes within the hour, so whole hours are dropped.
        Dim intHours, intMinutes As Integer
        Dim decSeconds As Decimal
        Dim FormattedTime As String

        ' Rounded first to the places shown, so 119.996 with two places gives "2:00.00", not
        ' "1:60.00".
        Dim TempTime As Decimal = Math.Round(Time, intDecimalPlaces)
        ' Decimal Mod keeps the fraction: 3725.5 gives seconds 5.5, minutes 2 and hours 1, shown
        ' as "1:02:05.5" under H:MM:SS.
        decSeconds = TempTime Mod 60
        TempTime = TempTime - decSeconds
        intMinutes = Convert.ToInt32((TempTime Mod 3600) / 60)
        intHours = Convert.ToInt32((TempTime - (TempTime Mod 3600)) / 3600)

        ' The zero test uses the unrounded value, so 0.04 with one place still shows as "0:00.0".
        If ((Not blnShowZeroTime) And (Time = 0)) Then
            Return ""
        End If


        Select Case decMaxTime
            Case Is >= 3600
                ' The seconds pattern is "00" plus a point and as many zeros as DecimalPlaces, but
                ' Mid stops at the three available, so more than three places still show three.
                FormattedTime = intHours & ":" & Format(intMinutes, "00") & ":" & Format(decSeconds, "00" & IIf(intDecimalPlaces > 0, "." & Mid("000", 1, intDecimalPlaces), ""))

            Case Is >= 600
                FormattedTime = Format(intMinutes, "00") & ":" & Format(decSeconds, "00" & IIf(intDecimalPlaces > 0, "." & Mid("000", 1, intDecimalPlaces), ""))

            Case Is < 600
                ' Minutes are unpadded here, so 125 appears as "2:05.0".
                FormattedTime = intMinutes & ":" & Format(decSeconds, "00" & IIf(intDecimalPlaces > 0, "." & Mid("000", 1, intDecimalPlaces), ""))

        End Select

        Return FormattedTime
    End Function

    ''' <summary>
    ''' Returns the readable pattern shown in the tooltip, chosen by the same MaxTime thresholds as
    ''' GetTimeString; MaxTime 180 with one place gives "m:ss.d".
    ''' </summary>
    Private Function GetFormatString() As String
        Select Case decMaxTime
            Case Is >= 3600
                GetFormatString = "h:mm:ss" & IIf(intDecimalPlaces > 0, "." & Mid("ddd", 1, intDecimalPlaces), "")

            Case Is >= 600
                GetFormatString = "mm:ss" & IIf(intDecimalPlaces > 0, "." & Mid("ddd", 1, intDecimalPlaces), "")

            Case Is < 600
                GetFormatString = "m:ss" & IIf(intDecimalPlaces > 0, "." & Mid("ddd", 1, intDecimalPlaces), "")

        End Select
    End Function


    ''' <summary>
    ''' Removes the separators that formatted or pasted text may contain, leaving digits that
    ''' ValidateText splits by position; any other characters are kept and left to IsNumeric.
    ''' </summary>
    Private Function CleanPace(ByVal OriginalText As String) As String
        CleanPace = OriginalText
        CleanPace = Replace(CleanPace, ":", "")
        CleanPace = Replace(CleanPace, ".", "")
        CleanPace = Replace(CleanPace, ",", "")
        CleanPace = Replace(CleanPace, "-", "")
        ' Empty input becomes "0", which ValidateText reads as zero seconds.
        If Len(CleanPace) = 0 Then
            CleanPace = CStr(0)
        End If
    End Function

    Private Sub txtDisplay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisplay.KeyPress
        'force only numbers, ":" and "." (allow the ones created by copy and paste, for example)
        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) And e.KeyChar <> ":"c And e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDisplay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyUp
        Dim strText As String
        Dim intLen As Integer

        strText = CleanPace(txtDisplay.Text)

        ' The full length is the layout's digits plus DecimalPlaces, so M:SS with one place needs
        ' 3 + 1 = 4.
        Select Case decMaxTime
            Case Is >= 3600
                intLen = 5 + intDecimalPlaces
            Case Is >= 600
                intLen = 4 + intDecimalPlaces
            Case Is < 600
                intLen = 3 + intDecimalPlaces
        End Select

        ' Reaching the full length commits at once, so typing "2050" shows 2:05.0 without leaving
        ' the box; shorter entries wait for Leave.
        If IsNumeric(strText) And Len(strText) = intLen Then
            Call ValidateText(strText)
        End If
    End Sub

    Private Sub txtDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisplay.Click
        SelectAll()
    End Sub

    Public Sub SelectAll()
        'first click's behaviour unwanted, handle it as in MS Access
        If Not blnFirstClickDone Then
            txtDisplay.Focus()
            txtDisplay.SelectAll()
        End If
        blnFirstClickDone = True
    End Sub

    Private Sub pnlBorder_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Private Sub pnlBorder_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing the flag first makes SelectAll select the whole text again even after an
        ' earlier click.
        blnFirstClickDone = False
        SelectAll()
    End Sub
#End Region

    Private Sub PaceBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Keeps the inner text box filling the whole control.
        Me.txtDisplay.Height = Me.Height
        Me.txtDisplay.Width = Me.Width
    End Sub

    Private Sub ctlPaceBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        ' Mirrors the control's Enabled state onto the text box; sender is read late-bound.
        If sender.Enabled = True Then
            Me.txtDisplay.Enabled = True
        Else
            Me.txtDisplay.Enabled = False
        End If
    End Sub
End Class
