Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports RowPro.GUI

''' <summary>
''' The Control Center's and the logs' jobs as a user takes them: the training plan wizard's
''' choices, the loading window, restoring a database, adding and deleting a user, the rower preview, the
''' rowing log's date filter, a custom session's reps and the Date of Birth's calendar.
''' </summary>
Public Class ControlCenterTests

    Public Sub New()
        Host.Start()
    End Sub

    ''' <summary>The program's loading window under its two names: modInit's and the form's own.</summary>
    Private Shared Function LoadingShown() As Boolean
        Dim forms As Object = Gui.GetType("RowPro.GUI.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
        Dim own As Form = CType(forms.GetType().GetProperty("frmLoading").GetValue(forms, Nothing), Form)
        Return own.Visible OrElse CType(Globals("frmLoading"), Form).Visible
    End Function

    ''' <summary>
    ''' The wizard's answers: accepting the conditions enables Next and declining disables it; the
    ''' fitness level picked (Casual) and the weight-control level are the levels it works with, so
    ''' the plan's template is a Casual one; a later start date moves the end date.
    ''' </summary>
    <Fact>
    Public Sub TheWizardTakesTheChoicesMade()
        NewUser("Ann", "Lee")
        Using wizard As New frmTrainingPlanWizard
            wizard.Show()
            Dim nextButton As Button = Field(Of Button)(wizard, "btnNext")
            Field(Of RadioButton)(wizard, "rdbAccept").Checked = True
            Assert.True(nextButton.Enabled)
            Field(Of RadioButton)(wizard, "rdbDecline").Checked = True
            Assert.False(nextButton.Enabled)
            Field(Of RadioButton)(wizard, "rdbAccept").Checked = True
            Assert.True(nextButton.Enabled)

            SetField(wizard, "intAge", 40)
            SetField(wizard, "intUserScore", 30)
            Field(Of RadioButton)(wizard, "btnWeightControl").Checked = True
            Field(Of RadioButton)(wizard, "btnWMLight").Checked = True
            Assert.Equal(CInt(Field(Of RadioButton)(wizard, "btnWMLight").Tag), Field(Of Integer)(wizard, "intChosenLevel"))

            Field(Of RadioButton)(wizard, "btnFitness").Checked = True
            Field(Of RadioButton)(wizard, "btnCardio").Checked = True
            Field(Of RadioButton)(wizard, "btnFCasual").Checked = True
            wizard.TemplateSelection()
            Dim template As Integer = Field(Of Integer)(wizard, "intTemplateID")
            Assert.Equal(CInt(Field(Of RadioButton)(wizard, "btnFCasual").Tag), Db.GetInteger("SELECT TrainingLevelID FROM Template WHERE TemplateID = " & template))

            Dim start As ComboBox = Field(Of ComboBox)(wizard, "comStartDate")
            start.SelectedIndex += 1
            Dim days As Integer = Field(Of Integer)(wizard, "intTotalDays")
            Assert.Equal(Format(CDate(start.Text).AddDays(days - 1), "dd MMM yyyy"), Field(Of TextBox)(wizard, "txtEndDate").Text)
        End Using
    End Sub

    ''' <summary>
    ''' The loading window shown for the Rowing Log tab and for a training plan's Details and
    ''' Print is gone once the log, the plan or the report is up.
    ''' </summary>
    <Fact>
    Public Sub TheLoadingWindowGoesOnceTheScreenIsUp()
        Dim user As User = NewUser("Ann", "Lee")
        Gui.GetType("RowPro.GUI.modTrainingPlan").GetMethod("CreateTrainingPlan").Invoke(Nothing, New Object() {502, "Get fit", Date.Today})
        ' the welcome pages the Control Center shows a new user, ticked away as the user does
        UserSettings.GetInstance().SetSettingValue(user.UserID, UserSettings.SettingType.ShowMedicalWarning, False)
        UserSettings.GetInstance().SetSettingValue(user.UserID, UserSettings.SettingType.ShowWelcome, False)
        Using cc As New frmCC
            cc.Show()
            Field(Of TabControl)(cc, "tabCC").SelectedIndex = 2
            Application.DoEvents()
            Assert.False(LoadingShown())
        End Using

        Using host As New Form, plans As New uclTrainingPlanTab
            host.Controls.Add(plans)
            host.Show()
            plans.DisplayTrainingPlans()
            Field(Of ListView)(plans, "LsvTrainingPlans").Items(0).Selected = True
            Dim shown As New List(Of Boolean)
            Using dialogs As New Dialogs(Sub(view)
                                             shown.Add(LoadingShown())
                                             view.Close()
                                         End Sub,
                                         Sub(report)
                                             shown.Add(LoadingShown())
                                             report.Close()
                                         End Sub)
                Field(Of MenuItem)(plans, "TPDetails").PerformClick()
                Field(Of MenuItem)(plans, "TPPrint").PerformClick()
                Assert.True(dialogs.Done)
            End Using
            Assert.Equal({False, False}, shown)
        End Using
    End Sub

    ''' <summary>
    ''' Rowing Log > Import > Restore, answered Yes, goes on to replace the database. Here the file
    ''' chosen is the database itself, so the copy fails once the database has been moved aside:
    ''' the restore error is shown and the database is put back (a restore that succeeds ends the
    ''' program).
    ''' </summary>
    <Fact>
    Public Sub RestoreGoesOnAfterYes()
        NewUser("Ann", "Lee")
        Dim current As String = Db.GetFullDBName()
        Using import As New frmImport
            import.Show()
            Field(Of RadioButton)(import, "optRestoreDB").Checked = True
            Dim files As FileDialog = Field(Of FileDialog)(import, "dlgImport")
            Using dialogs As New Dialogs(Sub(f)
                                             Field(Of ComboBox)(files, "fileNameComboBox").Text = current
                                             Field(Of Button)(files, "openSaveButton").PerformClick()
                                         End Sub, Dialogs.Press("Yes"), Dialogs.Press("OK"))
                Click(import, "btnImport")
                Assert.True(dialogs.Done)
                Assert.StartsWith("Restore Database | WARNING: this will replace the current database", dialogs.Texts(1))
                Assert.StartsWith("Restore Error | The following problem was encountered when attempting to restore the database", dialogs.Texts(2))
            End Using
        End Using
        Assert.Equal(1L, Db.GetTableCount("User", "WHERE FirstNames = 'Ann'"))
    End Sub

    ''' <summary>
    ''' Control Center > Users... > Add: the Users window stays open after the new user is added,
    ''' and once it is closed the new user is the current one, also in the Control Center's list and
    ''' on its open profile tab, which greets the new user with the medical warning and welcome pages.
    ''' </summary>
    <Fact>
    Public Sub AnAddedUserStaysCurrent()
        Dim closedByUs As Boolean
        ' the welcome pages the Control Center shows the guest, ticked away as the user does
        UserSettings.GetInstance().SetSettingValue(0, UserSettings.SettingType.ShowMedicalWarning, False)
        UserSettings.GetInstance().SetSettingValue(0, UserSettings.SettingType.ShowWelcome, False)
        Using cc As New frmCC
            cc.Show()
            Using dialogs As New Dialogs(Sub(users)
                                             Dialogs.Press("Add...")(users)
                                             ' closed from here a moment later, unless it closes by itself
                                             Dim later As New Timer With {.Interval = 500}
                                             AddHandler later.Tick, Sub()
                                                                        later.Stop()
                                                                        closedByUs = Not users.IsDisposed AndAlso users.Visible
                                                                        If closedByUs Then users.Close()
                                                                    End Sub
                                             later.Start()
                                         End Sub,
                                         Sub(add)
                                             Field(Of RadioButton)(add, "rdbNewRowProUser").Checked = True
                                             Field(Of TextBox)(add, "txtFirstNames").Text = "Bob"
                                             Field(Of TextBox)(add, "txtSurname").Text = "Day"
                                             Dialogs.Press("OK")(add)
                                         End Sub, Dialogs.Press("OK"), Dialogs.Press("OK"))
                Click(cc, "btnUsers")
                Application.DoEvents()
                Assert.True(dialogs.Done)
            End Using
            Dim bob As Integer = Db.GetInteger("SELECT UserID FROM [User] WHERE FirstNames = 'Bob'")
            Assert.True(closedByUs)
            Assert.Equal(bob, CType(Globals("clsUser"), User).UserID)
            Assert.Equal(bob, CInt(Field(Of ComboBox)(cc, "comCurrentUser").SelectedValue))
            Dim profile As uclUserProfileTab = Field(Of uclUserProfileTab)(cc, "UserProfile")
            Assert.True(profile.Enabled)
            Assert.Equal("Bob", Field(Of TextBox)(profile, "txtFirstNames").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Control Center on the Rowing Log, Users... > Delete of the current user: the log no longer
    ''' lists the deleted user's rows.
    ''' </summary>
    <Fact>
    Public Sub TheRowingLogDropsADeletedUsersRows()
        NewUser("Ann", "Lee")
        ManualRow(Date.Today)
        Using cc As New frmCC
            cc.LastButton = frmCC.conCCTab.RowingLog
            cc.Show()
            Dim rows As ListView = Field(Of ListView)(Field(Of uclRowingLog)(cc, "RowingLog"), "LsvRowLog")
            Assert.Equal(1, rows.Items.Count)
            Using dialogs As New Dialogs(Sub(users)
                                             Dialogs.Press("Delete...")(users)
                                             users.Close()
                                         End Sub, Dialogs.Press("Yes"))
                Click(cc, "btnUsers")
                Assert.True(dialogs.Done)
            End Using
            Assert.Equal(0, rows.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' The rower studio's preview shows the rower's picture that the studio saves for the preview
    ''' lane, left of the boat and the oar.
    ''' </summary>
    <Fact>
    Public Sub TheRowerStudioPreviewShowsTheRower()
        Dim user As User = NewUser("Ann", "Lee")
        Dim background As Color = Color.FromArgb(36, 56, 92)
        Dim middle As Color = background
        Using dialogs As New Dialogs(Sub(studio)
                                         Dim preview As Control = Field(Of Control)(studio, "objColorStudioControl")
                                         preview.Refresh()
                                         Application.DoEvents()
                                         Dim at As Point = preview.PointToScreen(New Point(preview.Width \ 6, preview.Height \ 2))
                                         Using shot As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(shot)
                                             g.CopyFromScreen(at, Point.Empty, New Size(1, 1))
                                             middle = shot.GetPixel(0, 0)
                                         End Using
                                         studio.Close()
                                     End Sub)
            Call New frmRowerStudio().ShowDialog(user.Visual)
            Assert.True(dialogs.Done)
        End Using
        Assert.True(File.Exists(Path.Combine(Host.Folder, "Media", "hires", "rower_lane_4.jpg")))
        Assert.NotEqual(background.ToArgb(), middle.ToArgb())
    End Sub

    ''' <summary>A row of the user's log, entered as the manual entry form enters one.</summary>
    Friend Shared Sub ManualRow(ByVal day As Date)
        Using entry As New frmRowingLogManual
            entry.Show()
            Field(Of DateTimePicker)(entry, "dtpRowDate").Value = day
            For Each box As String In {"txtTimeHH", "txtTimeSS", "txtTimeD", "txtPaceSS", "txtPaceD"}
                Field(Of TextBox)(entry, box).Text = "0"
            Next
            Field(Of TextBox)(entry, "txtTimeMM").Text = "8"
            Field(Of TextBox)(entry, "txtPaceM").Text = "2"
            Field(Of TextBox)(entry, "txtMetres").Text = "2000"
            Field(Of TextBox)(entry, "txtMetres").Tag = "2000"
            Invoke(entry, "btnAdd_Click", entry, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>
    ''' Rowing Log > date filter: the calendar's "before" keeps the rows up to the day picked and
    ''' "after" those from that day on.
    ''' </summary>
    <Fact>
    Public Sub TheRowingLogFiltersByDate()
        Dim user As User = NewUser("Ann", "Lee")
        For Each daysAgo As Integer In {300, 100, 10}
            ManualRow(Date.Today.AddDays(-daysAgo))
        Next
        Using host As New Form, log As New uclRowingLog
            log.User = user
            host.Controls.Add(log)
            host.Show()
            log.DisplayRowingLog()
            Dim rows As ListView = Field(Of ListView)(log, "LsvRowLog")
            Assert.Equal(3, rows.Items.Count)
            Field(Of CheckBox)(log, "chkUseFilter").Checked = True
            Dim calendar As MonthCalendar = Field(Of MonthCalendar)(log, "Calendar")

            Click(log, "BtnDate")
            calendar.SetDate(Date.Today.AddDays(-50))
            Click(log, "BtnBefore")
            Assert.Equal(2, rows.Items.Count)

            Click(log, "BtnDate")
            calendar.SetDate(Date.Today.AddDays(-50))
            Click(log, "BtnAfter")
            Assert.Equal(1, rows.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Custom Row Studio, Fixed Intervals with an Easy rest: the reps typed are the intervals saved,
    ''' each an active piece and its rest, and the rest's level (2) is stored beside the active one.
    ''' </summary>
    <Fact>
    Public Sub FixedIntervalsAreSavedWithTheRepsTyped()
        NewUser("Ann", "Lee")
        Using studio As New frmCustomSessionStudio
            studio.Show()
            Field(Of TextBox)(studio, "TxtName").Text = "Twelve"
            Field(Of TabControl)(studio, "TabSessionType").SelectedIndex = 1
            Field(Of RadioButton)(studio, "OptEasy").Checked = True
            Field(Of TextBox)(studio, "TxtReps").Focus()
            Application.DoEvents()
            Dim editor As NumericUpDown = Field(Of NumericUpDown)(studio, "NumericUpDown")
            Assert.True(editor.Visible)
            editor.Value = 12
            Field(Of TextBox)(studio, "TxtName").Focus()
            Application.DoEvents()
            Click(studio, "btnSave")
        End Using
        Dim session As Integer = Db.GetInteger("SELECT MAX(SessionID) FROM [Session] WHERE Name = 'Twelve'")
        Assert.Equal(12, Db.GetInteger("SELECT Intervals FROM [Session] WHERE SessionID = " & session))
        Assert.Equal(12L, Db.GetTableCount("SessionInterval", "WHERE SessionID = " & session & " AND IntervalType = 1"))
        Assert.Equal(12L, Db.GetTableCount("SessionInterval", "WHERE SessionID = " & session & " AND IntervalType = 0"))
        Assert.Equal(2L, Db.GetTableCount("SessionWorkLevel", "WHERE SessionID = " & session & " AND WorkLevelID IN (2, 3)"))
    End Sub

    ''' <summary>
    ''' The User Profile's Date of Birth, for a new user born today: the Right key in its drop-down
    ''' calendar stops at today, and after a click outside closes the calendar, today is shown and stored.
    ''' </summary>
    <Fact>
    Public Sub TheBirthdaysCalendarStopsAtToday()
        Dim user As User = NewUser("Ann", "Lee")
        Using host As New Form, profile As New uclUserProfileTab
            host.Controls.Add(profile)
            host.Show()
            profile.DisplayUserDetails()
            Dim birthday As DateTimePicker = Field(Of DateTimePicker)(profile, "datBirthday")
            birthday.WindowTarget.OnMessage(Message.Create(birthday.Handle, &H100, New IntPtr(Keys.F4), IntPtr.Zero))
            ' Mono's drop-down calendar is a window of its own that no public member reaches.
            Dim calendar As MonthCalendar = Field(Of MonthCalendar)(birthday, "month_calendar")
            calendar.WindowTarget.OnMessage(Message.Create(calendar.Handle, &H100, New IntPtr(Keys.Right), IntPtr.Zero))
            calendar.WindowTarget.OnMessage(Message.Create(calendar.Handle, &H201, New IntPtr(1), New IntPtr(5 << 16 Or calendar.Width + 5)))
            Assert.False(calendar.Visible)
            Assert.Equal(Date.Today, birthday.Value)
            Assert.Equal(Date.Today, birthday.MaxDate)
        End Using
        user.SetCurrentUser(0)
        user.SetCurrentUser(1)
        Assert.Equal(Date.Today, user.Birthday)
    End Sub

End Class
