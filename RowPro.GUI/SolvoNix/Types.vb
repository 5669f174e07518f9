' The completed-event delegates that the row-file proxy (Reference.vb) names and no file of the
' first commit holds.
Namespace Global.SolvoNix

    Public Delegate Sub LogCompletedEventHandler(ByVal sender As Object, ByVal e As LogCompletedEventArgs)

    Public Delegate Sub SendCompletedEventHandler(ByVal sender As Object, ByVal e As SendCompletedEventArgs)

End Namespace
