' Modal dialog that edits a configuration packet for either a dial entry or a recording entry. A
' caller runs one of the two Attempt functions, which fill the fields from the packet, pick labels
' by type and set the help id, then show the form and return m_Result once it closes. OK_Click
' rebuilds a packet from the fields into m_Result; any other way of closing leaves the default
' failure result.
Imports UCClient

Public Class frmDialRec

  ''' <summary>
  ''' Returned unchanged when the dialog closes without OK, whether by Cancel, the close box or a
  ''' trapped error.
  ''' </summary>
  Private m_Result As New dbResult("FAILURE", "ABORTED")
  ''' <summary>
  ''' Picks the keys OK_Click writes: "DIAL" writes Textbox and Exclude, any other value writes
  ''' Title.
  ''' </summary>
  Private m_Type As String

  ''' <summary>
  ''' Must be set before ShowDialog, because Load reads it while the form opens.
  ''' </summary>
  Private iHelpId As Integer

  Public Function AttemptConfigureDial(ByVal sCaption As String, ByVal xConfig As dbPacket) As UCClient.dbResult
    Const sPROC As String = "frmEvent.AttemptConfigureDial"
    On Error GoTo PROC_ERR

    Translate(Me)

    Me.m_Type = "DIAL"

    Me.Text = sCaption

    ' Tag keeps the raw type for the comparison below and for OK_Click to write back; Text shows
    ' the translated form.
    Me.TextBox1.Tag = xConfig.Value("Type", Nothing)
    Me.TextBox1.Text = QT(Me.TextBox1.Tag, False, "", "")

    ' UCase makes the match case-insensitive, so "internet" also gets the domain and page labels.
    If UCase(Me.TextBox1.Tag) = "INTERNET" Then
      Me.Label2.Text = QT("&Domain:", True, "", "")
      Me.Label3.Text = QT("&Page:", True, "", "")
      Me.Label4.Text = QT("&Textbox:", True, "", "")
    Else
      Me.Label2.Text = QT("&Application:", True, "", "")
      Me.Label3.Text = QT("&Form:", True, "", "")
      Me.Label4.Text = QT("&Textbox:", True, "", "")
    End If

    Me.TextBox2.Text = xConfig.Value("Application", Nothing)
    Me.TextBox3.Text = xConfig.Value("Form", Nothing)
    Me.TextBox4.Text = xConfig.Value("Textbox", Nothing)
    Me.chkExclude.Checked = IsTrue(xConfig.Value("Exclude", Nothing))
    ' The checkbox appears only when the command line contains "-beta" in any case, but its value
    ' is loaded and saved either way.
    Me.chkExclude.Visible = InStr(Command, "-beta", CompareMethod.Text) > 0

    iHelpId = 1015

    If Not gTranslate Is Nothing Then Me.RightToLeft = gTranslate.RightToLeft
    ' Layout mirrors whenever the setting is anything other than No, so Inherit also turns it on.
    If Not gTranslate Is Nothing Then Me.RightToLeftLayout = (gTranslate.RightToLeft <> RightToLeft.No)

    ' Blocks until OK or Cancel closes the form, then m_Result is returned.
    Me.ShowDialog()

PROC_EXIT:
    Return m_Result

PROC_ERR:
    ' A trapped error is reported with the procedure tag, and the result as it stands is still
    ' returned.
    DealError(Err.Description & "  @  " & sPROC)
    Resume PROC_EXIT
  End Function

  Public Function AttemptConfigureRecording(ByVal sCaption As String, ByVal xConfig As dbPacket) As UCClient.dbResult
    Const sPROC As String = "frmEvent.AttemptConfigureRecording"
    On Error GoTo PROC_ERR

    Translate(Me)

    Me.m_Type = "REC"

    Me.Text = sCaption

    Me.TextBox1.Tag = xConfig.Value("Type", Nothing)
    Me.TextBox1.Text = QT(Me.TextBox1.Tag, False, "", "")

    If UCase(Me.TextBox1.Tag) = "INTERNET" Then
      Me.Label2.Text = QT("&Domain:", True, "", "")
      Me.Label3.Text = QT("&Page:", True, "", "")
      Me.Label4.Text = QT("&Title:", True, "", "")
    Else
      Me.Label2.Text = QT("&Application:", True, "", "")
      Me.Label3.Text = QT("&Form:", True, "", "")
      Me.Label4.Text = QT("&Title:", True, "", "")
    End If

    Me.TextBox1.Tag = xConfig.Value("Type", Nothing)
    Me.TextBox1.Text = QT(Me.TextBox1.Tag, False, "", "")
    Me.TextBox2.Text = xConfig.Value("Application", Nothing)
    Me.TextBox3.Text = xConfig.Value("Form", Nothing)
    Me.TextBox4.Text = xConfig.Value("Title", Nothing)
    Me.chkExclude.Visible = False

    iHelpId = 1017

    If Not gTranslate Is Nothing Then Me.RightToLeft = gTranslate.RightToLeft
    If Not gTranslate Is Nothing Then Me.RightToLeftLayout = (gTranslate.RightToLeft <> RightToLeft.No)

    Me.ShowDialog()

PROC_EXIT:
    Return m_Result

PROC_ERR:
    DealError(Err.Description & "  @  " & sPROC)
    Resume PROC_EXIT
  End Function

  Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
    Const sPROC As String = "frmEvent.OK_Click"
    On Error GoTo PROC_ERR

    ' A new packet holds only the keys of the current mode, not other keys from the packet passed
    ' in.
    Dim xConfig As New dbPacket("Configuration")

    If Me.m_Type = "DIAL" Then
      xConfig.Value("Type", Nothing) = Me.TextBox1.Tag
      xConfig.Value("Application", Nothing) = Me.TextBox2.Text
      xConfig.Value("Form", Nothing) = Me.TextBox3.Text
      xConfig.Value("Textbox", Nothing) = Me.TextBox4.Text
      ' Stored as "1" or "0", which IsTrue reads back when the dialog next opens.
      xConfig.Value("Exclude", Nothing) = IIf(Me.chkExclude.Checked, "1", "0")
    Else
      xConfig.Value("Type", Nothing) = Me.TextBox1.Tag
      xConfig.Value("Application", Nothing) = Me.TextBox2.Text
      xConfig.Value("Form", Nothing) = Me.TextBox3.Text
      xConfig.Value("Title", Nothing) = Me.TextBox4.Text
    End If

    ' Replaces the default so the caller gets SUCCESS with the edited packet.
    m_Result = New UCClient.dbResult("SUCCESS", xConfig)
    Me.DialogResult = DialogResult.OK
    Me.Close()

PROC_EXIT:
    Exit Sub

PROC_ERR:
    DealError(Err.Description & "  @  " & sPROC)
    Resume PROC_EXIT
  End Sub

  Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
    Const sPROC As String = "frmEvent.Cancel_Click"
    On Error GoTo PROC_ERR

    ' m_Result keeps its FAILURE/ABORTED default.
    Me.DialogResult = DialogResult.Cancel
    Me.Close()

PROC_EXIT:
    Exit Sub

PROC_ERR:
    DealError(Err.Description & "  @  " & sPROC)
    Resume PROC_EXIT
  End Sub

  Private Sub frmDialRec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Const sPROC As String = "frmDialRec.Load"
    On Error GoTo PROC_ERR

    ShowHelp(Me, iHelpId)

PROC_EXIT:
    Exit Sub

PROC_ERR:
    DealError(Err.Description & "  @  " & sPROC)
    Resume PROC_EXIT
  End Sub
End Class
