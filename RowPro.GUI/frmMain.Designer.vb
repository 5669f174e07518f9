Partial Class frmMain
    Inherits RowPro.Controls.Template

    Friend WithEvents tsmPaceBoatStudio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCoachingClinic As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmRowProHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRowProWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmActivationManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSystemInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAboutRowPro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbStopRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsmShowSidebar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIndoorRowerLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRowerThemes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRS_Chat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlInRow As System.Windows.Forms.Panel
    Friend WithEvents tsmWS_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRS_Disconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMode As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmSingleErg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMultiErg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
End Class
