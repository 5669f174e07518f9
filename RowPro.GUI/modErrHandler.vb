' Reports errors in two ways. A callback command copies error details from the display mediator
' into shared error fields and raises a flag so the error is reported elsewhere. DisplayError
' shows a modal dialog built from an exception, choosing the icon and message by whether the
' program must close, and ends the process afterwards when asked.
Option Strict On
Option Explicit On
Imports callback = Rowpro.Realtime.Callback

Public Class uclErrorCommand
    Inherits callback.CommandM

    Dim frmError As New frmError

    Public Sub New()

    End Sub

    Public Overrides Sub Execute()
        'we need to report the error to the communicationbrowser instead
        blnRaiseCallbackError = True
        errCallbackError.ModuleName = "RowPro Callback"

        'location needs to flow back down to frmMain
        errCallbackError.Location = frmDisplayMediator.GetErrorFileAndLine
        errCallbackError.Source = "RowPro Realtime System"
        errCallbackError.Message = frmDisplayMediator.GetErrorMessage


    End Sub
End Class

Module modErrorHandler
Public Sub DisplayError(ByVal txtModule As String, ByRef e As System.Exception, Optional ByVal blnCloseDown As Boolean = False)
    'Need to set up the stack trace
    Dim frmError As New frmError

    If blnCloseDown = True Then
        frmError.lblErrorIcon.ImageIndex = 0
    Else
        frmError.lblErrorIcon.ImageIndex = 1
    End If
    ' A blank or whitespace-only source falls back to the product name.
    frmError.txtSource.Text = CStr(IIf(String.IsNullOrEmpty(Trim(e.Source)), "RowPro", Trim(e.Source)))

    frmError.txtModule.Text = txtModule

    frmError.txtLocation.Text = Trim(e.StackTrace)

    frmError.txtMessage.Text = CStr(IIf(blnCloseDown, Trim(e.Message) & ControlChars.NewLine & ControlChars.NewLine & _
                                "The RowPro application will now close down.", Trim(e.Message)))

    frmError.ShowDialog()
    frmError.Dispose()

    ' End stops the process at once, so nothing after this call runs when closing down.
    If blnCloseDown Then End

End Sub

End Module
