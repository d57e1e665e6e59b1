Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the host program: fills the stand-in session and device, and shows controls in a form.
''' </summary>
Module TestHost
    Public ReadOnly PeerPicture As Image = New Bitmap(8, 8)

    Public Function NewSession() As Session
        gSession = New Session
        gSession.AddEntity("DEVICE", NewPacket("Id=201", "ShortName=201", "Name=Reception", "State=IDLE", "DirectionState=INBOUND", "ContactState=Ann", "Availability=AVAILABLE"))
        gSession.AddEntity("USER", NewPacket("Id=U7", "ShortName=ann", "Name=Ann Lee", "State=BUSY", "Availability=AWAY"))
        Dim Peer As dbPacket = NewPacket("Id=P1", "ShortName=bob", "Name=Bob Peer", "State=IDLE")
        Peer.Value("Picture") = PeerPicture
        gSession.AddEntity("PEER", Peer)
        Return gSession
    End Function

    Public Function NewPacket(ParamArray Pairs() As String) As dbPacket
        Dim Packet As New dbPacket("Packet")
        For Each sPair As String In Pairs
            Packet.Value(Split(sPair, "=")(0)) = Split(sPair, "=")(1)
        Next
        Return Packet
    End Function

    Public Function Host(ByVal ctl As Control) As Form
        Dim frm As New Form With {.Width = 700, .Height = 400}
        frm.Controls.Add(ctl)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Raises a control's event as a user's mouse would, through its protected On... method.
    ''' </summary>
    Public Sub Fire(ByVal ctl As Object, ByVal sMethod As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(sMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {e})
    End Sub

    ''' <summary>
    ''' Runs the message loop until the condition holds, or five seconds have passed.
    ''' </summary>
    Public Sub PumpUntil(ByVal Condition As Func(Of Boolean))
        Dim Until As Date = Now.AddSeconds(5)
        While Not Condition() And Now < Until
            Application.DoEvents()
        End While
    End Sub

    Public Function SamePicture(ByVal a As Image, ByVal b As Image) As Boolean
        Dim x As New Bitmap(a), y As New Bitmap(b)
        Return x.Size = y.Size AndAlso x.GetPixel(0, 0) = y.GetPixel(0, 0)
    End Function
End Module
