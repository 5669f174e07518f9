Imports System.Windows.Forms

''' <summary>Answers the modal dialogs that the code under test opens, by clicking the named buttons in turn.</summary>
Public Class DialogAnswerer
    Implements IDisposable

    ''' <summary>
    ''' Button texts waiting to be used, taken front to back, one for each dialog that gets
    ''' answered.
    ''' </summary>
    Private ReadOnly Answers As New Queue(Of String)
    ''' <summary>
    ''' Dialogs already answered, so a dialog that is still open after its click is not answered
    ''' again with the next button.
    ''' </summary>
    Private ReadOnly Seen As New HashSet(Of Form)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread's message loop, so it keeps running while a
    ''' modal dialog pumps that loop.
    ''' </summary>
    Private WithEvents Ticker As New Timer With {.Interval = 100}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ParamArray buttons() As String)
        For Each b In buttons
            Answers.Enqueue(b)
        Next
        Ticker.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        ' The list is a snapshot because a click can close forms and change OpenForms while the
        ' loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A dialog is answered once it shows: a click on a window not yet shown does nothing.
            If Not f.Modal OrElse Not f.Visible OrElse Seen.Contains(f) OrElse Answers.Count = 0 Then Continue For
            Dim target = FindButton(f, Answers.Peek())
            ' If the next answer's button is not on this form, the form stays unseen and is tried
            ' again on the next tick.
            If target Is Nothing Then Continue For
            Seen.Add(f)
            Answers.Dequeue()
            ' The dialog's text is recorded before the click, so Texts(i) is the i-th dialog
            ' answered, counting from zero.
            Texts.Add(String.Join(" | ", AllText(f)))
            target.PerformClick()
        Next
    End Sub

    Private Shared Function FindButton(c As Control, text As String) As Button
        For Each child As Control In c.Controls
            Dim b = TryCast(child, Button)
            ' Removing "&" lets a mnemonic caption such as "&Yes" match "Yes"; otherwise the text
            ' must match exactly.
            If b IsNot Nothing AndAlso b.Text.Replace("&", "") = text Then Return b
            ' The search is depth first, and the first match wins.
            Dim inner = FindButton(child, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Shared Iterator Function AllText(c As Control) As IEnumerable(Of String)
        ' The form's own caption comes first, then each child's text in Controls order; empty
        ' texts are skipped.
        If c.Text <> "" Then Yield c.Text
        For Each child As Control In c.Controls
            For Each t In AllText(child)
                Yield t
            Next
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Any answers still in the queue are dropped.
        Ticker.Stop()
        Ticker.Dispose()
    End Sub
End Class
