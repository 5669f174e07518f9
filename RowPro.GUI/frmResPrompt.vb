''' <summary>
''' A prompt dialog that shows rich text, with a help button and a checkbox that writes a per-user
''' setting. Any text coloured blue acts as a link: mouse movement sets a flag by testing the colour
''' under the pointer, and mouse release opens the store page when that flag is set. Setting
''' SettingType before the form loads inverts what the checkbox stores. The checkbox handler is
''' attached only after the form is shown.
''' </summary>
Public Class frmResPrompt

#Region " Private Variables "

    Private strHelpTopic As String
    Private blnHyperlink As Boolean = False
    Private objSettingType As UserSettings.SettingType
    ''' <summary>
    ''' True stores the checkbox state as is; False stores its inverse.
    ''' </summary>
    Private blnSwitchDirection As Boolean = True

#End Region

#Region " Public Properties "

    Public WriteOnly Property SettingType() As UserSettings.SettingType
        Set(ByVal Value As UserSettings.SettingType)
            objSettingType = Value

            'Needed for prompts with a set default
            blnSwitchDirection = False
            ' When set before load, this change writes no setting, because the checkbox handler is
            ' not yet attached.
            chkShowAgain.Checked = False
        End Set
    End Property

    Public WriteOnly Property HelpTopic() As String
        Set(ByVal Value As String)
            strHelpTopic = Value
        End Set
    End Property

#End Region

#Region " Form Events "

    'Controls which events are watched.
    Private Sub frmResPrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Show()
        System.Windows.Forms.Application.DoEvents()
        ' Attached after showing, so only later user changes are saved; a hidden checkbox never
        ' writes the setting.
        If chkShowAgain.Visible Then AddHandler chkShowAgain.CheckedChanged, AddressOf chkShowAgain_CheckedChanged
    End Sub

    'Examines mouse movements made over the link.
    Private Sub rtbPrompt_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbPrompt.MouseMove
        With rtbPrompt
            .SelectionStart = IIf(.GetCharIndexFromPosition(New Point(e.X, e.Y)) - 1 < 0, 0, .GetCharIndexFromPosition(New Point(e.X, e.Y)))

            ' ARGB values are compared because Color equality also compares names, and a named
            ' Blue would not equal an unnamed one.
            If .SelectionColor.ToArgb = Color.Blue.ToArgb Then
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Hand
                blnHyperlink = True
            Else
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                blnHyperlink = False
            End If
        End With
    End Sub

    Private Sub rtbPrompt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbPrompt.MouseUp
        'Forwards the user to the hyperlink if one was clicked.
        If blnHyperlink Then LaunchWebsite("http://www.store-site.example/store")

        btnOK.Focus()
    End Sub

#End Region

#Region " CheckBox Events "

    Private Sub chkShowAgain_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If blnSwitchDirection Then
            UserSettings.GetInstance.SetSettingValue(clsUser.UserID, objSettingType, chkShowAgain.Checked)
        Else
            ' With SettingType assigned, checking the box stores False and unchecking it stores
            ' True.
            UserSettings.GetInstance.SetSettingValue(clsUser.UserID, objSettingType, Not chkShowAgain.Checked)
        End If
    End Sub

#End Region

#Region " Button Events "

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchContextHelp(strHelpTopic)
    End Sub

#End Region

End Class
