<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
    Inherits Global.RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    Friend WithEvents dlgExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LblMe As System.Windows.Forms.Label
    Friend WithEvents LblConcept2 As System.Windows.Forms.Label
    Friend WithEvents LblOther As System.Windows.Forms.Label
    Friend WithEvents lblCSVFile As System.Windows.Forms.Label
    Friend WithEvents lblCSVRowingLog As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnC2ID As System.Windows.Forms.Button
    Friend WithEvents btnPassword As System.Windows.Forms.Button
    Friend WithEvents optOther As System.Windows.Forms.RadioButton
    Friend WithEvents optConcept2 As System.Windows.Forms.RadioButton
    Friend WithEvents optMe As System.Windows.Forms.RadioButton
    Friend WithEvents optCSVFile As System.Windows.Forms.RadioButton
    Friend WithEvents optCSVRowingLog As System.Windows.Forms.RadioButton


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.dlgExport = New System.Windows.Forms.SaveFileDialog
        Me.lblCSVFile = New System.Windows.Forms.Label
        Me.LblOther = New System.Windows.Forms.Label
        Me.LblConcept2 = New System.Windows.Forms.Label
        Me.LblMe = New System.Windows.Forms.Label
        Me.lblCSVRowingLog = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnC2ID = New System.Windows.Forms.Button
        Me.btnPassword = New System.Windows.Forms.Button
        Me.optOther = New System.Windows.Forms.RadioButton
        Me.optConcept2 = New System.Windows.Forms.RadioButton
        Me.optMe = New System.Windows.Forms.RadioButton
        Me.optCSVFile = New System.Windows.Forms.RadioButton
        Me.optCSVRowingLog = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'dlgExport
        '
        Me.dlgExport.FileName = "doc1"
        '
        'lblCSVFile
        '
        Me.lblCSVFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblCSVFile, "lblCSVFile")
        Me.lblCSVFile.Name = "lblCSVFile"
        '
        'LblOther
        '
        Me.LblOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblOther, "LblOther")
        Me.LblOther.Name = "LblOther"
        '
        'LblConcept2
        '
        Me.LblConcept2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblConcept2, "LblConcept2")
        Me.LblConcept2.Name = "LblConcept2"
        '
        'LblMe
        '
        Me.LblMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblMe, "LblMe")
        Me.LblMe.Name = "LblMe"
        '
        'lblCSVRowingLog
        '
        Me.lblCSVRowingLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblCSVRowingLog, "lblCSVRowingLog")
        Me.lblCSVRowingLog.Name = "lblCSVRowingLog"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnExport
        '
        Me.btnExport.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.Name = "btnExport"
        '
        'btnC2ID
        '
        resources.ApplyResources(Me.btnC2ID, "btnC2ID")
        Me.btnC2ID.Name = "btnC2ID"
        '
        'btnPassword
        '
        resources.ApplyResources(Me.btnPassword, "btnPassword")
        Me.btnPassword.Name = "btnPassword"
        '
        'optOther
        '
        resources.ApplyResources(Me.optOther, "optOther")
        Me.optOther.Name = "optOther"
        Me.optOther.Tag = "3"
        '
        'optConcept2
        '
        resources.ApplyResources(Me.optConcept2, "optConcept2")
        Me.optConcept2.Name = "optConcept2"
        Me.optConcept2.Tag = "2"
        '
        'optMe
        '
        resources.ApplyResources(Me.optMe, "optMe")
        Me.optMe.Name = "optMe"
        Me.optMe.Tag = "1"
        '
        'optCSVFile
        '
        resources.ApplyResources(Me.optCSVFile, "optCSVFile")
        Me.optCSVFile.Name = "optCSVFile"
        Me.optCSVFile.Tag = "4"
        '
        'optCSVRowingLog
        '
        resources.ApplyResources(Me.optCSVRowingLog, "optCSVRowingLog")
        Me.optCSVRowingLog.Name = "optCSVRowingLog"
        Me.optCSVRowingLog.Tag = "5"
        '
        'frmExport
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.optCSVRowingLog)
        Me.Controls.Add(Me.optOther)
        Me.Controls.Add(Me.optConcept2)
        Me.Controls.Add(Me.optMe)
        Me.Controls.Add(Me.optCSVFile)
        Me.Controls.Add(Me.btnPassword)
        Me.Controls.Add(Me.btnC2ID)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCSVFile)
        Me.Controls.Add(Me.LblOther)
        Me.Controls.Add(Me.LblConcept2)
        Me.Controls.Add(Me.LblMe)
        Me.Controls.Add(Me.lblCSVRowingLog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmExport"
        Me.ResumeLayout(False)

    End Sub


End Class
