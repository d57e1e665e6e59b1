' A user control that shows the live presence of one device, user or peer: its names, a state
' picture with availability and direction overlays, and a second line chosen by Style. Initialize
' binds it to either an Entity fetched through gSession or a Peer. Their Updated events are
' marshalled to the UI thread and trigger Redraw, which reads from the peer when one is set and
' otherwise from the device. RingTimer ticks make the state picture blink for RINGING and HELD. A
' right-click builds a menu from the session's actions for the entity, and choosing an item raises
' DoAction.
Imports UCClient

<Obsolete("This class will be phased out")> _
Public Class Presence

    ''' <summary>
    ''' The two possible data sources, declared WithEvents so that their Updated events reach
    ''' Device_Updated. When both are set, Entity and Redraw use m_Peer.
    ''' </summary>
    Public WithEvents m_Device As Entity
    Public WithEvents m_Peer As Peer

    ''' <summary>
    ''' Set by Initialize, either to the caller's string as given or to "PEER". It selects pictures
    ''' and actions when the packet carries no Type attribute.
    ''' </summary>
    Public EntityType As String = ""

    ''' <summary>
    ''' Raised only from the context menu, with the chosen item's Action value and Nothing for
    ''' values.
    ''' </summary>
    Public Event DoAction(ByVal sAction As String, ByVal xValues As dbPacket)


    ''' <summary>
    ''' Rebuilt on every right-click, and the previous menu is disposed first.
    ''' </summary>
    Private WithEvents m_Menu As ContextMenuStrip

    Private m_Style As PresenceStyles = PresenceStyles.SingleLine
    ''' <summary>
    ''' SingleLine is 24 px tall and shows the state beside the name; every other style is 44 px
    ''' tall, hides txtState and uses the second line. The setter redraws at once so the new layout
    ''' takes effect.
    ''' </summary>
    Friend Property Style() As PresenceStyles
        Get
            Return m_Style
        End Get
        Set(ByVal Value As PresenceStyles)
            m_Style = Value
            If m_Style = PresenceStyles.SingleLine Then
                Me.Height = 24
                txtState.Visible = True
            Else
                Me.Height = 44
                txtState.Visible = False
            End If
            Redraw()
        End Set
    End Property

    Private m_Alignment As Alignments = Alignments.LeftAligned
    Friend Property Alignment() As Alignments
        Get
            Return m_Alignment
        End Get
        Set(ByVal Value As Alignments)
            m_Alignment = Value
            Redraw()
        End Set
    End Property

    ''' <summary>
    ''' These hold the last drawn values so Redraw reloads a picture only when its value changes.
    ''' The State default "UNKNOWN" differs from "", so the first Redraw always loads a state
    ''' picture, but a missing DirectionState or Availability defaults to "" and leaves its picture
    ''' unset.
    ''' </summary>
    Private m_State As Object = ""
    Private m_Availability As Object = ""
    Private m_Message As Object = ""
    Private m_Direction As Object = ""

    ''' <summary>
    ''' Holds the background from before the hover highlight so that MouseLeave can restore it.
    ''' </summary>
    Private m_BackColor As Color = System.Drawing.Color.Transparent

    Public ReadOnly Property Valid() As Boolean
        Get
            Return m_Device IsNot Nothing Or m_Peer IsNot Nothing
        End Get
    End Property
    Public ReadOnly Property State() As String
        Get
            Return m_State
        End Get
    End Property
    ''' <summary>
    ''' Gives the bound source as a dbPacket, preferring the peer, and is the entity passed to
    ''' GetActions.
    ''' </summary>
    Public ReadOnly Property Entity() As dbPacket
        Get
            If m_Peer IsNot Nothing Then Return m_Peer
            Return m_Device
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Status_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_
        Exit Sub
Err_:
        DealError(Err.Description & "  @  PresenceItem.Status_Load")
        Resume Next
    End Sub

    Public Function Initialize(ByVal sEntityType As String, ByVal _Filter As dbFilter) As Boolean

        ' On an error, the handler logs it and Resume Next continues with the statement after the
        ' one that failed. GoTo Start skips the handler on normal entry.
        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Initialize")
        Resume Next
Start:

        Dim sFields As String = ""
        ' Only m_Device is cleared, so an unsupported type or a failed lookup leaves no device
        ' bound.
        m_Device = Nothing

        EntityType = sEntityType

        ' The match ignores case, so "Device" and "device" both pass. Both types request the same
        ' field list, and any other type returns False with EntityType already changed.
        Select Case UCase(sEntityType)
            Case "DEVICE"
                sFields = "Id,ShortName,Name,State,DirectionState,ContactState,Availability,Message"
            Case "USER"
                sFields = "Id,ShortName,Name,State,DirectionState,ContactState,Availability,Message"
            Case Else
                Return False
        End Select

        If _Filter Is Nothing Then Return False
        If gSession Is Nothing Then Return False

        m_Device = gSession.dbGetEntity(sEntityType, _Filter, New dbFields(sFields), True)
        If m_Device Is Nothing Then Return False
        Redraw()

        ' The blink timer is attached only after a device has been loaded.
        RingTimer.AttachEvent(AddressOf RingTimer_Tick)

        Return True

    End Function

    ''' <summary>
    ''' Because the error handler resumes at the next statement, this overload reaches Return True
    ''' even if creating the peer fails.
    ''' </summary>
    Public Function Initialize(ByVal sPeerId As String) As Boolean
        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Initialize2")
        Resume Next
Start:

        m_Peer = New Peer(sPeerId, True)
        EntityType = "PEER"
        Redraw()
        RingTimer.AttachEvent(AddressOf RingTimer_Tick)
        Return True

    End Function

    Private Sub Device_Removed(ByVal sEntityId As String) Handles m_Device.Removed, m_Peer.Removed
        On Error GoTo Err_
        Exit Sub
Err_:
        DealError(Err.Description & "  @  PresenceItem.Device_Removed")
        Resume Next
    End Sub

    ''' <summary>
    ''' Update events may arrive on another thread. In that case the handler reposts itself to the
    ''' UI thread with the same arguments, and that second call does the redraw. The packet and
    ''' change list are ignored; Redraw reads the bound source directly.
    ''' </summary>
    Private Sub Device_Updated(ByVal sEntityId As String, ByVal Packet As dbPacket, ByVal sChanges As String) Handles m_Device.Updated, m_Peer.Updated
        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Device_Updated")
        Resume Next
