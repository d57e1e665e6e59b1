' Stand-in for the client core library (namespace UCClient), which is not to be had. The real
' telephony device drives a phone system; this one keeps its properties in a packet, filled by its
' host, and records in it what the agent calls did.

Namespace Interfaces
    Public Interface IDeviceTelephony
        Function GetProperty(ByVal sPropertyName As String) As Object
        Sub AgentLogin(ByVal sAgentId As String, ByVal sPassword As String, ByVal sGroups As String)
        Sub AgentLogout(ByVal sAgentId As String, ByVal sReason As String)
        Sub Feature(ByVal sFeature As String, ByVal sValue As String)
    End Interface
End Namespace

Public Class DeviceTelephony
    Implements Interfaces.IDeviceTelephony

    ''' <summary>
    ''' Among them AcdGroups: a packet whose SubPackets are the groups, each with a Name.
    ''' </summary>
    Public ReadOnly Properties As New dbPacket("Device")

    Public Function GetProperty(ByVal sPropertyName As String) As Object Implements Interfaces.IDeviceTelephony.GetProperty
        Return Properties.Value(sPropertyName)
    End Function

    Public Sub AgentLogin(ByVal sAgentId As String, ByVal sPassword As String, ByVal sGroups As String) Implements Interfaces.IDeviceTelephony.AgentLogin
        Properties.Value("AgentState") = "LOGGEDIN"
    End Sub

    Public Sub AgentLogout(ByVal sAgentId As String, ByVal sReason As String) Implements Interfaces.IDeviceTelephony.AgentLogout
        Properties.Value("AgentState") = "LOGGEDOUT"
    End Sub

    Public Sub Feature(ByVal sFeature As String, ByVal sValue As String) Implements Interfaces.IDeviceTelephony.Feature
        Properties.Value("Feature") = sFeature
        Properties.Value("FeatureValue") = sValue
    End Sub
End Class
