' Fills a grid of ACD groups read from a telephony device, and turns agent-state button clicks
' into calls on that device. Initialize must run first, because it stores the device the click
' handler uses. Each routine passes errors to DealError, tagged with its own name, and resumes at
' the next statement.
Imports UCClient
Imports UCClient.Interfaces

Public Class ACD

    Private WithEvents m_Device As IDeviceTelephony = Nothing

    Public Sub Initialize(_Device As IDeviceTelephony)
        On Error GoTo ErrHandler

        m_Device = _Device
        Dim Groups As dbPacket = _Device.GetProperty("AcdGroups")

        ' Clearing first means a repeated Initialize replaces the rows instead of appending to
        ' them.
        Grid.Rows.Clear()

        ' With no AcdGroups property, only the fixed row below is added.
        If Groups IsNot Nothing Then
            For Each row As dbPacket In Groups.SubPackets
                Grid.Rows.Add(My.Resources.resBlank, row.Value("Name"), "Available", "6", "2", "0", "8")
            Next
        End If

        Grid.Rows.Add(My.Resources.resBlank, "Sales-International", "Available", "8", "0", "4", "45")

' Normal flow also reaches this label, but Err.Number is zero then, so nothing is reported.
ErrHandler:
        If Err.Number Then DealError(Err.Description & "  @  " & "ACD.Initialize") : Resume Next
    End Sub

    Private Sub Device_DeviceEvent(Packet As dbPacket)
        On Error GoTo ErrHandler

        ' Upper-casing makes event names match regardless of case.
        Select Case UCase(Packet.Value("Event"))
            Case Else
        End Select

ErrHandler:
        If Err.Number Then DealError(Err.Description & " @ " & "ACD.Device_DeviceEvent") : Resume Next
    End Sub

    Private Sub btnState_Click(sender As Object, e As EventArgs) _
                Handles btnLogout.Click, _
                        btnAvailable.Click, _
                        btnUnavailable.Click, _
                        btnBreak.Click, _
                        btnWrapup.Click, _
                        btnAssistance.Click
        On Error GoTo ErrHandler

        ' Dispatch uses the late-bound control name, so a renamed button matches no case and does
        ' nothing.
        Select Case sender.name
            Case "btnAvailable"
                m_Device.AgentLogin("", "", "")
            Case "btnWrapup"
            Case "btnBreak"
            Case "btnUnavailable"
            Case "btnLogout"
                m_Device.AgentLogout("", "")
            Case "btnAssistance"
                m_Device.Feature("AcdAssistance", "")
        End Select

ErrHandler:
        If Err.Number Then DealError(Err.Description & " @ " & "ACD.btnState_Click") : Resume Next
    End Sub

    Private Delegate Sub Delegate_DeviceEvent(Packet As dbPacket)

End Class
