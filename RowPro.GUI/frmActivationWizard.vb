' Runs a multi-step licensing wizard. A welcome panel picks an action, a method panel picks online
' or manual, and an online or manual entry panel has an Execute button that runs the action before
' a confirmation panel appears. EnablePanel shows one panel at a time and copies that panel's Tag
' into the form's Tag, and ShowNextPanel and ShowPrevPanel switch on that Tag string to decide
' where to go. The action radio button checked on the first panel stays checked and steers later
' steps: it sets the wording of later panels and picks the service call ActivateProduct makes.
' DisplayError's return value tells ShowConfirmation whether to advance.
Imports RowPro.RK

Public Class frmActivationWizard

#Region " Windows Form Designer generated code00 "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private Sub frmActivationWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Button layout must be settled before the welcome panel is shown, and the welcome wording
        ' depends on the same license type.
        DetermineCurrentLicense()
        ChangeWelcomeText()

        EnablePanel(pnlWelcome, Direction.NextOnly)

        'load the saved email address if remember
        Dim EmailAddress As String = GetLFString(PPP_Definitions.CharacterField.eMailAddress, 50)

        If EmailAddress = "" Then
            chkRemember.Checked = False
        Else
            chkRemember.Checked = True
            txtEmailAddress.Text = EmailAddress
        End If


        txtSerialNo1.Text = GetPP_Cenum()
        txtSerialNo2.Text = PPP_Definitions.compno

        ' The licensed-to box shows the stored name, except when it reads "Evaluation Copy", where
        ' the registered owner is used instead.
        Dim VAR_NAME As String = GetLFString(PPP_Definitions.CharacterField.VAR_NAME, 50)

        Select Case VAR_NAME
            Case "Evaluation Copy"
                txtLicensedTo.Text = GetRegisteredOwner(RegistrationType.Owner)
            Case Else
                txtLicensedTo.Text = VAR_NAME
        End Select




    End Sub

    ''' <summary>
    ''' F1 opens the wizard's help topic; no value is returned explicitly, so the function yields
    ''' False and the key is not marked as handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F1 Then
            LaunchContextHelp("TheActivationWizard")
        End If
    End Function

#End Region

#Region " Panel Visibility "

    ''' <summary>
    ''' Controls which navigation buttons EnablePanel turns on for the panel it shows; PrevOnly also
    ''' reveals the Execute button.
    ''' </summary>
    Private Enum Direction
        NextOnly = 1
        PrevOnly = 2
        BothWays = 3
        Neither = 4
    End Enum

    ''' <summary>
    ''' Lays out the five action choices for the current license type. A position of 0 hides a
    ''' choice, and fractional positions place a lone pair between slots, as with NewLocked, where
    ''' Evaluate at 1.5 sits above Activate at 2.5. A license type not listed here leaves the
    ''' buttons as the designer placed them.
    ''' </summary>
    Private Sub DetermineCurrentLicense()

        Select Case GetLicenseType()
            Case LicenseInfo.LicenseType.NewLocked
                EnableButton(rdbActivate, lblActivate, 2.5)
                EnableButton(rdbEvaluate, lblEvaluate, 1.5)
                EnableButton(rdbExtendEvaluation, lblExtendEvaluation, 0)
                EnableButton(rdbDeactivate, lblDeactivate, 0)
                EnableButton(rdbRunRowPro, lblRunRowPro, 0)
            Case LicenseInfo.LicenseType.Evaluation
                EnableButton(rdbActivate, lblActivate, 2)
                EnableButton(rdbEvaluate, lblEvaluate, 0)
                EnableButton(rdbExtendEvaluation, lblExtendEvaluation, 1)
                EnableButton(rdbDeactivate, lblDeactivate, 0)
                EnableButton(rdbRunRowPro, lblRunRowPro, 3)
            Case LicenseInfo.LicenseType.ReducedFunctionality
                EnableButton(rdbActivate, lblActivate, 2)
                EnableButton(rdbEvaluate, lblEvaluate, 0)
                EnableButton(rdbExtendEvaluation, lblExtendEvaluation, 1)
                EnableButton(rdbDeactivate, lblDeactivate, 0)
                EnableButton(rdbRunRowPro, lblRunRowPro, 3)
            Case LicenseInfo.LicenseType.HomeEdition, LicenseInfo.LicenseType.SchoolEdition
                EnableButton(rdbActivate, lblActivate, 2)
                EnableButton(rdbEvaluate, lblEvaluate, 0)
                EnableButton(rdbExtendEvaluation, lblExtendEvaluation, 0)
                EnableButton(rdbDeactivate, lblDeactivate, 1)
                EnableButton(rdbRunRowPro, lblRunRowPro, 3)
        End Select

    End Sub

    ''' <summary>
    ''' The header is reset first so only NewLocked replaces it; the manual panel is always made
    ''' visible here.
    ''' </summary>
    Private Sub ChangeWelcomeText()

        lblWelcomeHeader.Text = "Welcome to the RowPro Activation Wizard"
        pnlActivateManually.Visible = True

        Select Case GetLicenseType()
            Case LicenseInfo.LicenseType.NewLocked
                lblWelcomeHeader.Text = "Please register to use RowPro!"
                lblWelcomeText.Text = "If you have not purchased RowPro but would like to evaluate the product then please select the Evaluate option." & vbCrLf & vbCrLf & "If you have already purchased RowPro then please use the Activate option below to enter your Activation Key."
            Case LicenseInfo.LicenseType.Evaluation
                lblWelcomeText.Text = "This is an evaluation copy of RowPro. It will run " & GetLFNumber(PPP_Definitions.NumberField.MaxRowProRuns) & " times, after which it will go into Reduced Functionality Mode."
                lblRemaining.Visible = True
                lblTriesLeft.Visible = True
                ' Shows how many evaluation runs are left, worked out from the maximum and used
                ' run counts.
                lblTriesLeft.Text = GetLFDifference(PPP_Definitions.NumberField.MaxRowProRuns, PPP_Definitions.NumberField.RowProRuns, 1)
            Case LicenseInfo.LicenseType.ReducedFunctionality
                lblWelcomeText.Text = "This Evaluation has already run " & GetLFNumber(PPP_Definitions.NumberField.MaxRowProRuns) & " times and is now in Reduced Functionality Mode."
            Case LicenseInfo.LicenseType.HomeEdition, LicenseInfo.LicenseType.SchoolEdition
                lblWelcomeText.Text = "This enables you to Reactivate RowPro, or Deactivate RowPro so you can reuse the Product Key to Activate RowPro on another computer."
        End Select

    End Sub

    ''' <summary>
    ''' Places a radio button and its label on one row, 52 pixels apart per step starting at y 146.
    ''' For example, position 2.5 gives 146 + 1.5 * 52 = 224 and position 1.5 gives 172. Unchecking
    ''' and clearing the label colour first keeps a choice from an earlier visit from carrying over
    ''' when the layout is redone.
    ''' </summary>
    Private Sub EnableButton(ByVal Button As RadioButton, ByVal Label As Label, ByVal Position As Decimal)

        'move controls if it has been disabled previously and remove tick


        Button.Checked = False
        Label.BackColor = BackColor

        If Position = 0 Then
            Button.Visible = False
            Label.Visible = False
        Else
            Button.Location = New Point(56, 146 + ((Position - 1) * 52))
            Label.Location = New Point(192, 146 + ((Position - 1) * 52))
            Button.Visible = True
            Label.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Goes back one step based on the Tag of the panel now shown. Both the online and manual
    ''' panels return to the method panel, and any error text is cleared first. The confirmation and
    ''' welcome panels have no case here, so Previous does nothing on them.
    ''' </summary>
    Private Sub ShowPrevPanel()

        Select Case Tag
            Case "pnlMethod"
                DisplayError("")
                EnablePanel(pnlWelcome, Direction.NextOnly)
            Case "pnlOnline"
                DisplayError("")
                EnablePanel(pnlMethod, Direction.BothWays)
            Case "pnlManual"
                DisplayError("")
                EnablePanel(pnlMethod, Direction.BothWays)
        End Select

    End Sub

    ''' <summary>
    ''' Validates the current panel's selection and moves forward. On the welcome panel the chosen
    ''' action decides which connection methods are offered: extending an evaluation offers only
    ''' manual, deactivating offers only online, and activating or evaluating offers both, with
    ''' online above manual. Choosing to run the program closes the wizard instead.
    ''' </summary>
    Private Sub ShowNextPanel()

        DisplayError("")

        Select Case Tag
            Case "pnlWelcome"
                ' The same error text is used whether nothing is checked or the single visible
                ' choice is unchecked.
                If Not rdbActivate.Checked And Not rdbEvaluate.Checked And Not rdbExtendEvaluation.Checked And Not rdbDeactivate.Checked And Not rdbRunRowPro.Checked Then
                    DisplayError("Please select one of the Actions above, there may be only one, and press the Next button.")
                Else

                    If rdbExtendEvaluation.Checked Then
                        EnableButton(rdbOnline, lblOnline, 0)
                        EnableButton(rdbManual, lblManual, 1.5)
                    ElseIf rdbDeactivate.Checked Then
                        EnableButton(rdbOnline, lblOnline, 1.5)
                        EnableButton(rdbManual, lblManual, 0)
                    ElseIf rdbRunRowPro.Checked Then
                        Me.Hide()
                        Me.Close()
                        SetWindowTitle(MainForm, "")
                    Else
                        EnableButton(rdbOnline, lblOnline, 1.5)
                        EnableButton(rdbManual, lblManual, 2.5)
                    End If

                    EnablePanel(pnlMethod, Direction.BothWays)
                End If
            Case "pnlMethod"
                ' The entry panels use PrevOnly, which hides Next and shows the Execute button
                ' that triggers ActivateProduct.
                If Not rdbOnline.Checked And Not rdbManual.Checked Then
                    DisplayError("Please select one of the Connection Methods above, there may be only one, and press the Next button.")
                Else
                    If rdbOnline.Checked Then
                        EnablePanel(pnlOnline, Direction.PrevOnly)
                    Else
                        EnablePanel(pnlManual, Direction.PrevOnly)
                    End If
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Performs the chosen action with the current form values. Online, it checks the internet
    ''' connection first, then calls the license service and maps each result code to a message. On
    ''' SUCCESS, it installs the keys and name read back from objUser. Manually, it installs the
    ''' keys typed into the product key boxes with the licensed-to name. Any message, including an
    ''' empty one, goes to ShowConfirmation, which treats empty as success.
    ''' </summary>
    Private Sub ActivateProduct()

        Dim Message As String
        Dim PnlConnection As New Panel

        Try
            Dim objUser As New License.License
            Dim objActivationService As New License.LicenseService

            ' The wait cursor stays on through the server call; DisplayError resets it whenever a
            ' message is shown.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            DisplayError("")

            If rdbOnline.Checked Then
                PnlConnection = pnlOnline
            Else
                PnlConnection = pnlManual
            End If

            objUser.Login = txtEmailAddress.Text
            objUser.Password = txtPassword.Text
            objUser.CodeEntryNo = CLng(GetPP_Cenum())
            objUser.ComputerId = compno
            objUser.Version = Application.ProductVersion

            ' The remember choice is saved before any server call, so it persists even if the
            ' action then fails.
            If chkRemember.Checked Then
                'save the email address
                SetLFString(PPP_Definitions.CharacterField.eMailAddress, txtEmailAddress.Text)
            Else
                SetLFString(PPP_Definitions.CharacterField.eMailAddress, "")
            End If

            ' The action radio buttons are tested in order, so deactivate takes precedence, then
            ' activate, then evaluate or extend.
            If rdbDeactivate.Checked Then '// Deactivate Product
                If rdbOnline.Checked Then '// Deactivate Online
                    Dim oConn As ConnectionMessage = Connection.InternetConnection(clsConnection.ConnectionType.Internet)
                    If oConn.IsError Then
                        Message = oConn.Message
                    Else
                        ' A result outside the listed cases leaves Message unassigned here.
                        Select Case objActivationService.Deactivate(objUser)
                            Case License.Result.INVALID_CODE
                                Message = "Your serial number is not valid."
                            Case License.Result.INVALID_LOGIN
                                Message = "Your have entered some incorrect login information.  Please try again."
                            Case License.Result.NO_LICENSE
                                Message = "You do not have a license to update.  Please purchase RowPro and try again."
                            Case License.Result.FATAL_ERROR
                                Message = "An error has occured with this process.  Please try again later. Contact the RowPro Helpdesk."
                            Case License.Result.SUCCESS
                                Message = CheckError(ActivateLicense(objUser.RegKey1, objUser.RegKey2, objUser.CodeEntryNo, objUser.ComputerId, objUser.Username))
                        End Select
                    End If
                Else
                    Message = CheckError(ActivateLicense(txtProductKey1.Text, txtProductKey2.Text, objUser.CodeEntryNo, objUser.ComputerId, txtLicensedTo.Text))
                End If
                ShowConfirmation(Message)
            ElseIf rdbActivate.Checked Then '/ Activate Product
                If rdbOnline.Checked Then
                    Dim oConn As ConnectionMessage = Connection.InternetConnection(clsConnection.ConnectionType.Internet)
                    If oConn.IsError Then
                        Message = oConn.Message
                    Else
                        Select Case objActivationService.Activate(objUser)
                            Case License.Result.INVALID_CODE
                                Message = "Your serial number is not valid."
                            Case License.Result.INVALID_LOGIN
                                Message = "Your have entered some incorrect login information.  Please try again."
                            Case License.Result.NO_LICENSE
                                Message = "You do not have a license to update.  Please purchase RowPro and try again."
                            Case License.Result.FATAL_ERROR
                                Message = "An error has occured with this process.  Please try again later. Contact the RowPro Helpdesk."
                            Case License.Result.SUCCESS
                                Message = CheckError(ActivateLicense(objUser.RegKey1, objUser.RegKey2, objUser.CodeEntryNo, objUser.ComputerId, objUser.Username))
                        End Select
                    End If
                Else
                    Message = CheckError(ActivateLicense(txtProductKey1.Text, txtProductKey2.Text, objUser.CodeEntryNo, objUser.ComputerId, txtLicensedTo.Text))
                End If
                ShowConfirmation(Message)
            ElseIf rdbEvaluate.Checked Or rdbExtendEvaluation.Checked Then
                If rdbOnline.Checked Then
                    Dim oConn As ConnectionMessage = Connection.InternetConnection(clsConnection.ConnectionType.Internet)
                    If oConn.IsError Then
                        Message = oConn.Message
                    Else
                        ' Evaluating and extending an evaluation share the same service call; only
                        ' the password field's visibility differs between them.
                        Select Case objActivationService.ActivateEval(objUser)
                            Case License.Result.INVALID_CODE
                                Message = "Your serial number is not valid."
                            Case License.Result.INVALID_LOGIN
                                Message = "Your have entered some incorrect login information.  Please try again."
                            Case License.Result.NO_LICENSE
                                Message = "You do not have a license to update.  Please purchase RowPro and try again."
                            Case License.Result.FATAL_ERROR
                                Message = "An error has occured with this process.  Please try again later. Contact the RowPro Helpdesk."
                            Case License.Result.SUCCESS
                                Message = CheckError(ActivateLicense(objUser.RegKey1, objUser.RegKey2, objUser.CodeEntryNo, objUser.ComputerId, objUser.Username))
                        End Select
                    End If
                Else
                    Message = CheckError(ActivateLicense(txtProductKey1.Text, txtProductKey2.Text, objUser.CodeEntryNo, objUser.ComputerId, txtLicensedTo.Text))
                End If
                ShowConfirmation(Message)
            End If

        Catch exArgs As InvalidCastException
            ShowConfirmation("The Product Key you have entered is not valid.  Please make sure you have typed it correctly and try again.")
        Catch ex As Exception
            ShowConfirmation("An error has occured with this process.  Please try again later or contact the RowPro Helpdesk for assistance.")
        End Try

    End Sub

    ''' <summary>
    ''' Shows the message and stops if it is non-empty; otherwise it finishes the wizard. It queries
    ''' the license type again, stores pp_cenum in its character field and refreshes the
    ''' certificate. Then it shows the confirmation panel with no navigation and turns the close
    ''' button into Finish with an OK result, so btnClose_Click closes without ending the
    ''' application.
    ''' </summary>
    Private Sub ShowConfirmation(ByVal ErrorMessage As String)

        If Not DisplayError(ErrorMessage) Then
            GetLicenseType()
            SetLFString(PPP_Definitions.CharacterField.PP_Cenum, pp_cenum)
            ucLicenseCertificate.ShowLicenseInfo()
            EnablePanel(pnlConfirmation, Direction.Neither)
            btnClose.Text = "Finish"
            btnClose.DialogResult = DialogResult.OK

        End If

    End Sub

    ''' <summary>
    ''' Returns True when a message was shown, which callers use as the error flag. Refresh paints
    ''' the label at once, even while the caller is still busy. An empty string clears the alert, so
    ''' DisplayError("") serves to reset the error area at each step.
    ''' </summary>
    Private Function DisplayError(ByVal ErrorMessage As String) As Boolean

        lblError.Text = ErrorMessage
        lblError.Refresh()

        If ErrorMessage = "" Then
            picAlert.Visible = False
            Return False
        Else
            Windows.Forms.Cursor.Current = Cursors.Default
            picAlert.Visible = True
            Beep()
            Return True
        End If

    End Function

    ''' <summary>
    ''' Hides every panel directly on the form, collapsing its width to 0, then moves the chosen
    ''' panel to the origin at full size. Because the form's Tag is copied from the panel, each
    ''' panel's Tag must hold the name string that ShowNextPanel and ShowPrevPanel compare against.
    ''' </summary>
    Private Sub EnablePanel(ByVal Panel As Panel, Optional ByVal Direction As Direction = Direction.BothWays)

        For Each x As Control In Controls
            If TypeOf x Is Panel Then
                x.Width = 0
                x.Visible = False
            End If
        Next
        btnExecute.Visible = False

        Panel.Location = New Point(0, 0)
        Panel.Size = New Size(576, 296)
        Panel.Visible = True
        Tag = Panel.Tag

        Select Case Direction
            Case Direction.NextOnly
                btnNext.Enabled = True 'must come first on load
                btnPrevious.Enabled = False
            Case Direction.PrevOnly
                btnExecute.Visible = True
                btnNext.Enabled = False
                btnPrevious.Enabled = True
            Case Direction.BothWays
                btnNext.Enabled = True
                btnPrevious.Enabled = True
            Case Direction.Neither
                btnNext.Enabled = False
                btnPrevious.Enabled = False
        End Select

    End Sub

