''' <summary>
''' Hosts a web browser ActiveX control that shows a server page for the logged-in user, with a
''' status label shown over it while checking and loading. DisplayInternetPage disables the tab for
''' user ID 0; otherwise it checks the connection, creates the browser on demand and navigates to a
''' URL carrying the licence serial number and user ID. The label stays in front until the browser's
''' DocumentComplete event swaps the view. DeleteBrowser disposes the control so the next
''' CreateBrowser builds a fresh one, and the refresh label reruns the whole sequence.
''' </summary>
Public Class uclInternetTab

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the DocumentComplete handler attaches whenever a new browser is
    ''' assigned here.
    ''' </summary>
    Private WithEvents axwbInternet As AxSHDocVw.AxWebBrowser

    Private Sub CreateBrowser()
        If IsNothing(axwbInternet) Then
            axwbInternet = New AxSHDocVw.AxWebBrowser
            axwbInternet.ContainingControl = Me
            axwbInternet.Enabled = True
            axwbInternet.Location = New System.Drawing.Point(-2, -2)
            ' Divides the design size by decScale; a decScale of 2 gives 330 by 172.
            axwbInternet.Size = New System.Drawing.Size(660 / decScale, 344 / decScale)
            axwbInternet.TabIndex = 6
            pnlInternet.Controls.Add(axwbInternet)
        End If
        ' Runs for both a new and an existing browser, so it is always raised above the label.
        axwbInternet.BringToFront()
        axwbInternet.Update()
    End Sub

    Sub DeleteBrowser()
        pnlInternet.Controls.Remove(axwbInternet)
        If Not IsNothing(axwbInternet) Then axwbInternet.Dispose()
        axwbInternet = Nothing
        ViewBrowser(False)
    End Sub

    Private Sub ViewBrowser(ByVal Show As Boolean)
        If Show Then
            ctlInternetConnectionLabel.Visible = False
            CreateBrowser()
        Else
            ctlInternetConnectionLabel.Visible = True
            ctlInternetConnectionLabel.BringToFront()
            ctlInternetConnectionLabel.Update()
        End If
        ' Both branches keep the refresh label on top so it stays clickable over the browser or
        ' the status label.
        lblRefresh.BringToFront()
        lblRefresh.Update()
    End Sub

    Sub DisplayInternetPage()
        ' Navigate takes its optional arguments by reference as Object, so these locals are passed
        ' instead of literals.
        Dim UrlFlags As Object = 0, Url As Object, TargetFrameName As Object, PostData As Object, Headers As Object
        Url = "" : TargetFrameName = "" : PostData = "" : Headers = ""

        Me.Enabled = (clsUser.UserID <> 0)
        ctlInternetConnectionLabel.Visible = (clsUser.UserID <> 0)
        If clsUser.UserID = 0 Then
            ctlInternetConnectionLabel.ConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "Not available for the Guest user.", "", "")
            ViewBrowser(False)
        Else
            Dim ConnMessage As ConnectionMessage
            ctlInternetConnectionLabel.ConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "Please Wait: checking Internet connection...", "", "")
            ViewBrowser(False)
            Cursor.Current = Cursors.WaitCursor

            ' Success and InvalidLogin both go on to load the page; any other result shows its own
            ' message in the label.
            ConnMessage = Connection.InternetConnection(clsConnection.ConnectionType.Logon)
            Select Case ConnMessage.Type
                Case ConnectionMessage.MessageType.Success, ConnectionMessage.MessageType.InvalidLogin
                    ctlInternetConnectionLabel.ConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "Please Wait: loading web page...", "", "")
                    ' The label stays visible while the page loads; its visibility is what
                    ' DocumentComplete checks before showing the browser.
                    ViewBrowser(False)
                    CreateBrowser()
                    axwbInternet.Navigate("http://www.solvonix.example/rowprodefault.aspx?serialno=" & LicenseInfo.GetSerialNumber & "&userid=" & clsUser.UserID, UrlFlags, Url, PostData, Headers)
                    axwbInternet.Update()
                Case Else
                    ctlInternetConnectionLabel.ConnectionMessage = ConnMessage
            End Select
            lblRefresh.BringToFront()
            lblRefresh.Update()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub axwbInternet_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles axwbInternet.DocumentComplete
        ' ViewBrowser(True) hides the label, so later DocumentComplete events for the same page do
        ' nothing.
        If ctlInternetConnectionLabel.Visible Then ViewBrowser(True)
    End Sub

    Private Sub lblRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRefresh.Click
        DisplayInternetPage()
    End Sub

    Private Sub lblRefresh_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRefresh.MouseEnter
        ' Image 1 is the hover image and image 0 the normal one.
        lblRefresh.ImageIndex = 1
    End Sub

    Private Sub lblRefresh_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRefresh.MouseLeave
        lblRefresh.ImageIndex = 0
    End Sub
End Class
