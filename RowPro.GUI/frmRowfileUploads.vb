' Uploads a caller-supplied list of rows to Concept2 one at a time on a background thread, while
' the form shows progress and a per-user upload summary. Load fills the labels and starts
' ImportRows, which exports each row and reports its index through UpdateProgress on the form's
' thread. The shared objStatus field links the Close button to the worker: Close pauses the loop
' while it asks, then cancels it or resumes it. UpdateProgress marks the run Finished when the
' last index is reported.
Imports System.Threading


Public Class frmRowfileUploads

#Region "Declarations"
    ''' <summary>
    ''' Each item is indexed like an array: element 0 goes to the export, and element 1 is recorded
    ''' once that export returns. Items are read 1-based, as Collection requires.
    ''' </summary>
    Private colUploadRows As Collection
    Private colUploadedRows As New Collection
    ''' <summary>
    ''' Both the UI thread and the worker write this. The worker checks it before each row, so a
    ''' change takes effect between rows, not during one.
    ''' </summary>
    Private objStatus As Status = Status.InProgress
#End Region

#Region "Constructors"

    Public Sub New(ByVal UploadRows As Collection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        colUploadRows = UploadRows

    End Sub

#End Region

#Region "Methods"

    Private Sub frmRowfileUploads_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUploadHeader.Text = ml_string(1825, "UPLOADING NOW")
        lblProgress.Text = ml_string(1911, "Uploading 0 of ") & colUploadRows.Count

        ' Counts the current user's rows whose UploadStatusID is 1. UpdateProgress re-runs these
        ' three queries after each row, so the summary grows as uploads complete.
        lblTotalUploadsNumber.Text = db.GetInteger("SELECT COUNT(*) FROM [Row] LEFT OUTER JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UploadStatusID = 1 AND UserID = " & clsUser.UserID)
        lblTotalMetersNumber.Text = db.GetLong("SELECT SUM(TotalDistance) FROM [Row] LEFT OUTER JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UploadStatusID = 1 AND UserID = " & clsUser.UserID)
        lblNewestRowUploadedDate.Text = db.GetString("SELECT FORMAT(MAX(RowDate), ""d Mmm yyyy"") FROM [Row] LEFT OUTER JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UploadStatusID = 1 AND UserID = " & clsUser.UserID)

        barProgress.Maximum = colUploadRows.Count
        ' The export runs off the UI thread, so the form stays responsive and the Close button can
        ' pause it.
        Dim thdLoad As New Thread(New ThreadStart(AddressOf ImportRows))
        thdLoad.Start()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Select Case objStatus
            Case Status.Finished, Status.Cancelled
                Me.Close()
            Case Else
                ' Pausing first stops the worker at its next row, so no new upload starts while
                ' the question is open.
                objStatus = Status.Paused
                If Messaging.MessageBox(ml_string(1912, "Cancel Uploads?"), ml_string(1913, "Are you sure you want to cancel the remaining Uploads?  If you do then click Yes."), Messaging.MessageBoxStyle.YesNo) = ml_string(794, "Yes") Then
                    objStatus = Status.Cancelled
                    Me.Close()
                ElseIf objStatus = Status.Paused Then
                    ' This resumes only if the status is still Paused. The worker may have set
                    ' Cancelled after a failure, or UpdateProgress may have set Finished, while
                    ' the prompt was shown.
                    objStatus = Status.InProgress
                End If

        End Select

    End Sub

    Private Sub ImportRows()
        Dim frmImport As New frmExport
        Dim frmProgress As New frmUploadProgress

        ' Reports zero first so the labels show the starting state. For an empty list, this call
        ' alone completes the run.
        UpdateProgress(0)

        For i As Integer = 1 To colUploadRows.Count
            Try
                ' Polls every 100 ms, so a resume or cancel from the Close button is seen soon
                ' after it happens.
                While objStatus = Status.Paused
                    Thread.Sleep(100)
                End While

                ' A cancel stops only rows not yet started; the row under way finishes.
                If objStatus = Status.Cancelled Then Exit For

                frmImport.ExportRow(frmExport.ExportType.Concept2, colUploadRows(i)(0))
                colUploadedRows.Add(colUploadRows(i)(1))

            Catch ex As Exception
                Messaging.MessageBox(ml_string(1997, "Upload Failed!"), ml_string(1998, "The row file failed to upload! Please close down this window and try again."), Messaging.MessageBoxStyle.Exclamation)
                ' After a failure, the next pass exits, and the failed row is never added to the
                ' uploaded list.
                objStatus = Status.Cancelled
            Finally
                ' Also runs for a failed row, so the bar still advances to that row's index. With
                ' three rows the reports are 0, 1, 2, 3.
                UpdateProgress(i)
            End Try


        Next
    End Sub

    ''' <summary>
    ''' Holds element 1 of each row whose export returned without throwing, in upload order.
    ''' </summary>
    Public ReadOnly Property UploadedRows() As Collection
        Get
            Return colUploadedRows

        End Get

    End Property

#Region "Control Data"
    Delegate Sub UpdateProgressCallback(ByVal Value As Integer)

    Public Sub UpdateProgress(ByVal Value As Integer)
        If Me.InvokeRequired Then
            ' Marshal the call back onto the form's thread.
            Dim d As New UpdateProgressCallback(AddressOf UpdateProgress)
            ' Invoke waits for the UI thread, so the next row starts only after the labels and
            ' queries are refreshed.
            Me.Invoke(d, New Object() {Value})
        Else
            barProgress.Visible = True
            barProgress.Value = Value
            lblProgress.Text = ml_string(1914, "Uploaded ") & Value & ml_string(1915, " of ") & colUploadRows.Count

            'Update the upload summary data
            lblTotalUploadsNumber.Text = db.GetInteger("SELECT COUNT(*) FROM [Row] LEFT OUTER JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UploadStatusID = 1 AND UserID = " & clsUser.UserID)
            lblTotalMetersNumber.Text = db.GetLong("SELECT SUM(TotalDistance) FROM [Row] LEFT OUTER JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UploadStatusID = 1 AND UserID = " & clsUser.UserID)
            lblNewestRowUploadedDate.Text = db.GetString("SELECT FORMAT(MAX(RowDate), ""d Mmm yyyy"") FROM [Row] LEFT OUTER JOIN UserRow ON [Row].RowID = UserRow.RowID WHERE UploadStatusID = 1 AND UserID = " & clsUser.UserID)

            ' Reaching the total marks the run Finished unless it was cancelled, so Close then closes
            ' without asking. An empty list reaches this on the first call, with Value 0.
            If Value < colUploadRows.Count Then
                lblUploadProgress.Text = ml_string(1916, "Upload in progress...")
            ElseIf objStatus <> Status.Cancelled Then
                Beep()              'Make a sound to signal the upload has completed
                barProgress.Visible = False
                lblUploadHeader.Text = ml_string(1917, "UPLOAD COMPLETE")
                lblUploadProgress.Text = ml_string(1918, "Upload Complete")
                objStatus = Status.Finished
            End If
        End If

    End Sub

#End Region


#Region "Concept2 Online Web Control Data"

    Private Sub lnkRefresh_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefresh.LinkClicked
        webC2Logbook.Refresh()


    End Sub

    Private Sub lnkOpenInBrowser_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpenInBrowser.LinkClicked
        Call LaunchWebsite("http://www.concept2.com/sranking03/log.asp")
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Finished and Cancelled let Close shut the form without asking. Paused is set only while the
    ''' cancel prompt is open.
    ''' </summary>
    Private Enum Status
        InProgress
        Finished
        Paused
        Cancelled
    End Enum


End Class
