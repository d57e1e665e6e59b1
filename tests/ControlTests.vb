''' <summary>
''' Checks two controls. ctlConfigPanel must place, translate and configure the control handed to
''' it, grow and shrink on expand and collapse, raising ExpandCollapse each time, and mirror its
''' layout right to left. ctlCustomButton must raise its Tag through modGlobal.Action from its label
''' and its borders, and swap its face picture on press, hover and leave.
''' </summary>
Public Class ControlTests
    ''' <summary>
    ''' A settings control as a host hands to ctlConfigPanel, with the setValues that it calls.
    ''' </summary>
    Public Class SettingsControl
        Inherits UserControl
        Public Values As dbPacket
        Public ReadOnly Caption As New Label With {.Text = "Ring tone"}

        Public Sub New()
            Height = 200
            Controls.Add(Caption)
        End Sub

        ''' <summary>
        ''' Keeps the very packet it is given, so the test can check with Assert.Same that the panel
        ''' passes its config through unchanged.
        ''' </summary>
        Public Sub setValues(ByVal xConfig As dbPacket)
            Values = xConfig
        End Sub
    End Class

    <Fact>
    Public Sub ConfigPanelHostsTranslatesAndConfiguresTheControl()
        ' gTranslate is shared by every control, so it is reset in Finally; otherwise later tests
        ' would run with this translation.
        gTranslate = New Translator
        gTranslate.Translations("Ring tone") = "Rufton"
        Try
            Dim Panel As New ctlConfigPanel, Settings As New SettingsControl, Config = NewPacket("Tone=3")
            Panel.SetConfigControl("Sound", Settings, Config)
            Assert.Equal("Sound", Panel.Label.Text)
            ' With the panel 546 wide, the control sits at (7, 38) and is 19 narrower, 527. A
            ' 200-high control then gives a panel 254 high.
            Assert.Equal(New Point(7, 38), Settings.Location)
            Assert.Equal(546 - 19, Settings.Width)
            Assert.Equal(254, Panel.Height)
            ' The control's own children are translated too, so "Ring tone" reads "Rufton".
            Assert.Equal("Rufton", Settings.Caption.Text)
            Assert.Same(Config, Settings.Values)
        Finally
            gTranslate = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ConfigPanelExpandsCollapsesAndTogglesOnTheArrow()
        Dim Panel As New ctlConfigPanel, Events As Integer = 0
        AddHandler Panel.ExpandCollapse, Sub() Events += 1
        ' A 200-high label at top 38 gives 248 expanded and 30 collapsed.
        Panel.Controls.Add(New Label With {.Top = 38, .Height = 200})
        Panel.Initialize("Sound")
        Assert.Equal(248, Panel.Height)
        Assert.True(SamePicture(Res.PanelClose, Panel.Pic.Image))
        Panel.Collapse()
        Assert.Equal(30, Panel.Height)
        Assert.True(SamePicture(Res.PanelOpen, Panel.Pic.Image))
        ' Clicking the arrow picture toggles a collapsed panel open again.
        Fire(Panel.Pic, "OnClick", EventArgs.Empty)
        Assert.True(Panel.Expanded)
        Assert.Equal(248, Panel.Height)
        Assert.True(SamePicture(Res.PanelClose, Panel.Pic.Image))
        Panel.Initialize("Sound", False)
        Assert.Equal(30, Panel.Height)
        ' Initialize, Collapse, the click and Initialize with False each raised ExpandCollapse
        ' once, four in all.
        Assert.Equal(4, Events)
    End Sub

    <Fact>
    Public Sub ConfigPanelLaysOutRightToLeft()
        Dim Panel As New ctlConfigPanel With {.RightToLeft = RightToLeft.Yes}
        ' Right to left, the label is at 546 - 515 - 5 = 26 and the arrow at 4.
        Assert.Equal(546 - 515 - 5, Panel.Label.Left)
        Assert.Equal(4, Panel.Pic.Left)
    End Sub

    <Fact>
    Public Sub CustomButtonRaisesItsTagAndShowsPressHoverAndLeave()
        Dim Button As New ctlCustomButton With {.Text = "Dial", .ForeColor = Color.Navy, .Index = 2, .Tag = "DIAL"}
        Dim Actions As New List(Of String)
        ' modGlobal.Action is a module event shared by the whole process, so the handler is kept
        ' in a variable to be removed at the end.
        Dim Handler As modGlobal.ActionEventHandler = Sub(sAction, xValues) Actions.Add(sAction)
        AddHandler modGlobal.Action, Handler
        Using frm = Host(Button)
            Assert.True(SamePicture(Res.silverborder1, Button.Border1.Image))
            ' The label lies inside Border2, yet clicks on it and on Border3 both raise the Tag
            ' "DIAL".
            Assert.Same(Button.Border2, Button.Label.Parent)
            Fire(Button.Label, "OnClick", EventArgs.Empty)
            Fire(Button.Border3, "OnClick", EventArgs.Empty)
            Assert.Equal({"DIAL", "DIAL"}, Actions.ToArray())
            ' Press shows SilverClick, a move shows SilverHover, and leave restores Silver; the
            ' text and ForeColor pass to the label.
            Fire(Button.Label, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            Assert.True(SamePicture(Res.SilverClick, Button.Picture.Image))
            Fire(Button.Label, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 2, 2, 0))
            Assert.True(SamePicture(Res.SilverHover, Button.Picture.Image))
            Fire(Button.Label, "OnMouseLeave", EventArgs.Empty)
            Assert.True(SamePicture(Res.Silver, Button.Picture.Image))
            Assert.Equal("Dial", Button.Label.Text)
            Assert.Equal(Color.Navy, Button.Label.ForeColor)
        End Using
        RemoveHandler modGlobal.Action, Handler
    End Sub
End Class
