''' <summary>
''' Keeps the boats shown for an internet race, keyed by boat id, and carries each boat's presence
''' data across list refreshes. UpdateList rebuilds BoatDisplayInfo entries from a server boat array
''' and copies the earlier Presence onto boats that are still there. UpdatePresence then changes one
''' entry in place, and GetBoatDisplayInfo looks one up. BoatDisplayInfo holds one boat's lane, id,
''' first rower's name, location and oar emblem, plus its latest presence.
''' </summary>
Public Class BoatDisplayList
    ''' <summary>
    ''' Keyed by CStr(BoatID). GetList hands out this same object, so a caller's reference goes
    ''' stale once UpdateList swaps in a new collection.
    ''' </summary>
    Private objCurrentBoatList As Collection
    Private intLocalBoatOwnerID As Integer

    Public Sub New()
        objCurrentBoatList = New Collection
    End Sub

    Public ReadOnly Property GetList() As Collection
        Get
            Return objCurrentBoatList
        End Get
    End Property

    Public Property LocalBoatOwnerID() As Integer
        Get
            Return intLocalBoatOwnerID
        End Get
        Set(ByVal Value As Integer)
            intLocalBoatOwnerID = Value
        End Set
    End Property

    Public Sub UpdateList(ByVal NoLanes As Integer, ByVal NewList() As com_solvonixwww.InternetBoat)
        Dim objNewList As New Collection


        For Each Boat As com_solvonixwww.InternetBoat In NewList
            ' Name, location and emblem come from the first rower only, and presence starts as
            ' Nothing. A repeated Id in NewList makes Collection.Add throw, because the key
            ' already exists.
            objNewList.Add(New BoatDisplayInfo(Boat.Lane, Boat.Id, Boat.rowers(0).Name, Boat.rowers(0).Location, Boat.rowers(0).RowerVisual.oarEmblem, Nothing), CStr(Boat.Id))
        Next

        ' Presence is the only state carried over. A boat in both lists keeps its old presence,
        ' new boats keep Nothing, and boats missing from NewList are dropped with the old
        ' collection.
        If objCurrentBoatList.Count > 0 Then
            For Each bdi As BoatDisplayInfo In objNewList
                If objCurrentBoatList.Contains(CStr(bdi.BoatID)) Then
                    For Each oldbdi As BoatDisplayInfo In objCurrentBoatList
                        If oldbdi.BoatID = bdi.BoatID Then
                            bdi.Presence = oldbdi.Presence
                        End If
                    Next
                End If
            Next
        End If
        objCurrentBoatList = objNewList
    End Sub

    Public Sub UpdatePresence(ByVal BoatPresence As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM)
        ' Presence for a boat that is not in the current list is discarded.
        If objCurrentBoatList.Contains(CStr(BoatPresence.boatID)) Then
            For Each bdi As BoatDisplayInfo In objCurrentBoatList
                If bdi.BoatID = BoatPresence.boatID Then
                    bdi.Presence = BoatPresence
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing for an unknown id; otherwise it returns the stored entry itself, so changes
    ''' to it show in the list.
    ''' </summary>
    Public Function GetBoatDisplayInfo(ByVal BoatID As Integer) As BoatDisplayInfo
        Dim retval As BoatDisplayInfo
        If objCurrentBoatList.Contains(CStr(BoatID)) Then
            For Each bdi As BoatDisplayInfo In objCurrentBoatList
                If bdi.BoatID = BoatID Then
                    retval = bdi
                    Exit For
                End If
            Next
        Else
            Return Nothing
        End If
        Return retval
    End Function
End Class

Public Class BoatDisplayInfo
    Private intLane As Integer
    Private intBoatID As Integer
    Private strName As String
    Private strLocation As String
    Private strOarEmblem As String
    Private objPresence As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM

    Public ReadOnly Property BoatID() As Integer
        Get
            Return intBoatID
        End Get
    End Property

    Public Property Lane() As Integer
        Get
            Return intLane
        End Get
        Set(ByVal Value As Integer)
            intLane = Value
        End Set

    End Property

    Public ReadOnly Property DisplayName() As String
        Get
            ' Appends the location in parentheses with no space, e.g. "Boat1" and "North" give
            ' "Boat1(North)". An empty location gives just the name.
            Return strName & IIf(strLocation.Length = 0, "", "(" & strLocation & ")")
        End Get
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return strLocation
        End Get
        Set(ByVal Value As String)
            strLocation = Value
        End Set
    End Property

    Public Property OarEmblem() As String
        Get
            Return strOarEmblem
        End Get
        Set(ByVal Value As String)
            strOarEmblem = Value
        End Set
    End Property

    Public Property Presence() As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM
        Get
            Return objPresence
        End Get
        Set(ByVal Value As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM)
            objPresence = Value
        End Set
    End Property

    ''' <summary>
    ''' BoatDisplayList passes Nothing for Presence and fills it in later.
    ''' </summary>
    Public Sub New(ByVal Lane As Integer, ByVal BoatID As Integer, ByVal Name As String, ByVal Location As String, ByVal OarEmblem As String, ByVal Presence As Rowpro.Realtime.Interop.RaceClientM.BoatPresenceM)
        intLane = Lane
        intBoatID = BoatID
        strName = Name
        strLocation = Location
        strOarEmblem = OarEmblem
        objPresence = Presence

    End Sub

End Class
