''' <summary>
''' A user control that lists either the current user's training plans or the templates in one list
''' view, and lets the user set the active plan, delete, tailor, view or print a plan, or start the
''' plan wizard. DisplayTrainingPlans and DisplayTemplates each reload the shared DataSet
''' gvobjTrainingPlans and rebuild the list. Each list item's Tag holds the index of its row in that
''' DataSet's first table, and every action handler uses that index to find the row behind the
''' selected item. After each change to the database the plan list is displayed again, so the Tags
''' always match the freshly loaded rows. ChkTemplates switches between the two modes, and licence
''' checks limit deleting and wizard runs for editions that are not purchased.
''' </summary>
Public Class uclTrainingPlanTab

    ''' <summary>
    ''' Holds plan rows or template rows, depending on which display method ran last, so columns
    ''' such as TrainingPlanID or DaysRowed exist only while plans are shown.
    ''' </summary>
    Private gvobjTrainingPlans As New DataSet("TrainingPlan")

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' WinForms accepts Color.Transparent as a BackColor only after
        ' SupportsTransparentBackColor is enabled, so these two steps must stay in this order.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = Color.Transparent

    End Sub


    Private Sub uclTrainingPlanTab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For NewLocked and Evaluation licences, the fifth context menu item and the delete button
        ' are disabled; every other licence type keeps the designer's settings.
        With RowProLicense.GetInstance()
            Select Case .LicenseType
                Case RowProLicense.LicenseTypeOf.NewLocked, RowProLicense.LicenseTypeOf.Evaluation
                    Me.TrngMenu.MenuItems(4).Enabled = False
                    Me.btnDeleteTrainingPlan.Enabled = False
                Case Else
            End Select

        End With
    End Sub


    Public Sub DisplayTrainingPlans()
        Dim robjRow As DataRow
        Dim lobjItem As ListViewItem
        Dim larrColumns(6) As String
        Dim params() As clsDatabase.typParameters  'This defines the parameter array type.
        Dim lintRowIndex As Integer = 0

        ' Lets pending window messages be processed before the query below, which runs on the UI
        ' thread.
        System.Windows.Forms.Application.DoEvents()

        'Disable sheet for user 0
        Me.Enabled = Not (clsUser.UserID = 0)
        ' Update paints the alert label straight away, so it is visible while the database query
        ' blocks the UI thread.
        If clsUser.UserID = 0 Then
            Me.lblTPAlert.BringToFront()
            Me.lblTPAlert.Update()
        Else
            Me.lblTPAlert.SendToBack()
        End If

        ' Builds the UserID parameter that restricts sqlGetTrainingPlans to the current user's
        ' plans.
        params = db.AddParameterToArray(params, "UserID", clsUser.UserID, 0)

        ' Clearing the tables first makes the new result become Tables(0), which every handler
        ' reads through the item Tags.
        gvobjTrainingPlans.Tables.Clear()
        gvobjTrainingPlans = db.GetDataSet(gvobjTrainingPlans, sqlGetTrainingPlans, params)
        gvobjTrainingPlans.Tables(0).TableName = "TrainingPlan"

        'Show the rows
        LblTrainingPlan.Text = ml_string(91, "Available Training Plans")

        ' The alert is shown by default and hidden once any row has Use = "X"; for example, three
        ' rows with the second marked "X" hide it, while no marked rows leave it visible.
        Me.lblTrainingPlanAlert.Visible = True
        Me.picTrainingPlanAlert.Visible = True

        LsvTrainingPlans.Items.Clear()
        LsvTrainingPlans.Columns.Clear()
        ' The columns are rebuilt because DisplayTemplates replaces them with its own two-column
        ' set.
        LsvTrainingPlans.Columns.AddRange(New ColumnHeader() {TUse, TDescription, TStartSate, TEndDate, TTailored, TSource, TRowed})

        For Each robjRow In gvobjTrainingPlans.Tables(0).Rows
            ' The first column stays blank; the active plan is marked by the item image instead of
            ' text.
            larrColumns(0) = ""
            larrColumns(1) = robjRow("Description")
            larrColumns(2) = robjRow("StartDate")
            larrColumns(3) = robjRow("EndDate")
            ' A null Tailored value is shown as an empty cell.
            larrColumns(4) = IIf(IsDBNull(robjRow("Tailored")), "", robjRow("Tailored"))
            larrColumns(5) = robjRow("Source")
            larrColumns(6) = robjRow("Rowed")
            lobjItem = New ListViewItem(larrColumns, -1)
            ' The row index links the item back to its DataSet row, and it stays valid only until
            ' the next reload.
            lobjItem.Tag = lintRowIndex

            ' Image 1 marks the active plan and selects it. MouseDown treats any ImageIndex other
            ' than -1 as active, and SetActiveTrainingPlan uses the same test to choose between
            ' unselecting and changing the plan.
            If robjRow("Use") = "X" Then
                lobjItem.ImageIndex = 1
                lobjItem.Selected = True
            End If

            LsvTrainingPlans.Items.AddRange(New ListViewItem() {lobjItem})

            'ver.2046.2520.17535
            '   remove the alert if there is a training plan in use.
            If robjRow("Use") = "X" Then
                Me.lblTrainingPlanAlert.Visible = False
                Me.picTrainingPlanAlert.Visible = False
            End If
            lintRowIndex += 1

        Next

        ' A user 0 or an empty result never shows the alert, whatever the loop did.
        If clsUser.UserID = 0 Or gvobjTrainingPlans.Tables(0).Rows.Count = 0 Then
            Me.lblTrainingPlanAlert.Visible = False
            Me.picTrainingPlanAlert.Visible = False
        End If

        ' The templates checkbox is visible only for one specific full name. If it was checked,
        ' unchecking it raises CheckedChanged, which enables the buttons again and runs this
        ' method once more.
        Me.ChkTemplates.Visible = (clsUser.Fullname = "John Sample")
        Me.ChkTemplates.Checked = False

    End Sub

    Private Sub LsvTrainingPlans_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvTrainingPlans.DoubleClick

        Me.ViewTrainingPlan()

    End Sub

    Private Sub LsvTrainingPlans_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvTrainingPlans.MouseDown
        ' A right click selects the item under the pointer, ticks TPCurrent when that item is the
        ' active plan, and opens TrngMenu at the pointer; a right click on empty space shows no
        ' menu.
        If e.Button = MouseButtons.Right Then
            'select item under mouse if it is over an item
            If Me.LsvTrainingPlans.GetItemAt(e.X, e.Y) Is Nothing Then
                Exit Sub
            End If
            Me.LsvTrainingPlans.GetItemAt(e.X, e.Y).Selected = True
            Me.TPCurrent.Checked = Not (Me.LsvTrainingPlans.SelectedItems(0).ImageIndex = -1)
            Me.TrngMenu.Show(Me.LsvTrainingPlans, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub TPDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPDelete.Click
        Me.DeleteTrainingPlan()
    End Sub

    Private Sub TPExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPExport.Click
    End Sub

    Private Sub TPCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPCurrent.Click
        SetActiveTrainingPlan()
    End Sub

    Private Sub TPPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPPrint.Click
        PrintTrainingPlan()
    End Sub

    Private Sub TPDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPDetails.Click
        ViewTrainingPlan()
    End Sub

    Public Sub SetActiveTrainingPlan()
        ' Parameters are added only when the user confirms, so the parameter count below also
        ' records whether the user answered Yes.
        Dim ldbConn As New OleDb.OleDbConnection(db.DBConnectionString)
        Dim ldbCmd As New OleDb.OleDbCommand(modTrainingPlan.sqlUpdateCurrentTrainingPlan, ldbConn)
        Dim lintRowIndex As Integer

        'get currently selected training plan
        If LsvTrainingPlans.SelectedItems.Count = 0 OrElse ChkTemplates.Checked Then Exit Sub

        lintRowIndex = LsvTrainingPlans.SelectedItems(0).Tag

        ' Only plans whose status is below 2 can be set or unset; for any other status nothing
        ' happens and no message is shown.
        If gvobjTrainingPlans.Tables(0).Rows(lintRowIndex)("TrainingPlanStatusID") < 2 Then
            'set or unset user training plan
            If LsvTrainingPlans.SelectedItems(0).ImageIndex <> -1 Then
                If Messaging.MessageBox(ml_string(935, "Selected Training Plan"), ml_string(934, "Are you sure you want to unselect your active Training Plan?"), Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                    ' Unselecting stores TrainingPlanID 0 for the user. OleDb binds parameters by
                    ' position, so TrainingPlanID must stay before UserID to match
                    ' sqlUpdateCurrentTrainingPlan.
                    ldbCmd.Parameters.Add("TrainingPlanID", OleDb.OleDbType.Integer).Value = 0
                    ldbCmd.Parameters.Add("UserID", OleDb.OleDbType.Integer).Value = clsUser.UserID
                End If
            Else
                If Messaging.MessageBox(ml_string(935, "Selected Training Plan"), ml_string(936, "Are you sure you want to change your active Training Plan?"), Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                    ldbCmd.Parameters.Add("TrainingPlanID", OleDb.OleDbType.Integer).Value = gvobjTrainingPlans.Tables(0).Rows(lintRowIndex)("TrainingPlanID")
                    ldbCmd.Parameters.Add("UserID", OleDb.OleDbType.Integer).Value = clsUser.UserID
                End If
            End If

            ' A No answer leaves the command without parameters, so nothing runs and the list is
            ' not reloaded.
            If ldbCmd.Parameters.Count > 0 Then
                Dim lintRecordsAffected As Integer

                Try
                    ' Finally closes and disposes the connection even when ExecuteNonQuery throws.
                    ldbConn.Open()
                    lintRecordsAffected = ldbCmd.ExecuteNonQuery()
                Finally
                    ldbConn.Close()
                    ldbConn.Dispose()
                End Try

                ' Reloading moves the active-plan marker to the plan that was just stored.
                DisplayTrainingPlans()
            End If
        End If

    End Sub

    Private Sub btnDeleteTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTrainingPlan.Click
        Me.DeleteTrainingPlan()
    End Sub


    Public Sub DeleteTrainingPlan()
        Dim sTrainingPlan As String

        If LsvTrainingPlans.SelectedItems.Count = 0 OrElse ChkTemplates.Checked Then Exit Sub

        sTrainingPlan = gvobjTrainingPlans.Tables(0).Rows(LsvTrainingPlans.SelectedItems(0).Tag).Item("Description")

        ' A plan with DaysRowed = 0 gets the plain confirmation; with DaysRowed = 5, for example,
        ' the message warns that the plan has been started. Both answers of Yes run the same
        ' delete command.
        If gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("DaysRowed") = 0 Then

            If (Messaging.MessageBox(ml_string(939, "Delete Training Plan"), String.Format(ml_string(938, "Are you sure you wish to delete the TrainingPlan ""{0}""?"), sTrainingPlan), Messaging.MessageBoxStyle.YesNo) = "Yes") Then
                Dim lintRecordsAffected As Integer

                Dim ldbConn As New OleDb.OleDbConnection(db.DBConnectionString)
                Dim ldbCmd As New OleDb.OleDbCommand(sqlDeleteTrainingPlan, ldbConn)

                ldbCmd.Parameters.Add("TrainingPlanID", OleDb.OleDbType.Integer).Value = gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TrainingPlanId")
                Try
                    ldbConn.Open()
                    lintRecordsAffected = ldbCmd.ExecuteNonQuery()
                Finally
                    ldbConn.Close()
                    ldbConn.Dispose()
                End Try

                ' The reload drops the deleted row and renumbers the item Tags.
                DisplayTrainingPlans()
            End If
        Else
            'this is a training plan that has been started.
            If Messaging.MessageBox(ml_string(939, "Delete Training Plan"), String.Format(ml_string(940, "This training plan has already been started. Are you sure you wish to delete the TrainingPlan ""{0}""?"), sTrainingPlan), Messaging.MessageBoxStyle.YesNo) = "Yes" Then
                Dim lintRecordsAffected As Integer

                Dim ldbConn As New OleDb.OleDbConnection(db.DBConnectionString)
                Dim ldbCmd As New OleDb.OleDbCommand(sqlDeleteTrainingPlan, ldbConn)

                ldbCmd.Parameters.Add("TrainingPlanID", OleDb.OleDbType.Integer).Value = gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TrainingPlanId")
                Try
                    ldbConn.Open()
                    lintRecordsAffected = ldbCmd.ExecuteNonQuery()
                Finally
                    ldbConn.Close()
                    ldbConn.Dispose()
                End Try

                DisplayTrainingPlans()
            End If
        End If
    End Sub

    Private Sub btnTailorTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTailorTrainingPlan.Click
        Dim ofrmTailor As New frmTailorTrainingPlan

        ' The tailor button is disabled in template mode, so the selected row here has the
        ' TrainingPlanID and TestRowID columns the dialog needs.
        If LsvTrainingPlans.SelectedItems.Count = 0 Then Exit Sub

        ' The list is reloaded only when the tailor dialog returns OK.
        If ofrmTailor.ShowDialog(gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TrainingPlanID"), gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TestRowID")) = Windows.Forms.DialogResult.OK Then
            DisplayTrainingPlans()
        End If
        ofrmTailor.Dispose()

    End Sub

    Private Sub ChkTemplates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTemplates.CheckedChanged
        ' Template mode disables the plan-only buttons; the print button stays enabled and prints
        ' the selected template instead.
        Me.btnTailorTrainingPlan.Enabled = Not Me.ChkTemplates.Checked
        Me.btnViewTrainingPlan.Enabled = Not Me.ChkTemplates.Checked
        Me.btnDeleteTrainingPlan.Enabled = Not Me.ChkTemplates.Checked
        Me.btnExportTrainingPlan.Enabled = Not Me.ChkTemplates.Checked
        Me.btnImportTrainingPlan.Enabled = Not Me.ChkTemplates.Checked

        If Me.ChkTemplates.Checked = False Then
            DisplayTrainingPlans()
        Else
            DisplayTemplates()
        End If

    End Sub

    Private Sub btnPrintTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintTrainingPlan.Click
        PrintTrainingPlan()
    End Sub

    Public Sub PrintTrainingPlan()
        frmLoading.ShowForm(frmLoading.conLoadingImage.TrainingPlan, "")

        If LsvTrainingPlans.SelectedItems.Count = 0 Then Exit Sub

        ' PrintPlan gets the template ID with type 2 in template mode, and the plan ID with type 1
        ' otherwise.
        If ChkTemplates.Checked = True Then
            ReportViewer.PrintPlan(gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TemplateId"), 2)
        Else
            ReportViewer.PrintPlan(gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TrainingPlanId"), 1)
        End If


    End Sub

    Private Sub btnImportTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTrainingPlan.Click

        If dlgImport.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If

    End Sub

    Private Sub btnExportTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportTrainingPlan.Click
        If LsvTrainingPlans.SelectedItems.Count = 0 Then Exit Sub

        If dlgExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
        End If


    End Sub

    Public Sub DisplayTemplates()
        Dim robjRow As DataRow
        Dim lobjItem As ListViewItem
        Dim larrColumns(1) As String
        Dim lintRowIndex As Integer = 0

        gvobjTrainingPlans.Tables.Clear()
        ' The template query takes no parameters, so an empty parameter array is passed.
        gvobjTrainingPlans = db.GetDataSet(gvobjTrainingPlans, ("Select TemplateID, Description from Template "), New clsDatabase.typParameters() {})
        ' From here on the item Tags index into the Template table, whose only columns are
        ' TemplateID and Description.
        gvobjTrainingPlans.Tables(0).TableName = "Template"

        'Show the rows
        LblTrainingPlan.Text = ml_string(941, "Available Templates")

        LsvTrainingPlans.Items.Clear()
        LsvTrainingPlans.Columns.Clear()
        LsvTrainingPlans.Columns.AddRange(New ColumnHeader() {TemplateID, TDescription})

        For Each robjRow In gvobjTrainingPlans.Tables(0).Rows
            larrColumns(0) = robjRow("TemplateID")
            larrColumns(1) = robjRow("Description")
            ' The template ID string is passed as the item's image key.
            lobjItem = New ListViewItem(larrColumns, robjRow("TemplateID").ToString)
            lobjItem.Tag = lintRowIndex

            LsvTrainingPlans.Items.AddRange(New ListViewItem() {lobjItem})

            lintRowIndex += 1

        Next

    End Sub

    Private Sub btnViewTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTrainingPlan.Click

        ViewTrainingPlan()

    End Sub

    Private Sub ViewTrainingPlan()
        frmLoading.ShowForm(frmLoading.conLoadingImage.TrainingPlan, "")


        Dim frmView As New frmTrainingPlanView

        If LsvTrainingPlans.SelectedItems.Count <= 0 Then Exit Sub

        ' frmView reads the ID to display from its Tag; in plan mode the form is shown modally
        ' over this control.
        If ChkTemplates.Checked = True Then
            frmView.Tag = gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TemplateId")
        Else
            frmView.Tag = gvobjTrainingPlans.Tables(0).Rows(CInt(LsvTrainingPlans.SelectedItems(0).Tag))("TrainingPlanId")
            frmView.ShowDialog(Me)
        End If
        frmView.Dispose()

    End Sub

    Private Sub btnTrainingPlanWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrainingPlanWizard.Click
        Dim frmWizard As New frmTrainingPlanWizard

        'do not allow another run if expired #2046.2516.16766
        With RowProLicense.GetInstance()
            ' Editions that are not purchased must have wizard runs left. The run count is raised
            ' before the wizard opens, so a cancelled wizard still uses up a run; purchased
            ' editions skip this check.
            If Not .IsPurchasedEdition Then
                If .CanRunTPWizard Then
                    .UpdateTPWizardRuns()
                    ' The remaining count comes from LicenseInfo.GetLFDifference over the
                    ' MaxTPRuns and TPRuns fields, read after the count has been raised.
                    Messaging.MessageBox(ml_string(943, "Training Plan Wizard Runs"), String.Format(ml_string(942, "After this run, you may run the Training Plan Wizard {0} more time(s)."), LicenseInfo.GetLFDifference(PPP_Definitions.NumberField.MaxTPRuns, PPP_Definitions.NumberField.TPRuns, 0)), Messaging.MessageBoxStyle.Information)
                Else
                    Messaging.MessageBox(ml_string(945, "Maximum Training Plan Wizard Runs Exceeded"), ml_string(944, "You may not run the Training Plan Wizard any more times. Visit www.vendor.example to purchase a copy and enable this feature."), Messaging.MessageBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End With

        ' The plan list is reloaded only when the wizard finishes with OK.
        If frmWizard.ShowDialog(Me) = DialogResult.OK Then
            Me.DisplayTrainingPlans()
        End If

        frmWizard.Dispose()

    End Sub
End Class
