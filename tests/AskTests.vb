Imports System.IO

Public Class AskTests
    Inherits ProgramTest

    ''' <summary>
    ''' Reply expected when Settings.ApiKey was never assigned, since ProgramTest.Dispose resets
    ''' every setting before the next test.
    ''' </summary>
    Private Const NoKey = "Sorry, there was a problem with your API key. See the administrator to fix this problem."

    <Fact>
    Public Sub WithoutKeyShowsTheKeyProblem()
        Main.Show()
        Ask("hello")
        ' The prompt bubble comes first, then the refusal in its own bubble.
        Assert.Equal({"hello", NoKey}, Bubbles())
    End Sub

    <Fact>
    Public Sub TestPromptGetsTheCannedReplyAndStartsNoConversation()
        Settings.ApiKey = "key"
        Main.Show()
        Ask("test")
        Assert.Equal({"test", "This is a test that did not get processed"}, Bubbles())
        ' The canned reply for "test" must not add a conversation button to the sidebar.
        Assert.Empty(Sidebar())
    End Sub

    <Fact>
    Public Sub ListedWordBlocksThePrompt()
        Settings.Bad_words.Add("darn")
        Main.Show()
        Ask("Darn it")
        ' Censor ignores case, so "Darn" matches the listed "darn", and the blocked prompt gets no
        ' bubble of its own.
        Assert.Equal({"Sorry, can't use that language"}, Bubbles())
    End Sub

    <Fact>
    Public Sub UpAndDownWalkThroughSentPrompts()
        Main.Show()
        Ask("one")
        Ask("two")
        Dim seen As New List(Of String)
        For Each key In {Keys.Down, Keys.Down, Keys.Down, Keys.Down, Keys.Up}
            Press(Main.txtAsk, key)
            seen.Add(Main.txtAsk.Text)
        Next
        ' Traced: the first Down shows the newest prompt, "two", and the next shows "one". Going
        ' past the oldest clears the box, and the Down after that wraps back to "two". Up from
        ' "two" clears it again.
        Assert.Equal({"two", "one", "", "two", ""}, seen)
    End Sub

    <Fact>
    Public Sub ChatLogFollowsItsSwitchAndFile()
        Settings.ApiKey = "key"
        Settings.ChatLogPath = "talk.log"
        Main.Show()
        Ask("test")
        ' Logging is switched off after the first exchange, so only "test" and its canned reply
        ' may reach the file.
        Settings.ChatLogging = False
        Ask("quiet")

        Dim lines = File.ReadAllLines("talk.log")
        Assert.Equal(2, lines.Length)
        Assert.EndsWith("] test", lines(0))
        Assert.EndsWith("] This is a test that did not get processed", lines(1))
        ' With ChatLogPath set, the default chat_log.txt must never be created.
        Assert.False(File.Exists("chat_log.txt"))
    End Sub

    <Fact>
    Public Sub WaitingDotsGiveWayToTheNextText()
        Main.Show()
        Ask("hello")
        Dim bubble = Main.ChatBox1.Controls.Cast(Of ChatBoxMessage).Last()
        ' The bubble starts at three dots; the waits expect it to go to two and back to three,
        ' each within WaitFor's ten seconds.
        bubble.Message = ". . . "
        Assert.True(WaitFor(Function() bubble.Message = ". . "))
        Assert.True(WaitFor(Function() bubble.Message = ". . . "))
        bubble.Message = "Here it is"
        Assert.Equal("Here it is", bubble.Message)
    End Sub

    <Fact>
    Public Sub CopyButtonCopiesTheMessage()
        Main.Show()
        Ask("copy me")
        ' The first bubble holds the user's prompt. Raise calls OnClick directly, so no real mouse
        ' input is needed.
        Raise(Main.ChatBox1.Controls.Cast(Of ChatBoxMessage).First().PushButtonExtra1, "OnClick", EventArgs.Empty)
        Assert.Equal("copy me", Clipboard.GetText())
    End Sub
End Class
