Imports System.Reflection
Imports System.Threading

Public Class PresenceTests
    ''' <summary>
    ''' Every test starts from a fresh session. The lower-case "device" must still succeed, since
    ''' FindRecord compares types in upper case. The caller disposes frm.
    ''' </summary>
    Private Function ShowDevice(ByRef frm As Form) As Presence
        NewSession()
        Dim Item As New Presence
        frm = Host(Item)
        Assert.True(Item.Initialize("device", New dbFilter("Id", "201")))
        Return Item
    End Function

    <Fact>
    Public Sub InitializeShowsTheEntityOfTheSession()
        Dim frm As Form = Nothing, Item = ShowDevice(frm)
        Using frm
            Assert.Equal("201", Item.txtShortName.Text)
            Assert.Equal("Reception", Item.txtName.Text)
            ' The text is the state through Proper, and the pictures follow EntityPicture's names;
            ' DirectionState INBOUND gives DirectionInbound.
            Assert.Equal("Idle", Item.txtState.Text)
            Assert.True(SamePicture(Res.StateIdle, Item.picState.Image))
            Assert.True(SamePicture(Res.DirectionInbound, Item.picDirection.Image))
            Assert.True(SamePicture(Res.AvailabilityAvailable, Item.picAvailability.Image))
        End Using
    End Sub

    <Fact>
    Public Sub InitializeRefusesOtherTypesMissingFiltersAndNoSession()
        Dim Item As New Presence
        NewSession()
        Assert.True(Item.Initialize("USER", New dbFilter("Id", "U7")))
        ' An unknown type fails and leaves Valid false, even after an earlier good Initialize.
        Assert.False(Item.Initialize("QUEUE", New dbFilter("Id", "U7")))
        Assert.False(Item.Valid)
        Assert.False(Item.Initialize("USER", Nothing))
        gSession = Nothing
        ' With no session every Initialize fails rather than throwing.
        Assert.False(Item.Initialize("USER", New dbFilter("Id", "U7")))
    End Sub

    <Fact>
    Public Sub InitializeOnAPeerShowsItsNamesAndPicture()
        NewSession()
        Dim Item As New Presence
        ' One argument is a peer Id. The peer's own Picture object is shown, not a state picture.
        Assert.True(Item.Initialize("P1"))
        Assert.Equal("bob", Item.txtShortName.Text)
        Assert.Equal("Bob Peer", Item.txtName.Text)
        Assert.Same(PeerPicture, Item.picState.Image)
    End Sub

    <Fact>
    Public Sub StylesSetTheHeightAndTheLineOfTheState()
        Dim frm As Form = Nothing, Item = ShowDevice(frm)
        Using frm
            ' Status is 44 high and puts the availability, Proper-cased, on the second line in
            ' place of the state box; SingleLine is 24 high and empties that line.
            Item.Style = PresenceStyles.Status
            Assert.Equal(44, Item.Height)
            Assert.False(Item.txtState.Visible)
            Assert.Equal("Available", Item.txtSecondLine.Text)
            Item.Style = PresenceStyles.ContactName
            Assert.Equal("Ann", Item.txtSecondLine.Text)
            Item.Style = PresenceStyles.SingleLine
            Assert.Equal(24, Item.Height)
            Assert.True(Item.txtState.Visible)
            Assert.Equal("", Item.txtSecondLine.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnUpdateFromAnotherThreadRedraws()
        Dim frm As Form = Nothing, Item = ShowDevice(frm)
        Using frm
            ' ServerUpdate raises Updated on this other thread, so the redraw reaches the control
            ' only later; the text is polled rather than read at once.
            Dim Server As New Thread(Sub() gSession.ServerUpdate("201", NewPacket("State=RINGING")))
            Server.Start()
            Server.Join()
            PumpUntil(Function() Item.txtState.Text = "Ringing")
            Assert.Equal("Ringing", Item.txtState.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RedrawMergesAPacketIntoTheShownEntity()
        Dim frm As Form = Nothing, Item = ShowDevice(frm)
        Using frm
            Item.Style = PresenceStyles.ContactName
            ' The packet is merged into the shown entity. The name it lacks stays "Reception",
            ' State keeps the raw "HELD", and under ContactName the ContactState "Joe" fills the
            ' second line.
            Item.Redraw(NewPacket("Id=201", "State=HELD", "DirectionState=OUTBOUND", "ContactState=Joe"))
            Assert.Equal("Reception", Item.txtName.Text)
            Assert.Equal("HELD", Item.State)
            Assert.Equal("Joe", Item.txtSecondLine.Text)
            Assert.True(SamePicture(Res.DirectionOutbound, Item.picDirection.Image))
        End Using
    End Sub

    <Fact>
    Public Sub RingingAndHeldBlinkByQuarter()
        Dim frm As Form = Nothing, Item = ShowDevice(frm)
        Using frm
            Item.Redraw(NewPacket("Id=201", "State=RINGING"))
            ' RingTimer_Tick is called directly with chosen quarters. RINGING shows StateUnknown
            ' on quarters 1 and 2 and its own picture on 0.
            Item.RingTimer_Tick(2)
            Assert.True(SamePicture(Res.StateUnknown, Item.picState.Image))
            Item.RingTimer_Tick(1)
            Assert.True(SamePicture(Res.StateUnknown, Item.picState.Image))
            Item.RingTimer_Tick(0)
            Assert.True(SamePicture(Res.StateRinging, Item.picState.Image))
            Item.Redraw(NewPacket("Id=201", "State=HELD"))
            ' HELD blinks differently: StateUnknown on quarter 1, its own picture on quarter 2.
            Item.RingTimer_Tick(1)
            Assert.True(SamePicture(Res.StateUnknown, Item.picState.Image))
            Item.RingTimer_Tick(2)
            Assert.True(SamePicture(Res.StateHeld, Item.picState.Image))
            ' ALTERNATE and NORMAL force the blank and the state picture without a tick.
            Item.Redraw("ALTERNATE")
            Assert.True(SamePicture(Res.StateUnknown, Item.picState.Image))
            Item.Redraw("NORMAL")
            Assert.True(SamePicture(Res.StateHeld, Item.picState.Image))
        End Using
    End Sub

    <Fact>
    Public Sub RingTimerCallsEveryHandlerWithTheNextQuarter()
        Dim Quarters As New List(Of Integer)
        ' m_Quarter starts at 3, so the first tick hands 0. Each later quarter is the last plus
        ' one mod 4, so 3 is followed by 0.
        RingTimer.AttachEvent(Sub(q) Quarters.Add(q))
        PumpUntil(Function() Quarters.Count >= 5)
        Assert.True(Quarters.Count >= 5)
        For i As Integer = 1 To Quarters.Count - 1
            Assert.Equal((Quarters(i - 1) + 1) Mod 4, Quarters(i))
        Next
    End Sub

    <Fact>
    Public Sub PropertiesPlaceThePictureAndTheNames()
        Dim Item As New Presence
        ' Property names ignore case. A 23-wide picture puts the short name and second line at 33,
        ' ten past it.
        Item.SetProperty("picture.width", 23)
        Assert.Equal(23, Item.GetProperty("PICTURE.WIDTH"))
        Assert.Equal(33, Item.txtShortName.Left)
        Assert.Equal(33, Item.txtSecondLine.Left)
        Item.SetProperty("SHORTNAME.WIDTH", 30)
        ' A 30-wide short name puts the name at 65, that is 33 + 30 + 2. An empty short name
        ' brings it back to 33 whatever the width.
        Assert.Equal(65, Item.txtName.Left)
        Item.txtShortName.Text = ""
        Item.SetProperty("SHORTNAME.WIDTH", 30)
        Assert.Equal(33, Item.txtName.Left)
        ' An unknown property reads as "".
        Assert.Equal("", Item.GetProperty("COLOUR"))
    End Sub

    <Fact>
    Public Sub RightClickOffersTheActionsOfTheEntityType()
        Dim frm As Form = Nothing, Item = ShowDevice(frm)
        Using frm
            ' Actions are looked up when the menu opens, case-insensitively. Only the device's
            ' Call appears, with the Available32 picture resolved from resources.
            gSession.CommonDevice.AddAction("device", "Call", "Available32", "CALL")
            gSession.CommonDevice.AddAction("USER", "Chat", "Sos32", "CHAT")
            Dim Actions As New List(Of String)
            AddHandler Item.DoAction, Sub(sAction, xValues) Actions.Add(sAction & "|" & (xValues Is Nothing))
            Fire(Item.txtName, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Dim Menu = CType(GetType(Presence).GetProperty("m_Menu", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Item), ContextMenuStrip)
            Assert.Equal(1, Menu.Items.Count)
            Assert.Equal("Call", Menu.Items(0).Text)
            Assert.True(SamePicture(Res.Available32, Menu.Items(0).Image))
            Fire(Menu, "OnItemClicked", New ToolStripItemClickedEventArgs(Menu.Items(0)))
            ' The chosen item raises DoAction with its Action code and no values.
            Assert.Equal({"CALL|True"}, Actions.ToArray())
            Menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HoverHighlightsAndLeaveRestoresTheColours()
        Dim Item As New Presence With {.BackColor = Color.Linen}
        Fire(Item.txtName, "OnMouseEnter", EventArgs.Empty)
        ' Entering the name and the picture highlights the whole item. Leaving one of them
        ' restores the Linen back colour, and leaves the second line White.
        Fire(Item.picState, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal(SystemColors.Highlight.ToArgb(), Item.BackColor.ToArgb())
        Assert.Equal(SystemColors.HighlightText.ToArgb(), Item.ForeColor.ToArgb())
        Fire(Item.txtName, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(Color.Linen, Item.BackColor)
        Assert.Equal(Color.White, Item.SecondLine.BackColor)
    End Sub
End Class
