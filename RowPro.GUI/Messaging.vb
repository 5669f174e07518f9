''' <summary>
''' Shows the application's modal message boxes through the RowPro MessageBoxEx library, mapping a
''' small style enum to a set of buttons and an icon. Each call builds a fresh box, adds buttons
''' through AddMessageBoxButton, sets the icon and returns the String from Show. The buttons carry
''' fixed English Value strings ("Ok", "Cancel", "Yes", "No") separate from their translated display
''' text, so the result does not depend on the display language.
''' </summary>
Public Module Messaging

#Region "Class Declarations"

    ''' <summary>
    ''' The first four values choose the buttons; the last three each give a single OK button and
    ''' differ only in icon.
    ''' </summary>
    Public Enum MessageBoxStyle
        OKOnly = 0
        OKCancel = 1
        YesNo = 2
        YesNoCancel = 3
        Exclamation = 4
        Information = 5
        Hand = 6
    End Enum

    ''' <summary>
    ''' Adds no members, so the library's result type is usable under this module's name.
    ''' </summary>
    Public Class MessageBoxResult
        Inherits RowPro.Controls.MessageBoxExLib.MessageBoxExResult

    End Class

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' A Style with no matching Case, such as an integer cast to the enum outside 0 to 6, yields a
    ''' box with no buttons and the library's default icon.
    ''' </summary>
    Public Function MessageBox(ByVal Caption As String, ByVal Text As String, Optional ByVal Style As MessageBoxStyle = Messaging.MessageBoxStyle.OKOnly) As String
        Dim msg As RowPro.Controls.MessageBoxExLib.MessageBoxEx
        msg = RowPro.Controls.MessageBoxExLib.MessageBoxExManager.CreateMessageBox(Nothing)
        msg.Caption = Caption
        msg.Text = Text
        msg.AllowSaveResponse = False
        Select Case Style
            Case MessageBoxStyle.OKOnly
                AddMessageBoxButton(msg, ml_string(17, "OK"), "Ok")
                msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Information
            Case MessageBoxStyle.OKCancel
                AddMessageBoxButton(msg, ml_string(17, "OK"), "Ok")
                AddMessageBoxButton(msg, ml_string(18, "Cancel"), "Cancel")
                msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Information
            Case MessageBoxStyle.YesNo
                AddMessageBoxButton(msg, ml_string(794, "Yes"), "Yes")
                AddMessageBoxButton(msg, ml_string(795, "No"), "No")
                msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Question
            Case MessageBoxStyle.YesNoCancel
                AddMessageBoxButton(msg, ml_string(794, "Yes"), "Yes")
                AddMessageBoxButton(msg, ml_string(795, "No"), "No")
                AddMessageBoxButton(msg, ml_string(18, "Cancel"), "Cancel")
                msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Question
            Case MessageBoxStyle.Exclamation
                AddMessageBoxButton(msg, ml_string(17, "OK"), "Ok")
                msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Exclamation
            Case MessageBoxStyle.Information
                AddMessageBoxButton(msg, ml_string(17, "OK"), "Ok")
                msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Information
            Case MessageBoxStyle.Hand
                AddMessageBoxButton(msg, ml_string(17, "OK"), "Ok")
                msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Hand
        End Select
        ' Show's String result is passed back unchanged, so callers see the Value of a button
        ' rather than its translated text.
        Return msg.Show
    End Function

    ''' <summary>
    ''' Shorthand for an error report: one OK button, the Hand icon and a fixed translated caption
    ''' instead of one supplied by the caller.
    ''' </summary>
    Public Function MessageBox(ByVal Text As String) As String
        Dim msg As RowPro.Controls.MessageBoxExLib.MessageBoxEx
        msg = RowPro.Controls.MessageBoxExLib.MessageBoxExManager.CreateMessageBox(Nothing)
        msg.Caption = ml_string(1265, "Error")
        msg.Text = Text
        msg.AllowSaveResponse = False
        AddMessageBoxButton(msg, ml_string(17, "OK"), "Ok")
        msg.Icon = RowPro.Controls.MessageBoxExLib.MessageBoxExIcon.Hand
        Return msg.Show
    End Function

    ''' <summary>
    ''' Each call adds one button whose displayed Text may be translated while Value stays fixed;
    ''' HelpText is empty unless given.
    ''' </summary>
    Private Sub AddMessageBoxButton(ByRef MessageBox As RowPro.Controls.MessageBoxExLib.MessageBoxEx, ByVal Text As String, ByVal Value As String, Optional ByVal HelpText As String = "")
        Dim btn As New RowPro.Controls.MessageBoxExLib.MessageBoxExButton
        btn.Text = Text
        btn.Value = Value
        btn.HelpText = HelpText
        MessageBox.AddButton(btn)
    End Sub

#End Region

End Module
