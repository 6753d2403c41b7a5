Imports System.IO

Public Class SidebarTests
    Inherits ProgramTest

    Public Sub New()
        ' Dogs holds one user message and Cats holds none, so the tests can tell loaded messages
        ' apart from empty conversations.
        File.WriteAllText("conversations.json", "[{""Id"":""Dogs"",""Messages"":[{""Role"":""user"",""Content"":""Woof?""}]},{""Id"":""Cats"",""Messages"":[]}]")
        ' With a key set, Main builds its bot on Show and fills the sidebar from the file written
        ' above.
        Settings.ApiKey = "key"
        Main.Show()
    End Sub

    ''' <summary>
    ''' Returns the sidebar button at a position; the order follows the sidebar, which starts as
    ''' Dogs, Cats.
    ''' </summary>
    Private Shared Function Button(index As Integer) As PushButtonEx
        Return CType(Main.flowConversations.Controls(index), PushButtonEx)
    End Function

    <Fact>
    Public Sub NewConversationsGetUniqueNames()
        Main.btnNewConvo.PerformClick()
        Main.btnNewConvo.PerformClick()
        Main.btnNewConvo.PerformClick()

        ' Each repeated default name gets the next counter: "New Conversation", then "(1)", then
        ' "(2)", appended after the loaded ones.
        Assert.Equal({"Dogs", "Cats", "New Conversation", "New Conversation (1)", "New Conversation (2)"}, Main.bot.Conversations.Select(Function(c) c.Id))
        Assert.Equal("New Conversation (2)", Button(4).DisplayText)
        Assert.True(Button(4).IsSelected)
    End Sub

    <Fact>
    Public Sub ClickLoadsTheConversation()
        ' Shows a conversation first, so its chat controls can be checked once another
        ' conversation replaces them.
        Ask("test")
        Dim shown = Main.ChatBox1.Controls.Cast(Of Control).ToList()
        Click(Button(0))
        Assert.False(Main.pnlHome.Visible)
        Assert.Equal({"Woof?"}, Bubbles())
        ' The controls of the previous conversation must be disposed, not just hidden.
        Assert.All(shown, Sub(c) Assert.True(c.IsDisposed))
    End Sub

    <Fact>
    Public Sub RenameKeepsWithEnterOrConfirmAndCancelsWithEscape()
        ClickSubItem(Button(0), 1)
        Button(0).txtEdit.Text = "Pets"
        Press(Button(0).txtEdit, Keys.Enter)
        ClickSubItem(Button(1), 1)
        Button(1).txtEdit.Text = "Kittens"
        ' Sub-item 3 confirms the edit in the same way that Enter does.
        ClickSubItem(Button(1), 3)
        ClickSubItem(Button(0), 1)
        Button(0).txtEdit.Text = "Nothing"
        ' Escape drops "Nothing", so Dogs stays "Pets".
        Press(Button(0).txtEdit, Keys.Escape)

        Assert.Equal({"Pets", "Kittens"}, Sidebar())
        Assert.Equal({"Pets", "Kittens"}, Main.bot.Conversations.Select(Function(c) c.Id))
        ' The renamed conversation keeps its message under the new Id.
        Assert.Equal("Woof?", Main.bot.GetConversation("Pets").Messages.Single().Content)
    End Sub

    <Fact>
    Public Sub UntitledConversationsShowTheirNameAfterRenameOrCancel()
        Click(Main.btnClear)
        ' Sub-item 1 confirms the clear, so the sidebar starts empty and the three new buttons are
        ' all untitled.
        ClickSubItem(Main.btnClear, 1)
        Main.btnNewConvo.PerformClick()
        Main.btnNewConvo.PerformClick()
        Main.btnNewConvo.PerformClick()
        ClickSubItem(Button(0), 1)
        Button(0).txtEdit.Text = "Art"
        ' Sub-item 2 cancels the edit, which leaves "Art" unsaved.
        ClickSubItem(Button(0), 2)
        ClickSubItem(Button(1), 1)
        Button(1).txtEdit.Text = "Math"
        Press(Button(1).txtEdit, Keys.Enter)
        ClickSubItem(Button(2), 1)
        Button(2).txtEdit.Text = "Music"
        ' Clicking another button while Music is still being edited discards that edit.
        Click(Button(0))

        Assert.Equal({"New Conversation", "Math", "New Conversation (2)"},
                     Main.flowConversations.Controls.Cast(Of PushButtonEx).Select(Function(b) If(String.IsNullOrEmpty(b.DisplayText), b.Text, b.DisplayText)))
    End Sub

    <Fact>
    Public Sub DeleteAsksForATitledConversationOnlyAndKeepsTheSelection()
        Main.btnNewConvo.PerformClick()
        Main.btnNewConvo.PerformClick()
        Main.btnNewConvo.PerformClick()
        ' Selects "New Conversation (1)" to check that the selection survives the deletions below.
        Click(Button(3))
        ClickSubItem(Button(0), 0)
        Assert.Equal("Delete 'Dogs'?", Button(0).DisplayText)
        ClickSubItem(Button(0), 2)
        ' Sub-item 2 cancels the prompt, so nothing is removed.
        Assert.Equal({"Dogs", "Cats", "", "", ""}, Sidebar())
        ClickSubItem(Button(0), 0)
        ClickSubItem(Button(0), 3)
        Assert.Equal({"Cats", "", "", ""}, Sidebar())

        ' An untitled conversation is removed at once, with no prompt.
        ClickSubItem(Button(1), 0)
        Assert.Equal({"Cats", "", ""}, Sidebar())
        Assert.Equal({"Cats", "New Conversation (1)", "New Conversation (2)"}, Main.bot.Conversations.Select(Function(c) c.Id))
        ' The selection follows "New Conversation (1)", which is now at index 1.
        Assert.Equal({False, True, False}, Main.flowConversations.Controls.Cast(Of PushButtonEx).Select(Function(b) b.IsSelected))
    End Sub

    <Fact>
    Public Sub ClearConversationsAsksFirst()
        Click(Main.btnClear)
        Assert.Equal("Confirm Clear", Main.btnClear.DisplayText)
        ' Sub-item 0 cancels the clear, so both conversations stay.
        ClickSubItem(Main.btnClear, 0)
        Assert.Equal(2, Sidebar().Count)
        ClickSubItem(Button(1), 0)
        Click(Main.btnClear)
        ClickSubItem(Main.btnClear, 1)
        Assert.Empty(Sidebar())
        Assert.Empty(Main.bot.Conversations)

        Main.btnNewConvo.PerformClick()
        ' Once everything is cleared, default naming starts again without a counter.
        Assert.Equal("New Conversation", Button(0).DisplayText)
    End Sub

    <Fact>
    Public Sub ClosingSavesConversationsWithMessagesInSidebarOrder()
        Main.btnNewConvo.PerformClick()
        ClickSubItem(Button(0), 1)
        Button(0).txtEdit.Text = "Pets"
        Press(Button(0).txtEdit, Keys.Enter)
        Main.Close()

        Dim saved = Newtonsoft.Json.Linq.JArray.Parse(File.ReadAllText("conversations.json"))
        ' Cats has no messages and is not saved, while the new conversation is kept in sidebar
        ' order.
        Assert.Equal({"Pets", "New Conversation"}, saved.Select(Function(c) CStr(c("Id"))))
        ' A new conversation is saved with a system message first.
        Assert.Equal("system", CStr(saved(1)("Messages")(0)("Role")))
    End Sub
End Class
