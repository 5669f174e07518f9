' Hosts the rowing log control for a user chosen from a combo box, with a comparer class that
' sorts list view rows by one column. On load it looks up the last login's user ID, binds the user
' list, and adds and displays the log control. The gvboolLoading flag stops selection events while
' the list is rebound. After binding, LoadUserList calls ChangeUser once, so the current user and
' the log's Enabled state always follow the combo's final selection.
Imports System.Management

Public Class frmRowingLog
    Inherits RowPro.Controls.Template

    ''' <summary>
    ''' True while LoadUserList sets DataSource and SelectedIndex, whose SelectedIndexChanged events
    ''' would otherwise each call ChangeUser.
    ''' </summary>
    Private gvboolLoading As Boolean = False

    ''' <summary>
    ''' Created with the form but added to Controls only in Load; its Enabled state tracks whether a
    ''' user with an ID above 0 is selected.
    ''' </summary>
    Private Log As New uclRowingLog
    Private Sub frmRowingLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this screen ends the whole application; Application.Exit closes this screen again.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Windows.Forms.Application.Exit()
    End Sub

    Private Sub frmRowingLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = GlobalStrings.GetInstance.ProductLabel & " " & GetVersion(VersionType.MinorPart)
      
        Dim params() As RowPro.Database.clsDatabase.typParameters

        Dim dtmFrom, dtmTo As Date

        dtmFrom = Now
        dtmTo = Now

        ' Looks up the ID of the login last recorded in Config.
        params = db.AddParameterToArray(params, "@Login", Config.LastLogin, 0)

        ' A DBNull result becomes user 0, which LoadUserList treats as having no current user.
        clsUser.SetCurrentUser(IIf(IsDBNull(db.GetInteger(db.sqlLoginDuplicateCheck, params)), 0, db.GetInteger(db.sqlLoginDuplicateCheck, params)))

        ' Through ChangeUser this may replace the user set above with whatever the combo ends up
        ' selecting.
        LoadUserList(comWhoAreYou)

        Log.User = clsUser

        Me.Controls.Add(Log)
        ' The log is displayed only after its user has been set by the steps above.
        Log.DisplayRowingLog()

        gvboolLoading = False

    End Sub

    Public Sub LoadUserList(ByRef CmbCtrl As ComboBox)

        Try
            gvboolLoading = True

            CmbCtrl.DataSource = clsUser.GetUserList(Not blnRowingLog, User.UserOrigin.RowProAndLogbook)
            CmbCtrl.DisplayMember = "Login"
            CmbCtrl.ValueMember = "UserID"

            gvboolLoading = True
            ' Example: with user 0 and a non-empty list outside logbook mode, index 0 is selected,
            ' and the ChangeUser call below makes that user current and enables the log.
            If clsUser.UserID = 0 Then
                Log.Enabled = False
                If blnRowingLog = True OrElse CmbCtrl.Items.Count = 0 Then
                    CmbCtrl.SelectedIndex = -1
                Else
                    CmbCtrl.SelectedIndex = 0
                End If

            Else
                Log.Enabled = True
                Dim i As Integer
                ' If no entry has the user's ID, the first entry is selected.
                CmbCtrl.SelectedValue = clsUser.UserID
                i = CmbCtrl.SelectedIndex
                If i < 0 Then
                    i = 0
                End If
                CmbCtrl.SelectedIndex = i
            End If

            ' Events were suppressed, so this single call applies the final selection.
            Call ChangeUser()
            CmbCtrl.Select()

            gvboolLoading = False

        Catch ex As Exception
            ' The flag is cleared and the user resynced before the error is shown, so later
            ' selections are still handled.
            gvboolLoading = False
            Call ChangeUser()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ChangeUser()
        
        ' SelectedValue holds a UserID because ValueMember is set to "UserID"; a value of 0 or
        ' less clears the current user.
        If comWhoAreYou.SelectedValue > 0 Then
            clsUser.SetCurrentUser(comWhoAreYou.SelectedValue)
            Log.Enabled = True
        Else
            clsUser.SetCurrentUser(0)
            Log.Enabled = False
        End If

        ' Runs in both branches, so the log always holds the same user object as the form.
        Log.User = clsUser

    End Sub
    Private Sub comWhoAreYou_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comWhoAreYou.SelectedIndexChanged
        If Not gvboolLoading Then
            ChangeUser()
        End If
    End Sub

    Private Sub btnUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsers.Click
        Dim frmU As New frmUsers

        frmU.ShowDialog()

        ' The list is rebuilt only when the users dialog reports changes.
        If frmU.ReLoadList Then
            ' The current selection is applied first so the reloaded list can find that user again
            ' by ID.
            ChangeUser()
            LoadUserList(comWhoAreYou)
        End If
        ' Disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
        frmU.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmRowingLog_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
         LaunchContextHelp("usingtheconcept2logbook")
    End Sub

 
End Class

''' <summary>
''' Orders ListViewItems by the text of one sub-item column, reading it as a date, string, time or
''' decimal depending on the column index.
''' </summary>
Friend Class ListViewComparer
    Implements IComparer

    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    ' Initialize the column number and sort order.
    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ' Compare the items in the appropriate column
    ' for objects x and y.
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim item_x As ListViewItem = CType(x, ListViewItem)
        Dim item_y As ListViewItem = CType(y, ListViewItem)

        ' Get the sub-item values.
        Dim string_x, string_y As String
        ' An item with fewer sub-items than the column index counts as an empty cell.
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If

        ' In the date, time and number columns an empty cell sorts before any filled cell.
        If m_ColumnNumber >= 1 AndAlso m_ColumnNumber <= 5 AndAlso m_ColumnNumber <> 3 _
            AndAlso (string_x = "" OrElse string_y = "") Then
            If m_SortOrder = SortOrder.Ascending Then
                Return String.Compare(string_x, string_y)
            Else
                Return String.Compare(string_y, string_x)
            End If
        End If

        Select Case m_ColumnNumber
            Case 1, 2
                'Compare Dates
                If m_SortOrder = SortOrder.Ascending Then
                    ' The cell texts are converted implicitly to Date before comparing.
                    Return (Date.Compare(string_x, string_y))
                Else
                    Return (Date.Compare(string_y, string_x))
                End If
            Case 3
                'Compare String
                If m_SortOrder = SortOrder.Ascending Then
                    Return (String.Compare(string_x, string_y))
                Else
                    Return (String.Compare(string_y, string_x))
                End If
            Case 4
                'Compare Time
                Dim iX, iY As Integer

                ' Colons are removed and the digits read as one integer, so "0:45:10" becomes
                ' 4510.
                iX = Replace(string_x, ":", "")
                iY = Replace(string_y, ":", "")

                If m_SortOrder = SortOrder.Ascending Then
                    Return (Decimal.Compare(iX, iY))
                Else
                    Return (Decimal.Compare(iY, iX))
                End If
            Case 5
                'Compare Number of Note records
                If m_SortOrder = SortOrder.Ascending Then
                    ' The note counts are converted with CDec and compared as decimals.
                    Return (Decimal.Compare(CDec(string_x), CDec(string_y)))
                Else
                    Return (Decimal.Compare(CDec(string_y), CDec(string_x)))
                End If
        End Select
    End Function
End Class
