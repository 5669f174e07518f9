Option Strict Off
Option Explicit On
''' <summary>
''' Typed wrapper so callers can add only SegmentM items through Add.
''' </summary>
Public Class clsSegmentCollection
    Inherits System.Collections.CollectionBase

    'Adds an object to the collection
    Public Sub Add(ByVal objSegmentM As Rowpro.Realtime.Interop.SegmentM)
        List.Add(objSegmentM)
    End Sub

End Class
