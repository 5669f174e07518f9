Partial Class frmCustomSessionStudio
    Inherits System.Windows.Forms.Form

End Class
