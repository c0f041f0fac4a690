Imports System.IO
Imports System.Reflection

'One test a job of ../shared/JOBS.md, through the form as Sub Main starts it.
Public Class JobTests
    'the dialect lists are Shared and only appended to, so one form is shown, and loads the
    'shipped PocketShrink.txt, for the whole run
    Private Shared ReadOnly frm As frmPocketShrink = ShowForm()
    ''' <summary>
    ''' Keeps the label text read just after the form first shows, since later replies overwrite
    ''' lblOutput.
    ''' </summary>
    Private Shared strGreeting As String

    Private Shared Function ShowForm() As frmPocketShrink
        ShowForm = New frmPocketShrink()
        ShowForm.Show()
        strGreeting = ShowForm.lblOutput.Text
    End Function

    'raises a control's event as the user's click or key does, so that the form's handler runs
    Private Shared Sub Raise(ByVal ctl As Control, ByVal strMethod As String, ByVal e As EventArgs)
        ' Invokes Control's protected On-method of that name, so the form's handler runs as for a
        ' real click or key; handler exceptions arrive wrapped in a TargetInvocationException.
        GetType(Control).GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {e})
    End Sub

    ''' <summary>
    ''' Fills the box, presses the talk button and returns the reply without the label's leading
    ''' space.
    ''' </summary>
    Private Shared Function Send(ByVal strInput As String) As String
        frm.txtInput.Text = strInput
        Raise(frm.picTalkButton, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Return Trim(frm.lblOutput.Text)
    End Function

    Private Shared ReadOnly StockReplies() As String = {"Please go on.", "Tell me more about that.", "I see. And what does that suggest to you?", "How long have you felt this way?", "Let us talk about you for a while."}

    <Fact>
    Public Sub StartGreetsAndLoadsTheDialect()
        Assert.Equal("Pocket Shrink", frm.Text)
        Assert.Equal(" Hello, I am Dr. Cranium.  What would like to talk about today?", strGreeting)
        ' These counts hold because the shipped dialect is loaded once per run into Shared lists
        ' that only grow.
        Assert.Equal(5, frmPocketShrink.g_DefaultReplies.Count)
        Assert.Equal(3, frmPocketShrink.g_DefaultGrammers.Count)
        Assert.Equal(3, frmPocketShrink.g_DefaultSubjects.Count)
    End Sub

    <Fact>
    Public Sub SubjectReplyCarriesTheRestAndFirstSubjectInFileOrderWins()
        ' The input after the subject word is carried into the reply, so "my mother hates me" ends
        ' in "hates me".
        Assert.Contains(Send("my mother hates me"), {"Why do you think your mother hates me", "How do you feel when your mother hates me", "Does anyone else in your family hates me"})
        'dream comes first in the sentence and "I feel" is a grammar phrase, but mother is the first subject in the file
        Assert.Contains(Send("I feel my dream is about my mother leaving"), {"Why do you think your mother leaving", "How do you feel when your mother leaving", "Does anyone else in your family leaving"})
    End Sub

    <Fact>
    Public Sub GrammarReplyAsksAboutTheRestUnlessItHoldsThePhraseAgain()
        Assert.Contains(Send("I am sad"), {"Why do you say you are sad, how does that make you feel?", "How long have you been sad, how does that make you feel?", "Do you enjoy being sad, how does that make you feel?"})
        Assert.Contains(Send("I am sad because I am alone"), StockReplies)
    End Sub

    <Fact>
    Public Sub StockReplyWhenNothingMatchesOrTheInputIsEmpty()
        Assert.Contains(Send("hello"), StockReplies)
        Assert.Contains(Send(""), StockReplies)
    End Sub

    <Fact>
    Public Sub EnterSendsAndClearsTheBoxAndOnlyLettersApostropheSpaceAndBackspacePass()
        Dim e As KeyPressEventArgs
        ' Letters, apostrophe, space and backspace (Chr 8) pass with Handled False; the digit and
        ' punctuation are marked Handled and dropped.
        For Each chrKey As Char In "a'Z " & Chr(8) & "7!."
            e = New KeyPressEventArgs(chrKey)
            Raise(frm.txtInput, "OnKeyPress", e)
            Assert.Equal("7!.".Contains(chrKey), e.Handled)
        Next
        frm.txtInput.Text = "my father left"
        ' Chr(13) is Enter, which sends the text like the talk button and then empties the box.
        Raise(frm.txtInput, "OnKeyPress", New KeyPressEventArgs(Chr(13)))
        Assert.Equal("", frm.txtInput.Text)
        Assert.Contains(Trim(frm.lblOutput.Text), {"What makes you say your father left", "Was your father strict with you?"})
    End Sub

    <Fact>
    Public Sub InputRowMovesAboveTheSoftKeyboardAndBack()
        frm.InputPanel1.Enabled = True
        ' The panel's top minus the box height minus 25, so a 20-pixel box would sit at 188 - 20 -
        ' 25 = 143.
        Dim intTop As Integer = frm.InputPanel1.Bounds.Top - frm.txtInput.Height - 25
        Assert.Equal(intTop, frm.txtInput.Top)
        Assert.Equal(intTop, frm.picTalkButton.Top)
        frm.InputPanel1.Enabled = False
        Assert.Equal(248, frm.txtInput.Top)
        Assert.Equal(248, frm.picTalkButton.Top)
    End Sub

    <Fact>
    Public Sub TalkingHeadAnimatesAndTheFirstWordIsCapitalized()
        Dim imgBefore As System.Drawing.Image = frm.picHead.Image
        frm.Respond("why not")
        ' Respond prefixes a space and capitalizes the first letter.
        Assert.Equal(" Why not", frm.lblOutput.Text)
        Assert.NotSame(imgBefore, frm.picHead.Image)
        frm.Respond("i see")
        Assert.Equal(" I see", frm.lblOutput.Text)
    End Sub

    <Fact>
    Public Sub EditedDialectIsReadAndAMissingCountReadsAsZero()
        Dim strFile As String = Path.GetTempFileName()
        File.WriteAllText(strFile, "[DefaultReplies]" & vbCrLf & "Count=2" & vbCrLf & "1=Go on." & vbCrLf & "2=  And then? " & vbCrLf & "[DefaultGrammers:1]" & vbCrLf & "1=no count")
        Dim oINI As New IniFile(strFile)
        ' Deleting at once is fine because IniFile reads every line in its constructor.
        File.Delete(strFile)
        ' IniFile trims whole lines, so the second value reads "  And then?"; LoadResponse drops
        ' leading spaces and ends each item with one space.
        Assert.Equal(New Object() {"Go on. ", "And then? "}, frmPocketShrink.LoadResponse("DefaultReplies", oINI).ToArray())
        ' A section without a Count key yields an empty list, just like the absent section below.
        Assert.Empty(frmPocketShrink.LoadResponse("DefaultGrammers:1", oINI))
        Assert.Empty(frmPocketShrink.LoadResponse("DefaultSubjects:1", oINI))
    End Sub
End Class
