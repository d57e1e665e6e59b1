''' <summary>
''' Plays the host of UCClientUI: fills the stand-in session, device and translator, shows every
''' control in one window, opens the dialog, and prints what the controls hand back.
''' </summary>
Module Program

    ''' <summary>
    ''' A small settings control for ctlConfigPanel, with the setValues that the panel calls.
    ''' </summary>
    Public Class SettingsControl
        Inherits UserControl
        ''' <summary>
        ''' Placed at Left 100 so it sits right of the label.
        ''' </summary>
        Private ReadOnly Tone As New TextBox With {.Left = 100, .Width = 150}

        Public Sub New()
            Height = 30
            Controls.Add(New Label With {.Text = "Ring tone:", .Top = 3})
            Controls.Add(Tone)
        End Sub

        Public Sub setValues(ByVal xConfig As dbPacket)
            ' A config without Tone shows an empty box, since Value returns the default "".
            Tone.Text = xConfig.Value("Tone", "")
        End Sub
    End Class

    ''' <summary>
    ''' Pairs alternate key and value. With an odd count the last key is dropped, as the loop stops
    ''' at Length - 2, so ("Id", "P1", "X") gives only Id. No pairs give an empty packet.
    ''' </summary>
    Private Function Packet(ParamArray Pairs() As String) As dbPacket
        Dim Result As New dbPacket("Packet")
        For i As Integer = 0 To Pairs.Length - 2 Step 2
            Result.Value(Pairs(i)) = Pairs(i + 1)
        Next
        Return Result
    End Function

    Private Sub Print(ByVal sWhat As String, ByVal sAction As String, ByVal xValues As dbPacket)
        ' Id reads "" for a packet without one, so such a packet prints a trailing space.
        Console.WriteLine(sWhat & ": " & sAction & If(xValues Is Nothing, "", " " & xValues.Id))
    End Sub

    Private Sub PrintResult(ByVal Result As dbResult)
        Dim sLine As String = Result.Result
        ' Dialog results carry a packet, printed key by key with "-" for absent keys. A cancelled
        ' dialog carries FAILURE and the text ABORTED.
        If TypeOf Result.Value Is dbPacket Then
            For Each sKey As String In {"Type", "Application", "Form", "Textbox", "Title", "Exclude"}
                sLine &= " " & sKey & "=" & Result.Value.Value(sKey, "-")
            Next
        Else
            sLine &= " " & Result.Value
        End If
        Console.WriteLine(sLine)
    End Sub

    Sub Main()
        ' The session is filled before any Presence is created, because Initialize looks entities
        ' up in gSession.
        gSession = New Session
        gSession.AddEntity("DEVICE", Packet("Id", "201", "ShortName", "201", "Name", "Reception", "State", "RINGING", "DirectionState", "INBOUND", "Availability", "AVAILABLE"))
        gSession.AddEntity("USER", Packet("Id", "U7", "ShortName", "ann", "Name", "Ann Lee", "State", "HELD", "Availability", "AWAY"))
        Dim Peer As dbPacket = Packet("Id", "P1", "ShortName", "bob", "Name", "Bob Peer", "State", "IDLE")
        ' The peer's picture is an Image stored in its packet, which Peer.Picture reads back.
        Peer.Value("Picture") = UCClientUI.Resources.GetPicture("Available32")
        gSession.AddEntity("PEER", Peer)
        ' Actions are kept per entity type and offered on right-click. Each picture is a resource
        ' name.
        gSession.CommonDevice.AddAction("DEVICE", "Answer", "Available32", "ANSWER")
        gSession.CommonDevice.AddAction("USER", "Call", "BusyCall32", "CALL")
        gSession.CommonDevice.AddAction("PEER", "Chat", "Sos32", "CHAT")

        ' The translator is set before SetConfigControl, which translates the hosted control, so
        ' the label reads "Klingelton:".
        gTranslate = New Translator
        gTranslate.Translations("Ring tone:") = "Klingelton:"
        gTranslate.Translations("Settings") = "Einstellungen"

        Dim Device As New DeviceTelephony
        Dim Groups As New dbPacket("AcdGroups")
        Groups.SubPackets.Add(Packet("Name", "Sales"))
        Groups.SubPackets.Add(Packet("Name", "Support"))
        ' The ACD panel reads its groups from AcdGroups, one SubPacket with a Name each.
        Device.Properties.Value("AcdGroups") = Groups

        ' Prints actions raised through RaiseAction, as ctlCustomButton does with its Tag
        ' "CUSTOM".
        AddHandler modGlobal.Action, Sub(sAction, xValues) Print("RaiseAction", sAction, xValues)

        Dim frm As New Form With {.Text = "UCClientUI example", .Width = 620, .Height = 760}
        Dim Layout As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        frm.Controls.Add(Layout)

        Dim Acd As New ACD
        Layout.Controls.Add(Acd)
        Acd.Initialize(Device)

        For Each sType As String In {"DEVICE", "USER", "PEER"}
            Dim Item As New Presence With {.Width = 577, .Height = 24}
            Layout.Controls.Add(Item)
            ' A peer is initialized by its Id alone; the other types need a type and an Id filter.
            If sType = "PEER" Then
                Item.Initialize("P1")
            Else
                Item.Initialize(sType, New dbFilter("Id", If(sType = "DEVICE", "201", "U7")))
            End If
            AddHandler Item.DoAction, Sub(sAction, xValues) Print("DoAction", sAction, xValues)
        Next

        Dim Panel As New ctlConfigPanel
        Layout.Controls.Add(Panel)
        ' A default Initialize shows the panel expanded.
        Panel.SetConfigControl("Settings", New SettingsControl, Packet("Tone", "Bells"))
        Panel.Initialize("Settings")

        Dim Custom As New ctlCustomButton With {.Text = "Custom action", .Tag = "CUSTOM"}
        Layout.Controls.Add(Custom)

        Dim Dial As New Button With {.Text = "Dial configuration...", .Width = 200}
        ' Each click makes a new dialog and prints what it returns.
        AddHandler Dial.Click, Sub() PrintResult(New frmDialRec().AttemptConfigureDial("Dial", Packet("Type", "INTERNET", "Application", "example.org", "Form", "search", "Textbox", "q", "Exclude", "0")))
        Layout.Controls.Add(Dial)
        Dim Recording As New Button With {.Text = "Recording configuration...", .Width = 200}
        AddHandler Recording.Click, Sub() PrintResult(New frmDialRec().AttemptConfigureRecording("Recording", Packet("Type", "APPLICATION", "Application", "crm.exe", "Form", "Main", "Title", "Call")))
        Layout.Controls.Add(Recording)

        ' Shows the window and blocks until it is closed.
        Application.Run(frm)
    End Sub

End Module
