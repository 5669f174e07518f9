#Region " Import Directives "

Imports System.Data.SqlClient
Imports System.ComponentModel
Imports RowPro.Utility
Imports RowPro.Controls

#End Region

Partial Public Class frmCustomSessionStudio
    Inherits RowPro.Controls.Template

#Region " Windows Form Designer Generated Code "

#Region " Form Level Variable Declaration "

    Friend WithEvents TxtLevel1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLevel2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLevel3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLevel4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLevel5 As System.Windows.Forms.TextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents PanIntervals As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanTargets As System.Windows.Forms.Panel
    Friend WithEvents ChkHRTrgt As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPaceTrgt As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSPMTrgt As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OptTime As System.Windows.Forms.RadioButton
    Friend WithEvents OptDistance As System.Windows.Forms.RadioButton
    Friend WithEvents BtnFill As System.Windows.Forms.Button
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateTimePicker As DataGridDateTimePicker
    Friend WithEvents CmbLevel As System.Windows.Forms.ComboBox
    Friend WithEvents OptRest As System.Windows.Forms.RadioButton
    Friend WithEvents OptEasy As System.Windows.Forms.RadioButton
    Friend WithEvents TxtReps As System.Windows.Forms.TextBox
    Friend WithEvents TxtRecovery As System.Windows.Forms.TextBox
    Friend WithEvents OptCals As System.Windows.Forms.RadioButton
    Friend WithEvents OptWatts As System.Windows.Forms.RadioButton
    Friend WithEvents OptMeter As System.Windows.Forms.RadioButton
    Friend WithEvents TxtActive As System.Windows.Forms.TextBox
    Friend WithEvents TxtSplits As System.Windows.Forms.TextBox
    Friend WithEvents OptWatts2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptMeter2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptCals2 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtPace5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace1 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents LblActiveTotal As System.Windows.Forms.Label
    Friend WithEvents LblRecoveryTotal As System.Windows.Forms.Label
    Friend WithEvents PanTotals As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PanStyle As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LabSplitDuration As System.Windows.Forms.Label
    Friend WithEvents OptFreestyle As System.Windows.Forms.RadioButton
    Friend WithEvents OptClassic As System.Windows.Forms.RadioButton
#End Region

#End Region

End Class
