''' <summary>
''' Proxy settings are edited in a user control and written straight into Config on every change,
''' with text boxes filled from Config on load before any change handlers are attached, so that
''' initial fill writes nothing back. Setting the combo index and checkbox afterwards can run the
''' handlers, which enable or disable the matching fields. Three web-service client subclasses each
''' override request creation to switch off HTTP keep-alive.
''' </summary>
Public Class uclInternetSettings

    Private Sub uclInternetSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setup the controls
        txtHost.Text = Config.ProxyAddress
        txtPort.Text = Config.ProxyPort

        txtUsername.Text = Config.ProxyUsername
        txtPassword.Text = Config.ProxyPassword

        ' Setup the events (to avoid conflicts)
        AddHandler chkAuthentication.CheckedChanged, AddressOf chkAuthentication_CheckedChanged
        AddHandler comProxy.SelectedIndexChanged, AddressOf comProxy_SelectedIndexChanged
        AddHandler txtHost.TextChanged, AddressOf txtHost_TextChanged
        AddHandler txtPort.TextChanged, AddressOf txtPort_TextChanged
        AddHandler txtUsername.TextChanged, AddressOf txtUsername_TextChanged
        AddHandler txtPassword.TextChanged, AddressOf txtPassword_TextChanged

        ' Set the default states
        comProxy.SelectedIndex = Config.UseProxy
        chkAuthentication.Checked = (Config.ProxyUsername.Length > 0)
        ' Set explicitly because CheckedChanged fires only when the assignment above changes the
        ' checkbox state.
        txtUsername.Enabled = chkAuthentication.Checked
        txtPassword.Enabled = chkAuthentication.Checked
    End Sub

    Public Sub DisplaySettings()

    End Sub

    Private Sub comProxy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Use proxy
        Config.UseProxy = comProxy.SelectedIndex

        ' Index 0 means no proxy, and any other index enables the host and port fields.
        If comProxy.SelectedIndex = 0 Then
            ' Disable
            txtHost.Enabled = False
            txtPort.Enabled = False
        Else
            ' Enable
            txtHost.Enabled = True
            txtPort.Enabled = True
        End If
    End Sub

    Private Sub chkAuthentication_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If chkAuthentication.Checked Then
            ' Enable
            txtUsername.Enabled = True
            txtPassword.Enabled = True
        Else
            ' Disable and empty
            txtUsername.Enabled = False
            txtPassword.Enabled = False
            ' Clearing the boxes fires their TextChanged handlers, which blank the username and
            ' password in Config. An empty username then leaves the checkbox unchecked on the next
            ' load.
            txtUsername.Text = ""
            txtPassword.Text = ""
        End If
    End Sub

    Private Sub txtUsername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Config.ProxyUsername = txtUsername.Text
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Config.ProxyPassword = txtPassword.Text
    End Sub


    Private Sub txtHost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Config.ProxyAddress = txtHost.Text
    End Sub

    Private Sub txtPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Config.ProxyPort = txtPort.Text
    End Sub
End Class

Public Class MySessionServer

    Inherits SessionServer.SessionServer

    Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
        Dim r As System.Net.HttpWebRequest
        ' CType throws InvalidCastException if the base request is not an HttpWebRequest.
        r = CType(MyBase.GetWebRequest(uri), System.Net.HttpWebRequest)
        ' With KeepAlive off, the connection closes after each response instead of being pooled
        ' for reuse.
        r.KeepAlive = False
        Return r
    End Function

End Class

Public Class MyLicense
    Inherits License.LicenseService

    Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
        Dim r As System.Net.HttpWebRequest
        r = CType(MyBase.GetWebRequest(uri), System.Net.HttpWebRequest)
        ' Same keep-alive override as the session server client, applied to license requests.
        r.KeepAlive = False
        Return r
    End Function
End Class

Public Class MyRowFile
    Inherits SolvoNix.RowFile

    Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
        Dim r As System.Net.HttpWebRequest
        r = CType(MyBase.GetWebRequest(uri), System.Net.HttpWebRequest)
        ' Same keep-alive override, applied to row file service requests.
        r.KeepAlive = False
        Return r
    End Function

End Class
