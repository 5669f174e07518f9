Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports RowPro.GUI
Imports PPP_Definitions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The licence as the program holds it: a first start's licence file, what the activation
''' manager, the activation wizard, the About box and the certificate show of it, the activation
''' paths against the stand-in licence service (which refuses them all), and the limits the code
''' puts on an unlicensed copy. Each test starts from a fresh licence file and a fresh copy of the
''' blank database.
''' </summary>
Public Class LicenceTests
    Implements IDisposable

    Private ReadOnly server As StandIn.StandInServer

    Public Sub New()
        TestHost.FreshDatabase()
        TestHost.FreshLicence()
        server = TestHost.StartServer()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
    End Sub

    Private Shared ReadOnly Property Licence As RowProLicense
        Get
            Return RowProLicense.GetInstance()
        End Get
    End Property

    ''' <summary>The activation manager as the menu opens it (not modal, so the test can press its buttons).</summary>
    Private Shared Function Manager() As frmActivationManager
        Dim frm As New frmActivationManager
        frm.Show()
        Return frm
    End Function

    Private Shared Sub AssertLocked()
        Assert.Equal(RowProLicense.LicenseTypeOf.NewLocked, Licence.LicenseType)
        Assert.False(Licence.IsPurchasedEdition)
    End Sub

    <Fact>
    Public Sub FreshLicenceFileIsALockedCopy()
        AssertLocked()
        Assert.Equal("A key is required", Licence.WindowTitle)
        Assert.Equal(RowProLicense.ExpiryTypeOf.None, Licence.ExpiryType)
        Assert.Equal("Never expires", Licence.ExpiryText)
        Assert.Equal("Evaluation Copy", TestHost.LfText(CharacterField.VAR_NAME))
        Assert.Equal(1, TestHost.LfNumber(NumberField.NoUsers))
        Assert.Equal("16", TestHost.LfText(CharacterField.NoErgs))
        Assert.Equal(2, TestHost.LfNumber(NumberField.MaxTPRuns))
        ' The code entry number is made once and kept.
        Dim code As String = Licence.CodeEntryNumber
        Assert.True(IsNumeric(code))
        Assert.Equal(code, Licence.CodeEntryNumber)

        ' Read again as on the next start: the same locked copy, also in its second copy.
        Licence.UpdateBeforeExit()
        TestHost.ReopenLicence()
        AssertLocked()
        Assert.Equal(code, Licence.CodeEntryNumber)
        Assert.Single(Directory.GetFiles(TestHost.SecondCopyFolder))
    End Sub

    <Fact>
    Public Sub StartShowsTheActivationManagerToAnUnlicensedCopy()
        Using d As New Dialogs(Dialogs.Press("Continue"))
            Assert.Equal(DialogResult.OK, New frmActivationManager().ShowDialog(frmActivationManager.Source.Startup))
            Dim shown As String = d.Seen.Single()
            Assert.Contains("| Edition: | A key is required |", shown)
            Assert.Contains("| Expiry: | Never expires |", shown)
            Assert.Contains("| Registered To: | Evaluation Copy |", shown)
            Assert.DoesNotContain("Exit RowPro", shown)
        End Using
    End Sub

    <Fact>
    Public Sub ActivateOnlineReportsTheServiceRefusal()
        Dim frm As frmActivationManager = Manager()
        Using d As New Dialogs(Dialogs.Fill("OK", "txtLicenseNo", "RP-1234"), Dialogs.Press("Close"))
            Click(frm, "btnActivate")
            ' NO_LICENSE: the problem dialog's page for a number that holds no key.
            Assert.Contains("| No Product Key | RP-1234 | Purchase Row Pro |", d.Seen(1))
        End Using
        AssertLocked()
        Assert.Equal("RP-1234", Field(Of Label)(frm, "lblLicenseNo").Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub EvaluateOnlineReportsTheServiceRefusal()
        Dim frm As frmActivationManager = Manager()
        Using d As New Dialogs(Dialogs.Press("OK"), Dialogs.Press("Close"))
            Click(frm, "btnTryout")
            Assert.StartsWith("Required Fields |", d.Seen(0))
            Field(Of TextBox)(frm, "txtLogin").Text = "ann@example.org"
            Field(Of TextBox)(frm, "txtPassword").Text = "secret"
            Field(Of ComboBox)(frm, "CountryLookup").SelectedItem = "Canada"
            Click(frm, "btnTryout")
            ' INVALID_LOGIN: the problem dialog's page for a login with no key.
            Assert.StartsWith("Activation Problem |", d.Seen(1))
            Assert.Contains("| No Product Key |", d.Seen(1))
        End Using
        AssertLocked()
        Assert.Equal("A key is required", Field(Of Label)(frm, "lblEdition").Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ActivationWizardReportsTheServiceRefusals()
        Assert.Equal("You do not have a license to update.  Please purchase RowPro and try again.", RunWizard("rdbActivate"))
        Assert.Equal("Your have entered some incorrect login information.  Please try again.", RunWizard("rdbEvaluate"))
        AssertLocked()
    End Sub

    ''' <summary>The wizard's Activate or Evaluate, online, to the Execute button; returns the error it shows.</summary>
    Private Shared Function RunWizard(ByVal action As String) As String
        Dim wiz As New frmActivationWizard
        wiz.Show()
        Field(Of RadioButton)(wiz, action).Checked = True
        Click(wiz, "btnNext")
        Field(Of RadioButton)(wiz, "rdbOnline").Checked = True
        Click(wiz, "btnNext")
        Field(Of TextBox)(wiz, "txtEmailAddress").Text = "ann@example.org"
        Field(Of TextBox)(wiz, "txtPassword").Text = "secret"
        ' The connection check (frmConnection) closes itself once it has reached the service.
        Click(wiz, "btnExecute")
        Dim shown As String = Field(Of Label)(wiz, "lblError").Text
        wiz.Dispose()
        Return shown
    End Function

    ''' <summary>
    ''' A proxy turned on with its port left empty: the wizard's connection check fails, says so
    ''' and stays open until Cancel.
    ''' </summary>
    <Fact>
    Public Sub ConnectionCheckReportsItsFailure()
        Dim config As clsConfig = CType(Globals("Config"), clsConfig)
        Dim proxy As clsConfig.ProxyType = config.UseProxy, port As String = config.ProxyPort
        config.UseProxy = clsConfig.ProxyType.Manual
        config.ProxyPort = ""
        Dim shown As String = Nothing
        Try
            Using d As New Dialogs(Sub(f)
                                       Dim message As Label = Field(Of Label)(f, "lblMessage")
                                       TestHost.WaitUntil(Function() Not message.Text.StartsWith("Please wait"))
                                       shown = message.Text
                                       Dialogs.Press("Cancel")(f)
                                   End Sub)
                Assert.Equal("Operation was cancelled by the user.", RunWizard("rdbActivate"))
            End Using
        Finally
            config.UseProxy = proxy
            config.ProxyPort = port
        End Try
        Assert.Equal("RowPro has encountered an unknown error.", shown)
    End Sub

    <Fact>
    Public Sub TypedProductKeyIsRejected()
        Dim frm As frmActivationManager = Manager()
        Using d As New Dialogs(Dialogs.Press("OK"))
            Field(Of TextBox)(frm, "txtProductKey").Text = "ABCDE-FGHJK-LMNPQ-RSTUV-WXYZ2-34567"
            Click(frm, "btnActivateManually")
            Assert.DoesNotContain("successfully activated", d.Seen.Single())
        End Using
        AssertLocked()
        Assert.Equal(RowProLicense.ExpiryTypeOf.None, Licence.ExpiryType)
        Assert.Equal(1, TestHost.LfNumber(NumberField.NoUsers))
        frm.Close()
    End Sub

    <Fact>
    Public Sub DeactivateHasNothingToGiveBack()
        ' The manager offers no deactivation (Controls.Tests opens it from the Help menu); behind
        ' it, the online path is refused by the service and the manual one makes no code.
        Using d As New Dialogs(Dialogs.Fill("OK", "txtLicenseNo", "RP-1234"), Dialogs.Press("OK"))
            AddHandler RowProLicense.Message_Returned, AddressOf frmActivationManager.DisplayMessage
            Try
                Licence.DeactivateOnline()
            Finally
                RemoveHandler RowProLicense.Message_Returned, AddressOf frmActivationManager.DisplayMessage
            End Try
            Assert.StartsWith("No License | You do not have a license to update.", d.Seen(1))
        End Using
        Assert.Throws(Of InvalidCastException)(Function() Licence.DeactivateManually("1234", "5678"))
        AssertLocked()
        Assert.Equal(RowProLicense.ExpiryTypeOf.None, Licence.ExpiryType)
    End Sub

    <Fact>
    Public Sub ActivationWithTheServiceStoppedReportsTheFailure()
        server.Stop()
        Dim frm As frmActivationManager = Manager()
        Using d As New Dialogs(Dialogs.Press("Cancel"), Dialogs.Press("OK"), Dialogs.Fill("OK", "txtLicenseNo", "RP-1234"), Dialogs.Press("OK"))
            Click(frm, "btnActivate")
            Assert.StartsWith("Activation Cancelled |", d.Seen(1))
            Click(frm, "btnActivate")
            Assert.StartsWith("Unknown Issue | The following error has occured with this process.", d.Seen(3))
        End Using
        AssertLocked()
        frm.Close()
    End Sub

    <Fact>
    Public Sub AboutBoxAndCertificateShowTheLicence()
        Dim about As New frmAbout
        about.Show()
        Assert.Equal("A key is required 1-User 16-Erg", Field(Of Label)(about, "lblEdition").Text)
        Assert.Equal("License: ", Field(Of Label)(about, "lblLicence").Text)
        about.Close()

        Dim certificate As New ucLicenseCertificate
        certificate.ShowLicenseInfo()
        Assert.Equal("A key is required", Field(Of Label)(certificate, "lblEdition").Text)
        Assert.Equal("Never expires", Field(Of Label)(certificate, "lblExpires").Text)
        Assert.Equal("1", Field(Of Label)(certificate, "lbUsers").Text)
    End Sub

    <Fact>
    Public Sub TenRowsFillTheLog()
        For id As Integer = 1 To 9
            TestHost.AddRow(id)
        Next
        Assert.True(Licence.CanAddToLog)
        TestHost.AddRow(10)
        Assert.False(Licence.CanAddToLog)

        ' Session setup says so on opening, and the prompt after a row offers no saving.
        Using d As New Dialogs(Dialogs.Press("OK"))
            Dim ss As New frmSS
            ss.Show()
            Assert.StartsWith("Please Purchase RowPro! | You have reached the maximum number of rows", d.Seen.Single())
            Assert.False(Field(Of frmPrompt)(ss, "frmPrompt").CanAddToLog)
            ss.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PlanWizardRunsTwice()
        Dim host As New Form
        Dim tab As New uclTrainingPlanTab
        host.Controls.Add(tab)
        host.Show()
        Assert.False(Field(Of Button)(tab, "btnDeleteTrainingPlan").Enabled)
        Using d As New Dialogs(Dialogs.Press("OK"), Dialogs.Press("Cancel"), Dialogs.Press("OK"), Dialogs.Press("Cancel"), Dialogs.Press("OK"))
            For i As Integer = 1 To 3
                Click(tab, "btnTrainingPlanWizard")
            Next
            Assert.Contains("you may run the Training Plan Wizard 1 more time(s).", d.Seen(0))
            Assert.Contains("you may run the Training Plan Wizard 0 more time(s).", d.Seen(2))
            Assert.StartsWith("Maximum Training Plan Wizard Runs Exceeded |", d.Seen(4))
        End Using
        Assert.Equal(2, TestHost.LfNumber(NumberField.TPRuns))
        Assert.False(Licence.CanRunTPWizard)
        host.Close()
    End Sub

    <Fact>
    Public Sub SessionSetupOffersShortSetPiecesAndNoUserChange()
        Dim ss As New frmSS
        ss.Show()
        Assert.False(Field(Of Button)(ss, "btnUsers").Enabled)
        Assert.False(Field(Of ComboBox)(ss, "comCurrentUser").Enabled)
        ss.SelectRow(Field(Of RadioButton)(ss, "ubtnSetPiece"), True)
        Dim offered As String() = Field(Of ListView)(ss, "LsvSession").Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
        ss.Close()
        ' Those under 1,000 m or 1,000 s of all the set pieces.
        Dim all As DataTable = TestHost.Db().GetDataSet(New DataSet, TestHost.Db().sqlGetSetPiece).Tables(0)
        Assert.Equal(all.Rows.Cast(Of DataRow).Where(Function(r) CInt(r("Length")) < 1000).Select(Function(r) CStr(r("Name"))).ToArray(), offered)
        Assert.True(offered.Length > 0 AndAlso offered.Length < all.Rows.Count)
    End Sub

    <Fact>
    Public Sub ASecondUserIsRefused()
        ' The Coaching Clinic's answer to an unlicensed copy is tested in Sessions.Tests.
        Using d As New Dialogs(Dialogs.Press("OK"))
            NewUser("Ann", "Lee")
            Dim users As New frmUsers
            users.Show()
            Click(users, "btnAdd")
            Assert.StartsWith("Maximum User Limit Reached | RowPro cannot add any more users to your current license, which is limited to 1 user(s).", d.Seen(0))
            users.Close()
        End Using
        Assert.Equal(1L, TestHost.Db().GetTableCount("User", " WHERE UserID <> 0 "))
    End Sub

    ''' <summary>
    ''' Help shows the error report (no help file ships); its Mail To... hands the report as a mailto
    ''' link to the desktop's opener, which gives it to BROWSER, here a script that records it.
    ''' </summary>
    <Fact>
    Public Sub ErrorReportMailToHandsTheLinkToTheOpener()
        Dim opened As String = TestHost.RecordOpenedLink()
        Using d As New Dialogs(Sub(f)
                                   Try
                                       Click(f, "btnMailTo")
                                       TestHost.WaitUntil(Function() File.Exists(opened))
                                   Finally
                                       f.Close()
                                   End Try
                               End Sub)
            GetType(frmMain).Assembly.GetType("RowPro.GUI.modInit").GetMethod("LaunchContextHelp").Invoke(Nothing, New Object() {"WelcometoRowProHelp"})
        End Using
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
        Assert.StartsWith("mailto:assist@", File.ReadAllText(opened))
        Assert.Contains("MESSAGE %0D%0AThe help file 'RowPro Help.chm' could not be found", File.ReadAllText(opened))
    End Sub

    ''' <summary>The report's percent and hash signs and its line feeds reach the mailto link encoded.</summary>
    <Fact>
    Public Sub ErrorReportMailToEncodesPercentHashAndLineFeeds()
        Dim opened As String = TestHost.RecordOpenedLink()
        Using d As New Dialogs(Sub(f)
                                   Try
                                       Click(f, "btnMailTo")
                                       TestHost.WaitUntil(Function() File.Exists(opened))
                                   Finally
                                       f.Close()
                                   End Try
                               End Sub)
            GetType(frmMain).Assembly.GetType("RowPro.GUI.modErrorHandler").GetMethod("DisplayError", {GetType(String), GetType(String), GetType(String), GetType(String), GetType(Boolean)}).Invoke(Nothing, New Object() {"Rowing Log", "RowPro", "at Save" & vbLf & "at Click", "Row #3 is 50% done", False})
        End Using
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
        Assert.EndsWith("LOCATION %0D%0Aat Save%0D%0Aat Click%0D%0AMESSAGE %0D%0ARow %233 is 50%25 done", File.ReadAllText(opened))
    End Sub

End Class
