<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTailorTrainingPlan
   Inherits RowPro.Controls.Template

   'Form overrides dispose to clean up the component list.
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub
   Friend WithEvents comTestSelector As System.Windows.Forms.ComboBox
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents btnCancel As System.Windows.Forms.Button
   Friend WithEvents btnOK As System.Windows.Forms.Button
   Friend WithEvents Label2 As System.Windows.Forms.Label

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.Container

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTailorTrainingPlan))
      Me.Label1 = New System.Windows.Forms.Label
      Me.Label2 = New System.Windows.Forms.Label
      Me.btnOK = New System.Windows.Forms.Button
      Me.comTestSelector = New System.Windows.Forms.ComboBox
      Me.btnCancel = New System.Windows.Forms.Button
      Me.SuspendLayout()
      '
      'Label1
      '
      Me.Label1.AccessibleDescription = Nothing
      Me.Label1.AccessibleName = Nothing
      resources.ApplyResources(Me.Label1, "Label1")
      Me.Label1.Font = Nothing
      Me.Label1.Name = "Label1"
      '
      'Label2
      '
      Me.Label2.AccessibleDescription = Nothing
      Me.Label2.AccessibleName = Nothing
      resources.ApplyResources(Me.Label2, "Label2")
      Me.Label2.Font = Nothing
      Me.Label2.Name = "Label2"
      '
      'btnOK
      '
      Me.btnOK.AccessibleDescription = Nothing
      Me.btnOK.AccessibleName = Nothing
      resources.ApplyResources(Me.btnOK, "btnOK")
      Me.btnOK.BackgroundImage = Nothing
      Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.btnOK.Font = Nothing
      Me.btnOK.Name = "btnOK"
      '
      'comTestSelector
      '
      Me.comTestSelector.AccessibleDescription = Nothing
      Me.comTestSelector.AccessibleName = Nothing
      resources.ApplyResources(Me.comTestSelector, "comTestSelector")
      Me.comTestSelector.BackgroundImage = Nothing
      Me.comTestSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.comTestSelector.DropDownWidth = 208
      Me.comTestSelector.Font = Nothing
      Me.comTestSelector.Name = "comTestSelector"
      '
      'btnCancel
      '
      Me.btnCancel.AccessibleDescription = Nothing
      Me.btnCancel.AccessibleName = Nothing
      resources.ApplyResources(Me.btnCancel, "btnCancel")
      Me.btnCancel.BackgroundImage = Nothing
      Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.btnCancel.Font = Nothing
      Me.btnCancel.Name = "btnCancel"
      '
      'frmTailorTrainingPlan
      '
      Me.AcceptButton = Me.btnOK
      Me.AccessibleDescription = Nothing
      Me.AccessibleName = Nothing
      resources.ApplyResources(Me, "$this")
      Me.BackgroundImage = Nothing
      Me.CancelButton = Me.btnCancel
      Me.Controls.Add(Me.Label1)
      Me.Controls.Add(Me.btnCancel)
      Me.Controls.Add(Me.Label2)
      Me.Controls.Add(Me.btnOK)
      Me.Controls.Add(Me.comTestSelector)
      Me.Font = Nothing
      Me.Name = "frmTailorTrainingPlan"
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub

End Class
