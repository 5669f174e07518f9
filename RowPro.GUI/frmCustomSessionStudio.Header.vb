Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports RowPro.RK

Partial Public Class frmCustomSessionStudio
    Inherits RowPro.Controls.Template
#Region "Designer Items"
#End Region
End Class
