Option Strict Off
Option Explicit On

Imports rpTabControl
Imports crystaldecisions.shared
Imports rowpro.DataAccess.RPDataTable
Imports RowPro.DataAccess
Imports rowpro.com
Partial Public Class frmSS
    Inherits System.Windows.Forms.Form

End Class
