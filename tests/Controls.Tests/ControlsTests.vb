Imports System.Reflection
Imports RowPro.GUI
Imports RowPro.Controls

''' <summary>
''' The base form, the message boxes and the forms and classes that RowPro.Controls and the GUI's
''' added files give the program, each through the route the program takes to it.
''' </summary>
Public Class ControlsTests

    Public Sub New()
        Host.Start()
    End Sub

    ''' <summary>
    ''' Each form built on Template opens as its caller opens it: most with a
    ''' plain Show; three on the data their caller gives them (a visual to colour, a training plan).
    ''' Windows that a form's Load opens over it are closed.
    ''' </summary>
    <Fact>
    Public Sub EveryTemplateFormOpens()
        Dim user As User = NewUser("Ann", "Lee")
        Gui.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {502, "Get fit", Date.Today})
        Dim plan As Integer = Db.GetInteger("SELECT MAX(TrainingPlanID) FROM TrainingPlan")
        Dim openers As New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(frmRowerStudio), Sub(f) CType(f, frmRowerStudio).ShowDialog(user.Visual)},
            {GetType(frmTailorTrainingPlan), Sub(f) CType(f, frmTailorTrainingPlan).ShowDialog(plan, 0)},
            {GetType(frmTrainingPlanView), Sub(f)
                                                 f.Tag = plan
                                                 f.ShowDialog()
                                             End Sub}}

        Dim failures As New List(Of String)
        Dim opened As New List(Of String)
        Dim current As Form = Nothing
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) failures.Add(current.Name & ": " & e.Exception.ToString())
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                        If f Is current Then opened.Add(f.GetType().Name)
                                        f.Close()
                                    Next
                                End Sub
        AddHandler Application.ThreadException, onError
        closer.Start()
        Dim types As List(Of Type) = Gui.GetTypes().Where(Function(t) GetType(Template).IsAssignableFrom(t) AndAlso t IsNot GetType(frmMain) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing).ToList()
        For Each t As Type In types
            current = CType(Activator.CreateInstance(t), Form)
            If openers.ContainsKey(t) Then
                openers(t)(current)
            Else
                current.Show()
                Application.DoEvents()
                If current.Visible Then opened.Add(t.Name)
                current.Close()
            End If
            current.Dispose()
        Next
        closer.Dispose()
        RemoveHandler Application.ThreadException, onError

        Assert.Empty(failures)
        Assert.Equal(types.Select(Function(t) t.Name).OrderBy(Function(n) n), opened.OrderBy(Function(n) n))
        Assert.True(types.Count > 40)
    End Sub

    ''' <summary>A message box of Messaging answers with the value of the button clicked.</summary>
    <Fact>
    Public Sub MessageBoxAnswersWithTheButtonClicked()
        Using dialogs As New Dialogs(Dialogs.Press("No"), Dialogs.Press("Cancel"), Dialogs.Press("OK"))
            Assert.Equal("No", Messaging.MessageBox("Save Row", "Save this row?", Messaging.MessageBoxStyle.YesNoCancel))
            Assert.Equal("Cancel", Messaging.MessageBox("Delete", "Delete the row?", Messaging.MessageBoxStyle.OKCancel))
            Assert.Equal("Ok", Messaging.MessageBox("It failed."))
            Assert.Equal({"Save Row | Save this row? | Yes | No | Cancel", "Delete | Delete the row? | OK | Cancel", "Error | It failed. | OK"}, dialogs.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Help, Activation Manager: the licence as the file holds it, an evaluation copy with no key,
    ''' nothing to deactivate; Close goes back to the program.
    ''' </summary>
    <Fact>
    Public Sub ActivationManagerFromTheHelpMenuShowsTheUnlicensedCopy()
        Dim manager As frmActivationManager = Nothing
        Dim exitOffered As Boolean
        Using dialogs As New Dialogs(Sub(f)
                                         manager = CType(f, frmActivationManager)
                                         exitOffered = Field(Of Button)(f, "btnExit").Visible
                                         Dialogs.Press("Close")(f)
                                     End Sub)
            Field(Of ToolStripMenuItem)(Main, "tsmActivationManager").PerformClick()
            Assert.True(dialogs.Done)
        End Using
        Assert.False(RowProLicense.GetInstance.IsPurchasedEdition)
        Assert.Equal(RowProLicense.GetInstance.WindowTitle, Field(Of Label)(manager, "lblEdition").Text)
        Assert.Equal(RowProLicense.GetInstance.SerialNumber, Field(Of Label)(manager, "lblSerialNo").Text.Split("-"c).Last())
        Assert.False(Field(Of Button)(manager, "btnDeactivate").Enabled)
        Assert.False(Field(Of Button)(manager, "btnDeactivateManually").Enabled)
        Assert.True(exitOffered)
        Assert.NotEqual(DialogResult.Abort, manager.DialogResult)
        Assert.False(Main.IsDisposed)
    End Sub

    ''' <summary>Help, System Info: the computer's facts as clsWMI reads them, then the program's.</summary>
    <Fact>
    Public Sub SystemInfoListsWhatClsWmiGathers()
        Dim info As String = Nothing
        Using dialogs As New Dialogs(Sub(f)
                                         info = Field(Of TextBox)(f, "txtSystemInfo").Text
                                         Dialogs.Press("OK")(f)
                                     End Sub)
            Field(Of ToolStripMenuItem)(Main, "tsmSystemInfo").PerformClick()
            Assert.True(dialogs.Done)
        End Using
        Dim wmi As New clsWMI
        Assert.StartsWith("COMPUTER SETTINGS" & vbCrLf, info)
        Assert.Contains("Computer Name:      " & Environment.MachineName & vbCrLf, info)
        Assert.Contains("OS Name:            " & wmi.OSName & vbCrLf, info)
        Assert.Contains("Physical Memory:    " & (wmi.TotalPhysicalMemory \ 1024) & "KB" & vbCrLf, info)
        Assert.Contains("CPU:                " & wmi.CPUName & vbCrLf, info)
        Assert.Contains("Clock Speed:        " & wmi.CPUClockSpeed & "Mhz", info)
        Assert.Contains("ROWPRO SETTINGS", info)
    End Sub

    ''' <summary>
    ''' Export a row for oneself with a password: the Password button asks for it twice (a slip is
    ''' refused), and the row file carries it.
    ''' </summary>
    <Fact>
    Public Sub ExportWithAPasswordAsksForIt()
        NewUser("Ann", "Lee")
        ControlCenterTests.ManualRow(Date.Today)
        Dim rowFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "rowpro-" & Guid.NewGuid().ToString("N") & ".row")

        Dim export As New frmExport
        Using dialogs As New Dialogs(
            Sub(f)
                Field(Of RadioButton)(f, "optMe").Checked = True
                Click(f, "btnPassword")
                Click(f, "btnExport")
            End Sub,
            Sub(f)
                Field(Of TextBox)(f, "txtPassword").Text = "oar"
                Field(Of TextBox)(f, "txtConfirm").Text = "ore"
                Click(f, "btnOK")
                Assert.True(f.Visible)
                Field(Of TextBox)(f, "txtConfirm").Text = "oar"
                Click(f, "btnOK")
            End Sub,
            Dialogs.Press("OK"),
            Sub(f)
                Dim save As SaveFileDialog = Field(Of SaveFileDialog)(export, "dlgExport")
                Field(Of ComboBox)(save, "fileNameComboBox").Text = rowFile
                Field(Of Button)(save, "openSaveButton").PerformClick()
            End Sub,
            Dialogs.Press("OK"))
            export.ShowDialog(Db.GetInteger("SELECT MAX(RowID) FROM [Row]"))
            Assert.True(dialogs.Done)
            Assert.Equal("Password | Enter the Rowfile password | Retype the password | OK | Cancel", dialogs.Texts(1))
            Assert.StartsWith("Passwords Not Matched", dialogs.Texts(2))
            Assert.StartsWith("Export Successful", dialogs.Texts(4))
        End Using
        Dim ds As New Data.DataSet
        ds.ReadXml(rowFile)
        IO.File.Delete(rowFile)
        Assert.Equal("oar", ds.Tables("RowFile").Rows(0)("Password"))
    End Sub

    ''' <summary>
    ''' A Partial Conconi test rowed from Session Setup: when the row is saved, clsSessionA asks how
    ''' hard the test felt and stores the last step's heart rate scaled by it as the maximum.
    ''' </summary>
    <Fact>
    Public Sub TestEndAsksForPerceivedMaxHR()
        ' 2600 m at 10 m a stroke, the heart rate rising a beat every 2 strokes
        Dim strokes As String = IO.Path.Combine(IO.Path.GetTempPath(), "rowpro-conconi-" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(strokes, Enumerable.Range(1, 260).Select(Function(i) String.Format(Globalization.CultureInfo.InvariantCulture, "{0:0.00},{1},24,200,{2}", i * 2.5, i * 10, 120 + i \ 2)))
        Host.Start(strokes)
        Dim user As User = NewUser("Ann", "Lee")
        Dim answers As New List(Of Action(Of Form))
        answers.Add(Sub(f)
                        Field(Of NumericUpDown)(f, "nudWarmUp").Value = 0
                        Field(Of NumericUpDown)(f, "nudWarmDn").Value = 0
                        Field(Of RadioButton)(f, "ubtnTest").Checked = True
                        ' a user with no gender or age is offered the light tests
                        Field(Of ListView)(f, "LsvSession").Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Partial Conconi Test (Light)").Selected = True
                        Click(f, "ubtnRow")
                    End Sub)
        For i As Integer = 1 To 5
            answers.Add(Sub(f)
                            If TypeOf f Is frmPerceivedMaxHR Then Field(Of NumericUpDown)(f, "nudPerceivedMaxHR").Value = 90
                            Dialogs.Press("OK")(f)
                        End Sub)
        Next
        Using dialogs As New Dialogs(answers.ToArray())
            JustRowSession.GetInstance().RunJustRow()
            Field(Of ToolStripButton)(Main, "tsbSessionSetup").PerformClick()
            Pump(Function() dialogs.Texts.Any(Function(t) t.StartsWith("Session Finished")), 60000)
            Dim asked As Integer = dialogs.Texts.FindIndex(Function(t) t.StartsWith("Perceived Maximum Heart Rate | How hard did this test feel?"))
            Assert.InRange(asked, 2, dialogs.Texts.Count - 2)
        End Using
        IO.File.Delete(strokes)
        ' the last 200 m step averages 235 beats, felt as 90 %: CInt(235 / 100 * 90)
        Assert.Equal(212, Db.GetInteger("SELECT MaxHR FROM RowTestResult WHERE RowID IN (SELECT RowID FROM UserRow WHERE UserID = " & user.UserID & ")"))
        Assert.Equal(1L, Db.GetTableCount("Row", "WHERE SessionOriginID = 4 AND TotalDistance >= 2400"))
    End Sub

    ''' <summary>
    ''' The Training Plans tab's wizard button: the evaluation copy counts the run, then the wizard
    ''' opens on its welcome page and Next leads through the pages of its questions.
    ''' </summary>
    <Fact>
    Public Sub TrainingPlanWizardOpensWithItsControls()
        NewUser("Ann", "Lee")
        Dim host As New Form
        Dim tab As New uclTrainingPlanTab
        host.Controls.Add(tab)
        host.Show()
        Dim pages As New List(Of String)
        Dim indicator As Drawing.Image = Nothing
        Using dialogs As New Dialogs(Dialogs.Press("OK"),
                                     Sub(wizard)
                                         For i As Integer = 1 To 7
                                             Dim page As Panel = wizard.Controls.OfType(Of Panel).Single(Function(p) p.Visible)
                                             pages.Add(page.Name & ": " & AllText(page))
                                             If page.Name = "pnlUserProfile" Then Field(Of DateTimePicker)(wizard, "datBirthday").Value = #6/1/1980#
                                             Dim options As List(Of RadioButton) = Descendants(page).OfType(Of RadioButton).Where(Function(r) r.Visible).ToList()
                                             If options.Count > 0 AndAlso Not options.Any(Function(r) r.Checked) Then options(0).Checked = True
                                             Click(wizard, "btnNext")
                                         Next
                                         ' the level indicators on the last page: cleared (image 0) or above the user's level (1)
                                         indicator = Field(Of Label)(wizard, "picFBeginner").Image
                                         Click(wizard, "btnCancel")
                                     End Sub)
            Click(tab, "btnTrainingPlanWizard")
            Assert.True(dialogs.Done)
            Assert.StartsWith("Training Plan Wizard Runs | After this run, you may run the Training Plan Wizard", dialogs.Texts(0))
        End Using
        host.Dispose()
        Assert.NotNull(indicator)
        Dim expected As String()() = {
            New String() {"pnlWelcome", "Welcome to the Training Plan Wizard", "Don't show this Welcome page again"},
            New String() {"pnlUserProfile", "Confirm your User Profile settings", "Date of Birth:", "Gender:", "Male", "Female", "Weight:", "kg", "Height:", "cm"},
            New String() {"pnlAdultLevel", "What length of training plan do you want?", "Full", "Short", "Segment"},
            New String() {"pnlIntentions", "What is your reason for training?", "Fitness"},
            New String() {"pnlHistory", "Your Rowing and Training History", "Number of years rowing:", "Main training sport:", "Longest workout (minutes):"},
            New String() {"pnlFitnessType", "What type of fitness training do you want?", "Cardio", "Tone Up"},
            New String() {"pnlFitness", "Beginner", "Casual"}}
        Assert.Equal(expected.Length, pages.Count)
        For i As Integer = 0 To expected.Length - 1
            Assert.StartsWith(expected(i)(0) & ": ", pages(i))
            For Each text As String In expected(i).Skip(1)
                Assert.Contains(" " & text & " |", " " & pages(i).Substring(pages(i).IndexOf(": ") + 2) & " |")
            Next
        Next
    End Sub

End Class
