' Runs the main chat window. It keeps a list of conversation buttons backed by conversations held
' in a ChatGPT client, sends the typed prompt, streams the reply into a chat bubble and saves
' conversations that have messages to a JSON file on close. The constructor logs in, which reloads
' that file into buttons, then applies the user's profile and style settings. Clicking or creating
' a conversation selects it through the ConvoIndex setter, which cancels any pending rename or
' delete, moves the highlight and reloads the chat box. Each button's Tag holds its conversation
' object, whose Id is the key for lookups in the client, and AskGPT holds sendLocked for a whole
' request.
Imports Newtonsoft.Json
Imports cgpt.ChatGPT.Net.DTO.ChatGPT

Public Class Form1
    ''' <summary>
    ''' Stays Nothing until Login builds it from a non-empty API key. AskGPT calls Login again while
    ''' it is still Nothing, and the clear and new-conversation handlers skip their client calls
    ''' while it is unset.
    ''' </summary>
    Friend bot As ChatGPT.Net.ChatGpt
    ''' <summary>
    ''' Built from the Bad_words setting when the form is created and rebuilt when the settings
    ''' dialog returns OK or Yes.
    ''' </summary>
    Friend wordFilter As Censor = New Censor(My.Settings.Bad_words.Cast(Of String).ToList)

    Friend useMyName As String = "Me"
    Friend useAIName As String = "ChatGPT"
    Friend useMyAvatar As Image = My.Resources.Sample_User_Icon

    ''' <summary>
    ''' The AI bubble a reply is streaming into. AskGPT sets it before the request and clears it
    ''' afterwards, and IncomingMessage creates a fresh bubble if a chunk arrives while it is
    ''' Nothing.
    ''' </summary>
    Dim currentMessage As ChatBoxMessage

    ''' <summary>
    ''' True from the start of AskGPT until each of its exits, so a second Enter or send click while
    ''' a reply is pending is ignored.
    ''' </summary>
    Dim sendLocked As Boolean = False

    ''' <summary>
    ''' Position in the prompt history kept in txtAsk.AutoCompleteCustomSource, counted from the
    ''' newest entry; -1 means no history entry is shown.
    ''' </summary>
    Private _historyIndex As Integer = -1
    ''' <summary>
    ''' Index in flowConversations of the button showing a pending rename or delete confirmation, or
    ''' -1 when none is pending. The ConvoIndex setter uses it to cancel that action.
    ''' </summary>
    Private _conversationInAction As Integer = -1
    ''' <summary>
    ''' Backing field of ConvoIndex: the index of the selected conversation button, or -1 for none.
    ''' AskGPT and the clear confirmation write it directly and so skip the setter's side effects.
    ''' </summary>
    Private _convoIndex As Integer = -1


    ''' <summary>
    ''' If no API key is set or Login fails, the form still opens, with an empty conversation list
    ''' and bot left as Nothing.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        btnProfile.SubItems.Add(New PushButtonExtra(My.Resources.ellipse_16, AddressOf Me.EditSettings))
        ' Sub-item 0 of btnClear cancels the clear prompt: it hides both sub-items and removes the
        ' "Confirm Clear" text set by btnClear_MouseClick.
        btnClear.SubItems.Add(New PushButtonExtra(My.Resources.x_16,
                                                  Sub(sender As Object, e As EventArgs)
                                                      With CType(sender, PushButtonExtra).ParentButton
                                                          .SubItems(0).Visible = False
                                                          .SubItems(1).Visible = False
                                                          .DisplayText = Nothing
                                                      End With
                                                  End Sub) With {
                .Visible = False, .ParentButton = btnClear})
        ' Sub-item 1 confirms the clear, emptying the client's conversations and the button list.
        btnClear.SubItems.Add(New PushButtonExtra(My.Resources.check_16,
                                                  Sub(sender As Object, e As EventArgs)
                                                      With CType(sender, PushButtonExtra).ParentButton
                                                          If bot IsNot Nothing Then
                                                              bot.ClearConversations()
                                                              ' ToList takes a snapshot first, because disposing a
                                                              ' control removes it from its parent's Controls and
                                                              ' would change the collection being enumerated.
                                                              For Each x In flowConversations.Controls.Cast(Of Control).ToList()
                                                                  x.dispose()
                                                              Next
                                                          End If
                                                          flowConversations.Controls.Clear()
                                                          ' Both indices are reset by field rather than
                                                          ' through ConvoIndex, whose setter would first look
                                                          ' up the button at _conversationInAction in the
                                                          ' now-empty list.
                                                          _convoIndex = -1
                                                          _conversationInAction = -1
                                                          .SubItems(0).Visible = False
                                                          .SubItems(1).Visible = False
                                                          .DisplayText = Nothing
                                                      End With
                                                  End Sub) With {
                .Visible = False, .ParentButton = btnClear})

        Login()
        RefreshUser()

    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtAsk.Focus()

    End Sub


    ''' <summary>
    ''' Each button's Tag.id is looked up in the client, and only conversations with at least one
    ''' message are kept, in list order. The relative path resolves against the current working
    ''' directory, the same path Login reads from.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim list As New List(Of ChatGptConversation)
        For Each x In flowConversations.Controls.Cast(Of PushButtonEx).Select(Function(a) bot.GetConversation(a.Tag.id))
            If x.Messages.Count <> 0 Then
                list.Add(x)
            End If
        Next
        ' The whole file is rewritten each time, so conversations deleted from the list are
        ' dropped from it.
        System.IO.File.WriteAllText("conversations.json", Newtonsoft.Json.JsonConvert.SerializeObject(list))
    End Sub
    ''' <summary>
    ''' Copies the user name, AI name and avatar from settings into the fields used for new bubbles.
    ''' It falls back to "Me", "ChatGPT" and the sample icon when a setting is empty, then reapplies
    ''' fonts and colours to the profile button, the input box and every existing bubble.
    ''' </summary>
    Private Sub RefreshUser()
        If Not String.IsNullOrEmpty(My.Settings.MyName) Then
            useMyName = My.Settings.MyName
        Else
            useMyName = "Me"
        End If
        If Not String.IsNullOrEmpty(My.Settings.AIName) Then
            useAIName = My.Settings.AIName
        Else
            useAIName = "ChatGPT"
        End If
        If Not String.IsNullOrEmpty(My.Settings.Avatar) Then
            useMyAvatar = mduHelper.GetImageFromString(My.Settings.Avatar)
        Else
            useMyAvatar = My.Resources.Sample_User_Icon
        End If

        btnProfile.Icon = useMyAvatar
        btnProfile.Text = useMyName

        ' Re-runs the bottom-bar layout by hand. Setting txtAsk.Font below raises FontChanged
        ' again when the font really changes.
        txtAsk_FontChanged(txtAsk, Nothing)

        Me.BackColor = My.Settings.BackColor

        btnProfile.Font = My.Settings.MessageFont
        btnProfile.ForeColor = My.Settings.MessageColor
        btnProfile.BackColor = My.Settings.BackColor
        txtAsk.Font = My.Settings.MessageFont

        ' The typed loop variable casts each child, so ChatBox1 is expected to hold only
        ' ChatBoxMessage controls.
        For Each c As ChatBoxMessage In ChatBox1.Controls
            c.MessageFont = My.Settings.MessageFont
            c.TimestampFont = My.Settings.TimestampFont
            c.MessageForecolor = My.Settings.MessageColor
            c.TimestampForecolor = My.Settings.TimestampColor
        Next
    End Sub


    ''' <summary>
    ''' Returns False, with the list untouched, when the key is empty or the client constructor
    ''' throws. Otherwise it replaces the conversation buttons with those read from
    ''' conversations.json and registers each conversation with the new client under its Id.
    ''' </summary>
    Private Function Login() As Boolean
        If String.IsNullOrEmpty(My.Settings.ApiKey) Then
            Return False
        Else
            Try
                bot = New ChatGPT.Net.ChatGpt(My.Settings.ApiKey, New ChatGptOptions())
            Catch
                Return False
            End Try


            ' Clearing first keeps a repeat call from AskGPT from listing the saved conversations
            ' twice.
            flowConversations.Controls.Clear()
            If System.IO.File.Exists("conversations.json") Then

                Dim list As List(Of ChatGptConversation) = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of ChatGptConversation))(System.IO.File.ReadAllText("conversations.json"))
                For Each a In list
                    Dim that As ChatGptConversation = Nothing
                    ' AddConversation hands the deserialized object back through its ByRef
                    ' parameter, and that object is what gets registered with the client.
                    flowConversations.Controls.Add(AddConversation(a, that))
                    If that IsNot Nothing Then
                        bot.SetConversation(that.Id, that)
                    End If
                Next
            End If

            Return True
        End If

    End Function
    ''' <summary>
    ''' Streaming callback passed to bot.AskStream. Each chunk is appended to currentMessage, and an
    ''' empty AI bubble is created first if none is open.
    ''' </summary>
    Private Sub IncomingMessage(s As String)
        If currentMessage Is Nothing Then
            currentMessage = ChatBox1.AddMessage(New ChatBoxMessage(useAIName, My.Resources.ChatGPT, Now,
                                        "",
                                        My.Settings.TimestampFont,
                                        My.Settings.BackColor,
                                        My.Settings.TimestampColor,
                                        My.Settings.MessageFont,
                                        My.Settings.MessageColor))
        End If
        ' Each chunk is censored on its own. AskGPT later compares the bubble with the full
        ' returned text and replaces the bubble on any difference.
        If My.Settings.CensorInbound Then
            s = wordFilter.CensorText(s)
        End If
        currentMessage.Message += s
    End Sub

    ''' <summary>
    ''' Creates a button for the client's conversation with the given ID, seeds the conversation
    ''' with a system message and returns the button's index in flowConversations.
    ''' </summary>
    Private Function NewConversation(ID As String) As Integer
        Dim that As ChatGptConversation = Nothing
        Dim x = AddConversation(bot.GetConversation(ID), that)
        ' that is the object AddConversation received, passed back through its ByRef parameter.
        that.Messages.Add(New ChatGptMessage With {.Role = "system", .Content = "Make all responses suitable for kids."})
        ' The ID is moved into DisplayText and Text is left empty. An empty Text marks an unnamed
        ' conversation, which AskGPT renames to the first prompt and Conversation_Trash deletes
        ' without asking.
        x.DisplayText = x.Text
        x.Text = ""
        flowConversations.Controls.Add(x)
        Return flowConversations.Controls.IndexOf(x)
    End Function

    ''' <summary>
    ''' Overload that reads a single conversation from a JSON file path and passes it to the main
    ''' overload.
    ''' </summary>
    Private Function AddConversation(FromConvoFile As String, Optional ByRef obj As ChatGptConversation = Nothing) As PushButtonEx
        Return AddConversation(JsonConvert.DeserializeObject(Of ChatGptConversation)(System.IO.File.ReadAllText(FromConvoFile)), obj)

    End Function
    ''' <summary>
    ''' Builds a conversation button and adds it to flowConversations itself before returning it.
    ''' </summary>
    Private Function AddConversation(from As ChatGptConversation, Optional ByRef obj As ChatGptConversation = Nothing) As PushButtonEx

        ' obj receives the same reference as from, so callers that pass a Nothing variable ByRef
        ' get the conversation back.
        obj = from

        Dim pbx As New PushButtonEx() With {
                .Text = from.Id,
                .Size = New Size(flowConversations.Width - 15, 38),
                .Icon = My.Resources.conversation_16,
                .IconSize = New Size(16, 16),
                .Margin = New Padding(0, 3, 0, 3)
            }
        ' Other handlers rely on this fixed sub-item order: 0 delete, 1 rename, 2 cancel, 3
        ' confirm. The last two start hidden and are swapped in while an action is pending.
        pbx.SubItems.Add(New PushButtonExtra(My.Resources.delete_16, AddressOf Conversation_Trash) With {
                    .HideSelection = True,
                    .ParentButton = pbx
            })
        pbx.SubItems.Add(New PushButtonExtra(My.Resources.rename_16, AddressOf Conversation_StartEdit) With {
                    .HideSelection = True,
                    .ParentButton = pbx
            })
        pbx.SubItems.Add(New PushButtonExtra(My.Resources.x_16, AddressOf Conversation_ActionDeny) With {
                    .Visible = False,
                    .ParentButton = pbx
            })
        pbx.SubItems.Add(New PushButtonExtra(My.Resources.check_16, AddressOf Conversation_ActionConfirm) With {
                    .Visible = False,
                    .ParentButton = pbx
            })

        ' Tag holds the conversation object itself. Handlers read .Tag.id through late binding to
        ' find it in the client.
        pbx.Tag = from

        AddHandler pbx.MouseClick, AddressOf Conversation_Click
        AddHandler pbx.AfterLabelEdit, AddressOf Conversation_IDEdited

        flowConversations.Controls.Add(pbx)

        ' Called directly so the new button gets the list's current width, which the fixed Size
        ' above only approximates.
        flowConversations_SizeChanged(pbx, Nothing)
        Return pbx

    End Function
    ''' <summary>
    ''' Confirm handler for the button's pending action. A rename in progress is ended with EndEdit;
    ''' otherwise the pending delete removes the conversation from the client and the button from
    ''' the list.
    ''' </summary>
    Private Sub Conversation_ActionConfirm(sender As Object, e As EventArgs)
        ' Cleared before the ConvoIndex assignment below, so the setter does not try to reset a
        ' button by an index that the removal has shifted or put out of range.
        _conversationInAction = -1
        With sender.parentbutton
            If .inedit Then
                .EndEdit()
                .displaytext = Nothing
            Else
                bot.RemoveConversation(.Tag.id)
                Dim removed = flowConversations.Controls.IndexOf(sender.parentbutton)
                flowConversations.Controls.Remove(sender.parentbutton)
                ' Reassigning the property reruns the setter after the removal, one lower when the
                ' removed button was above the selection so that it stays selected. It
                ' clears the selection of the old index if still in range, clamps to the new count
                ' and reloads the chat box. With three conversations and index 2 selected,
                ' removing one leaves a count of 2, so the index becomes 1; removing the last one
                ' leaves -1 and an empty chat box.
                ConvoIndex = If(removed < ConvoIndex, ConvoIndex - 1, ConvoIndex)
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Cancels a pending rename or delete. For a delete it restores the delete and rename icons and
    ''' removes the prompt text. In both cases no action is pending afterwards.
    ''' </summary>
    Private Sub Conversation_ActionDeny(sender As Object, e As EventArgs)
        With sender.parentbutton
            If .inedit Then
                .CancelEdit()
            Else
                .SubItems(0).Visible = True
                .SubItems(1).Visible = True
                .SubItems(2).Visible = False
                .SubItems(3).Visible = False
                .displaytext = Nothing
            End If
        End With
        _conversationInAction = -1

    End Sub
    ''' <summary>
    ''' Starts inline editing of the conversation name. It records which button holds the edit, so
    ''' that selecting another conversation cancels it.
    ''' </summary>
    Private Sub Conversation_StartEdit(sender As Object, e As EventArgs)
        With sender.parentbutton
            .StartEdit()
            .SubItems(0).Visible = False
            .SubItems(1).Visible = False
            .SubItems(2).Visible = True
            .SubItems(3).Visible = True
        End With
        _conversationInAction = flowConversations.Controls.IndexOf(sender.parentbutton)

    End Sub
    ''' <summary>
    ''' An unnamed conversation (empty Text) is deleted at once. A named one first shows "Delete
    ''' 'name'?" and swaps in the cancel and confirm icons, and Conversation_ActionConfirm does the
    ''' removal.
    ''' </summary>
    Private Sub Conversation_Trash(sender As Object, e As EventArgs)
        With sender.parentbutton
            If .text = "" Then
                _conversationInAction = -1
                bot.RemoveConversation(.Tag.id)
                Dim removed = flowConversations.Controls.IndexOf(sender.parentbutton)
                flowConversations.Controls.Remove(sender.parentbutton)
                ' Same assignment as in Conversation_ActionConfirm. It must follow
                ' Controls.Remove so the clamp sees the reduced count.
                ConvoIndex = If(removed < ConvoIndex, ConvoIndex - 1, ConvoIndex)
                .Dispose()
            Else
                .displaytext = "Delete '" & .text & "'?"
                .SubItems(0).Visible = False
                .SubItems(1).Visible = False
                .SubItems(2).Visible = True
                .SubItems(3).Visible = True
                _conversationInAction = flowConversations.Controls.IndexOf(sender.parentbutton)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Handles the end of a rename. A Nothing label means the edit was cancelled, and only the
    ''' icons are restored; otherwise the conversation is re-keyed in the client under the new name.
    ''' </summary>
    Private Sub Conversation_IDEdited(sender As Object, e As LabelEditEventArgs)
        If e.Label IsNot Nothing Then
            With CType(sender, PushButtonEx)

                ' The entity is fetched under the old id before RemoveConversation, then stored
                ' under the new label with its Id changed to match. For example, renaming "New
                ' Conversation" to "Trip" leaves the client holding it under "Trip" only.
                Dim entity = bot.GetConversation(.Tag.id)
                .Text = e.Label
                .DisplayText = Nothing
                bot.RemoveConversation(.Tag.id)
                entity.Id = e.Label
                bot.SetConversation(e.Label, entity)
            End With
        End If
        sender.SubItems(0).Visible = True
        sender.SubItems(1).Visible = True
        sender.SubItems(2).Visible = False
        sender.SubItems(3).Visible = False
        _conversationInAction = -1
    End Sub


    ''' <summary>
    ''' A conversation is selected by assigning this property; the getter only returns the field.
    ''' </summary>
    Private Property ConvoIndex As Integer
        Get
            Return _convoIndex
        End Get
        Set(value As Integer)

            ' Before the selection moves, a pending rename on the other button is cancelled, or
            ' its delete prompt is removed, and its normal icons come back.
            If _conversationInAction <> -1 Then
                With CType(flowConversations.Controls(_conversationInAction), PushButtonEx)
                    If .InEdit Then .CancelEdit() Else .DisplayText = Nothing
                    .SubItems(0).Visible = True
                    .SubItems(1).Visible = True
                    .SubItems(2).Visible = False
                    .SubItems(3).Visible = False
                End With
                _conversationInAction = -1

            End If

            ' The old index is checked against the current count because a removal may have left
            ' it past the end.
            If _convoIndex > -1 AndAlso _convoIndex <= flowConversations.Controls.Count - 1 Then
                CType(flowConversations.Controls(_convoIndex), PushButtonEx).IsSelected = False
            End If
            _convoIndex = value
            ' Only the upper bound is clamped. With an empty list, Count - 1 is -1, so nothing is
            ' selected and the chat box stays empty.
            If _convoIndex > flowConversations.Controls.Count - 1 Then
                _convoIndex = flowConversations.Controls.Count - 1
            End If

            If _convoIndex <> -1 Then
                CType(flowConversations.Controls(_convoIndex), PushButtonEx).IsSelected = True
            End If

            pnlHome.Visible = False
            ChatBox1.Clear()
            ' Processes pending window messages so the cleared chat box paints before the
            ' conversation is loaded into it.
            System.Windows.Forms.Application.DoEvents()
            If _convoIndex <> -1 Then
                ChatBox1.LoadConversation(bot.GetConversation(flowConversations.Controls(_convoIndex).Tag.id))
            End If
        End Set
    End Property

    ''' <summary>
    ''' IndexOf returns -1 for a control not in the list, and the setter treats that as no
    ''' selection.
    ''' </summary>
    Private Sub Conversation_Click(sender As Object, e As MouseEventArgs)
        ConvoIndex = flowConversations.Controls.IndexOf(sender)
    End Sub

    ''' <summary>
    ''' AddConversation also calls this. Each button is sized to the panel width less the
    ''' AutoScrollMargin width, with width set through late binding.
    ''' </summary>
    Private Sub flowConversations_SizeChanged(sender As Object, e As EventArgs) Handles flowConversations.SizeChanged
        For Each c In flowConversations.Controls
            c.width = flowConversations.Bounds.Width - flowConversations.AutoScrollMargin.Width
        Next
    End Sub

    ''' <summary>
    ''' Lays out the bottom bar from txtAsk's height. The order matters because later lines read
    ''' positions set by earlier ones.
    ''' </summary>
    Private Sub txtAsk_FontChanged(sender As Object, e As EventArgs) Handles txtAsk.FontChanged

        txtAsk.Top = txtAsk.Parent.DisplayRectangle.Height - txtAsk.Height + txtAsk.Margin.Vertical

        ChatBox1.Height = ChatBox1.Parent.DisplayRectangle.Height - (txtAsk.Height + txtAsk.Margin.Vertical)

        picCustomize.Height = txtAsk.Height
        picCustomize.Width = txtAsk.Height
        picCustomize.Top = txtAsk.Top
        ' picCustomize.Left must be set before txtAsk.Width, which stretches the input box up to
        ' it.
        picCustomize.Left = picCustomize.Parent.Width - picCustomize.Width - (txtAsk.Margin.Horizontal + picCustomize.Margin.Horizontal)
        txtAsk.Width = picCustomize.Left - (txtAsk.Margin.Right + picCustomize.Margin.Left)

        btnProfile.Height = txtAsk.Height
        btnProfile.Top = txtAsk.Top

        flowConversations.Height = btnProfile.Top - flowConversations.Top

        ' With txtAsk.Top 400, txtAsk.Height 30 and pnlSend.Height 20, Top becomes 400 + (15 - 10)
        ' = 405, which centres the panel in the box. Left uses txtAsk.Right, so it follows the
        ' width set above.
        pnlSend.Top = txtAsk.Top + (txtAsk.Height / 2 - pnlSend.Height / 2)
        pnlSend.Left = txtAsk.Right - pnlSend.Width - 4

    End Sub

    ''' <summary>
    ''' Keeps the menu as wide as the profile button and highlights the button while the menu is
    ''' open.
    ''' </summary>
    Private Sub pnlMenu_VisibleChanged(sender As Object, e As EventArgs) Handles pnlMenu.VisibleChanged
        pnlMenu.Width = btnProfile.Width
        btnProfile.IsSelected = pnlMenu.Visible
        If pnlMenu.Visible Then
            pnlMenu.Focus()
        End If
    End Sub
    Private Sub btnLogOut_MouseClick(sender As Object, e As MouseEventArgs) Handles btnLogOut.MouseClick


        pnlMenu.Visible = False

        ' Application.Exit raises FormClosing, so the conversations are still saved.
        Application.Exit()


    End Sub

    Private Sub btnSettings_MouseClick(sender As Object, e As MouseEventArgs) Handles btnSettings.MouseClick


        pnlMenu.Visible = False
        Using settingsDialog As New frmSettings
            Select Case settingsDialog.ShowDialog(Me)
                Case DialogResult.Yes, DialogResult.OK
                    ' The censor is rebuilt so that a changed Bad_words list applies to the next
                    ' prompt and reply.
                    wordFilter = New Censor(My.Settings.Bad_words.Cast(Of String).ToList)
            End Select
        End Using

    End Sub

    ''' <summary>
    ''' Opened from btnProfile's ellipse sub-item. Only an OK or Yes result reapplies the profile
    ''' through RefreshUser.
    ''' </summary>
    Private Sub EditSettings(sender As Object, e As MouseEventArgs)
        pnlMenu.Visible = False
        Using setupDialog As New frmSetup

            Select Case setupDialog.ShowDialog(Me)
                Case DialogResult.Yes, DialogResult.OK
                    RefreshUser()
            End Select
        End Using

    End Sub
    Private Sub btnProfile_MouseClick(sender As Object, e As MouseEventArgs) Handles btnProfile.MouseClick

        pnlMenu.Visible = Not pnlMenu.Visible

    End Sub

    ''' <summary>
    ''' Picks the first free name and selects the new conversation through ConvoIndex, which also
    ''' loads it into the chat box.
    ''' </summary>
    Private Sub btnNewConvo_Click(sender As Object, e As EventArgs) Handles btnNewConvo.Click
        If bot IsNot Nothing Then
            Dim counter = 0
            Dim test = "New Conversation"
            ' Count converts to Boolean, so the loop runs while any conversation has the candidate
            ' Id. With "New Conversation" and "New Conversation (1)" taken, the result is "New
            ' Conversation (2)".
            While bot.Conversations.Where(Function(a) a.Id = test).Count
                counter += 1
                test = "New Conversation (" & counter & ")"
            End While
            ConvoIndex = NewConversation(test)
        End If
    End Sub

    Private Sub pnlMenu_SizeChanged(sender As Object, e As EventArgs) Handles pnlMenu.SizeChanged
        For Each c In flowMenu.Controls
            CType(c, Control).Width = pnlMenu.Width - pnlMenu.Padding.Horizontal
        Next
    End Sub

    ''' <summary>
    ''' The first click only asks for confirmation. The sub-items added in the constructor carry out
    ''' or cancel the clear.
    ''' </summary>
    Private Sub btnClear_MouseClick(sender As Object, e As MouseEventArgs) Handles btnClear.MouseClick
        btnClear.DisplayText = "Confirm Clear"
        btnClear.SubItems(0).Visible = True
        btnClear.SubItems(1).Visible = True

    End Sub

    Private Sub txtAsk_TextChanged(sender As Object, e As EventArgs) Handles txtAsk.TextChanged
        ' The send panel is enabled only while the box holds text.
        pnlSend.Enabled = Not String.IsNullOrEmpty(txtAsk.Text)
    End Sub


    Private Sub txtAsk_MouseMove(sender As Object, e As MouseEventArgs) Handles txtAsk.MouseMove

        pnlSend.IsHot = True

    End Sub
    ''' <summary>
    ''' Sends the text in txtAsk and shows both sides in the chat box. It returns the reply, or an
    ''' empty string when the prompt is refused or no client can be created, and every exit resets
    ''' sendLocked.
    ''' </summary>
    Private Async Function AskGPT() As Task(Of String)
        sendLocked = True

        pnlHome.Visible = False
        Dim txt As String = txtAsk.Text

        txtAsk.Clear()

        ' Each sent prompt joins the history that Up and Down walk through in txtAsk_KeyDown.
        txtAsk.AutoCompleteCustomSource.Add(txt)
        mduHelper.WriteToLog(txt, True)

        Dim convID As String
        Dim gpt As String

        ' With RestrictOutbound on, a prompt containing a listed word is answered locally and
        ' never sent, and the user's own bubble is not added.
        If My.Settings.RestrictOutbound AndAlso wordFilter.TextContainsProfanity(txt) Then
            Dim s = "Sorry, can't use that language"
            mduHelper.WriteToLog(s, True)
            ChatBox1.AddMessage(New ChatBoxMessage(useAIName, My.Resources.ChatGPT, Now,
                                        s,
                                        My.Settings.TimestampFont,
                                        My.Settings.BackColor,
                                        My.Settings.TimestampColor,
                                        My.Settings.MessageFont,
                                        My.Settings.MessageColor))
            sendLocked = False
            Return ""
        End If

        ChatBox1.AddMessage(New ChatBoxMessage(useMyName, useMyAvatar, Now,
                                    txt,
                                    My.Settings.TimestampFont,
                                    My.Settings.BackColor,
                                    My.Settings.TimestampColor,
                                    My.Settings.MessageFont,
                                    My.Settings.MessageColor))
        ' The user's bubble is already shown. If no client exists yet, one login attempt is made,
        ' and a failure ends the request with a local message.
        If bot Is Nothing Then
            If Not Login() Then
                Dim response = "Sorry, there was a problem with your API key. See the administrator to fix this problem."

                mduHelper.WriteToLog(response, True)
                ChatBox1.AddMessage(New ChatBoxMessage(useAIName, My.Resources.ChatGPT, Now,
                                        response,
                                        My.Settings.TimestampFont,
                                        My.Settings.BackColor, My.Settings.TimestampColor, My.Settings.MessageFont, My.Settings.MessageColor))
                sendLocked = False
                Return ""
            End If
        End If


        ' The exact prompt "test" gets a fixed local reply and makes no API call.
        If txt = "test" Then
            gpt = "This is a test that did not get processed"
            currentMessage = ChatBox1.AddMessage(New ChatBoxMessage(useAIName, My.Resources.ChatGPT, Now,
                                        gpt,
                                        My.Settings.TimestampFont,
                                        My.Settings.BackColor,
                                        My.Settings.TimestampColor,
                                        My.Settings.MessageFont,
                                        My.Settings.MessageColor))
            mduHelper.WriteToLog(gpt, True)
            currentMessage = Nothing
        Else

            ' With nothing selected, a conversation named after the prompt is created. The field
            ' is set directly, not through ConvoIndex, whose setter would clear the chat box and
            ' remove the bubble just added.
            If _convoIndex = -1 Then
                _convoIndex = NewConversation(txt)
            End If

            ' An unnamed conversation takes the prompt text as its button text and as its Id.
            If flowConversations.Controls(_convoIndex).Text = "" Then
                Dim x = CType(flowConversations.Controls(_convoIndex), PushButtonEx)
                x.Text = txt
                x.DisplayText = Nothing
                x.Tag.id = txt
            End If
            convID = flowConversations.Controls(_convoIndex).Tag.id
            ' Empty bubble that IncomingMessage fills as chunks arrive.
            currentMessage = ChatBox1.AddMessage(New ChatBoxMessage(useAIName, My.Resources.ChatGPT, Now,
                                        "",
                                        My.Settings.TimestampFont,
                                        My.Settings.BackColor,
                                        My.Settings.TimestampColor,
                                        My.Settings.MessageFont,
                                        My.Settings.MessageColor))
