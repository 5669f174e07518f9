Namespace MessageBoxExLib

    ''' <summary>The icon shown at the left of a message box.</summary>
    Public Enum MessageBoxExIcon
        None
        Information
        Question
        Exclamation
        Hand
    End Enum

    ''' <summary>One button of a message box: its caption, the value Show returns when it is
    ''' clicked, and an optional tooltip.</summary>
    Public Class MessageBoxExButton
        Public Property Text As String
        Public Property Value As String
        Public Property HelpText As String
    End Class

    ''' <summary>Base for result types that callers derive from.</summary>
    Public Class MessageBoxExResult
    End Class

    Public NotInheritable Class MessageBoxExManager
        Private Sub New()
        End Sub

        ''' <summary>Makes a new, empty message box. The program passes no name.</summary>
        Public Shared Function CreateMessageBox(ByVal Name As String) As MessageBoxEx
            Return New MessageBoxEx()
        End Function
    End Class

    ''' <summary>
    ''' A modal message box with any number of buttons. Show returns the Value of the button
    ''' clicked; closing the window returns the Value of the last button.
    ''' </summary>
    Public Class MessageBoxEx
        Private ReadOnly lstButtons As New List(Of MessageBoxExButton)

        Public Property Caption As String = ""
        Public Property Text As String = ""
        Public Property Icon As MessageBoxExIcon = MessageBoxExIcon.None
        ''' <summary>The program always sets False: every Show shows the box, and no answer is
        ''' remembered.</summary>
        Public Property AllowSaveResponse As Boolean

        Friend Sub New()
        End Sub

        Public Sub AddButton(ByVal Button As MessageBoxExButton)
            lstButtons.Add(Button)
        End Sub

        Public Function Show() As String
            Using frm As New MessageBoxExForm(Me)
                frm.ShowDialog()
                Return frm.ResultValue
            End Using
        End Function

        Friend ReadOnly Property Buttons As List(Of MessageBoxExButton)
            Get
                Return lstButtons
            End Get
        End Property
    End Class

    ''' <summary>The window a MessageBoxEx shows.</summary>
    Friend Class MessageBoxExForm
        Inherits Form

        Private Const Gap As Integer = 12
        Public ResultValue As String

        Public Sub New(ByVal Box As MessageBoxEx)
            Text = Box.Caption
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen

            Dim intLeft As Integer = Gap
            Dim img As Icon = GetIcon(Box.Icon)
            If img IsNot Nothing Then
                Controls.Add(New PictureBox With {.Image = img.ToBitmap(), .Size = New Size(32, 32), .Location = New Point(Gap, Gap)})
                intLeft += 32 + Gap
            End If

            Dim lbl As New Label With {.Text = Box.Text, .AutoSize = False, .Location = New Point(intLeft, Gap)}
            Dim szText As Size = TextRenderer.MeasureText(Box.Text, lbl.Font, New Size(400, 0), TextFormatFlags.WordBreak)
            lbl.Size = New Size(szText.Width + 4, Math.Max(szText.Height + 4, 32))
            Controls.Add(lbl)

            Dim intTop As Integer = lbl.Bottom + Gap

            Dim tips As New ToolTip()
            Dim lstBtn As New List(Of Button)
            For Each b As MessageBoxExButton In Box.Buttons
                Dim btn As New Button With {.Text = b.Text, .Tag = b.Value, .Size = New Size(Math.Max(75, TextRenderer.MeasureText(b.Text, Font).Width + 16), 23)}
                If Not String.IsNullOrEmpty(b.HelpText) Then tips.SetToolTip(btn, b.HelpText)
                AddHandler btn.Click, AddressOf Button_Click
                lstBtn.Add(btn)
            Next

            Dim intButtonsWidth As Integer = 0
            For Each btn As Button In lstBtn
                intButtonsWidth += btn.Width + 6
            Next
            Dim intWidth As Integer = Math.Max(lbl.Right + Gap, intButtonsWidth + 2 * Gap)
            Dim x As Integer = intWidth - Gap - intButtonsWidth + 6
            For Each btn As Button In lstBtn
                btn.Location = New Point(x, intTop)
                x += btn.Width + 6
                Controls.Add(btn)
            Next
            ClientSize = New Size(intWidth, intTop + 23 + Gap)

            If lstBtn.Count > 0 Then
                AcceptButton = lstBtn(0)
                ResultValue = CStr(lstBtn(lstBtn.Count - 1).Tag)
            End If
        End Sub

        Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
            ResultValue = CStr(CType(sender, Button).Tag)
            DialogResult = DialogResult.OK
        End Sub

        Private Shared Function GetIcon(ByVal Icon As MessageBoxExIcon) As Icon
            Select Case Icon
                Case MessageBoxExIcon.Information : Return SystemIcons.Information
                Case MessageBoxExIcon.Question : Return SystemIcons.Question
                Case MessageBoxExIcon.Exclamation : Return SystemIcons.Exclamation
                Case MessageBoxExIcon.Hand : Return SystemIcons.Hand
            End Select
            Return Nothing
        End Function
    End Class

End Namespace
