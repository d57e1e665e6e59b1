' Stand-in for the client core library (namespace UCClient), which is not to be had: the packets,
' results, filters and field lists that UCClientUI reads and writes, kept in memory.

''' <summary>
''' A named bag of values and attributes, with child packets in order.
''' </summary>
Public Class dbPacket
    Public ReadOnly Name As String
    Public ReadOnly SubPackets As New List(Of dbPacket)
    Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Friend ReadOnly Attributes As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal sName As String)
        Name = sName
    End Sub

    ''' <summary>
    ''' An absent key reads as oDefault.
    ''' </summary>
    Public Property Value(ByVal sKey As String, Optional ByVal oDefault As Object = Nothing) As Object
        Get
            If Values.ContainsKey(sKey) Then Return Values(sKey)
            Return oDefault
        End Get
        Set(ByVal value As Object)
            Values(sKey) = value
        End Set
    End Property

    Public Property Attribute(ByVal sName As String, Optional ByVal oDefault As Object = Nothing) As Object
        Get
            If Attributes.ContainsKey(sName) Then Return Attributes(sName)
            Return oDefault
        End Get
        Set(ByVal value As Object)
            Attributes(sName) = value
        End Set
    End Property

    ''' <summary>
    ''' Takes the packet's values and returns the names of those that changed, comma-separated.
    ''' </summary>
    Friend Function Merge(ByVal Packet As dbPacket) As String
        Dim Changes As New List(Of String)
        For Each Item As KeyValuePair(Of String, Object) In Packet.Values
            If Not Object.Equals(Value(Item.Key), Item.Value) Then Changes.Add(Item.Key)
            Value(Item.Key) = Item.Value
        Next
        Return Join(Changes.ToArray(), ",")
    End Function

    Public ReadOnly Property Id() As String
        Get
            Return CStr(Value("Id", ""))
        End Get
    End Property
End Class

Public Class dbResult
    Public ReadOnly Result As String
    Public ReadOnly Value As Object

    Public Sub New(ByVal sResult As String, ByVal oValue As Object)
        Result = sResult
        Value = oValue
    End Sub
End Class

''' <summary>
''' Picks the packets whose field holds the given value.
''' </summary>
Public Class dbFilter
    Private ReadOnly m_Field As String
    Private ReadOnly m_Value As Object

    Public Sub New(ByVal sField As String, ByVal oValue As Object)
        m_Field = sField
        m_Value = oValue
    End Sub

    Public Function Matches(ByVal Packet As dbPacket) As Boolean
        Return Object.Equals(Packet.Value(m_Field), m_Value)
    End Function
End Class

''' <summary>
''' A comma-separated list of field names.
''' </summary>
Public Class dbFields
    Public ReadOnly Names As New List(Of String)

    Public Sub New(ByVal sFields As String)
        For Each sName As String In Split(sFields, ",")
            Names.Add(Trim(sName))
        Next
    End Sub
End Class
