Option Strict On
Option Explicit On 
Imports System.ComponentModel

Partial Public Class frmCheckList
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent call

	End Sub

	Private Sub frmSessionPrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles MyBase.Load
		Beep()
		Beep()
	End Sub

	Private Sub frmCheckList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' The box reads "Don't show this again", so ticking it clears UseCheckList; this saves on
		' every close, not just OK.
		clsUser.SessionDefaults.UseCheckList = Not (chkUseCheckList.Checked)
	End Sub
End Class
