''' <summary>
''' Shows upload progress and lets the user cancel or close. The caller sets UploadTotal, updates
''' Uploaded as items finish and polls Cancel; the form itself never stops an upload.
''' </summary>
Public Class frmUploadProgress
    Inherits RowPro.Controls.Template

    Private intUploaded As Integer
    Private intUploadTotal As Integer

    Private blnCancel As Boolean = False

    Public ReadOnly Property Cancel() As Boolean
        Get
            Cancel = blnCancel
        End Get
    End Property
    Public Property Uploaded() As Integer
        Get
            Uploaded = intUploaded
        End Get
        Set(ByVal Value As Integer)
            intUploaded = Value
            lblUploaded.Text = intUploaded
            If intUploaded = intUploadTotal Then
                btnCancel.Text = MLString.ml_string(1037, "Finish") 'Finish
            End If
            Me.Refresh()
            ' Processing pending events lets a Cancel click register while the caller's upload
            ' loop holds the UI thread.
            Application.DoEvents()
        End Set
    End Property
    Public WriteOnly Property UploadTotal() As Integer
        Set(ByVal Value As Integer)
            intUploadTotal = Value
            lblUploadTotal.Text = intUploadTotal
            Me.Refresh()
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Once the counts match, the button reads Finish and closes the form; before that it only
        ' raises the flag. If UploadTotal was never set, both counts are 0 and the first click
        ' closes.
        If intUploaded = intUploadTotal Then
            Me.Close()
        Else
            blnCancel = True
        End If
    End Sub

End Class
