Imports RowProEngine.ErgConversions
Imports rowproEngine.Convert
Imports RowProEngine.TimeUtilities
Imports System.math
Partial Public Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

End Class
