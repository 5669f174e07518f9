''' <summary>
''' Keeps SegmentM objects in the inherited CollectionBase list, appending each one in call order
''' through Add.
''' </summary>
Public Class clsSegmentCollection
    Inherits CollectionBase

    Public Sub Add(ByVal objSegmentM As Rowpro.Realtime.Interop.SegmentM)
        List.Add(objSegmentM)
    End Sub

End Class
