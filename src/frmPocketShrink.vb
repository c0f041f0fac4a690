Imports System.Threading
Imports System.IO
Imports Microsoft.WindowsCE.Forms
Public Class frmPocketShrink

    Public Shared Sub Main()
        Application.Run(New frmPocketShrink())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '*******************************************************
    '* Application Path to ensure proper loading of files *
    '*******************************************************
    Friend Shared g_strApplicationPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    '***************************************************************
    '* These vectors hold the default grammers and default replies *
    '***************************************************************
    Friend Shared g_DefaultReplies As ArrayList = New ArrayList()
    Friend Shared g_DefaultGrammers As ArrayList = New ArrayList()
    Friend Shared g_DefaultSubjects As ArrayList = New ArrayList()

    Friend Shared blnResponding As Boolean = False

    Private Sub frmPocketShrink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set background high lite color to yellow
        Panel1.BackColor = Color.FromArgb(254, 254, 62)
        ' Seeds Rnd from the timer so reply choices differ between runs.
        Randomize()

        'load dialect
        Load_Dialect()
        ' When the soft keyboard is up, the input row sits 25 pixels above it. Otherwise it stays
        ' at its designer position of 248.
        txtInput.Top = IIf(InputPanel1.Enabled, InputPanel1.Bounds.Top - txtInput.Height - 25, 248)
        picTalkButton.Top = IIf(InputPanel1.Enabled, InputPanel1.Bounds.Top - txtInput.Height - 25, 248)
        'do form updates
        Me.Refresh()

        'start conversation
        Respond("Hello, I am Dr. Cranium.  What would like to talk about today?")

        'put focus back to txtbox
        txtInput.Focus()

    End Sub

    Private Sub InputPanel1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel1.EnabledChanged
        picTalkButton.Top = IIf(InputPanel1.Enabled, InputPanel1.Bounds.Top - txtInput.Height - 25, 248)
        ' The text box follows the button so the two stay on one row.
        txtInput.Top = IIf(InputPanel1.Enabled, picTalkButton.Top, 248)
        txtInput.Refresh()
        picTalkButton.Refresh()
    End Sub

    Private Sub picTalkButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTalkButton.MouseDown
        ' The trailing space lets subjects, which are stored with a trailing space, match at the
        ' very end of the input.
        Dim strInput As String = txtInput.Text & " "
        Dim item As ConversationItem

        Dim intLocaleOfSubject As Integer
        Dim strResponseString As String
        Dim intPositionOfPercent As Integer

        txtInput.Text = ""

        '*************************************************************
        '* walk thru all nodes to see if a detection pattern is mached *
        '* if so construct a response to user                         *
        '*************************************************************
        For Each item In g_DefaultSubjects
            ' Subjects are tried before grammars, and the first match in file order wins.
            intLocaleOfSubject = InStr(strInput, item.Subject, CompareMethod.Text)
            If intLocaleOfSubject > 0 Then
                'pick a signature of response
                strResponseString = item.Response.Item(Int(Rnd() * item.Response.Count))
                intPositionOfPercent = InStr(strResponseString, "%")
                If intPositionOfPercent > 0 Then
                    ' Only a "%" preceded by a space is replaced, with the input that follows the
                    ' subject. Example: subject "mother " in "my mother hates me " is found at 4,
                    ' so Substring(4 - 1 + 7) gives "hates me ".
                    strResponseString = Replace(strResponseString, " %", " " & strInput.Substring(intLocaleOfSubject - 1 + item.Subject.Length))
                End If
                Respond(strResponseString)
                Return
            End If
        Next

        Dim intLocaleOfGrammer As Integer
        Dim strSubjectRemaining As String
        For Each item In g_DefaultGrammers
            intLocaleOfGrammer = InStr(strInput, item.Subject, CompareMethod.Text)
            If intLocaleOfGrammer > 0 Then

                'prepare responce asking about whatever follows after grammer phrase
                strResponseString = item.Response.Item(Int(Rnd() * item.Response.Count))
                ' This is the input after the grammar phrase, including the space appended to the
                ' input.
                strSubjectRemaining = strInput.Substring(intLocaleOfGrammer - 1 + item.Subject.Length)

                ' Example: response "Why do you say you " plus remainder "am sad " gives "Why do
                ' you say you am sad, how does that make you feel?".
                strResponseString = Trim(strResponseString & strSubjectRemaining) & ", how does that make you feel?"

                'check to see if responce contains subjects.. if so don't use it
                Dim itemSubject As ConversationItem
                For Each itemSubject In g_DefaultGrammers
                    If InStr(strSubjectRemaining, item.Subject, CompareMethod.Text) > 0 Then
                        OutputStockPhrase()
                        Return
                    End If
                Next

                Respond(strResponseString)
                Return
            End If
        Next

        OutputStockPhrase()

    End Sub

    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress
        Dim intAsciCode As Short = Asc(e.KeyChar)
        Select Case intAsciCode
            Case 13 'enter key
                ' The handler never reads its event args, so passing Nothing is enough.
                Me.picTalkButton_MouseDown(picTalkButton, Nothing)
            ' This range also lets through the six symbols between "Z" and "a". Digits and other
            ' punctuation are dropped.
            Case 65 To 122 'alpha
            Case 39 'apostrophe
            Case 32 'space
            Case 8 'backspace
            Case Else
                intAsciCode = 0
        End Select
        If intAsciCode = 0 Then
            e.Handled = True
        End If
    End Sub

    Friend Shared intGramCount As Integer
    Friend Shared intMatchCount As Integer
    ' Loads the default dialect from the PocketShrink.txt file
    ' located in the directory where the program is ran from.
    '***********************************************************
    '* Modified registry entries to load dialect from text file*
    '* much easier to maintain and update than registry entries*
    '***********************************************************
    Friend Shared Sub Load_Dialect()
        Dim oINI As New IniFile(g_strApplicationPath & "\PocketShrink.txt")
        Dim intIndex As Integer

        'load generic responces
        g_DefaultReplies = LoadResponse("DefaultReplies", oINI)

        'load subjects to match
        intGramCount = oINI.ReadInteger("DefaultGrammers", "Count", 0)
        Dim ci As ConversationItem
        ' Keys are numbered from 1. A missing Count reads as 0 and loads nothing.
        For intIndex = 1 To intGramCount
            ci = New ConversationItem()
            'load matching phrase
            ci.Subject = Trim(oINI.ReadString("DefaultGrammers", CStr(intIndex))) & " "

            'load responces for grammer
            ci.Response = LoadResponse("DefaultGrammers:" & intIndex, oINI)

            ' The lists are shared and only appended to, so loading twice would duplicate every
            ' entry.
            g_DefaultGrammers.Add(ci)
        Next

        'load subjects to match
        intMatchCount = oINI.ReadInteger("DefaultSubjects", "Count", 0)
        Dim ciSubject As ConversationItem
        For intIndex = 1 To intMatchCount
            ciSubject = New ConversationItem()
            'load matching phrase
            ciSubject.Subject = Trim(oINI.ReadString("DefaultSubjects", CStr(intIndex))) & " "

            'load responces for grammer
            ciSubject.Response = LoadResponse("DefaultSubjects:" & intIndex, oINI)

            g_DefaultSubjects.Add(ciSubject)
        Next

        oINI = Nothing
    End Sub

    '********************************************************
    '* helper method for retrieving responces from ini file *
    '* will add " " to end of response phrases              *
    '********************************************************
    Friend Shared Function LoadResponse(ByVal strSectionName As String, ByVal oINI As IniFile) As ArrayList
        Dim arrListReturn As ArrayList = New ArrayList()
        Dim intCount As Integer = oINI.ReadInteger(strSectionName, "Count", 0)
        For intIndex As Integer = 1 To intCount
            ' Every response ends with a space, so Split in Respond yields a final empty word and
            ' one extra animation cycle.
            arrListReturn.Add(Trim(oINI.ReadString(strSectionName, CStr(intIndex))) & " ")
        Next
        LoadResponse = arrListReturn
    End Function

    '****************************************************
    '* Try to display a stock phrase if user or the     *
    '* computer doesn't know what to say at any one time.*
    '* These responces are located in the DefaultReplies *
    '* section of the dialect file and can be modified.  *
    '****************************************************
    Public Sub OutputStockPhrase()
        ' Throws if DefaultReplies is empty.
        Respond(g_DefaultReplies(Int(Rnd() * g_DefaultReplies.Count)))
    End Sub

    '****************************************
    '* Response to user input by a text file. *
    '****************************************
    Public Sub Respond(ByVal strRespond As String)
        '*************************
        '* animate talking heads *
        '*************************
        blnResponding = True
        lblOutput.Text = ""

        Dim varText As String
        ' Split always returns at least one element, so strWords(0) exists even for an empty
        ' string.
        Dim strWords() As String = Split(strRespond, " ")

        'always capitalize the first word
        If strWords(0).Length > 1 Then
            strWords(0) = strWords(0).Substring(0, 1).ToUpper() & strWords(0).Substring(1)
        Else
            strWords(0) = strWords(0).ToUpper()
        End If

        For Each varText In strWords
            Speak()
            ' Each word is prefixed with a space, so the label text starts with one.
            lblOutput.Text = lblOutput.Text & " " & varText
            lblOutput.Refresh()
            ' The reply runs on the UI thread, so input is not processed until every word has been
            ' shown.
            Thread.Sleep(50)
        Next
        blnResponding = False
    End Sub

    Public Sub Speak()
        Dim imgFrame As System.Drawing.Image
        Dim imlTalk As ImageList = Nothing

        ' Int(4 * Rnd() + 1) yields 1 through 4, so imlTalk is never left as Nothing.
        Select Case CInt(Int(4 * Rnd() + 1))
            Case 1
                imlTalk = imglTalk1
            Case 2
                imlTalk = imglTalk2
            Case 3
                imlTalk = imglTalk3
            Case 4
                imlTalk = imglTalk4
        End Select

        ' Frames play as fast as Refresh allows, and the head keeps the last frame shown.
        For Each imgFrame In imlTalk.Images
            picHead.Image = imgFrame
            picHead.Refresh()
        Next

    End Sub

End Class

#Region " ConversationItem Class "

'***************************************************
'* A class to represent a response item.  Contains *
'* The signature phrase, and all response string's *
'***************************************************
Public Class ConversationItem
    Friend Subject As String = ""
    Friend Response As New ArrayList()
End Class

#End Region
