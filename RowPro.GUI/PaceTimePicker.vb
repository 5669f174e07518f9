' Edits a minutes:seconds duration in a text box beside an optional spin button, with the minutes
' field MinutesDigits wide. Mouse, focus and arrow-key handlers snap the selection onto one whole
' field; typed digits, Up/Down keys and spinner clicks then rewrite only the selected field
' through InsertIntoTimeStr. The text is the value itself: GetSecondCount parses it and
' SetDisplayFromSeconds rebuilds it. MinSeconds and MaxSeconds are enforced only on leaving the
' text box or after a spinner click.
Imports System.ComponentModel
Public Class PaceTimePicker


    Private mbShowUpDown As Boolean = True

    ''' <summary>
    ''' 449:59 in seconds (449 × 60 + 59), matching GetMaxTmeCmp's caps for a three-digit minutes
    ''' field.
    ''' </summary>
    Private Const MAX_SECONDS As Decimal = 26999

    Private mdMaxSeconds As Decimal
    Private mdMinSeconds As Decimal
    Private mdLastSelPos As Integer

#Region "Constructor"

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        txtTime.Text = "0:00"
        mdMaxSeconds = MAX_SECONDS
    End Sub

#End Region

#Region "Public Interfaces"


    Private mdMinutesDig As Integer = 1
    ''' <summary>
    ''' Re-renders because field positions depend on the width; GetSecondCount finds the colon, so
    ''' parsing the old-width text still works.
    ''' </summary>
    Public Property MinutesDigits() As Integer
        Get
            Return mdMinutesDig
        End Get
        Set(ByVal Value As Integer)
            mdMinutesDig = Value
            SetDisplayFromSeconds(GetSecondCount())
        End Set
    End Property

    Private Enum TimeComponent
        Minute = 1
        Second = 2
    End Enum

    ''' <summary>
    ''' Get recognises only a caret exactly at a field start (0, or 1 + MinutesDigits); any other
    ''' position yields 0, matching neither member, so callers snap the selection first.
    ''' </summary>
    Private Property CurrentTimeComponent() As TimeComponent
        Get
            Dim SelectionStart As Integer = txtTime.SelectionStart
            Select Case SelectionStart
                Case 0
                    Return TimeComponent.Minute
                Case 1 + mdMinutesDig
                    Return TimeComponent.Second
            End Select
        End Get
        Set(ByVal Value As TimeComponent)
            Select Case Value
                Case TimeComponent.Minute
                    txtTime.SelectionStart = 0
                    txtTime.SelectionLength = mdMinutesDig
                Case TimeComponent.Second
                    txtTime.SelectionStart = 1 + mdMinutesDig
                    txtTime.SelectionLength = 2
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Caps for the selected field: 9, 99 or 449 minutes by width, 59 seconds; any other width or
    ''' selection returns 0.
    ''' </summary>
    Private Function GetMaxTmeCmp() As Integer
        Select Case CurrentTimeComponent

            Case TimeComponent.Minute
                Select Case mdMinutesDig
                    Case 1
                        Return 9
                    Case 2
                        Return 99
                    Case 3
                        Return 449
                End Select
            Case TimeComponent.Second
                Return 59
        End Select
    End Function

    Public Property ShowUpDown() As Boolean
        Get
            Return mbShowUpDown
        End Get
        Set(ByVal Value As Boolean)
            mbShowUpDown = Value
            spnTime.Visible = mbShowUpDown
            ResizeControl()
        End Set
    End Property
#End Region

