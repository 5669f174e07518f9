' Lets the user pick one of their own test rows and attach it to a training plan. ShowDialog
' stores the plan and current test row IDs before showing the form. The Load handler fills the
' combo box from the user's tests and preselects the matching row, and OK writes the choice back
' with one update. A flag set only after that update succeeds decides whether ShowDialog reports
' OK.
Imports System.Data.OleDb

Imports RowPro.Engine
Public Class frmTailorTrainingPlan

    Dim blnLoadingForm As Boolean
    Dim blnTailored As Boolean = False
    Dim intTrainingPlanID As Integer
    Dim intTestRowID As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Overloads Function ShowDialog(ByVal TrainingPlanID As Integer, ByVal TestRowID As Integer) As DialogResult
        intTrainingPlanID = TrainingPlanID
        intTestRowID = TestRowID
        Me.ShowDialog()
        ' When OK never completed, the function falls through and returns the enum's default,
        ' DialogResult.None.
        If blnTailored Then Return Windows.Forms.DialogResult.OK
    End Function

    Private Sub frmTailorTrainingPlan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Retrieves User's Tests
        Dim dsTests As New DataSet

        blnLoadingForm = True

        Dim Parameters() As typParameters
        Parameters = db.AddParameterToArray(Parameters, "UserID", clsUser.UserID, 0)
        dsTests = db.GetDataSet(dsTests, db.sqlGetUserTests, Parameters)
        comTestSelector.DataSource = dsTests.Tables("Row")
        comTestSelector.DisplayMember = "Description"
        comTestSelector.ValueMember = "RowID"
        ' Defaults to the first test; the loop then moves the selection to the row whose RowID
        ' equals the passed test row ID, with the last match winning.
        comTestSelector.SelectedIndex = 0
        For counter As Integer = 0 To dsTests.Tables("Row").Rows.Count - 1
            If dsTests.Tables("Row").Rows(counter).Item("RowID") = intTestRowID Then comTestSelector.SelectedIndex = counter
        Next

        blnLoadingForm = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Updates the Training Plan Row with tailoring and then exits
        Dim objConn As New OleDbConnection(DBConnectionString)
        Dim objComm As New OleDbCommand(sqlTailorTrainingPlan, objConn)
        ' OleDb binds parameters by position rather than name, so these three Add calls must stay
        ' in the order the SQL expects.
        objComm.Parameters.Add("@TestRowID", comTestSelector.DataSource.Rows(comTestSelector.SelectedIndex).Item("RowID"))
        ' A chosen RowID of 0 stores a single space; any other row stores today's date as day,
        ' abbreviated month and four-digit year.
        objComm.Parameters.Add("@Tailored", IIf(comTestSelector.DataSource.Rows(comTestSelector.SelectedIndex).Item("RowID") = 0, " ", Format(Now, "d MMM yyyy")))
        objComm.Parameters.Add("@TrainingPlanID", intTrainingPlanID)
        Try
            objConn.Open()
            objComm.ExecuteNonQuery()
            objComm.Parameters.Clear()
        Finally
            objConn.Close()
            objConn.Dispose()
            objComm.Dispose()
        End Try
        ' If ExecuteNonQuery throws, the exception leaves after Finally and this flag stays False.
        blnTailored = True
    End Sub

End Class
