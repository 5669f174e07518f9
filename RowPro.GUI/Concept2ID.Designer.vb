<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Concept2ID
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblC2ID As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents llbForgotID As System.Windows.Forms.LinkLabel
    Friend WithEvents llbNoID As System.Windows.Forms.LinkLabel
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Concept2ID))
        Me.lblC2ID = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.llbForgotID = New System.Windows.Forms.LinkLabel
        Me.llbNoID = New System.Windows.Forms.LinkLabel
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblC2ID
        '
        resources.ApplyResources(Me.lblC2ID, "lblC2ID")
        Me.lblC2ID.Name = "lblC2ID"
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'llbForgotID
        '
        resources.ApplyResources(Me.llbForgotID, "llbForgotID")
        Me.llbForgotID.Name = "llbForgotID"
        Me.llbForgotID.TabStop = True
        '
        'llbNoID
        '
        resources.ApplyResources(Me.llbNoID, "llbNoID")
        Me.llbNoID.Name = "llbNoID"
        Me.llbNoID.TabStop = True
        '
        'txtUserID
        '
        resources.ApplyResources(Me.txtUserID, "txtUserID")
        Me.txtUserID.Name = "txtUserID"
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
        'Concept2ID
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.llbNoID)
        Me.Controls.Add(Me.llbForgotID)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblC2ID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Concept2ID"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
