' Loads the split records for the row ID the caller stores in the form's Tag, and shows them in
' the grid.
Option Strict Off
Option Explicit On 
Partial Public Class frmRowingLogEntries
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
	End Sub
	Private Sub frmRowingLogEntries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim paras() As typParameters
		Dim ds As New DataSet("Split")
		' Tag must hold the row ID before the form first loads; paras starts as Nothing and is
		' replaced by the returned array.
		paras = db.AddParameterToArray(paras, "RowID", Me.Tag, 0)
		ds = db.GetDataSet(ds, db.sqlGetRowingLogSplits, paras)

		dgrRowingLogEntries.DataSource = ds.Tables(0)
	End Sub
End Class
