Imports cgpt.ChatGPT.Net.DTO.ChatGPT

Public Class RuleTests

    <Fact>
    Public Sub CensorMatchesWholeWordsInAnyCaseAndMasksThem()
        Dim censor As New Censor(New List(Of String) From {"darn", "heck"})
        Assert.True(censor.TextContainsProfanity("Oh HECK."))
        ' The pattern is wrapped in \b, so "darned" and "checks" contain the listed words but
        ' never match.
        Assert.False(censor.TextContainsProfanity("darned checks"))
        ' Each match becomes one asterisk per character, so "Darn" and "heck" both become "****".
        Assert.Equal("**** it, what the ****!", censor.CensorText("Darn it, what the heck!"))
        Assert.Equal("darned checks", censor.CensorText("darned checks"))
        ' With an empty list no pattern is built, and TextContainsProfanity returns False for any
        ' text.
        Assert.False(New Censor(New List(Of String)).TextContainsProfanity("anything"))
    End Sub

    <Fact>
    Public Sub ConversationStoreGetsSetsRemovesAndClears()
        Dim bot As New ChatGPT.Net.ChatGpt("key", New ChatGptOptions())
        Dim first = bot.GetConversation("a")
        ' GetConversation stores the new conversation, so asking again returns the same instance.
        Assert.Same(first, bot.GetConversation("a"))
        Assert.InRange(first.Created, Now.AddMinutes(-1), Now)

        first.Id = "b"
        ' The search goes by the current Id, so renaming in place moves the lookup to "b".
        Assert.Same(first, bot.GetConversation("b"))

        Dim replacement As New ChatGptConversation With {.Id = "b"}
        bot.SetConversation("b", replacement)
        bot.SetConversation("c", New ChatGptConversation With {.Id = "c"})
        Assert.Same(replacement, bot.GetConversation("b"))
        ' SetConversation replaces "b" at its own index and appends the unknown "c", which keeps
        ' this order.
        Assert.Equal({"b", "c"}, bot.Conversations.Select(Function(c) c.Id))

        bot.RemoveConversation("b")
        Assert.Equal({"c"}, bot.Conversations.Select(Function(c) c.Id))
        bot.ClearConversations()
        Assert.Empty(bot.Conversations)
    End Sub

    <Fact>
    Public Sub UnusableBaseUrlFailsTheClient()
        ' The constructor builds "not an address/v1/chat/completions", which is not absolute, so
        ' New Uri throws.
        Assert.ThrowsAny(Of UriFormatException)(Function() New ChatGPT.Net.ChatGpt("key", New ChatGptOptions With {.BaseUrl = "not an address"}))
    End Sub

    <Fact>
    Public Sub ImageSurvivesTheStringRoundTrip()
        Dim image As New Bitmap(3, 2)
        ' One coloured pixel checks that content, not only size, survives encoding.
        image.SetPixel(2, 1, Color.Red)
        Dim text = mduHelper.GetStringFromImage(image)
        Dim back = CType(mduHelper.GetImageFromString(text), Bitmap)
        Assert.Equal(image.Size, back.Size)
        Assert.Equal(Color.Red.ToArgb(), back.GetPixel(2, 1).ToArgb())
        Assert.Null(mduHelper.GetStringFromImage(Nothing))
        ' Nothing and whitespace both give Nothing instead of throwing.
        Assert.Null(mduHelper.GetImageFromString(" "))
    End Sub
End Class