tryagain:
            ' The returned string is compared below with what was streamed into the bubble.
            gpt = Await bot.AskStream(AddressOf IncomingMessage, txt, convID)

            If currentMessage.Message = gpt Then
            ElseIf gpt = "Response status code does not indicate success: 429 (Too Many Requests)." Then
                currentMessage.Message = ". . . "
                Await Task.Delay(15000)
                currentMessage.Message = ""
                GoTo tryagain
            Else
                ' Any other mismatch, such as an error message or a reply that was masked while it
                ' streamed, replaces the bubble text with the returned string, censored when
                ' CensorInbound is set.
                currentMessage.Message = If(My.Settings.CensorInbound, wordFilter.CensorText(gpt), gpt)
            End If
            mduHelper.WriteToLog(gpt, True)
            currentMessage = Nothing
        End If

        sendLocked = False
        Return gpt

    End Function

    ''' <summary>
    ''' Async Sub, so awaiting AskGPT does not block the UI thread.
    ''' </summary>
    Private Async Sub txtAsk_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAsk.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                _historyIndex += 1
                If _historyIndex > txtAsk.AutoCompleteCustomSource.Count - 1 Then
                    _historyIndex = -1
                    txtAsk.Text = ""
                Else
                    ' _historyIndex 0 is the newest entry. With three entries, Down from -1 shows
                    ' entry 2, then entry 1. A Down past the oldest goes back to -1 and empties
                    ' the box.
                    txtAsk.Text = txtAsk.AutoCompleteCustomSource(txtAsk.AutoCompleteCustomSource.Count - 1 - _historyIndex)

                    txtAsk.SelectionStart = 0
                    txtAsk.SelectionLength = txtAsk.Text.Length
                End If
            ' Up steps back toward the newest entry, and reaching -1 empties the box. With three
            ' entries and index 1 showing entry 1, Up shows entry 2 and the next Up empties the
            ' box.
            Case Keys.Up
                _historyIndex -= 1
                If _historyIndex <= -1 Then
                    _historyIndex = -1
                    txtAsk.Text = ""
                Else
                    txtAsk.Text = txtAsk.AutoCompleteCustomSource(txtAsk.AutoCompleteCustomSource.Count - 1 - _historyIndex)
                    txtAsk.SelectionStart = 0
                    txtAsk.SelectionLength = txtAsk.Text.Length
                End If

            ' SuppressKeyPress keeps Enter from reaching the text box, and the lock check drops
            ' the key while a reply is pending.
            Case Keys.Enter
                e.SuppressKeyPress = True
                If sendLocked Then Exit Sub
                Await AskGPT()

        End Select

    End Sub


    ''' <summary>
    ''' Same path as Enter, with the same lock check.
    ''' </summary>
    Private Async Sub pnlSend_MouseClick(sender As Object, e As MouseEventArgs) Handles pnlSend.MouseClick
        If sendLocked Then Exit Sub
        Await AskGPT()
    End Sub

    ''' <summary>
    ''' Shows the about box; its result is not used.
    ''' </summary>
    Private Sub btnInfo_MouseClick(sender As Object, e As MouseEventArgs) Handles btnInfo.MouseClick

        pnlMenu.Visible = False
        Using aboutDialog As New frmAbout
            Select Case aboutDialog.ShowDialog(Me)
                Case DialogResult.OK

            End Select
        End Using

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Opens the instructions page with the system's default handler for the address.
        System.Diagnostics.Process.Start("https://www.vendor.example/Programs/ChatBuddyJr/instructions.php")
    End Sub

    ''' <summary>
    ''' Hides the menu, then opens the help page the same way.
    ''' </summary>
    Private Sub btnHelp_MouseClick(sender As Object, e As MouseEventArgs) Handles btnHelp.MouseClick
        pnlMenu.Visible = False
        System.Diagnostics.Process.Start("https://help.openai.com/en/collections/3742473-chatgpt")
    End Sub


    ''' <summary>
    ''' Unlike EditSettings, this reapplies the profile and style whatever the dialog returns.
    ''' </summary>
    Private Sub picCustomize_Click(sender As Object, e As EventArgs) Handles picCustomize.Click

        Using customizeDialog As New frmCustomize
            customizeDialog.ShowDialog(Me)
            RefreshUser()
        End Using

    End Sub
End Class
