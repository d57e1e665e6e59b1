' Builds a clickable button from a Picture background, a text Label and three border images. A
' click on any of these parts calls RaiseAction with the control's Tag as the action name, so the
' Tag carries the action string. Mouse handlers on all five parts swap the Picture image among the
' Silver, SilverHover and SilverClick resources for the idle, hover and pressed looks. On Load the
' border images are fetched from libBranding and the Picture and Label are moved inside Border2.
Imports UCClient.dbPacket
Public Class ctlCustomButton
    Private m_Index As Integer
    ''' <summary>
    ''' ForeColor and Text pass through to the inner Label, so the standard control properties style
    ''' the caption.
    ''' </summary>
    Public Overrides Property ForeColor As System.Drawing.Color
        Get
            Return Label.ForeColor
        End Get
        Set(value As System.Drawing.Color)
            Label.ForeColor = value
        End Set
    End Property
    Public Overrides Property Text As String
        Get
            Return Label.Text
        End Get
        Set(value As System.String)
            Label.Text = value
        End Set
    End Property

    Public Property Index As Integer
        Get
            Return m_Index
        End Get
        Set(ByVal value As Integer)
            m_Index = value
        End Set
    End Property
    Private Sub Picture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture.Click, Label.Click, Border2.Click, Border3.Click, Border1.Click
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & "  @  Picture_Click")
        Resume Next
StartHere:
        ' The action name comes only from Tag, and no packet is passed with it.
        RaiseAction(CStr(Me.Tag), Nothing)
    End Sub


    Private Sub Picture_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture.MouseDown, Label.MouseDown, Border2.MouseDown, Border3.MouseDown, Border1.MouseDown
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & "  @  Picture_MouseDown")
        Resume Next
StartHere:
        ' Pressed look while a mouse button is held on any part.
        Me.Picture.Image = My.Resources.SilverClick
    End Sub

    Private Sub Picture_Mousemove(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture.MouseMove, Label.MouseMove, Border2.MouseMove, Border3.MouseMove, Border1.MouseMove
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & "  @  Picture_Mousemove")
        Resume Next
StartHere:
        Me.Picture.Image = My.Resources.SilverHover
    End Sub

    Private Sub Picture_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture.MouseLeave, Label.MouseLeave, Border2.MouseLeave, Border3.MouseLeave, Border1.MouseLeave
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & "  @  Picture_MouseLeave")
        Resume Next
StartHere:
        ' Back to the idle image once the pointer leaves any part.
        Me.Picture.Image = My.Resources.Silver
    End Sub

    Private Sub Picture_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture.MouseUp, Label.MouseUp, Border2.MouseUp, Border3.MouseUp, Border1.MouseUp
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & "  @  Picture_MouseUp")
        Resume Next
StartHere:
        ' Returns to the hover image, not idle, because the pointer is normally still over the
        ' button after release.
        Me.Picture.Image = My.Resources.SilverHover
    End Sub


    Public Configuration As UCClient.dbPacket = Nothing
    Private Sub ctlCustomButton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        GoTo StartHere
ErrorHandler:
        DealError(Err.Description & "  @  Picture_MouseUp")
        Resume Next
StartHere:
        ' Border images come from the branding library by key, not from fixed resources.
        Border1.Image = libBranding.GetBrandingImage("silverborder1")
        Border2.Image = libBranding.GetBrandingImage("silverborder2")
        Border3.Image = libBranding.GetBrandingImage("silverborder3")
        ' Reparenting puts Picture and Label inside Border2 so they draw over its image; from here
        ' on their Location is relative to Border2.
        Picture.Parent = Border2
        Label.Parent = Border2
    End Sub
End Class