#Region "Keyboard Entry"
    ''' <summary>
    ''' The caret has already moved for the arrow key. Left within the first two positions wraps to
    ''' the end and Right at the end wraps to position 2, a caret near the colon jumps two places in
    ''' the direction of travel, and then the whole field is selected.
    ''' </summary>
    Private Sub txtTime_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTime.KeyUp
        Dim SelectionStart As Integer = txtTime.SelectionStart
        Dim ColonOffset As Boolean
        Dim intTextLen As Integer
        intTextLen = Len(txtTime.Text)
        ColonOffset = e.KeyCode = Keys.Right

        Dim LeftArrow As Boolean = e.KeyCode = Keys.Left
        If e.KeyCode = Keys.Left And SelectionStart <= 2 Then
            txtTime.SelectionStart = intTextLen
        End If
        If ColonOffset And SelectionStart = intTextLen Then
            txtTime.SelectionStart = 2
        End If
        If LeftArrow AndAlso Mid(txtTime.Text, txtTime.SelectionStart - 1, 1) = ":" Then
            txtTime.SelectionStart = txtTime.SelectionStart - 2
        ElseIf ColonOffset AndAlso Mid(txtTime.Text, txtTime.SelectionStart, 1) = ":" Then
            txtTime.SelectionStart = txtTime.SelectionStart + 2
        End If
        If LeftArrow Or ColonOffset Then
            TimeComponentSel()
        End If
    End Sub

    ''' <summary>
    ''' Up and Down step the selected field instead of moving the caret; Delete is swallowed so the
    ''' fixed layout keeps every character.
    ''' </summary>
    Private Sub txtTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTime.KeyDown
        e.Handled = False
        mdLastSelPos = txtTime.SelectionStart
        If e.KeyValue = Keys.Up Then
            e.Handled = True
            Increment(GetMaxTmeCmp)
        ElseIf e.KeyValue = Keys.Down Then
            e.Handled = True
            Decrement(GetMaxTmeCmp)
        ElseIf e.KeyValue = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only Tab reaches the text box. Digits go through HandleNumericKeypress, ':' moves from
    ''' minutes to seconds, and any other character, Backspace included, beeps.
    ''' </summary>
    Private Sub txtTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTime.KeyPress
        If Not IsNumeric(e.KeyChar) Then
            e.Handled = True

            Select Case e.KeyChar
                Case ":"
                    If CurrentTimeComponent = TimeComponent.Minute Then
                        CurrentTimeComponent = TimeComponent.Second
                    End If
                Case vbTab
                    e.Handled = False
                Case Else
                    Beep()
            End Select
        Else
            HandleNumericKeypress(e.KeyChar)
            e.Handled = True
        End If

    End Sub

#End Region

#Region "Text Box Selections"
    Private Sub txtTime_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtTime.DragOver
        TimeComponentSel()
    End Sub

    ''' <summary>
    ''' A click inside a field widens to the whole field. With one minutes digit, a click at 1 snaps
    ''' to (0, 1), at 3 or 4 to (2, 2); positions 0 and 2 are field starts and just get the field's
    ''' length.
    ''' </summary>
    Private Sub txtTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTime.MouseUp
        Dim SelectionStart As Integer = txtTime.SelectionStart

        If SelectionStart <= mdMinutesDig Then
            txtTime.SelectionLength = mdMinutesDig
        Else
            txtTime.SelectionLength = 2
        End If
        If (SelectionStart > 0 And SelectionStart <= mdMinutesDig) Or _
            (SelectionStart >= (2 + mdMinutesDig) And SelectionStart <= (3 + mdMinutesDig)) Then
            TimeComponentSel()
        End If

    End Sub

    Private Sub txtTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTime.MouseDown
        TimeComponentSel()
    End Sub

    ''' <summary>
    ''' Up to and including the position just after the colon selects minutes, anything later
    ''' seconds. With '12:34' and two minutes digits, carets 0 to 3 give (0, 2), 4 or 5 give (3, 2).
    ''' </summary>
    Public Sub TimeComponentSel()
        Dim SelectionStart As Integer = txtTime.SelectionStart

        If SelectionStart <= mdMinutesDig + 1 Then
            txtTime.SelectionStart = 0
            txtTime.SelectionLength = mdMinutesDig
        Else
            txtTime.SelectionStart = mdMinutesDig + 1
            txtTime.SelectionLength = 2
        End If
    End Sub

