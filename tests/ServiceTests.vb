Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the stand-in chat service (stubs/OpenAiStub) on a free loopback port for the class.
''' </summary>
Public Class StandInService
    Implements IDisposable

    Public Const Key = "sk-stand-in"
    Public ReadOnly BaseUrl As String
    Private ReadOnly _process As Process

    Public Sub New()
        ' Port 0 lets the system pick a free loopback port, which is released so the stub can bind
        ' it.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        BaseUrl = "http://127.0.0.1:" & port
        Dim exe = Path.Combine(Path.GetDirectoryName(GetType(StandInService).Assembly.Location), "OpenAiStub.exe")
        _process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " " & Key) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The stub prints one line once it is listening, so reading it keeps requests from
        ' arriving too early.
        _process.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The stub loops forever, so it is killed.
        _process.Kill()
    End Sub
End Class

Public Class ServiceTests
    Inherits ProgramTest
    Implements IClassFixture(Of StandInService)

    ''' <summary>
    ''' xUnit constructs the class for each test and ProgramTest.Dispose resets the settings, so
    ''' these are set again every time.
    ''' </summary>
    Public Sub New(service As StandInService)
        Settings.ApiKey = StandInService.Key
        Settings.baseUrl = service.BaseUrl
        Settings.GPTModel = "model-x"
    End Sub

    <Fact>
    Public Sub PromptStreamsTheReplyIntoANewConversation()
        Main.Show()
        AskAndWait("Hello there")

        ' The stub counts every message sent: the system message plus this prompt makes 2.
        Assert.Equal({"Hello there", "You said: Hello there (2 messages, model model-x)"}, Bubbles())
        Assert.Equal({"Hello there"}, Sidebar())
        Dim conversation = Main.bot.GetConversation("Hello there")
        Assert.Equal({"system", "user", "assistant"}, conversation.Messages.Select(Function(m) m.Role))
        Assert.Equal("You said: Hello there (2 messages, model model-x)", conversation.Messages(2).Content)
    End Sub

    <Fact>
    Public Sub SecondPromptSendsTheWholeConversation()
        Main.Show()
        AskAndWait("One")
        AskAndWait("Two")
        ' Traced: the second request carries system, "One", its reply and "Two", so the stub
        ' reports 4. Adding the question and reply brings the stored count to 5.
        Assert.Equal("You said: Two (4 messages, model model-x)", Bubbles().Last())
        Assert.Equal(5, Main.bot.GetConversation("One").Messages.Count)
    End Sub

    <Fact>
    Public Sub WrongKeyShowsTheServiceError()
        Settings.ApiKey = "sk-wrong"
        Main.Show()
        AskAndWait("Hello")
        ' AskStream returns the exception's message, and a failed request leaves only the system
        ' message.
        Assert.Equal("Response status code does not indicate success: 401 (Unauthorized).", Bubbles().Last())
        Assert.Equal({"system"}, Main.bot.GetConversation("Hello").Messages.Select(Function(m) m.Role))
    End Sub

    <Fact>
    Public Sub CensoredReplyStaysMaskedOnceComplete()
        ' With outbound restriction off the prompt is sent; the stub echoes it, and inbound
        ' censoring must mask "darn" in the finished reply.
        Settings.RestrictOutbound = False
        Settings.CensorInbound = True
        Settings.Bad_words.Add("darn")
        Main.Show()
        AskAndWait("darn it")
        Assert.Equal("You said: **** it (2 messages, model model-x)", Bubbles().Last())
    End Sub

    <Fact>
    Public Sub ConversationsComeBackAfterARestart()
        Main.Show()
        AskAndWait("Keep me")
        ' Clearing Form1 makes the next access to Main build a new form. The sidebar and messages
        ' must then come from what the first form stored.
        Main.Close()
        cgpt.My.MyProject.Forms.Form1 = Nothing

        Assert.Equal({"Keep me"}, Sidebar())
        Assert.Equal({"system", "user", "assistant"}, Main.bot.GetConversation("Keep me").Messages.Select(Function(m) m.Role))
        Click(Main.flowConversations.Controls(0))
        ' Opening the conversation shows the prompt and reply, but not the system message.
        Assert.Equal({"Keep me", "You said: Keep me (2 messages, model model-x)"}, Bubbles())
    End Sub
End Class
