''' <summary>
''' Modal dialog that runs a connection attempt on a background worker and returns the resulting
''' ConnectionMessage. Showing the form raises VisibleChanged, which starts the worker and the
''' progress animation. The worker writes its result to objConnectionMessage, which Cancel,
''' OnClosing and the button handlers also read or set. On completion, success closes the dialog
''' after a pause, while an error keeps it open with Details and Help enabled, and Try Again starts
''' a fresh worker.
''' </summary>
Public Class frmConnection

    Private objConnectionMessage As ConnectionMessage
    Private objConnectionType As clsConnection.ConnectionType

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub tmrProgress_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrProgress.Elapsed
        ' Cycles the image through indexes 0 to 15, so index 15 wraps back to 0.
        lblProgress.ImageIndex = (lblProgress.ImageIndex + 1) Mod 16
        lblProgress.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The type is stored before showing because the worker started from VisibleChanged reads it.
    ''' The call blocks until the form closes and returns whatever message is set by then.
    ''' </summary>
    Public Function ShowDialog(ByVal ConnectionType As clsConnection.ConnectionType) As ConnectionMessage
        objConnectionType = ConnectionType
        MyBase.ShowDialog()
        Return Me.objConnectionMessage
    End Function

    Private Sub bgwConnection_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwConnection.DoWork
        ' Runs on the worker thread and only stores the result; all UI updates happen in
        ' RunWorkerCompleted.
        objConnectionMessage = modInit.Connection.GetConnectionMessage(objConnectionType)
    End Sub

    Private Sub bgwConnection_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwConnection.RunWorkerCompleted
        tmrProgress.Enabled = False
        lblProgress.Visible = False
        ' An error leaves the dialog open so the user can read the details, open help or retry.
        ' A worker that failed with an exception left no message; it is reported as an unknown error.
        If objConnectionMessage Is Nothing Then objConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.Failure, ml_string(837, "RowPro has encountered an unknown error."), String.Format(ml_string(838, "ERROR 100: RowPro has encountered an unknown Internet connection error.  Please inform {0} and try again later."), GlobalStrings.GetInstance.AssistEmail))
        If objConnectionMessage.IsError Then
            Beep()
            lblMessage.Text = objConnectionMessage.Message
            btnDetails.Enabled = True
            ' Help is enabled only when the message carries a non-empty help index.
            btnHelp.Enabled = IIf(objConnectionMessage.HelpIndex = "", False, True)
            Me.Refresh()
        Else
            lblMessage.Text = ml_string(992, "Connection Succeeded")
            ' Blocks the UI thread for 1500 ms, then Close ends the modal ShowDialog call.
            System.Threading.Thread.Sleep(1500)
            Me.Close()
        End If
    End Sub

    Public Sub RunConnectionThread()
        lblProgress.Visible = True
        lblMessage.Text = String.Format(ml_string(993, "Please wait ...{0}{0}RowPro is connecting to the Internet."), vbCrLf)
        ' The animation only runs when the form is already visible.
        tmrProgress.Enabled = Me.Visible
        Me.Refresh()
        Dim i As Integer
        ' While a previous worker is busy with cancellation pending, waits up to 10 × 500 ms = 5
        ' seconds, then disposes it and carries on.
        While bgwConnection.IsBusy AndAlso bgwConnection.CancellationPending
            System.Threading.Thread.Sleep(500)
            i += 1
            If i = 10 Then
                bgwConnection.Dispose()
                Exit While
            End If
        End While
        ' A new worker is created for each attempt; because the field is bound with Handles, the
        ' DoWork and RunWorkerCompleted handlers attach to the new instance.
        bgwConnection = New System.ComponentModel.BackgroundWorker
        bgwConnection.WorkerSupportsCancellation = True
        bgwConnection.RunWorkerAsync()
    End Sub
    Private Sub StartConnectionThread()
        RunConnectionThread()
    End Sub
    Private Sub frmConnection_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.Show()
            Me.Refresh()
            StartConnectionThread()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Requests cancellation and records a Cancelled result, but the form stays open.
        bgwConnection.CancelAsync()
        objConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.Cancelled, _
            ml_string(994, "Operation was cancelled by the user."), _
            ml_string(995, "The connection operation was cancelled by the user pressing the cancel button."), "")
        Me.Refresh()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchContextHelp(objConnectionMessage.HelpIndex)
    End Sub

    Private Sub btnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        MessageBox(ml_string(996, "Internet Connection Failure Details"), objConnectionMessage.Details, MessageBoxStyle.OKOnly)
    End Sub

    Private Sub btnTryAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTryAgain.Click
        ' Cancels the current attempt, then starts another; RunConnectionThread waits briefly for
        ' the old worker.
        bgwConnection.CancelAsync()
        StartConnectionThread()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Application.DoEvents()
        ' Closing before any result exists yields a Cancelled message, so ShowDialog never returns
        ' Nothing from here.
        If IsNothing(objConnectionMessage) Then
            objConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.Cancelled, _
                ml_string(994, "Operation was cancelled by the user."), _
                ml_string(995, "The connection operation was cancelled by the user pressing the cancel button."), "")
        End If

    End Sub

End Class
