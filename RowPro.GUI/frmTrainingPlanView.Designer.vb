<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrainingPlanView
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlTrainingPlan As System.Windows.Forms.Panel
    Friend WithEvents LabMonday As System.Windows.Forms.Label
    Friend WithEvents LabSunday As System.Windows.Forms.Label
    Friend WithEvents LabSaturday As System.Windows.Forms.Label
    Friend WithEvents LabFriday As System.Windows.Forms.Label
    Friend WithEvents LabTotal As System.Windows.Forms.Label
    Friend WithEvents LabWeek As System.Windows.Forms.Label
    Friend WithEvents LabTuesday As System.Windows.Forms.Label
    Friend WithEvents LabWednesday As System.Windows.Forms.Label
    Friend WithEvents LabThursday As System.Windows.Forms.Label

    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrainingPlanView))
        Me.LabSaturday = New System.Windows.Forms.Label
        Me.LabWednesday = New System.Windows.Forms.Label
        Me.LabWeek = New System.Windows.Forms.Label
        Me.LabFriday = New System.Windows.Forms.Label
        Me.pnlTrainingPlan = New System.Windows.Forms.Panel
        Me.LabMonday = New System.Windows.Forms.Label
        Me.LabTuesday = New System.Windows.Forms.Label
        Me.LabThursday = New System.Windows.Forms.Label
        Me.LabSunday = New System.Windows.Forms.Label
        Me.LabTotal = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ubtnClose = New System.Windows.Forms.Button
        Me.ubtnPrint = New System.Windows.Forms.Button
        Me.pnlTrainingPlan.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabSaturday
        '
        Me.LabSaturday.BackColor = System.Drawing.Color.White
        Me.LabSaturday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabSaturday, "LabSaturday")
        Me.LabSaturday.Name = "LabSaturday"
        '
        'LabWednesday
        '
        Me.LabWednesday.BackColor = System.Drawing.Color.White
        Me.LabWednesday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabWednesday, "LabWednesday")
        Me.LabWednesday.Name = "LabWednesday"
        '
        'LabWeek
        '
        Me.LabWeek.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LabWeek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabWeek, "LabWeek")
        Me.LabWeek.Name = "LabWeek"
        '
        'LabFriday
        '
        Me.LabFriday.BackColor = System.Drawing.Color.White
        Me.LabFriday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabFriday, "LabFriday")
        Me.LabFriday.Name = "LabFriday"
        '
        'pnlTrainingPlan
        '
        resources.ApplyResources(Me.pnlTrainingPlan, "pnlTrainingPlan")
        Me.pnlTrainingPlan.BackColor = System.Drawing.Color.White
        Me.pnlTrainingPlan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTrainingPlan.Controls.Add(Me.LabWeek)
        Me.pnlTrainingPlan.Controls.Add(Me.LabMonday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabTuesday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabWednesday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabThursday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabFriday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabSaturday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabSunday)
        Me.pnlTrainingPlan.Controls.Add(Me.LabTotal)
        Me.pnlTrainingPlan.Name = "pnlTrainingPlan"
        '
        'LabMonday
        '
        Me.LabMonday.BackColor = System.Drawing.Color.White
        Me.LabMonday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabMonday, "LabMonday")
        Me.LabMonday.Name = "LabMonday"
        '
        'LabTuesday
        '
        Me.LabTuesday.BackColor = System.Drawing.Color.White
        Me.LabTuesday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabTuesday, "LabTuesday")
        Me.LabTuesday.Name = "LabTuesday"
        '
        'LabThursday
        '
        Me.LabThursday.BackColor = System.Drawing.Color.White
        Me.LabThursday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabThursday, "LabThursday")
        Me.LabThursday.Name = "LabThursday"
        '
        'LabSunday
        '
        Me.LabSunday.BackColor = System.Drawing.Color.White
        Me.LabSunday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabSunday, "LabSunday")
        Me.LabSunday.Name = "LabSunday"
        '
        'LabTotal
        '
        Me.LabTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.LabTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabTotal, "LabTotal")
        Me.LabTotal.Name = "LabTotal"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ubtnClose
        '
        resources.ApplyResources(Me.ubtnClose, "ubtnClose")
        Me.ubtnClose.Name = "ubtnClose"
        '
        'ubtnPrint
        '
        resources.ApplyResources(Me.ubtnPrint, "ubtnPrint")
        Me.ubtnPrint.Name = "ubtnPrint"
        '
        'frmTrainingPlanView
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ubtnPrint)
        Me.Controls.Add(Me.ubtnClose)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlTrainingPlan)
        Me.HelpButton = True
        Me.Name = "frmTrainingPlanView"
        Me.pnlTrainingPlan.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ubtnClose As System.Windows.Forms.Button
    Friend WithEvents ubtnPrint As System.Windows.Forms.Button
End Class
