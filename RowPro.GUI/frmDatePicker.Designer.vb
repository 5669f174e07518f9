<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDatePicker
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpMonth As System.Windows.Forms.GroupBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents btnYearIncrease As System.Windows.Forms.Button
    Friend WithEvents btnYearReduce As System.Windows.Forms.Button
    Friend WithEvents btnMonthIncrease As System.Windows.Forms.Button
    Friend WithEvents btnMonthReduce As System.Windows.Forms.Button
    Friend WithEvents lblSun As System.Windows.Forms.Label
    Friend WithEvents lblSat As System.Windows.Forms.Label
    Friend WithEvents lblFri As System.Windows.Forms.Label
    Friend WithEvents lblThu As System.Windows.Forms.Label
    Friend WithEvents lblWed As System.Windows.Forms.Label
    Friend WithEvents lblTue As System.Windows.Forms.Label
    Friend WithEvents lblMon As System.Windows.Forms.Label
    Friend WithEvents btnYearIncrease10 As System.Windows.Forms.Button
    Friend WithEvents btnYearReduce10 As System.Windows.Forms.Button
    Friend WithEvents ttpDatePicker As System.Windows.Forms.ToolTip
    Friend WithEvents lblDate As System.Windows.Forms.Label
End Class