Start:

        If Me.InvokeRequired Then
            Me.BeginInvoke(New Delegate_ItemUpdated(AddressOf Device_Updated), sEntityId, Packet, sChanges)
        Else
            Redraw()
        End If

    End Sub

    ''' <summary>
    ''' Redraws from the bound source, falling back to an "Unknown" display when neither source is
    ''' set. Pictures are reloaded only when their cached value changes.
    ''' </summary>
    Public Sub Redraw()

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Redraw")
        Resume Next
Start:

        Dim Packet As dbPacket
        Packet = m_Peer
        If Packet Is Nothing Then Packet = m_Device
        If Packet Is Nothing Then
            picState.Image = EntityPicture(EntityType, "UNKNOWN", 0)

            txtShortName.Text = ""
            txtName.Text = QT("Unknown", False, "", "")
            Exit Sub
        End If

        ' Taken from the packet's Type attribute, with EntityType as the default, so a peer packet
        ' can still be drawn as DEVICE or USER.
        Dim sType As String = Packet.Attribute("Type", EntityType)

        If txtShortName.Text <> Packet.Value("ShortName", Nothing) Then txtShortName.Text = Packet.Value("ShortName", Nothing)
        If txtName.Text <> Packet.Value("Name", Nothing) Then txtName.Text = Packet.Value("Name", Nothing)

        ' Keeps the text from appearing twice: with ShortName and Name both "Desk 1", the name
        ' moves to the short name's position and the short name is blanked.
        If txtShortName.Text = txtName.Text Then
            txtName.Left = txtShortName.Left
            txtShortName.Text = ""
        End If

        If m_State <> Packet.Value("State", "UNKNOWN") Then

            m_State = Packet.Value("State", "UNKNOWN")

            If sType = "DEVICE" Or sType = "USER" Then
                picState.SizeMode = PictureBoxSizeMode.CenterImage
                picState.Height = 20
                picState.Image = EntityPicture(sType, m_State, 0)
            Else
                ' Other types use the peer's picture, and only when there is a peer and the packet has an Id.
                If Len(Packet.Id) > 0 And m_Peer IsNot Nothing Then
                    picState.SizeMode = PictureBoxSizeMode.CenterImage
                    picState.Height = 20
                    picState.Image = m_Peer.Picture
                End If
            End If

        End If

        If m_Direction <> Packet.Value("DirectionState", "") Then
            m_Direction = Packet.Value("DirectionState", "")
            picDirection.Image = EntityPicture("Direction", m_Direction, 0)
        End If

        If m_Availability <> Packet.Value("Availability", "") Then
            m_Availability = Packet.Value("Availability", "")
            picAvailability.Image = EntityPicture("Availability", m_Availability, 0)
        End If

        ' Status falls back from AbsenceText to Availability to State. The text is cut to 50
        ' characters before Proper is applied. Department and SkillGroup show fixed labels.
        Select Case m_Style
            Case PresenceStyles.SingleLine
                txtSecondLine.Text = ""
                txtState.Text = Proper(Mid(Packet.Value("State", Nothing), 1, 50), False)

            Case PresenceStyles.Status
                txtSecondLine.Text = Proper(Mid(Packet.Value("AbsenceText", Packet.Value("Availability", Packet.Value("State", Nothing))), 1, 50), False)

            Case PresenceStyles.ContactName
                txtSecondLine.Text = Packet.Value("ContactState", Nothing)

            Case PresenceStyles.Department
                txtSecondLine.Text = "Department"

            Case PresenceStyles.SkillGroup
                txtSecondLine.Text = "Skill group"
        End Select


        txtAvailability.Text = Proper(Mid(Packet.Value("Availability", Nothing), 1, 50), False)
        txtMessage.Text = Proper(Mid(Packet.Value("AbsenceText", Nothing), 1, 100), False)

        ' The overlays are reparented on every redraw: availability sits at the origin of the
        ' state picture and direction inside availability, so all three stack on the same spot.
        picAvailability.Parent = picState
        picAvailability.Location = New Point(0, 0)

        picDirection.Parent = picAvailability
        picDirection.Location = New Point(0, 0)
        picAvailability.BringToFront()


    End Sub

    ''' <summary>
    ''' Merges a packet into m_Device, creating the device from the packet when none exists. Packets
    ''' that are Nothing or have an empty Id are ignored. If a peer is bound, the final Redraw shows
    ''' the peer, not the merged device.
    ''' </summary>
    Public Sub Redraw(ByVal Packet As dbPacket)

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Redraw2")
        Resume Next
Start:

        If Packet Is Nothing Then Exit Sub
        If Len(Packet.Id) = 0 Then Exit Sub

        If m_Device Is Nothing Then m_Device = New Entity(Packet, Nothing)

        ' The current value is passed as the default, so a field missing from the packet keeps its
        ' value.
        m_Device.Value("Id", Nothing) = Packet.Value("Id", m_Device.Value("Id", Nothing))
        m_Device.Value("ShortName", Nothing) = Packet.Value("ShortName", m_Device.Value("ShortName", Nothing))
        m_Device.Value("Name", Nothing) = Packet.Value("Name", m_Device.Value("Name", Nothing))
        m_Device.Value("State", Nothing) = Packet.Value("State", m_Device.Value("State", Nothing))
        m_Device.Value("DirectionState", Nothing) = Packet.Value("DirectionState", m_Device.Value("DirectionState", Nothing))
        m_Device.Value("Availability", Nothing) = Packet.Value("Availability", m_Device.Value("Availability", Nothing))
        m_Device.Value("DirectionState", Nothing) = Packet.Value("DirectionState", m_Device.Value("DirectionState", Nothing))
        m_Device.Value("ContactState", Nothing) = Packet.Value("ContactState", m_Device.Value("ContactState", Nothing))
        m_Device.Value("AbsenceText", Nothing) = Packet.Value("AbsenceText", m_Device.Value("AbsenceText", Nothing))

        ' Pushes the name right of the short name: with a short-name width of 60 and a name Left
        ' of 50, Left becomes 90.
        txtName.Left = Math.Max(txtShortName.Width + 30, txtName.Left)

        Redraw()

    End Sub

    ''' <summary>
    ''' "NORMAL" restores the picture for the cached state and "ALTERNATE" shows the UNKNOWN
    ''' picture, matching either case. Any other directive does nothing. Both use EntityType, not
    ''' the packet's Type.
    ''' </summary>
    Public Sub Redraw(ByVal sDirective As String)

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Redraw3")
        Resume Next
