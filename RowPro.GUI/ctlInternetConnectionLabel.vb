''' <summary>
''' Shows a ConnectionMessage's text inside a bordered box and, for error messages, offers buttons
''' for the message's details and its context help. Assigning the ConnectionMessage property updates
''' the label and the buttons, and resizing lays the children out again.
''' </summary>
Public Class ctlInternetConnectionLabel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Starts as an empty MessageOnly message, so the getter has a value and the buttons stay
    ''' hidden before any message is assigned.
    ''' </summary>
    Private objConnectionMessage As New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "", "", "")
    Public Property ConnectionMessage() As ConnectionMessage
        Get
            Return objConnectionMessage
        End Get
        Set(ByVal Value As ConnectionMessage)
            objConnectionMessage = Value

            lblInternet.Text = objConnectionMessage.Message
            lblInternet.Refresh()

            btnDetails.Visible = objConnectionMessage.IsError
            ' Help appears only for errors that carry a non-empty HelpIndex, because btnHelp_Click
            ' passes that index to LaunchContextHelp.
            btnHelp.Visible = objConnectionMessage.IsError And (objConnectionMessage.HelpIndex <> "")

            Me.Refresh()
        End Set
    End Property
    Private Sub ctlInternetConnectionLabel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        txtBorder.Size = Me.Size

        ' The label is inset 16 px on each side and the buttons sit 38 px above the bottom edge;
        ' for a 300 x 100 control the label is 268 x 68 and both buttons sit at y 62.
        lblInternet.Location = New Point(16, 16)
        lblInternet.Width = Me.Width - 32
        lblInternet.Height = Me.Height - 32

        btnDetails.Location = New Point(16, Me.Height - 38)
        btnHelp.Location = New Point(104, Me.Height - 38)

        Me.Refresh()
    End Sub

    Private Sub btnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        Messaging.MessageBox(ml_string(278, "Internet Connection"), objConnectionMessage.Details, Messaging.MessageBoxStyle.OKOnly)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchContextHelp(objConnectionMessage.HelpIndex)
    End Sub

End Class
