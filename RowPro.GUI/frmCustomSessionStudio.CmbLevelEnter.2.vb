' Removes the last level choice when the level box gains focus while the intervals grid is
' current.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Data.OleDb

Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

	Private Sub CmbLevel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbLevel.Enter
		'get rid of Free style
		If gvobjCurrentControl Is DGrIntervals Then
			' Applies only when the box's Tag is 0 and freestyle is selected. The item removed is
			' always the list's last.
			If CmbLevel.Tag = 0 And OptFreestyle.Checked Then
				CmbLevel.Items.RemoveAt(CmbLevel.Items.Count - 1)
			End If
		End If
	End Sub


End Class
