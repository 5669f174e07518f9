' Fills a new frmError either from an exception or from separate strings, shows it as a modal
' dialog, disposes it and, when blnCloseDown is set, ends the application. The uclErrorCommand
' class overrides CommandM.Execute. Instead of showing a form, it sets blnRaiseCallbackError and
' copies the error file, line and message from frmMain.objInRowControl into errCallbackError.
Option Explicit On

Module modErrorHandler

    ''' <summary>
    ''' A default of 0 means False. Image index 0 marks an error that closes the application, and 1
    ''' marks one that does not.
    ''' </summary>
    Public Sub DisplayError(ByVal txtModule As String, ByRef e As System.Exception, Optional ByVal blnCloseDown As Boolean = 0) ' blnCloseDown

        Dim frmErrorDisplay As frmError
        frmErrorDisplay = New frmError

        If blnCloseDown Then
            frmErrorDisplay.lblErrorIcon.ImageIndex = 0
        Else
            frmErrorDisplay.lblErrorIcon.ImageIndex = 1
        End If

        ' An empty or blank exception source falls back to "RowPro".
        frmErrorDisplay.txtSource.Text = IIf(String.IsNullOrEmpty(Trim(e.Source)), "RowPro", Trim(e.Source))
        frmErrorDisplay.txtModule.Text = txtModule
        frmErrorDisplay.txtLocation.Text = Trim(e.StackTrace)
        ' In the format string, {1} is the trimmed message and {0} is a line break.
        frmErrorDisplay.txtMessage.Text = IIf(blnCloseDown, String.Format(ml_string(981, "{1}{0}{0}The RowPro application will now close down."), vbCrLf, Trim(e.Message)), Trim(e.Message))

        frmErrorDisplay.ShowDialog()
        frmErrorDisplay.Dispose()

        ' End stops the process straight after the dialog closes and the form is disposed.
        If blnCloseDown Then
            End
        End If

    End Sub

    ''' <summary>
    ''' The strings are used exactly as given, with no trimming or fallback source.
    ''' </summary>
    Public Sub DisplayError(ByVal txtModule As String, ByVal Source As String, ByVal Location As String, ByVal Message As String, _
            Optional ByVal blnCloseDown As Boolean = 0) ' blnCloseDown

        Dim frmErrorDisplay As frmError
        frmErrorDisplay = New frmError

        If blnCloseDown Then
            frmErrorDisplay.lblErrorIcon.ImageIndex = 0
        Else
            frmErrorDisplay.lblErrorIcon.ImageIndex = 1
        End If

        frmErrorDisplay.txtSource.Text = Source
        frmErrorDisplay.txtModule.Text = txtModule
        frmErrorDisplay.txtLocation.Text = Location
        frmErrorDisplay.txtMessage.Text = IIf(blnCloseDown, String.Format(ml_string(981, "{1}{0}{0}The RowPro application will now close down."), vbCrLf, Message), Message)

        frmErrorDisplay.ShowDialog()
        frmErrorDisplay.Dispose()

        If blnCloseDown Then
            End
        End If

    End Sub
End Module

Public Class uclErrorCommand
    Inherits Rowpro.Realtime.Interop.CommandM

    Private frmError As New frmError

    ''' <summary>
    ''' Execute only records the realtime system's error details and sets the flag; it shows nothing
    ''' itself.
    ''' </summary>
    Public Overrides Sub Execute()

        blnRaiseCallbackError = True
        errCallbackError.ModuleName = "RowPro Callback"
        errCallbackError.Location = frmMain.objInRowControl.GetErrorFileAndLine

        errCallbackError.Source = "RowPro Realtime System"
        errCallbackError.Message = frmMain.objInRowControl.GetErrorMessage

    End Sub

End Class
