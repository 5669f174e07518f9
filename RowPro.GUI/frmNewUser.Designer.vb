<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewUser
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblSurname As System.Windows.Forms.Label
    Friend WithEvents lblFirstNames As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container
    Friend WithEvents rdbNewRowProUser As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFromC2Logbook As System.Windows.Forms.RadioButton
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstNames As System.Windows.Forms.TextBox
    Friend WithEvents comLogbookUsers As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewUser))
        Me.lblFirstNames = New System.Windows.Forms.Label
        Me.lblSurname = New System.Windows.Forms.Label
        Me.rdbNewRowProUser = New System.Windows.Forms.RadioButton
        Me.rdbFromC2Logbook = New System.Windows.Forms.RadioButton
        Me.pnlName = New System.Windows.Forms.Panel
        Me.comLogbookUsers = New System.Windows.Forms.ComboBox
        Me.txtFirstNames = New System.Windows.Forms.TextBox
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlName.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFirstNames
        '
        resources.ApplyResources(Me.lblFirstNames, "lblFirstNames")
        Me.lblFirstNames.Name = "lblFirstNames"
        '
        'lblSurname
        '
        resources.ApplyResources(Me.lblSurname, "lblSurname")
        Me.lblSurname.Name = "lblSurname"
        '
        'rdbNewRowProUser
        '
        Me.rdbNewRowProUser.Checked = True
        resources.ApplyResources(Me.rdbNewRowProUser, "rdbNewRowProUser")
        Me.rdbNewRowProUser.Name = "rdbNewRowProUser"
        Me.rdbNewRowProUser.TabStop = True
        '
        'rdbFromC2Logbook
        '
        resources.ApplyResources(Me.rdbFromC2Logbook, "rdbFromC2Logbook")
        Me.rdbFromC2Logbook.Name = "rdbFromC2Logbook"
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.comLogbookUsers)
        Me.pnlName.Controls.Add(Me.txtFirstNames)
        Me.pnlName.Controls.Add(Me.txtSurname)
        Me.pnlName.Controls.Add(Me.btnCancel)
        Me.pnlName.Controls.Add(Me.btnOK)
        Me.pnlName.Controls.Add(Me.lblSurname)
        Me.pnlName.Controls.Add(Me.lblFirstNames)
        Me.pnlName.Controls.Add(Me.rdbFromC2Logbook)
        Me.pnlName.Controls.Add(Me.rdbNewRowProUser)
        resources.ApplyResources(Me.pnlName, "pnlName")
        Me.pnlName.Name = "pnlName"
        '
        'comLogbookUsers
        '
        resources.ApplyResources(Me.comLogbookUsers, "comLogbookUsers")
        Me.comLogbookUsers.Name = "comLogbookUsers"
        '
        'txtFirstNames
        '
        resources.ApplyResources(Me.txtFirstNames, "txtFirstNames")
        Me.txtFirstNames.Name = "txtFirstNames"
        '
        'txtSurname
        '
        resources.ApplyResources(Me.txtSurname, "txtSurname")
        Me.txtSurname.Name = "txtSurname"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'frmNewUser
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmNewUser"
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
