Imports System.IO

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub WithoutKeyStartsLoggedOut()
        ' No API key is set here, so Show leaves bot as Nothing and keeps the home panel visible.
        Main.Show()
        Assert.Null(Main.bot)
        Assert.True(Main.pnlHome.Visible)
        Assert.Equal("Me", Main.btnProfile.Text)
        Assert.Empty(Sidebar())
    End Sub

    <Fact>
    Public Sub WithKeyListsSavedConversations()
        File.WriteAllText("conversations.json", "[{""Id"":""Dogs"",""Messages"":[{""Role"":""user"",""Content"":""Hi""}]},{""Id"":""Cats"",""Messages"":[]}]")
        Settings.ApiKey = "key"
        Main.Show()
        Assert.NotNull(Main.bot)
        ' The sidebar lists the saved conversations in file order, including Cats, which has no
        ' messages.
        Assert.Equal({"Dogs", "Cats"}, Sidebar())
        ' Each saved message is loaded into the conversation with the matching Id.
        Assert.Equal("Hi", Main.bot.GetConversation("Dogs").Messages.Single().Content)
    End Sub
End Class
