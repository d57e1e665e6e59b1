''' <summary>
''' Drives frmDialRec as its callers do. Run handles Shown, so it acts while the dialog is open and
''' before the Attempt call returns. Dial mode must label the boxes for a web page, hide Exclude and
''' hand back the edited values with Exclude as "1". Recording mode must return a Title and no
''' Exclude. Cancel or a plain close must give FAILURE with ABORTED.
''' </summary>
Public Class DialRecTests
    ''' <summary>
    ''' Whether the Exclude box was visible while the dialog was shown.
    ''' </summary>
    Private bExcludeShown As Boolean

    ''' <summary>
    ''' Opens the dialog as its caller does; once shown, notes the Exclude box, edits the fourth box and presses the button.
    ''' </summary>
    Private Function Run(ByVal bRecording As Boolean, ByVal Config As dbPacket, ByVal sButton As String, ByRef frm As frmDialRec) As dbResult
        Dim Dialog As New frmDialRec
        frm = Dialog
        AddHandler Dialog.Shown, Sub()
                                     ' Visible is read while the dialog is open, because a child
                                     ' reads as not visible once its form is closed.
                                     bExcludeShown = Dialog.chkExclude.Visible
                                     ' The fourth box is Textbox for dialing and Title for
                                     ' recording, as the returned values show.
                                     Dialog.TextBox4.Text = "edited"
                                     If sButton = "OK" Then Dialog.OK.PerformClick()
                                     If sButton = "Cancel" Then Dialog.Cancel.PerformClick()
                                     ' An empty button name closes the dialog without OK or
                                     ' Cancel.
                                     If sButton = "" Then Dialog.Close()
                                 End Sub
        If bRecording Then Return Dialog.AttemptConfigureRecording("Record", Config)
        Return Dialog.AttemptConfigureDial("Dial", Config)
    End Function

    <Fact>
    Public Sub DialConfigurationReturnsTheEditedValues()
        Dim frm As frmDialRec = Nothing
        ' Exclude "yes" goes in and "1" comes back, so any true-like value is written back as "1".
        Dim Result = Run(False, NewPacket("Type=INTERNET", "Application=example.org", "Form=home", "Textbox=q", "Exclude=yes"), "OK", frm)
        Assert.Equal("&Domain:", frm.Label2.Text)
        Assert.Equal("&Page:", frm.Label3.Text)
        Assert.False(bExcludeShown)
        Assert.Equal("SUCCESS", Result.Result)
        Dim Values As dbPacket = Result.Value
        Assert.Equal({"INTERNET", "example.org", "home", "edited", "1"}, {"Type", "Application", "Form", "Textbox", "Exclude"}.Select(Function(k) Values.Value(k)).ToArray())
    End Sub

    <Fact>
    Public Sub RecordingConfigurationReturnsTheTitleAndNoExclude()
        Dim frm As frmDialRec = Nothing
        Dim Result = Run(True, NewPacket("Type=WINDOWS", "Application=crm.exe", "Form=Main", "Title=Call"), "OK", frm)
        Assert.Equal("&Application:", frm.Label2.Text)
        Assert.Equal("&Title:", frm.Label4.Text)
        Dim Values As dbPacket = Result.Value
        ' Exclude is Nothing, not "0": recording results carry no Exclude field at all.
        Assert.Equal({"WINDOWS", "crm.exe", "Main", "edited", Nothing}, {"Type", "Application", "Form", "Title", "Exclude"}.Select(Function(k) Values.Value(k)).ToArray())
    End Sub

    <Fact>
    Public Sub CancelOrCloseReturnsAborted()
        Dim frm As frmDialRec = Nothing
        For Each sButton As String In {"Cancel", ""}
            ' "" runs the recording dialog and "Cancel" the dial dialog, so each Attempt method is
            ' checked on one way out.
            Dim Result = Run(sButton = "", NewPacket("Type=INTERNET"), sButton, frm)
            Assert.Equal("FAILURE", Result.Result)
            Assert.Equal("ABORTED", Result.Value)
        Next
    End Sub
End Class
