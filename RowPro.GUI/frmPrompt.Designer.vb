<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrompt
    Inherits RowPro.Controls.Template

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrompt))
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.lblWarmUp = New System.Windows.Forms.Label()
        Me.chkSaveStrokes = New System.Windows.Forms.CheckBox()
        Me.lblWarmUpStatus = New System.Windows.Forms.Label()
        Me.pnlWarmUp = New System.Windows.Forms.Panel()
        Me.pnlMainRow = New System.Windows.Forms.Panel()
        Me.lblMainRow = New System.Windows.Forms.Label()
        Me.lblMainRowStatus = New System.Windows.Forms.Label()
        Me.pnlWarmDown = New System.Windows.Forms.Panel()
        Me.lblWarmDown = New System.Windows.Forms.Label()
        Me.lblWarmDownStatus = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.chkSaveToLog = New System.Windows.Forms.CheckBox()
        Me.tmrAutoAdvance = New System.Windows.Forms.Timer(Me.components)
        Me.lblSeconds = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlAutoAdvance = New System.Windows.Forms.Panel()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnSessionDetails = New System.Windows.Forms.Button()
        Me.comWhoAreYou = New System.Windows.Forms.ComboBox()
        Me.chkSlide = New System.Windows.Forms.CheckBox()
        Me.pnlWarmUp.SuspendLayout()
        Me.pnlMainRow.SuspendLayout()
        Me.pnlWarmDown.SuspendLayout()
        Me.pnlAutoAdvance.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        resources.ApplyResources(Me.lblPrompt, "lblPrompt")
        Me.lblPrompt.Name = "lblPrompt"
        '
        'lblWarmUp
        '
        Me.lblWarmUp.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWarmUp, "lblWarmUp")
        Me.lblWarmUp.Name = "lblWarmUp"
        '
        'chkSaveStrokes
        '
        resources.ApplyResources(Me.chkSaveStrokes, "chkSaveStrokes")
        Me.chkSaveStrokes.Name = "chkSaveStrokes"
        '
        'lblWarmUpStatus
        '
        Me.lblWarmUpStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmUpStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWarmUpStatus, "lblWarmUpStatus")
        Me.lblWarmUpStatus.Name = "lblWarmUpStatus"
        '
        'pnlWarmUp
        '
        Me.pnlWarmUp.BackColor = System.Drawing.SystemColors.Control
        Me.pnlWarmUp.Controls.Add(Me.lblWarmUp)
        Me.pnlWarmUp.Controls.Add(Me.lblWarmUpStatus)
        resources.ApplyResources(Me.pnlWarmUp, "pnlWarmUp")
        Me.pnlWarmUp.Name = "pnlWarmUp"
        '
        'pnlMainRow
        '
        Me.pnlMainRow.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMainRow.Controls.Add(Me.lblMainRow)
        Me.pnlMainRow.Controls.Add(Me.lblMainRowStatus)
        resources.ApplyResources(Me.pnlMainRow, "pnlMainRow")
        Me.pnlMainRow.Name = "pnlMainRow"
        '
        'lblMainRow
        '
        Me.lblMainRow.BackColor = System.Drawing.Color.Transparent
        Me.lblMainRow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblMainRow, "lblMainRow")
        Me.lblMainRow.Name = "lblMainRow"
        '
        'lblMainRowStatus
        '
        Me.lblMainRowStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblMainRowStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblMainRowStatus, "lblMainRowStatus")
        Me.lblMainRowStatus.Name = "lblMainRowStatus"
        '
        'pnlWarmDown
        '
        Me.pnlWarmDown.BackColor = System.Drawing.SystemColors.Control
        Me.pnlWarmDown.Controls.Add(Me.lblWarmDown)
        Me.pnlWarmDown.Controls.Add(Me.lblWarmDownStatus)
        resources.ApplyResources(Me.pnlWarmDown, "pnlWarmDown")
        Me.pnlWarmDown.Name = "pnlWarmDown"
        '
        'lblWarmDown
        '
        Me.lblWarmDown.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWarmDown, "lblWarmDown")
        Me.lblWarmDown.Name = "lblWarmDown"
        '
        'lblWarmDownStatus
        '
        Me.lblWarmDownStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblWarmDownStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWarmDownStatus, "lblWarmDownStatus")
        Me.lblWarmDownStatus.Name = "lblWarmDownStatus"
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        '
        'chkSaveToLog
        '
        resources.ApplyResources(Me.chkSaveToLog, "chkSaveToLog")
        Me.chkSaveToLog.Name = "chkSaveToLog"
        '
        'tmrAutoAdvance
        '
        Me.tmrAutoAdvance.Interval = 1000
        '
        'lblSeconds
        '
        resources.ApplyResources(Me.lblSeconds, "lblSeconds")
        Me.lblSeconds.Name = "lblSeconds"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pnlAutoAdvance
        '
        Me.pnlAutoAdvance.Controls.Add(Me.Label2)
        Me.pnlAutoAdvance.Controls.Add(Me.lblSeconds)
        Me.pnlAutoAdvance.Controls.Add(Me.btnPause)
        resources.ApplyResources(Me.pnlAutoAdvance, "pnlAutoAdvance")
        Me.pnlAutoAdvance.Name = "pnlAutoAdvance"
        '
        'btnPause
        '
        resources.ApplyResources(Me.btnPause, "btnPause")
        Me.btnPause.ForeColor = System.Drawing.Color.Black
        Me.btnPause.Name = "btnPause"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnSessionDetails
        '
        resources.ApplyResources(Me.btnSessionDetails, "btnSessionDetails")
        Me.btnSessionDetails.Name = "btnSessionDetails"
        '
        'comWhoAreYou
        '
        resources.ApplyResources(Me.comWhoAreYou, "comWhoAreYou")
        Me.comWhoAreYou.Name = "comWhoAreYou"
        '
        'chkSlide
        '
        resources.ApplyResources(Me.chkSlide, "chkSlide")
        Me.chkSlide.Name = "chkSlide"
        '
        'frmPrompt
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.comWhoAreYou)
        Me.Controls.Add(Me.btnSessionDetails)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkSaveToLog)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.pnlWarmDown)
        Me.Controls.Add(Me.pnlMainRow)
        Me.Controls.Add(Me.pnlWarmUp)
        Me.Controls.Add(Me.chkSaveStrokes)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.pnlAutoAdvance)
        Me.Controls.Add(Me.chkSlide)
        Me.Name = "frmPrompt"
        Me.pnlWarmUp.ResumeLayout(False)
        Me.pnlMainRow.ResumeLayout(False)
        Me.pnlWarmDown.ResumeLayout(False)
        Me.pnlAutoAdvance.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents lblWarmUp As System.Windows.Forms.Label
    Friend WithEvents lblWarmUpStatus As System.Windows.Forms.Label
    Friend WithEvents pnlWarmUp As System.Windows.Forms.Panel
    Friend WithEvents pnlMainRow As System.Windows.Forms.Panel
    Friend WithEvents lblMainRow As System.Windows.Forms.Label
    Friend WithEvents lblMainRowStatus As System.Windows.Forms.Label
    Friend WithEvents pnlWarmDown As System.Windows.Forms.Panel
    Friend WithEvents lblWarmDown As System.Windows.Forms.Label
    Friend WithEvents lblWarmDownStatus As System.Windows.Forms.Label
    Friend WithEvents chkSaveStrokes As System.Windows.Forms.CheckBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents chkSaveToLog As System.Windows.Forms.CheckBox
    Friend WithEvents tmrAutoAdvance As System.Windows.Forms.Timer
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlAutoAdvance As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnSessionDetails As System.Windows.Forms.Button
    Friend WithEvents comWhoAreYou As System.Windows.Forms.ComboBox
    Friend WithEvents chkSlide As System.Windows.Forms.CheckBox
    Friend WithEvents btnPause As System.Windows.Forms.Button
End Class
