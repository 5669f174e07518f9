''' <summary>
''' Modal dialog that explains why license activation failed and offers ways to fix it. ShowDialog
''' clears the tab control and adds one tab chosen from the Result code. It then adds the
''' view-my-keys tab, shows the form, and hands its DialogResult back to the caller. The purchase,
''' upgrade, renew and profile controls open web pages. The two activate buttons close the form and
''' ask the license singleton to activate online with the number in their own text box.
''' </summary>
Public Class dlgActivationProblem

#Region "Classe MEMBRE"

    ''' <summary>
    ''' Holds the license passed to the latest ShowDialog call.
    ''' </summary>
    Dim objLicense As License.License

#End Region

#Region "Classe CONSTRUCTORS"

    ' -----------------------------------------------
    ' dlgActivationProblem (constructor)
    ' -----------------------------------------------
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Classe PUBLIC FUNCTIONS"

    ' -----------------------------------------------
    ' ShowDialog
    ' -----------------------------------------------
    Public Overloads Function ShowDialog(ByVal License As License.License, ByVal Result As License.Result) As System.Windows.Forms.DialogResult

        ' Removes every tab first, including any added by the designer or an earlier call, so only
        ' the tabs picked below are shown.
        tbcProblems.TabPages.Clear()

        ' Both boxes start with the same license number, so either activate button sends the
        ' current number unless the user edits it.
        txtLicenseNo1.Text = License.LicenseNo
        txtLicenseNo2.Text = License.LicenseNo

        objLicense = License

        ' INVALID_LOGIN, NO_LICENSE and any unlisted result all fall back to the no-product-key
        ' tab. For example, KEY_EXPIRED shows the subscription-expired tab and then the keys tab.
        Select Case Result
            Case Global.License.Result.INVALID_KEY_VERSION
                tbcProblems.TabPages.Add(tabWrongVersion)
            Case Global.License.Result.INVALID_LOGIN
                tbcProblems.TabPages.Add(tabNoProductKey)
            Case Global.License.Result.KEY_EXPIRED
                tbcProblems.TabPages.Add(tabSubscriptionExpired)
            Case Global.License.Result.KEY_IN_USE
                tbcProblems.TabPages.Add(tabKeyInUse)
            Case Global.License.Result.NO_LICENSE
                tbcProblems.TabPages.Add(tabNoProductKey)
            Case Else
                tbcProblems.TabPages.Add(tabNoProductKey)
        End Select

        ' Added last on every path, so the dialog always ends up with exactly two tabs, with this
        ' one second.
        tbcProblems.TabPages.Add(tabViewMyKeys)

        ' Blocks until the form closes, so the returned DialogResult reflects how the user closed
        ' it.
        Me.ShowDialog()

        Return Me.DialogResult

    End Function

#End Region

#Region "Classe PRIVATE FUNCTIONS"

    ' -----------------------------------------------
    ' Cancel_Button_Click
    ' -----------------------------------------------
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Set before closing so the caller of ShowDialog receives Cancel from this button.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()

    End Sub

#End Region

#Region "Classe EVENT CLICK FUNCTIONS"

    ' -----------------------------------------------
    ' btnPurchaseRowPro_Click
    ' -----------------------------------------------
    Private Sub btnPurchaseRowPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaseRowPro.Click

        modInit.LaunchWebsite("http://www.vendor.example/store")

    End Sub

    ' -----------------------------------------------
    ' btnPurchaseUpgrade_Click
    ' -----------------------------------------------
    Private Sub btnPurchaseUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaseUpgrade.Click

        modInit.LaunchWebsite("http://www.vendor.example/upgrade")

    End Sub

    ' -----------------------------------------------
    ' btnRenewSubscription_Click
    ' -----------------------------------------------
    Private Sub btnRenewSubscription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenewSubscription.Click

        modInit.LaunchWebsite("http://www.vendor.example/renew")

    End Sub

    ' -----------------------------------------------
    ' btnActivate1_Click
    ' -----------------------------------------------
    Private Sub btnActivate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate1.Click

        Me.Close()

        ' Sends the text box contents, which may differ from the stored license's number if the
        ' user edited the box.
        RowProLicense.GetInstance().ActivateOnline(txtLicenseNo1.Text)

    End Sub

    ' -----------------------------------------------
    ' btnActivate2_Click
    ' -----------------------------------------------
    Private Sub btnActivate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate2.Click

        Me.Close()

        RowProLicense.GetInstance().ActivateOnline(txtLicenseNo2.Text)

    End Sub

    ' -----------------------------------------------
    ' lnkOnlineCustomerProfile_LinkClicked
    ' -----------------------------------------------
    Private Sub lnkOnlineCustomerProfile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOnlineCustomerProfile.LinkClicked

        ' Opens the page where the user can look up the product keys tied to their profile.
        modInit.LaunchWebsite("http://www.vendor.example/productkeys")

    End Sub

#End Region

End Class
