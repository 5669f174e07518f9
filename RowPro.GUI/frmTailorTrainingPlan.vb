' Lets the user pick one of their own tests to tailor a training plan against, and writes that
' choice to the database. The ShowDialog overload stores the plan and test IDs before the form
' shows. The Load handler uses the test ID to preselect the matching test, and the OK handler uses
' the plan ID in the update. The blnTailored flag carries the outcome of the OK click back to the
' ShowDialog overload.
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports RowPro.OleDb

Imports RowPro.Database.clsDatabase

Public Class frmTailorTrainingPlan

   Private blnLoadingForm As Boolean
   Private blnTailored As Boolean = False
   Private intTrainingPlanID As Integer   ' The training plan to tailor
   Private intTestRowID As Integer       ' The test to tailor against

   Public Overloads Function ShowDialog(ByVal TrainingPlanID As Integer, _
                              ByVal TestRowID As Integer) As _
                              System.Windows.Forms.DialogResult

      intTrainingPlanID = TrainingPlanID
      intTestRowID = TestRowID

      ShowDialog()

      ' blnTailored is set only by btnOK_Click after the update succeeds; otherwise the function
      ' ends without a Return, and the caller gets the enum's default value.
      If blnTailored Then
         Return Windows.Forms.DialogResult.OK
      End If

   End Function

   Private Sub frmTailorTrainingPlan_Load(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles MyBase.Load

      Dim dstRows As New DataSet
      Dim i As Integer
      Dim args() As typParameters

      blnLoadingForm = True ' This prevents combo test selector
      '                     procedures from firing and making unwanted
      '                     changes to the test plan

      ' Load the combo test selector with the tests available
      ' to this user

      args = db.AddParameterToArray(args, "UserID", clsUser.UserID, 0)

      dstRows = db.GetDataSet(dstRows, db.sqlGetUserTests, args)

      comTestSelector.DataSource = dstRows.Tables(0)
      comTestSelector.DisplayMember = "Description"
      comTestSelector.ValueMember = "RowID"
      ' Selecting the first row by default means a test ID that is not in the list leaves the
      ' first test selected; the loop then moves the selection to the matching row.
      comTestSelector.SelectedIndex = 0

      For i = 0 To dstRows.Tables(0).Rows.Count - 1

         If dstRows.Tables(0).Rows(i)("RowID") = intTestRowID Then
            comTestSelector.SelectedIndex = i
         End If

      Next i

      blnLoadingForm = False

   End Sub

   Private Sub btnOK_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles btnOK.Click

      Dim cnn As OleDbConnection
      Dim cmd As OleDbCommand

      ' Update the Training Plan with the new values

      cnn = New OleDbConnection(db.DBConnectionString)
      cmd = New OleDbCommand(sqlTailorTrainingPlan, cnn)

      cmd.Parameters.Add("@TestRowID", comTestSelector.DataSource.Rows(comTestSelector.SelectedIndex)("RowID"))
      ' @Tailored holds a single space when the chosen test's RowID is 0, and today's date in d
      ' MMM yyyy form otherwise.
      cmd.Parameters.Add("@Tailored", IIf(comTestSelector.DataSource.Rows(comTestSelector.SelectedIndex)("RowID") = 0, " ", _
                                         Format(Now, "d MMM yyyy").ToString))
      cmd.Parameters.Add("@TrainingPlanID", intTrainingPlanID)

      Try
         cnn.Open()
         cmd.ExecuteNonQuery()
         cmd.Parameters.Clear()
      Finally
         cnn.Close()
         cnn.Dispose()
         cmd.Dispose()
      End Try

      ' This line is reached only if the update did not throw, so a failed update leaves
      ' ShowDialog not reporting OK.
      blnTailored = True

   End Sub

End Class
