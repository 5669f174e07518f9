' A user control lists the signed-in user's training plans, or the shared templates, in a list
' view backed by one DataSet that is refilled on every redraw. Each list item's Tag holds the
' index of its row in that DataSet's first table, so the active, delete, tailor, print and view
' actions read the selected row through the Tag, which stays valid only until the next reload.
' Buttons and context-menu items call the same public methods, and each database change ends with
' DisplayTrainingPlans so the list matches the data. The templates checkbox swaps both the table
' and the columns, and turns off the buttons that need plan columns. The license type turns off
' deleting and limits wizard runs.
#Region "Imports"

Imports System.Data.OleDb

#End Region

Public Class uclTrainingPlanTab
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ''' <summary>
    ''' Holds whichever table was loaded last, plans or templates; the column names read by the
    ''' action methods must exist in that table, and item Tags index its Rows.
    ''' </summary>
    Private gvobjTrainingPlans As DataSet = New DataSet("TrainingPlan")

    ''' <summary>
    ''' For the three listed license types, the menu item at index 4 and the delete button are
    ''' turned off once, when the control loads.
    ''' </summary>
    Private Sub uclTrainingPlanTab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Check License 
        Select Case LicenseInfo.GetLicenseType
            Case LicenseInfo.LicenseType.NewLocked, LicenseInfo.LicenseType.Evaluation, LicenseInfo.LicenseType.ReducedFunctionality
                Me.TrngMenu.MenuItems(4).Enabled = False
                Me.btnDeleteTrainingPlan.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Refills the DataSet and rebuilds the list; every action that writes to the database calls
    ''' this afterwards.
    ''' </summary>
    Public Sub DisplayTrainingPlans()
        ' Purpose: Load the data grid control with the tests currently entered in the database

        Me.Enabled = clsUser.UserID <> 0

        ' With no user (UserID 0) the whole control is disabled and the alert label is raised
        ' above the list; Update repaints it at once instead of waiting for the next paint cycle.
        If clsUser.UserID = 0 Then
            lblTPAlert.BringToFront()
            lblTPAlert.Update()
        Else
            lblTPAlert.SendToBack()
        End If

        Dim mParams() As typParameters
        Dim lvwNew As ListViewItem
        Dim aColumns() As String
        Dim I As Integer
        I = 0

        mParams = db.AddParameterToArray(mParams, "UserID", clsUser.UserID, 0)

        ' Clearing first leaves no earlier plan or template table in the set, so Tables(0) below
        ' refers to this fill's result.
        gvobjTrainingPlans.Tables.Clear()
        gvobjTrainingPlans = db.GetDataSet(gvobjTrainingPlans, sqlGetTrainingPlans, mParams)
        gvobjTrainingPlans.Tables(0).TableName = "TrainingPlan"

        Me.LblTrainingPlan.Text = "Available Training Plans"
        ' The "no active plan" alert starts visible and is hidden in the loop once a row marked in
        ' use turns up.
        Me.lblTrainingPlanAlert.Visible = True
        Me.picTrainingPlanAlert.Visible = True

        Me.LsvTrainingPlans.Items.Clear()
        Me.LsvTrainingPlans.Columns.Clear()
        ' Columns are re-added each time because DisplayTemplates replaces them with a two-column
        ' set.
        Me.LsvTrainingPlans.Columns.AddRange(New ColumnHeader() {Me.TUse, Me.TDescription, Me.TStartSate, Me.TEndDate, Me.TTailored, Me.TSource, Me.TRowed})
        Dim row As DataRow
        For Each row In gvobjTrainingPlans.Tables(0).Rows
            ' Seven slots, 0 to 6; slot 0 stays blank because the in-use state is shown by the
            ' item's image rather than text.
            ReDim aColumns(6)
            aColumns(0) = ""
            aColumns(1) = row("Description")
            aColumns(2) = row("StartDate")
            aColumns(3) = row("EndDate")
            ' A null Tailored value is shown as an empty cell.
            aColumns(4) = IIf(IsDBNull(row("Tailored")), "", row("Tailored"))
            aColumns(5) = row("Source")
            aColumns(6) = row("Rowed")

            lvwNew = New ListViewItem(aColumns, -1)
            ' The Tag is the row's position in Tables(0).Rows, e.g. the third row gets 2, which
            ' the action methods use to find the row again.
            lvwNew.Tag = I

            ' A Use value of "X" marks the active plan: it gets image 1 and is selected, and other
            ' code treats any image other than -1 as "active".
            If row("Use") = "X" Then
                lvwNew.ImageIndex = 1
                lvwNew.Selected = True
            End If

            LsvTrainingPlans.Items.AddRange(New ListViewItem() {lvwNew})
            If row("Use") = "X" Then
                lblTrainingPlanAlert.Visible = False
                picTrainingPlanAlert.Visible = False
            End If
            I = I + 1
        Next
        ' Example: three plans with none marked "X" keep the alert visible; zero plans, or no
        ' user, hide it because there is nothing to activate.
        If clsUser.UserID = 0 Or gvobjTrainingPlans.Tables(0).Rows.Count = 0 Then
            lblTrainingPlanAlert.Visible = False
            picTrainingPlanAlert.Visible = False
        End If
        Me.ChkTemplates.Visible = False
        ' If the box was checked, unchecking it here raises CheckedChanged, which re-enables the
        ' plan buttons and runs this method once more.
        Me.ChkTemplates.Checked = False
        Me.Update()

    End Sub

    Private Sub LsvTrainingPlans_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LsvTrainingPlans.DoubleClick
        Call ViewTrainingPlan()
    End Sub

    ''' <summary>
    ''' Right-clicking an item selects it, ticks the "current" menu entry when that item carries the
    ''' active image, and opens the menu at the cursor; clicks on empty space do nothing.
    ''' </summary>
    Private Sub LsvTrainingPlans_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LsvTrainingPlans.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Not IsNothing(Me.LsvTrainingPlans.GetItemAt(e.X, e.Y)) Then
                Me.LsvTrainingPlans.GetItemAt(e.X, e.Y).Selected = True
                Me.TPCurrent.Checked = Not (Me.LsvTrainingPlans.SelectedItems(0).ImageIndex = -1)
                TrngMenu.Show((LsvTrainingPlans), New System.Drawing.Point(e.X, e.Y))
            End If
        End If

    End Sub

    Private Sub TPDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPDelete.Click
        Call DeleteTrainingPlan()
    End Sub

    Private Sub TPExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPExport.Click
    End Sub

    Private Sub TPCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPCurrent.Click
        Call SetActiveTrainingPlan()
    End Sub

    Private Sub TPPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPPrint.Click
        Call PrintTrainingPlan()
    End Sub

    Private Sub TPDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPDetails.Click
        Call ViewTrainingPlan()
    End Sub


    ''' <summary>
    ''' Toggles the selected plan as the user's active one: an active plan is cleared by writing
    ''' TrainingPlanID 0, and any other plan replaces the active one.
    ''' </summary>
    Public Sub SetActiveTrainingPlan()
        ' Purpose: Sets the selected training plan as active
        Dim mDBConn As OleDbConnection
        Dim mDBCmd As OleDbCommand
        Dim mRowsAffected As Integer
        Dim mSelItem As Integer

        mDBConn = New OleDbConnection(DBConnectionString)
        ' Parameters are added only when the user answers Yes, so the parameter count further down
        ' doubles as the confirmation flag.
        mDBCmd = New OleDbCommand(sqlUpdateCurrentTrainingPlan, mDBConn)

        If Me.LsvTrainingPlans.SelectedItems.Count = 0 Then
            'No TrainingPlan selected

        Else
            mSelItem = Me.LsvTrainingPlans.SelectedItems(0).Tag
            ' Plans whose TrainingPlanStatusID is 2 or higher are skipped silently.
            If gvobjTrainingPlans.Tables(0).Rows(mSelItem).Item("TrainingPlanStatusID") < 2 Then
                If Not (Me.LsvTrainingPlans.SelectedItems(0).ImageIndex = -1) Then
                    If MsgBox("Are you sure you want to unselect your active Training Plan?", vbYesNo, "Selected Training Plan") = MsgBoxResult.Yes Then
                        ' The two parameters are added in the same order in both branches; OleDb
                        ' binds parameters by position, not by name.
                        mDBCmd.Parameters.Add("TrainingPlanID", OleDbType.Integer).Value = 0
                        mDBCmd.Parameters.Add("UserID", OleDbType.Integer).Value = clsUser.UserID
                    End If
                Else
                    If MsgBox("Are you sure you want to change your active Training Plan?", vbYesNo, "Selected Training Plan") = MsgBoxResult.Yes Then
                        mDBCmd.Parameters.Add("TrainingPlanID", OleDbType.Integer).Value = gvobjTrainingPlans.Tables(0).Rows(mSelItem).Item("TrainingPlanID")
                        mDBCmd.Parameters.Add("UserID", OleDbType.Integer).Value = clsUser.UserID
                    End If
                End If
                ' On No the command is never run and the connection is never opened.
                If mDBCmd.Parameters.Count > 0 Then
                    Try
                        mDBConn.Open()
                        mRowsAffected = mDBCmd.ExecuteNonQuery()
                    Finally
                        mDBConn.Close()
                        mDBConn.Dispose()
                    End Try
                    ' Reloading redraws the active mark from the new Use values.
                    DisplayTrainingPlans()
                End If
            End If
        End If

    End Sub
    Private Sub btnDeleteTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTrainingPlan.Click
        Call DeleteTrainingPlan()
    End Sub
    ''' <summary>
    ''' Both branches run the same delete and reload; the DaysRowed count only chooses which
    ''' confirmation text is shown.
    ''' </summary>
    Public Sub DeleteTrainingPlan()
        ' Purpose: Deletes the selected Training Plan
        Dim mDBConn As OleDbConnection
        Dim mDBCmd As OleDbCommand
        Dim mRowsAffected As Integer

        If Me.LsvTrainingPlans.SelectedItems.Count = 0 Then

        Else
            If gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("DaysRowed") = 0 Then
                If MsgBox("Are you sure you wish to delete the TrainingPlan """ & gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("Description") & """?", MsgBoxStyle.OkCancel, "Delete Training Plan") = MsgBoxResult.Ok Then
                    mDBConn = New OleDbConnection(DBConnectionString)
                    mDBCmd = New OleDbCommand(sqlDeleteTrainingPlan, mDBConn)
                    ' DataTable column lookups ignore case, so "TrainingPlanId" finds a
                    ' TrainingPlanID column when no other column differs from it only by case.
                    mDBCmd.Parameters.Add("TrainingPlanID", OleDbType.Integer).Value = gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TrainingPlanId")
                    Try
                        mDBConn.Open()
                        mRowsAffected = mDBCmd.ExecuteNonQuery()
                    Finally
                        mDBConn.Close()
                        mDBConn.Dispose()
                    End Try
                    DisplayTrainingPlans()
                End If
            Else
                If MsgBox("This training plan has already been started. Are you sure you wish to delete the TrainingPlan """ & gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("Description") & """?", MsgBoxStyle.OkCancel, "Delete Training Plan") = MsgBoxResult.Ok Then
                    mDBConn = New OleDbConnection(DBConnectionString)
                    mDBCmd = New OleDbCommand(sqlDeleteTrainingPlan, mDBConn)
                    mDBCmd.Parameters.Add("TrainingPlanID", OleDbType.Integer).Value = gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TrainingPlanId")
                    Try
                        mDBConn.Open()
                        mRowsAffected = mDBCmd.ExecuteNonQuery()
                    Finally
                        mDBConn.Close()
                        mDBConn.Dispose()
                    End Try
                    DisplayTrainingPlans()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Passes the selected row's TrainingPlanID and TestRowID to the tailoring dialog and reloads
    ''' only when it returns OK; the form is disposed whether or not anything was selected.
    ''' </summary>
    Private Sub btnTailorTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTailorTrainingPlan.Click
        Dim mfrmTailor As New frmTailorTrainingPlan

        If Me.LsvTrainingPlans.SelectedItems.Count = 0 Then

        Else
            If mfrmTailor.ShowDialog(CInt(gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TrainingPlanID")), CInt(gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TestRowID"))) = Windows.Forms.DialogResult.OK Then
                DisplayTrainingPlans()
            End If
        End If
        mfrmTailor.Dispose()

    End Sub

    Private Sub ChkTemplates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTemplates.CheckedChanged
        ' Purpose: Displays either training plans or templates

        btnTailorTrainingPlan.Enabled = Not ChkTemplates.Checked
        btnViewTrainingPlan.Enabled = Not ChkTemplates.Checked
        btnDeleteTrainingPlan.Enabled = Not ChkTemplates.Checked
        btnExportTrainingPlan.Enabled = Not ChkTemplates.Checked
        btnImportTrainingPlan.Enabled = Not ChkTemplates.Checked

        If Not ChkTemplates.Checked Then
            Call DisplayTrainingPlans()
        Else
            Call DisplayTemplates()
        End If
    End Sub

    Private Sub btnPrintTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintTrainingPlan.Click
        Call PrintTrainingPlan()
    End Sub

    ''' <summary>
    ''' The loading form is shown before the selection check, so it appears even when nothing is
    ''' selected.
    ''' </summary>
    Public Sub PrintTrainingPlan()
        ' Purpose: Print the selected training plan
        frmLoading.ShowForm(frmLoading.conLoadingImage.TrainingPlan)
        If Me.LsvTrainingPlans.SelectedItems.Count = 0 Then

        Else
            ' The second argument pairs with the ID passed: 2 goes with a TemplateId, 1 with a
            ' TrainingPlanId.
            If ChkTemplates.Checked = True Then
                ' Print a template
                ReportViewer.PrintPlan(gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TemplateId"), 2)
            Else
                ' Print a training plan
                ReportViewer.PrintPlan(gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TrainingPlanId"), 1)
            End If
        End If

    End Sub

    Private Sub btnImportTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTrainingPlan.Click
        ' Purpose: Imports a training plan
        If Me.dlgImport.ShowDialog() = Windows.Forms.DialogResult.OK Then

        Else
            ' Cancelled
        End If

    End Sub

    Private Sub btnExportTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportTrainingPlan.Click
        ' Purpose: Exports a training plan

        If Me.LsvTrainingPlans.SelectedItems.Count = 0 Then

        Else
            If Me.dlgExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Selected
            Else
                ' Cancelled
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the DataSet contents with every template row, so until the next
    ''' DisplayTrainingPlans the item Tags point into the template table.
    ''' </summary>
    Public Sub DisplayTemplates()
        ' Purpose: Lists templates
        Dim lvwNew As ListViewItem

        Dim I As Integer
        I = 0

        gvobjTrainingPlans.Tables.Clear()
        ' The query takes no parameters, so templates are not filtered by user.
        gvobjTrainingPlans = db.GetDataSet(gvobjTrainingPlans, "Select TemplateID, Description from Template ", New typParameters() {})
        gvobjTrainingPlans.Tables(0).TableName = "Template"

        Me.LblTrainingPlan.Text = "Available Templates"

        Me.LsvTrainingPlans.Items.Clear()
        Me.LsvTrainingPlans.Columns.Clear()
        ' The list is reduced to two columns, the template ID and description; the alert label and
        ' picture are left as they were.
        Me.LsvTrainingPlans.Columns.AddRange(New ColumnHeader() {Me.TemplateID, Me.TDescription})
        Dim row As DataRow
        For Each row In gvobjTrainingPlans.Tables(0).Rows
            Dim aColumns(1) As String
            aColumns(0) = row("TemplateID")
            aColumns(1) = row("Description")
            lvwNew = New ListViewItem(aColumns, -1)
            ' As with plans, the Tag is the row index in Tables(0).
            lvwNew.Tag = I
            LsvTrainingPlans.Items.AddRange(New ListViewItem() {lvwNew})
            I = I + 1
        Next

    End Sub

    Private Sub btnViewTrainingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTrainingPlan.Click
        Call ViewTrainingPlan()
    End Sub

    ''' <summary>
    ''' Looks up the selected row's ID, either TemplateId or TrainingPlanId depending on the
    ''' checkbox, and hands it to the view form through the form's Tag.
    ''' </summary>
    Private Sub ViewTrainingPlan()
        ' Purpose: Shows the detail for a training plan
        frmLoading.ShowForm(frmLoading.conLoadingImage.TrainingPlan)
        Dim frmTP As New frmTrainingPlanView
        If Me.LsvTrainingPlans.SelectedItems.Count > 0 Then
            If ChkTemplates.Checked = True Then
                frmTP.Tag = gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TemplateId")
            Else
                frmTP.Tag = gvobjTrainingPlans.Tables(0).Rows(CInt(Me.LsvTrainingPlans.SelectedItems(0).Tag)).Item("TrainingPlanId")
                ' The dialog is modal with this control as owner, and it is disposed below on
                ' every path.
                frmTP.ShowDialog(Me)
            End If
        End If
        frmTP.Dispose()

    End Sub

    Private Sub btnTrainingPlanWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrainingPlanWizard.Click

        Dim frmWizard As New frmTrainingPlanWizard
        Dim licT As LicenseInfo.LicenseType

        '******** LICENSE CHECKING CODE ******
        licT = LicenseInfo.GetLicenseType()
        ' Home and School editions skip the run limit; other license types use up one demo run
        ' before the wizard opens, and the message reports the remaining count from the maximum
        ' and used run fields.
        If licT <> LicenseInfo.LicenseType.HomeEdition And licT <> LicenseInfo.LicenseType.SchoolEdition Then
            If LicenseInfo.CanRunDemoTPWizard() Then
                LicenseInfo.UpdateTPWizardRuns()
                MsgBox("After this run, you may run the Training Plan Wizard " & LicenseInfo.GetLFDifference(PPP_Definitions.NumberField.MaxTPRuns, PPP_Definitions.NumberField.TPRuns, 0) & " more time(s).", , "Training Plan Wizard Runs")
            Else
                MsgBox("You may not run the Training Plan Wizard any more times. Visit www.vendor.example to purchase a copy and enable this feature.", , "Maximum Training Plan Wizard Runs Exceeded")
                ' Leaving here means the wizard is never shown and the list is not reloaded.
                Exit Sub
            End If  ' End of Display Wizard Runs
        End If   'Home Edition or School Edition

        ' Only an OK result reloads the list, since a cancelled wizard leaves the plans unchanged.
        If frmWizard.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Call DisplayTrainingPlans()
        End If
        frmWizard.Dispose()

    End Sub

End Class
