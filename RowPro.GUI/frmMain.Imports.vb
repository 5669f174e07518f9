Imports System.Windows.Forms
Imports RowPro.Database.DataTable
Imports RowPro.Database.DataBase
Imports RowPro.Utility
Imports InRow.Utility
Imports RowPro.Controls.ReportsViewer

Partial Public Class frmMain
    Inherits RowPro.Controls.Template


#Region "Controls"

#End Region


End Class