Start:

        Select Case UCase(sDirective)
            Case "NORMAL"
                picState.Image = EntityPicture(EntityType, m_State, 0)

            Case "ALTERNATE"
                picState.Image = EntityPicture(EntityType, "UNKNOWN", 0)

        End Select

    End Sub

    ''' <summary>
    ''' Property names match in any case, and an unknown name returns "" rather than a number.
    ''' </summary>
    Public Function GetProperty(ByVal sPropertyName As String) As Object

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.GetProperty")
        Resume Next
Start:

        Select Case UCase(sPropertyName)
            Case "PICTURE.WIDTH"
                Return picState.Width

            Case "SHORTNAME.WIDTH"
                Return txtShortName.Width

            Case Else
                Return ""

        End Select

    End Function

    Public Sub SetProperty(ByVal sPropertyName As String, ByVal oValue As Object)

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.SetProperty")
        Resume Next
Start:

        Select Case UCase(sPropertyName)
            Case "PICTURE.WIDTH"

                picState.Width = oValue
                txtShortName.Left = oValue + 10
                txtSecondLine.Left = oValue + 10

            Case "SHORTNAME.WIDTH"

                txtShortName.Width = oValue
                ' An empty short name lets the name take its position; otherwise the name starts 2
                ' px after the short name's right edge.
                If Len(txtShortName.Text) = 0 Then
                    txtName.Left = txtShortName.Left
                Else
                    txtName.Left = oValue + txtShortName.Left + 2
                End If

        End Select

    End Sub
    ''' <summary>
    ''' One handler serves the control and its child controls so that a right-click anywhere opens
    ''' the same menu. Each subpacket of the returned actions supplies an item's Text and Picture,
    ''' and its Action is kept in Tag.
    ''' </summary>
    Private Sub Presence_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick, picState.MouseClick, txtName.MouseClick, txtShortName.MouseClick, txtSecondLine.MouseClick, SecondLine.MouseClick, txtAvailability.MouseClick, txtMessage.MouseClick, picDirection.MouseClick, picAvailability.MouseClick

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Presence_MouseClick")
        Resume Next
