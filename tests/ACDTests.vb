''' <summary>
''' Checks the ACD panel against a DeviceTelephony whose AcdGroups packet holds Sales and Support.
''' Initialize must list each group once, plus a fixed Sales-International row, even when called
''' twice. The agent buttons must act on the device handed to Initialize, which records LOGGEDIN,
''' LOGGEDOUT or the AcdAssistance feature in its properties.
''' </summary>
Public Class ACDTests
    Private Function NewDevice() As DeviceTelephony
        Dim Device As New DeviceTelephony
        Dim Groups As New dbPacket("AcdGroups")
        Groups.SubPackets.Add(NewPacket("Name=Sales"))
        Groups.SubPackets.Add(NewPacket("Name=Support"))
        Device.Properties.Value("AcdGroups") = Groups
        Return Device
    End Function

    <Fact>
    Public Sub InitializeListsEachGroupAndTheFixedRowOnce()
        Dim Panel As New ACD
        Panel.Initialize(NewDevice())
        Panel.Initialize(NewDevice())
        ' Cell 1 holds the group name, so six names here would mean the second Initialize added
        ' the groups again.
        Dim Names = Panel.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value))
        Assert.Equal({"Sales", "Support", "Sales-International"}, Names.ToArray())
    End Sub

    <Fact>
    Public Sub AgentButtonsActOnTheDeviceHandedIn()
        Dim Device = NewDevice(), Panel As New ACD
        Using frm = Host(Panel)
            Panel.Initialize(Device)
            Panel.btnAvailable.PerformClick()
            Assert.Equal("LOGGEDIN", Device.GetProperty("AgentState"))
            Panel.btnLogout.PerformClick()
            Assert.Equal("LOGGEDOUT", Device.GetProperty("AgentState"))
            Panel.btnBreak.PerformClick()
            Assert.Equal("LOGGEDOUT", Device.GetProperty("AgentState"))
            ' Assistance starts disabled and PerformClick clicks only a button that can be
            ' selected, so the test enables it first.
            Assert.False(Panel.btnAssistance.Enabled)
            Panel.btnAssistance.Enabled = True
            Panel.btnAssistance.PerformClick()
            Assert.Equal("AcdAssistance", Device.GetProperty("Feature"))
        End Using
    End Sub
End Class
