' Hosts one configuration control under a caption, and the user collapses or expands it by
' clicking the Pic image. Callers call Initialize to set the caption, arrow image and starting
' state, then SetConfigControl to reparent, size, translate and fill the hosted control. Expand,
' Collapse and the Pic click each set the public Expanded field, swap the arrow image and call
' ResizeHeight. ResizeHeight recomputes the height and raises ExpandCollapse so the container can
' lay out again. Each routine reports errors through DealError, and Resume Next makes it continue
' with the statement after the one that failed.
Imports UCClient.dbPacket
<System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design")> _
Public Class ctlConfigPanel
    Public Sub SetConfigControl(ByVal sSection As String, ByVal ctl As Control, ByVal xConfig As UCClient.dbPacket)
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.SetConfigControl")
        Resume Next
StartHere:
        Label.Text = sSection
        ctl.Parent = Me
        ctl.Location = New Point(7, 38)
        Me.Visible = True
        ctl.Visible = True
        ' Leaves 19 px of the panel width free, 7 on the left from the Location above and 12 on
        ' the right; the Right anchor below keeps that gap when the panel is resized.
        ctl.Width = Me.Width - 19
        ' The 54 px covers the caption strip above y 38 plus a bottom margin, so a 100 px tall
        ' control gives a 154 px panel.
        Me.Size = New Size(Me.Width, ctl.Height + 54)
        Me.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ctl.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Visible = True
        ctl.Visible = True
        ' The same handler also runs for the panel's own Resize through its Handles clause.
        AddHandler ctl.Resize, AddressOf ctl_Resize

        gTranslate.TranslateComponent(ctl)

        ' Late-bound call: the hosted control must have a public setValues method that takes the
        ' packet, otherwise the error handler reports the failure.
        Call CObj(ctl).setValues(xConfig)

    End Sub

    Private Sub ctl_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.ctl_Resize")
        Resume Next
StartHere:
        ' Only right-to-left layouts move the arrow, pinning it 4 px from the left edge.
        If RightToLeft = RightToLeft.No Then Return

        Pic.Left = 4
    End Sub

    Public Sub Initialize(ByVal sCaption As String)
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.Initialize")
        Resume Next
StartHere:
        ' Panels start expanded unless the two-argument overload is used.
        Initialize(sCaption, True)
    End Sub

    Public Sub Initialize(ByVal sCaption As String, ByVal bExpanded As Boolean)
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.Initialize")
        Resume Next
StartHere:
        lblGap.Visible = True
        lblGap.SendToBack()
        HLabel.SendToBack()

        Me.Label.Text = QT(sCaption, False, "", "")
        Me.Pic.Visible = True
        ' Expanded shows PanelClose and collapsed shows PanelOpen, the same pairing used by
        ' lblPic_Click, Expand and Collapse.
        Me.Pic.Image = IIf(bExpanded = True, My.Resources.PanelClose, My.Resources.PanelOpen)
        Me.Expanded = bExpanded

        ' Assigning the property to itself runs the overridden setter, so the label and arrow are
        ' placed for the current direction.
        Me.RightToLeft = Me.RightToLeft

        ResizeHeight()
    End Sub

    Public Sub ResizeHeight()
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.ResizeHeight")
        Resume Next
StartHere:
        Dim iHeight As Integer = 0

        If Expanded = False Then
            ' At 30 px the panel clips everything at y 38, where SetConfigControl places the
            ' hosted control.
            Me.Height = 30
        Else
            Dim ctl As Control
            ' Takes the lowest child edge, visible or not, and adds a 10 px margin: a control at y
            ' 38 that is 100 px tall gives 148.
            For Each ctl In Me.Controls
                If ctl.Bottom > iHeight Then
                    iHeight = ctl.Bottom
                End If
            Next
            Me.Height = iHeight + 10
        End If

        ' Raised on every call, even when the height did not change.
        RaiseEvent ExpandCollapse()
    End Sub

    Private Sub lblPic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Pic.Click
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.lblPic_Click")
        Resume Next
StartHere:
        Me.Expanded = Not (Me.Expanded)

        If (Expanded = True) Then
            Me.Pic.Image = My.Resources.PanelClose
        Else
            Me.Pic.Image = My.Resources.PanelOpen
        End If
        ResizeHeight()

    End Sub

    Public Sub Expand()
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.Expand")
        Resume Next
StartHere:
        Me.Expanded = True
        Me.Pic.Image = My.Resources.PanelClose
        ResizeHeight()
    End Sub

    Public Sub Collapse()
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & " @ ctlPanel.Collapse")
        Resume Next
StartHere:
        Me.Expanded = False
        Me.Pic.Image = My.Resources.PanelOpen
        ResizeHeight()
    End Sub


    Public Overloads Overrides Property RightToLeft() As System.Windows.Forms.RightToLeft
        Get
            Return MyBase.RightToLeft
        End Get
        Set(value As System.Windows.Forms.RightToLeft)
            If value = System.Windows.Forms.RightToLeft.Yes Then
                ' Right-aligns the caption 5 px from the right edge and moves the arrow to the
                ' left; any other value only sets the base property.
                Label.Left = Me.Width - Label.Width - 5
                Label.RightToLeft = value
                Pic.Left = 4
            End If
            MyBase.RightToLeft = value
        End Set
    End Property

    ''' <summary>
    ''' Read by ResizeHeight; setting it directly updates neither the arrow image nor the height.
    ''' </summary>
    Public Expanded As Boolean = True
    Public Event ExpandCollapse()
End Class