Start:

        If e.Button = Windows.Forms.MouseButtons.Right Then

            If m_Menu IsNot Nothing Then m_Menu.Dispose()
            m_Menu = New System.Windows.Forms.ContextMenuStrip

            Dim Packet As dbPacket = gSession.CommonDevice.GetActions(Me.Entity, EntityType)
            Dim sPicture As String
            Dim NewItem As ToolStripItem

            For Each _Packet As dbPacket In Packet.SubPackets
                sPicture = _Packet.Value("Picture", Nothing)
                NewItem = m_Menu.Items.Add(_Packet.Value("Text", Nothing), Resources.GetPicture(sPicture))
                NewItem.Tag = _Packet.Value("Action", Nothing)
            Next

            ' The menu is positioned relative to the control that was clicked, since the event
            ' coordinates belong to it.
            m_Menu.Show(sender, e.X + 4, e.Y - 8)

        End If

    End Sub

    ''' <summary>
    ''' Entering a child fires after entering the control, so the saved colour is taken only while
    ''' the background is not already Highlight; otherwise the highlight itself would be saved and
    ''' restored.
    ''' </summary>
    Private Sub Presence_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, picState.MouseEnter, txtName.MouseEnter, txtShortName.MouseEnter, txtSecondLine.MouseEnter, SecondLine.MouseEnter, txtAvailability.MouseEnter, txtMessage.MouseEnter, picDirection.MouseEnter, picAvailability.MouseEnter

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Presence_MouseEnter")
        Resume Next
Start:

        If Me.BackColor <> Color.FromKnownColor(KnownColor.Highlight) Then
            m_BackColor = Me.BackColor
            Me.BackColor = Color.FromKnownColor(KnownColor.Highlight)
        End If

        SecondLine.BackColor = Me.BackColor
        Me.ForeColor = Color.FromKnownColor(KnownColor.HighlightText)

    End Sub

    Private Sub Presence_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, picState.MouseLeave, txtName.MouseLeave, txtShortName.MouseLeave, txtSecondLine.MouseLeave, SecondLine.MouseLeave, txtAvailability.MouseLeave, txtMessage.MouseLeave, picDirection.MouseLeave, picAvailability.MouseLeave

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.Presence_MouseLeave")
        Resume Next
Start:

        Me.BackColor = m_BackColor
        ' The second line returns to white whatever colour it had before the hover.
        SecondLine.BackColor = Color.White
        Me.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

    End Sub

    ''' <summary>
    ''' Public so it can be attached as a delegate. RINGING shows its picture on quarter 0 and
    ''' UNKNOWN on quarter 2, keeping each through the next quarter. HELD switches on every quarter,
    ''' so it blinks twice as fast.
    ''' </summary>
    Public Sub RingTimer_Tick(ByVal Quarter As Integer)

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.RingTimer_Tick")
        Resume Next
Start:

        If m_State = "RINGING" Then
            Select Case Quarter
                Case 0
                    picState.Image = EntityPicture(EntityType, m_State, 0)
                Case 2
                    picState.Image = EntityPicture(EntityType, "UNKNOWN", 0)
            End Select
        ElseIf m_State = "HELD" Then
            Select Case Quarter
                Case 0, 2
                    picState.Image = EntityPicture(EntityType, m_State, 0)
                Case 1, 3
                    picState.Image = EntityPicture(EntityType, "UNKNOWN", 0)
            End Select
        End If

    End Sub

    Private Sub m_Menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles m_Menu.ItemClicked

        On Error GoTo Err_
        GoTo Start
Err_:
        DealError(Err.Description & "  @  PresenceItem.m_Menu_ItemClicked")
        Resume Next
Start:

        ' The Tag holds the Action value stored when the menu was built.
        RaiseEvent DoAction(e.ClickedItem.Tag, Nothing)

    End Sub

    ''' <summary>
    ''' Its signature matches Device_Updated so BeginInvoke can repost that handler with its
    ''' original arguments.
    ''' </summary>
    Private Delegate Sub Delegate_ItemUpdated(ByVal sEntityId As String, ByVal Packet As dbPacket, ByVal sChanges As String)


End Class