#End Region

#Region "Validation"
    ''' <summary>
    ''' Clamps the display to the limit it passes and returns False for the caller to beep; a value
    ''' equal to a limit is valid.
    ''' </summary>
    Private Function ValidSecondRange() As Boolean
        Dim SecVal As Decimal = GetSecondCount()
        If SecVal > mdMaxSeconds Then
            ValidSecondRange = False
            SetDisplayFromSeconds(mdMaxSeconds)
        ElseIf SecVal < mdMinSeconds Then
            ValidSecondRange = False
            SetDisplayFromSeconds(mdMinSeconds)
        Else
            ValidSecondRange = True
        End If
    End Function

#End Region

#Region "Increment/decrement"

    ''' <summary>
    ''' Digits accumulate: with two minutes digits showing ' 3', typing 7 gives 37, then 5 gives
    ''' 375, over 99, so the field restarts as 5. Setting Text resets the selection, hence the
    ''' restore at the end.
    ''' </summary>
    Private Sub HandleNumericKeypress(ByVal CurrChar As Char)
        If txtTime.SelectionLength = 0 Then TimeComponentSel()
        Dim SelectionStart As Integer = txtTime.SelectionStart
        Dim SelectionLngth As Integer = txtTime.SelectionLength
        Dim txtTimeText As String = txtTime.Text
        Dim maxValue As Integer = GetMaxTmeCmp()

        Dim CurrCompStr As String = Mid(txtTimeText, SelectionStart + 1, SelectionLngth)
        Dim CurrComp As Integer = Int(CurrCompStr)

        ' Past 99 a three-digit minutes value would grow to four digits, so the typed digit starts
        ' fresh: 123 then 4 gives 4.
        If CurrComp > 99 Then CurrComp = 0

        Dim NewTimeCmp As Integer = CurrComp & CurrChar

        If NewTimeCmp > maxValue Then 'handles the case where I type a digit too many for the given time component.  Just start overwriting the current first digit
            NewTimeCmp = Strings.Right("  " & CurrChar, mdMinutesDig)
        End If

        txtTime.Text = InsertIntoTimeStr(txtTimeText, NewTimeCmp, SelectionStart, SelectionLngth)

        txtTime.SelectionStart = SelectionStart
        txtTime.SelectionLength = SelectionLngth

    End Sub

    ''' <summary>
    ''' The span at 0 is minutes, space-padded to MinutesDigits (SetDisplayFromSeconds zero-pads, so
    ''' either can appear); any other span is two zero-padded digits. Example: ' 3:07' with (0, 2)
    ''' and 12 becomes '12:07'.
    ''' </summary>
    Private Function InsertIntoTimeStr(ByVal SrcStr As String, ByVal CmptVal As Integer, _
        ByVal SelStart As Integer, ByVal SelLen As Integer) As String
        Dim NewTimeStr As String = ""
        NewTimeStr = SrcStr.Substring(0, SelStart)
        If SelStart = 0 Then
            NewTimeStr &= Strings.Right("  " & Format(CmptVal, "0"), mdMinutesDig)
        Else
            NewTimeStr &= Format(CmptVal, "00")
        End If

        NewTimeStr &= SrcStr.Substring(SelStart + SelLen)

        InsertIntoTimeStr = NewTimeStr
    End Function

    ''' <summary>
    ''' Wraps MaxVal to 0 (seconds 59 become 00); unparsable field text is ignored, leaving the text
    ''' unchanged.
    ''' </summary>
    Private Sub Increment(ByVal MaxVal As Integer)

        Dim SelectionStart As Integer = txtTime.SelectionStart
        Dim SelectionLngth As Integer = txtTime.SelectionLength
        Dim txtTimeText As String = txtTime.Text
        Try
            Dim CurrCompStr As String = Mid(txtTimeText, SelectionStart + 1, SelectionLngth)
            Dim CurrComp As Integer = CInt(CurrCompStr)

            If CurrComp = MaxVal Then
                CurrComp = 0
            Else
                CurrComp += 1
            End If

            txtTime.Text = InsertIntoTimeStr(txtTimeText, CurrComp, SelectionStart, SelectionLngth)
            txtTime.SelectionStart = SelectionStart
            txtTime.SelectionLength = SelectionLngth
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 0 wraps to MaxVal, so a two-digit minutes field at 0 steps to 99.
    ''' </summary>
    Private Sub Decrement(ByVal MaxVal As Integer)
        Dim SelectionStart As Integer = txtTime.SelectionStart
        Dim SelectionLngth As Integer = txtTime.SelectionLength
        Dim txtTimeText As String = txtTime.Text

        Try
            Dim CurrCompStr As String = Mid(txtTimeText, SelectionStart + 1, SelectionLngth)
            Dim CurrComp As Integer = CInt(CurrCompStr)

            If CurrComp = 0 Then
                CurrComp = MaxVal
            Else
                CurrComp -= 1
            End If

            txtTime.Text = InsertIntoTimeStr(txtTimeText, CurrComp, SelectionStart, SelectionLngth)
            txtTime.SelectionStart = SelectionStart
            txtTime.SelectionLength = SelectionLngth
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CheckForNoTimeCompSel()
        If txtTime.SelectionLength = 0 Then
            txtTime.SelectionStart = 0
            txtTime.SelectionLength = mdMinutesDig
        End If
    End Sub
    ''' <summary>
    ''' Selection is captured before focusing and restored after the step, so repeated clicks keep
    ''' stepping the same field.
    ''' </summary>
    Private Sub HandleSpin()
        CheckForNoTimeCompSel()
        Dim SelectionStart As Integer = txtTime.SelectionStart

        Dim SelectionLngth As Integer = txtTime.SelectionLength

        While mbSpinInProgress
        End While
        mbSpinInProgress = True

        txtTime.Focus()

        ' A spinner value of 1 steps up; any other value steps down.
        If spnTime.Value = 1 Then
            Increment(GetMaxTmeCmp)
        Else
            Decrement(GetMaxTmeCmp)
        End If
        txtTime.SelectionStart = SelectionStart
        txtTime.SelectionLength = SelectionLngth
        mbSpinInProgress = False

    End Sub

    Private Sub txtTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.Enter
        CheckForNoTimeCompSel()
    End Sub

    ''' <summary>
    ''' Unlike typed values, a spinner step is clamped to the limits at once.
    ''' </summary>
    Private Sub spnTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles spnTime.MouseDown
        txtTime.Focus()
        HandleSpin()
        If Not (ValidSecondRange()) Then
            Beep()
        End If
    End Sub

