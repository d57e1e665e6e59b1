' Stand-in for the client core library (namespace UCClient), which is not to be had. The real
' session talks to a communications server; this one keeps the server's entities and actions in
' memory, filled by its host, and ServerUpdate plays the server side that changes or removes them.

Public Module modSession
    Public gSession As Session
End Module

''' <summary>
''' A packet of the session's that is told of later changes to its entity and of its removal.
''' </summary>
Public Class Entity
    Inherits dbPacket

    Public Event Removed(ByVal sEntityId As String)
    Public Event Updated(ByVal sEntityId As String, ByVal Packet As dbPacket, ByVal sChanges As String)

    Public Sub New(ByVal Packet As dbPacket, ByVal oOwner As Object)
        MyBase.New("Entity")
        If Packet Is Nothing Then Exit Sub
        Merge(Packet)
        For Each Item As KeyValuePair(Of String, Object) In Packet.Attributes
            Attribute(Item.Key) = Item.Value
        Next
    End Sub

    Friend Sub Change(ByVal Packet As dbPacket)
        If Packet Is Nothing Then
            RaiseEvent Removed(Id)
        Else
            RaiseEvent Updated(Id, Packet, Merge(Packet))
        End If
    End Sub
End Class

''' <summary>
''' A peer of the session's, by its Id.
''' </summary>
Public Class Peer
    Inherits Entity

    Public Sub New(ByVal sPeerId As String, ByVal bSubscribe As Boolean)
        MyBase.New(gSession.FindRecord("PEER", New dbFilter("Id", sPeerId)), gSession)
        Attribute("Type") = "PEER"
        If bSubscribe Then gSession.Subscribe(Me)
    End Sub

    Public ReadOnly Property Picture() As Image
        Get
            Return Value("Picture")
        End Get
    End Property
End Class

Public Class Session
    Public ReadOnly CommonDevice As New CommonDevice
    Private ReadOnly m_Records As New List(Of dbPacket)
    Private ReadOnly m_Subscribed As New List(Of Entity)

    ''' <summary>
    ''' The host fills the server's side: an entity of type sType (DEVICE, USER, PEER) and its values.
    ''' </summary>
    Public Sub AddEntity(ByVal sType As String, ByVal Packet As dbPacket)
        Packet.Attribute("Type") = sType
        SyncLock m_Records
            m_Records.Add(Packet)
        End SyncLock
    End Sub

    Friend Function FindRecord(ByVal sType As String, ByVal Filter As dbFilter) As dbPacket
        SyncLock m_Records
            For Each Record As dbPacket In m_Records
                If UCase(Record.Attribute("Type")) = UCase(sType) AndAlso Filter.Matches(Record) Then Return Record
            Next
        End SyncLock
        Return Nothing
    End Function

    Friend Sub Subscribe(ByVal Item As Entity)
        SyncLock m_Subscribed
            m_Subscribed.Add(Item)
        End SyncLock
    End Sub

    ''' <summary>
    ''' The entity of that type that the filter picks, with only the requested fields, or Nothing.
    ''' </summary>
    Public Function dbGetEntity(ByVal sType As String, ByVal Filter As dbFilter, ByVal Fields As dbFields, ByVal bSubscribe As Boolean) As Entity
        Dim Record As dbPacket = FindRecord(sType, Filter)
        If Record Is Nothing Then Return Nothing

        Dim Result As New Entity(Record, Me)
        For Each sKey As String In New List(Of String)(Result.Values.Keys)
            If Not Fields.Names.Contains(sKey) Then Result.Values.Remove(sKey)
        Next
        If bSubscribe Then Subscribe(Result)
        Return Result
    End Function

    ''' <summary>
    ''' The server side: merges Packet's values into the entity sEntityId, or removes it when Packet
    ''' is Nothing, and raises Updated or Removed on every subscribed copy, on the caller's thread.
    ''' </summary>
    Public Sub ServerUpdate(ByVal sEntityId As String, ByVal Packet As dbPacket)
        SyncLock m_Records
            For Each Record As dbPacket In m_Records.FindAll(Function(p) p.Id = sEntityId)
                If Packet Is Nothing Then
                    m_Records.Remove(Record)
                Else
                    Record.Merge(Packet)
                End If
            Next
        End SyncLock

        Dim Copies As List(Of Entity)
        SyncLock m_Subscribed
            Copies = m_Subscribed.FindAll(Function(p) p.Id = sEntityId)
            If Packet Is Nothing Then m_Subscribed.RemoveAll(Function(p) p.Id = sEntityId)
        End SyncLock
        For Each Copy As Entity In Copies
            Copy.Change(Packet)
        Next
    End Sub
End Class

''' <summary>
''' The actions that the host registers for each entity type.
''' </summary>
Public Class CommonDevice
    Private ReadOnly m_Actions As New Dictionary(Of String, List(Of dbPacket))(StringComparer.OrdinalIgnoreCase)

    Public Sub AddAction(ByVal sEntityType As String, ByVal sText As String, ByVal sPicture As String, ByVal sAction As String)
        Dim Action As New dbPacket("Action")
        Action.Value("Text") = sText
        Action.Value("Picture") = sPicture
        Action.Value("Action") = sAction
        If Not m_Actions.ContainsKey(sEntityType) Then m_Actions(sEntityType) = New List(Of dbPacket)
        m_Actions(sEntityType).Add(Action)
    End Sub

    ''' <summary>
    ''' A packet whose SubPackets carry Text, Picture and Action for each action of that entity type.
    ''' </summary>
    Public Function GetActions(ByVal Packet As dbPacket, ByVal sEntityType As String) As dbPacket
        Dim Result As New dbPacket("Actions")
        If m_Actions.ContainsKey(sEntityType) Then Result.SubPackets.AddRange(m_Actions(sEntityType))
        Return Result
    End Function
End Class
