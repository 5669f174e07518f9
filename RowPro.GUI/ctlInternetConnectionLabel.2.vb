''' <summary>
''' Shows an Internet connection status message and, for error messages, offers buttons to view the
''' message details or open context help. Setting the ConnectionMessage property is the one place
''' that updates the label text and button visibility, and both click handlers read the stored
''' message back. The resize handler keeps a 16-pixel margin around the label and keeps both buttons
''' near the bottom edge.
''' </summary>
Public Class ctlInternetConnectionLabel

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  ''' <summary>
  ''' Starts as a message-only instance with empty texts, so the click handlers have an object to
  ''' read before the property is first set.
  ''' </summary>
  Private objConnectionMessage As New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "", "", "")

  Public Property ConnectionMessage() As ConnectionMessage
    Get
      Return objConnectionMessage
    End Get
    Set(ByVal Value As ConnectionMessage)
      objConnectionMessage = Value
      lblInternet.Text = objConnectionMessage.Message
      btnDetails.Visible = objConnectionMessage.IsError
      ' The help button appears only for errors that carry a non-empty help index; a non-error
      ' message hides both buttons.
      btnHelp.Visible = objConnectionMessage.IsError And objConnectionMessage.HelpIndex <> ""
      Me.Refresh()
    End Set
  End Property

  Private Sub ctlInternetConnectionLabel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    lblInternet.Location = New Point(16, 16)
    lblInternet.Width = Me.Width - 32
    lblInternet.Height = Me.Height - 32
    btnDetails.Location = New Point(16, Me.Height - 38)
    btnHelp.Location = New Point(104, Me.Height - 38)
    Me.Refresh()
  End Sub

  Private Sub btnDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDetails.Click
    MsgBox(objConnectionMessage.Details, MsgBoxStyle.OKOnly, "Internet Connection")
  End Sub

  Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
    LaunchContextHelp(objConnectionMessage.HelpIndex)
  End Sub

End Class
