' Runs an Internet connection attempt on a background thread while this modal dialog shows an
' animated progress icon, then displays the outcome. Showing the form starts the worker thread.
' The worker gets a ConnectionMessage for the stored connection type and marshals every UI change
' back through Invoke. The ShowDialog overload records the connection type before the dialog opens
' and returns the stored message after it closes. OnClosing supplies a cancellation message when
' the worker produced none.
Option Explicit On 

Imports System.Threading
Imports RowProEngine.clsConnection
Imports RowProEngine.clsConnection.ConnectionMessage
Imports RowProEngine.clsUtility

Public Class frmConnection

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private objConnectionThread As Thread
    Private objConnectionMessage As ConnectionMessage
    Private objConnectionType As ConnectionType


    Private Sub tmrProgress_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrProgress.Elapsed
        ' Steps through image indexes 0 to 15 and wraps, so 15 becomes 0, to animate the progress
        ' icon.
        lblProgress.ImageIndex = (lblProgress.ImageIndex + 1) Mod 16
        lblProgress.Refresh()

        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Overloads Function ShowDialog(ByVal ConnectionType As ConnectionType) As ConnectionMessage
        objConnectionType = ConnectionType
        ShowDialog()
        ' Holds whatever the worker or OnClosing last stored.
        ShowDialog = objConnectionMessage
    End Function

    Public Sub RunConnectionThread()
        Me.Invoke(New MethodInvoker(AddressOf ShowConnectingState))

        ' The blocking connection call runs here, on the worker thread, so the dialog keeps
        ' repainting while it waits.
        objConnectionMessage = modInit.Connection.GetConnectionMessage(objConnectionType)
        Me.Invoke(New MethodInvoker(AddressOf ShowConnectionResult))

        If Not objConnectionMessage.IsError Then
            ' On success, "Connection Succeeded" stays up for 1.5 seconds before the form closes;
            ' on error the form stays open for Details, Help or Try Again.
            Thread.Sleep(1500)
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
        End If


    End Sub

    Private Sub ShowConnectingState()
        lblProgress.Visible = True
        lblMessage.Text = "Please wait ..." + ControlChars.NewLine + ControlChars.NewLine + "RowPro is connecting to the Internet."
        ' Only animates when the form is actually showing.
        tmrProgress.Enabled = Me.Visible
        Me.Refresh()
    End Sub

    Private Sub ShowConnectionResult()
        tmrProgress.Enabled = False
        lblProgress.Visible = False

        If objConnectionMessage.IsError Then
            Beep()
            lblMessage.Text = objConnectionMessage.Message
            btnDetails.Enabled = True
            ' Help is enabled only when the message carries a non-empty help index.
            btnHelp.Enabled = (objConnectionMessage.HelpIndex <> "")
            Me.Refresh()

        Else
            lblMessage.Text = "Connection Succeeded"
        End If
    End Sub

    Private Sub StartConnectionThread()
        objConnectionThread = New Thread(AddressOf RunConnectionThread)
        objConnectionThread.Start()
    End Sub

    Private Sub frmConnection_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            Me.Show()
            Me.Refresh()
            ' Each time the form becomes visible, a new worker thread is started.
            StartConnectionThread()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        objConnectionThread.Abort()
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        modInit.LaunchContextHelp(objConnectionMessage.HelpIndex)

    End Sub

    Private Sub btnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        MsgBox(objConnectionMessage.Details, , "Internet Connection Failure Details")
    End Sub

    Private Sub btnTryAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTryAgain.Click
        objConnectionThread.Abort()
        ' Aborts the running attempt and retries with the same connection type.
        StartConnectionThread()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        Me.Hide()
        Application.DoEvents()

        ' When the dialog closes before any result arrives, the caller receives a MessageOnly
        ' message saying the user cancelled.
        If IsNothing(objConnectionMessage) Then
            objConnectionMessage = New ConnectionMessage(ConnectionMessage.MessageType.MessageOnly, "Operation was cancelled by the user.", "", "")
        End If

    End Sub

End Class
