Imports UCClient

''' <summary>
''' The members that every control and the dialog share: error reports, translation, help, text
''' helpers, pictures and the actions handed to the host program.
''' </summary>
Public Module modGlobal

    ''' <summary>
    ''' The current translator; Nothing until the host sets one.
    ''' </summary>
    Public gTranslate As Translator = Nothing

    ''' <summary>
    ''' Raised by RaiseAction; the host program handles it.
    ''' </summary>
    Public Event Action(ByVal sAction As String, ByVal xValues As dbPacket)

    Public Sub RaiseAction(ByVal sAction As String, ByVal xValues As dbPacket)
        RaiseEvent Action(sAction, xValues)
    End Sub

    ''' <summary>
    ''' Reports an error that a handler caught, on stderr. Never throws.
    ''' </summary>
    Public Sub DealError(ByVal sMessage As String)
        On Error Resume Next
        Console.Error.WriteLine(sMessage)
    End Sub

    ''' <summary>
    ''' The text through the current translator; unchanged when there is none or it has no
    ''' translation, and "" for Nothing.
    ''' </summary>
    Public Function QT(ByVal sText As String, ByVal bFlag As Boolean, ByVal sParam1 As String, ByVal sParam2 As String) As String
        If gTranslate Is Nothing Then Return sText & ""
        Return gTranslate.Translate(sText)
    End Function

    Public Sub Translate(ByVal frm As Form)
        If gTranslate IsNot Nothing Then gTranslate.TranslateComponent(frm)
    End Sub

    ''' <summary>
    ''' Ties F1 on the form to topic iHelpId of the program's help file, named as the program with
    ''' the extension chm.
    ''' </summary>
    Public Sub ShowHelp(ByVal frm As Form, ByVal iHelpId As Integer)
        Dim Provider As New HelpProvider
        Provider.HelpNamespace = IO.Path.ChangeExtension(Application.ExecutablePath, "chm")
        Provider.SetHelpNavigator(frm, HelpNavigator.TopicId)
        Provider.SetHelpKeyword(frm, CStr(iHelpId))
    End Sub

    Public Function IsTrue(ByVal oValue As Object) As Boolean
        Select Case UCase(oValue & "")
            Case "1", "-1", "TRUE", "YES"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Proper case: "RINGING" gives "Ringing"; "" for Nothing.
    ''' </summary>
    Public Function Proper(ByVal sText As String, ByVal bFlag As Boolean) As String
        Return StrConv(sText & "", VbStrConv.ProperCase)
    End Function

    ''' <summary>
    ''' The picture of an entity's state: Direction and Availability pictures are named after their
    ''' type, those of every entity type "State", so "RINGING" is StateRinging and a Direction of
    ''' "INBOUND" is DirectionInbound. A value with no picture shows Blank1. The placeholders come
    ''' in one size only, so iSize is not used.
    ''' </summary>
    Public Function EntityPicture(ByVal sType As String, ByVal sState As String, ByVal iSize As Integer) As Image
        Dim sPrefix As String = "State"
        If sType = "Direction" Or sType = "Availability" Then sPrefix = sType
        Dim Picture As Image = Resources.GetPicture(sPrefix & Proper(sState, False))
        If Picture Is Nothing Then Picture = My.Resources.Blank1
        Return Picture
    End Function

End Module

Public Enum PresenceStyles
    SingleLine
    Status
    ContactName
    Department
    SkillGroup
End Enum

Public Enum Alignments
    LeftAligned
End Enum

''' <summary>
''' Translates texts from the translations that the host gives it.
''' </summary>
Public Class Translator
    Public RightToLeft As RightToLeft = RightToLeft.No
    Public ReadOnly Translations As New Dictionary(Of String, String)

    Public Function Translate(ByVal sText As String) As String
        If sText IsNot Nothing AndAlso Translations.ContainsKey(sText) Then Return Translations(sText)
        Return sText & ""
    End Function

    ''' <summary>
    ''' Translates the Text of a control and of all its children.
    ''' </summary>
    Public Sub TranslateComponent(ByVal ctl As Control)
        ctl.Text = Translate(ctl.Text)
        For Each Child As Control In ctl.Controls
            TranslateComponent(Child)
        Next
    End Sub
End Class

''' <summary>
''' The project's pictures by name, for an action's Picture field.
''' </summary>
Public Class Resources
    Public Shared Function GetPicture(ByVal sName As String) As Image
        Return TryCast(My.Resources.ResourceManager.GetObject(sName & ""), Image)
    End Function
End Class

Public Class libBranding
    Public Shared Function GetBrandingImage(ByVal sName As String) As Image
        Return Resources.GetPicture(sName)
    End Function
End Class

''' <summary>
''' One shared UI timer that calls every attached handler four times a second, with the quarter
''' 0, 1, 2, 3, 0, ...
''' </summary>
Public Class RingTimer
    Public Delegate Sub TickHandler(ByVal Quarter As Integer)

    Private Shared WithEvents m_Timer As New Timer With {.Interval = 250}
    Private Shared m_Handlers As TickHandler
    Private Shared m_Quarter As Integer = 3

    Public Shared Sub AttachEvent(ByVal Handler As TickHandler)
        m_Handlers = [Delegate].Combine(m_Handlers, Handler)
        m_Timer.Enabled = True
    End Sub

    Private Shared Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        m_Quarter = (m_Quarter + 1) Mod 4
        m_Handlers(m_Quarter)
    End Sub
End Class