#End Region

#Region " Events "


    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ShowPrevPanel()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ShowNextPanel()
    End Sub

    ''' <summary>
    ''' One handler serves all five action buttons. It runs for the button being unchecked as well
    ''' as the one being checked, so the wording is set only when sender is checked. Texts for the
    ''' method, entry and confirmation panels are all set here ahead of time.
    ''' </summary>
    Private Sub rdbActivate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbActivate.CheckedChanged, rdbDeactivate.CheckedChanged, rdbEvaluate.CheckedChanged, rdbExtendEvaluation.CheckedChanged, rdbRunRowPro.CheckedChanged

        If sender.checked Then
            Select Case sender.name
                Case "rdbActivate"

                    lblMethodHeader.Text = "Choose to Activate RowPro Online or Manually"
                    lblMethodText.Text = "When you activate Online, RowPro connects directly to the Activation Server at www.solvonix.com and activates itself automatically." & vbCrLf & vbCrLf & "When you activate Manually, you will use your browser to enter your RowPro Serial Number and get your Activation Key."

                    lblOnlineHeader.Text = "Activate Product Online"
                    lblManualHeader.Text = "Activate Product Manually"
                    lblManualText.Text = "Use your browser to visit www.solvonix.com.  Choose Customers / Activate Product / Activate Manually and enter your Serial Number as shown below.  Click Get Product Key, enter your Product Key in the boxes below and click Activate Now!"
                    lblManualProductKey.Text = "Product Key:"

                    lblConfirmationHeader.Text = "RowPro Activated Successfully"
                    lblConfirmationText.Text = "Congratulations!  RowPro is now ready for you to use.  The certificate below shows your registration details.  Click Finish to close the wizard."
                    btnExecute.Text = "Activate Now!"

                Case "rdbDeactivate"

                    lblMethodHeader.Text = "Choose to Deactivate RowPro Online or Manually"
                    lblMethodText.Text = "When you deactivate Online, RowPro connects directly to the Activation Server at www.solvonix.com and deactivates itself automatically." & vbCrLf & vbCrLf & "When you deactivate Manually, you will use your browser to return your Product Key to your Online Customer Profile."


                    lblOnlineHeader.Text = "Deactivate Product Online"
                    lblManualHeader.Text = "Deactivate Product Manually"
                    lblManualText.Text = "Use your browser to visit www.solvonix.com.  Choose Customers / Activate Product / Deactivate Manually and enter the Deactivation Code as shown below.  Click Get Product Key, enter your Product Key in the boxes below and click Activate Now!"

                    lblConfirmationHeader.Text = "RowPro Deactivated Successfully"
                    lblConfirmationText.Text = "The RowPro Product Deactivation was successful. Your Product Key has been returned to www.solvonix.com.  This copy of RowPro is now an Evaluation copy."
                    btnExecute.Text = "Deactivate Now!"

                Case "rdbEvaluate", "rdbExtendEvaluation"
                    lblMethodHeader.Text = "Choose to Evaluate RowPro Online or Manually"

                    lblMethodText.Text = "When you activate Online, RowPro connects directly to the Activation Server at www.solvonix.com and activates itself automatically." & vbCrLf & vbCrLf & "When you activate Manually, you will use your browser to enter your RowPro Serial Number and get your Activation Key."


                    lblOnlineHeader.Text = "Get Evaluation Key Online"
                    lblManualHeader.Text = "Get Evaluation Key Manually"
                    lblManualText.Text = "Use your browser to visit www.solvonix.com.  Choose Customers / Activate Product / Get Evaluation Key and enter your Serial Number as shown below.  Click Get Evaluation Key, enter your Product Key in the boxes below and click Activate Now!"
                    lblManualProductKey.Text = "Evaluation Key:"

                    lblConfirmationHeader.Text = "RowPro Activated Successfully"
                    lblConfirmationText.Text = "Congratulations!  RowPro is now ready for you to use.  The certificate below shows your registration details.  Click Finish to close the wizard."
                    btnExecute.Text = "Activate Now!"
            End Select
        End If

        ' Called for the unchecked button too, but HighlightButton recolours labels only for the
        ' checked one.
        HighlightButton(pnlWelcome, sender)

    End Sub

    Private Sub rdbOnlineManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbOnline.CheckedChanged, rdbManual.CheckedChanged

        HighlightButton(pnlMethod, sender)

    End Sub

    ''' <summary>
    ''' Recolours the labels in a panel so that the one whose Tag matches the checked button's Tag
    ''' takes the button's colour and the rest take the form's. Next is enabled on any change, which
    ''' re-enables it after a panel that had it disabled.
    ''' </summary>
    Private Sub HighlightButton(ByRef Panel As Panel, ByRef Button As RadioButton)

        If Button.Checked Then
            For Each x As Control In Panel.Controls
                If TypeOf x Is Label Then
                    If Button.Tag = x.Tag Then
                        x.BackColor = Button.BackColor
                    Else
                        x.BackColor = BackColor
                    End If
                End If
            Next
        End If

        btnNext.Enabled = True

    End Sub

    ''' <summary>
    ''' With a Cancel result, the wizard closes, and if it has no owner form, End terminates the
    ''' whole application. After a successful action, ShowConfirmation has set the result to OK, so
    ''' the main window title is refreshed instead.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.DialogResult = DialogResult.Cancel Then
            Me.Hide()
            Me.Close()
            If IsNothing(Me.Owner) Then
                End
            End If
        Else
            Me.Hide()
            Me.Close()
            SetWindowTitle(MainForm, "")
        End If
    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        ActivateProduct()

    End Sub

    ''' <summary>
    ''' Each time the online panel appears, the password box is cleared. It is hidden only for a
    ''' plain evaluation; extending an evaluation still asks for it.
    ''' </summary>
    Private Sub pnlOnline_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlOnline.VisibleChanged

        If pnlOnline.Visible Then
            lblPassword.Visible = Not rdbEvaluate.Checked
            txtPassword.Visible = Not rdbEvaluate.Checked
            txtPassword.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Opens the default mail client with the help address.
    ''' </summary>
    Private Sub llbAssist_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbAssist.LinkClicked

        LaunchWebsite("mailto:assist@solvonix.com")


    End Sub

#End Region

End Class