#End Region
#Region "Resize and Initial Layout"
    ''' <summary>
    ''' The spinner overlaps the text box's right edge by one pixel; with it hidden the text box
    ''' fills the width.
    ''' </summary>
    Private Sub ResizeControl()
        txtTime.Top = 0
        txtTime.Left = 0

        spnTime.Top = 0
        If mbShowUpDown Then
            txtTime.Width = Me.Width() - spnTime.Width - 1
        Else
            txtTime.Width = Me.Width
        End If
        spnTime.Left = txtTime.Width() - 1
    End Sub
    Private Sub TimePicker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeControl()
    End Sub
#End Region

    ''' <summary>
    ''' '12:34' gives 12 × 60 + 34 = 754. Text lacking a colon or digits throws to the caller.
    ''' </summary>
    Private Function GetSecondCount() As Decimal
        Dim strTxt As String = txtTime.Text
        Dim lmin As Integer = CInt(strTxt.Substring(0, strTxt.IndexOf(":"))) * 60
        Dim lsec As Integer = CInt(strTxt.Substring(strTxt.IndexOf(":") + 1, 2))
        GetSecondCount = lmin + lsec
    End Function

    ''' <summary>
    ''' Fractions are dropped: 754.7 gives 12 minutes 34 seconds, '12:34' at width 2. The format is
    ''' the last MinutesDigits + 1 characters of '000:', zero-padding minutes to the width with the
    ''' colon as a literal.
    ''' </summary>
    Private Function SetDisplayFromSeconds(ByVal NumSeconds As Decimal)
        Dim NewStr As String
        Dim TotalMins As Integer
        If Int(NumSeconds / 60) >= 1 Then
            TotalMins = Convert.ToInt32(Int(NumSeconds / 60))
            NumSeconds = NumSeconds - TotalMins * 60
        End If
        Dim TotalSecs As Integer
        If Int(NumSeconds) >= 1 Then
            TotalSecs = Convert.ToInt32(Int(NumSeconds))
            NumSeconds = NumSeconds - TotalSecs
        End If
        NewStr = NewStr & Format(TotalMins, Strings.Right("000:", mdMinutesDig + 1))
        NewStr = NewStr & Format(TotalSecs, "00")

        txtTime.Text = NewStr

    End Function

    ''' <summary>
    ''' Setting caps only at MAX_SECONDS; MinSeconds and MaxSeconds apply later, on leave or after a
    ''' spinner click.
    ''' </summary>
    Public Property Seconds() As Object
        Get
            Return GetSecondCount()
        End Get
        Set(ByVal Value As Object)
            If Value > MAX_SECONDS Then
                Value = MAX_SECONDS
            End If
            SetDisplayFromSeconds(Value)
        End Set
    End Property

    ''' <summary>
    ''' Zero or anything over MAX_SECONDS means MAX_SECONDS; a displayed value over the new limit is
    ''' pulled down at once.
    ''' </summary>
    Public Property MaxSeconds() As Object
        Get
            Return mdMaxSeconds
        End Get
        Set(ByVal Value As Object)
            If Value > MAX_SECONDS Then
                Value = MAX_SECONDS
            End If
            If Value = 0 Then
                Value = MAX_SECONDS
            End If
            mdMaxSeconds = Value
            If GetSecondCount() > mdMaxSeconds Then
                SetDisplayFromSeconds(mdMaxSeconds)
            End If
        End Set
    End Property

    Public Property TextAlignment() As HorizontalAlignment
        Get
            Return txtTime.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            txtTime.TextAlign = Value
        End Set
    End Property

    ''' <summary>
    ''' Negative becomes 0; a displayed value below the new limit is raised at once.
    ''' </summary>
    Public Property MinSeconds() As Object
        Get
            Return mdMinSeconds
        End Get
        Set(ByVal Value As Object)
            If Value < 0 Then
                Value = 0
            End If
            mdMinSeconds = Value
            If GetSecondCount() < mdMinSeconds Then
                SetDisplayFromSeconds(mdMinSeconds)
            End If
        End Set
    End Property

    ''' <summary>
    ''' MyBase.OnResize raises Resize, so TimePicker_Resize lays out again, harmlessly since
    ''' positions are absolute.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ResizeControl()
        MyBase.OnResize(e)
    End Sub

    Public Overrides Property Text() As String
        Get
            Return txtTime.Text
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    ''' <summary>
    ''' Typed values are range-checked only here, clamped with a beep.
    ''' </summary>
    Private Sub txtTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.Leave
        If Not (ValidSecondRange()) Then
            Beep()
        End If
    End Sub

    Private mbSpinInProgress As Boolean
    Private Sub TimePicker_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        spnTime.Font = txtTime.Font
    End Sub

    ''' <summary>
    ''' Selects a whole field whenever the control itself gets focus.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        TimeComponentSel()
    End Sub
End Class
