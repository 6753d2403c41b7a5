Imports System.IO

Public Class DialogTests
    Inherits ProgramTest

    <Fact>
    Public Sub SetupWizardStoresAnswersAndKeepsEmptyStepsOpen()
        Main.Show()
        Dim afterEmptyName As String = Nothing, afterBack As String = Nothing, afterEmptyKey As String = Nothing
        ' The handler is registered before the click at the end opens the modal dialog, so the
        ' action runs inside that dialog's loop.
        OnDialog(Of frmSetup)(
            Sub(f)
                f.txtAnswer.Text = ""
                f.btnNext.PerformClick()
                ' Next with an empty name must keep the name step open.
                afterEmptyName = f.lblPrompt.Text
                f.txtAnswer.Text = "Ann"
                f.btnNext.PerformClick()
                f.btnBack.PerformClick()
                ' Back must return to the name step with "Ann" still filled in.
                afterBack = f.txtAnswer.Text
                f.btnNext.PerformClick()
                ' The picture step is passed by giving PictureBox1 a 5 by 3 image and the Tag
                ' "picked". The later size assertion on the profile icon depends on that image.
                f.PictureBox1.BackgroundImage = New Bitmap(5, 3)
                f.PictureBox1.Tag = "picked"
                f.btnNext.PerformClick()
                f.txtAnswer.Text = "Robo"
                f.btnNext.PerformClick()
                f.btnNext.PerformClick()
                f.txtAnswer.Text = ""
                f.btnNext.PerformClick()
                ' An empty key must keep the key step open, with a prompt that starts "An API Key
                ' is needed".
                afterEmptyKey = f.lblPrompt.Text
                f.txtAnswer.Text = "sk-1"
                f.btnNext.PerformClick()
                f.btnNext.PerformClick()
            End Sub)
        ClickSubItem(Main.btnProfile, 0)

        Assert.Contains("What Is your name?", afterEmptyName)
        Assert.Equal("Ann", afterBack)
        Assert.StartsWith("An API Key is needed", afterEmptyKey)
        Assert.Equal({"Ann", "Robo", "sk-1"}, {Settings.MyName, Settings.AIName, Settings.ApiKey})
        Assert.Equal("Ann", Main.btnProfile.Text)
        Assert.Equal(New Size(5, 3), Main.btnProfile.Icon.Size)

        ' Reload reads back what was saved. baseUrl and BackColor, which the wizard never
        ' assigned, must return as their defaults rather than blank, which relies on
        ' MySettings.Save writing every property.
        Settings.Reload()
        Assert.Equal({"Ann", "sk-1", "https://api.openai.com"}, {Settings.MyName, Settings.ApiKey, Settings.baseUrl})
        Assert.Equal(Color.Gray, Settings.BackColor)
    End Sub

    <Fact>
    Public Sub SetupBrowseTakesAPictureAndWarnsOfOtherFiles()
        ' One file is not a picture and one is a real 5 by 3 PNG, both in the test's own working
        ' directory.
        File.WriteAllText("notes.txt", "not a picture")
        Using picture As New Bitmap(5, 3)
            picture.Save("face.png", Imaging.ImageFormat.Png)
        End Using
        Main.Show()
        Dim warned = False, afterNotes As Image = Nothing, before As Image = Nothing
        OnDialog(Of frmSetup)(
            Sub(f)
                f.txtAnswer.Text = "Ann"
                f.btnNext.PerformClick()
                before = f.PictureBox1.BackgroundImage
                ' This handler is nested and waits for a form captioned "Avatar". It exists only
                ' if the setup dialog shows that warning, and closing it lets browsing continue.
                OnDialog(Of Form)(Sub(box)
                                      warned = True
                                      box.Close()
                                  End Sub, "Avatar")
                Browse(f, "notes.txt")
                afterNotes = f.PictureBox1.BackgroundImage
                Browse(f, "face.png")
                f.btnNext.PerformClick()
                f.Close()
            End Sub)
        ClickSubItem(Main.btnProfile, 0)

        Assert.True(warned)
        ' Rejecting the text file must leave the same image object in place.
        Assert.Same(before, afterNotes)
        ' The avatar is stored as a string and decodes back to the chosen PNG's size.
        Assert.Equal(New Size(5, 3), mduHelper.GetImageFromString(Settings.Avatar).Size)
    End Sub

    ''' <summary>
    ''' Clicks Browse in Setup and opens fileName from the working directory in the file dialog.
    ''' </summary>
    Private Shared Sub Browse(setup As frmSetup, fileName As String)
        ' The file dialog is modal, so its handler is registered before Browse is clicked. The
        ' editable combo box, with DropDown style, is the file-name field.
        OnDialog(Of Form)(Sub(d)
                              d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                              d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                          End Sub, "Open")
        setup.btnBrowse.PerformClick()
    End Sub

    <Fact>
    Public Sub SettingsSavesSlidersScaledBackAndEditsTheWordList()
        Main.Show()
        OnDialog(Of frmSettings)(
            Sub(f)
                ' Sliders hold the saved values times 100, so 70 gives 0.7, 50 gives 0.5, -150
                ' gives -1.5 and 25 gives 0.25.
                f.tbrTemp.Value = 70
                f.tbrTopP.Value = 50
                f.tbrPresensePenalty.Value = -150
                f.tbrFreqPenalty.Value = 25
                f.txtGPTModel.Text = "model-2"
                f.chkLogging.Checked = False
                ' Setting tbrCensor to -1 for "Darn" adds it to the word list; the filter then
                ' matches "darn it" regardless of case.
                f.TextBoxEx1.Text = "Darn"
                f.tbrCensor.Value = -1
                f.btnSave.PerformClick()
            End Sub)
        Click(Main.btnSettings)

        Assert.Equal({0.7F, 0.5F, -1.5F, 0.25F}, {Settings.Temp, Settings.Top_P, Settings.presensePenalty, Settings.frequencyPenalty})
        Assert.Equal("model-2", Settings.GPTModel)
        Assert.False(Settings.ChatLogging)
        Assert.True(Main.wordFilter.TextContainsProfanity("darn it"))

        Dim shownAsBad As Integer
        OnDialog(Of frmSettings)(
            Sub(f)
                f.TextBoxEx1.Text = "darn"
                ' Typing a listed word should move tbrCensor to -1, here for "darn" against the
                ' stored "Darn". Setting it to 0 and saving removes the word.
                shownAsBad = f.tbrCensor.Value
                f.tbrCensor.Value = 0
                f.btnSave.PerformClick()
            End Sub)
        Click(Main.btnSettings)

        Assert.Equal(-1, shownAsBad)
        Assert.Empty(Settings.Bad_words)
        ' After saving, Main.wordFilter is expected to reflect the emptied list.
        Assert.False(Main.wordFilter.TextContainsProfanity("darn it"))
    End Sub

    <Fact>
    Public Sub CustomizeSaveRestylesTheWindowAndItsMessages()
        Main.Show()
        Ask("hello")
        Dim preview As Font = Nothing
        OnDialog(Of frmCustomize)(
            Sub(f)
                f.Button1.PerformClick()
                Raise(f.lblMessageBackcolor, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
                preview = f.ChatBoxMessage1.MessageFont
                f.btnSave.PerformClick()
            End Sub)
        ' picCustomize opens the dialog queued above, which records the preview font before
        ' saving.
        Raise(Main.picCustomize, "OnClick", EventArgs.Empty)

        ' After Button1 and the right click, the preview and saved message font should be 12
        ' points and the timestamp font 8.25. The colours should be the system control colours,
        ' applied to the window and every existing bubble.
        Assert.Equal(12.0F, preview.Size)
        Assert.Equal(12.0F, Settings.MessageFont.Size)
        Assert.Equal(8.25F, Settings.TimestampFont.Size)
        Assert.Equal(SystemColors.Control, Settings.BackColor)
        Assert.Equal(SystemColors.ControlText, Settings.MessageColor)
        Assert.Equal(SystemColors.Control, Main.BackColor)
        Assert.All(Main.ChatBox1.Controls.Cast(Of ChatBoxMessage), Sub(m) Assert.Equal(12.0F, m.MessageFont.Size))
    End Sub

    <Fact>
    Public Sub CustomizeClosedWithoutSaveLeavesTheMessagesAsTheyWere()
        Main.Show()
        Ask("hello")
        OnDialog(Of frmCustomize)(
            Sub(f)
                ' Red is chosen for the message text, but the dialog is closed without saving.
                f.lblMessageForecolor.BackColor = Color.Red
                Raise(f.lblMessageBackcolor, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
                f.Close()
            End Sub)
        Raise(Main.picCustomize, "OnClick", EventArgs.Empty)

        Dim text = Main.ChatBox1.Controls.Cast(Of ChatBoxMessage).First().pnlMessage
        Using shot As New Bitmap(text.Width, text.Height)
            text.DrawToBitmap(shot, New Rectangle(Point.Empty, text.Size))
            ' A pixel counts as reddish when red exceeds green by more than 100; pure red gives
            ' 255 minus 0. No such pixel may appear in the rendered message panel.
            Dim reddish = From x In Enumerable.Range(0, shot.Width), y In Enumerable.Range(0, shot.Height)
                          Let p = shot.GetPixel(x, y) Where p.R - p.G > 100
            Assert.Empty(reddish)
        End Using
    End Sub

    <Fact>
    Public Sub AboutOpensAndOkClosesIt()
        Main.Show()
        Dim product As String = Nothing
        OnDialog(Of frmAbout)(
            Sub(f)
                product = f.lblProduct.Text
                f.btnOK.PerformClick()
            End Sub)
        Click(Main.btnInfo)

        Assert.False(String.IsNullOrEmpty(product))
        ' OK must close the About form, not just hide it.
        Assert.Empty(Application.OpenForms.OfType(Of frmAbout))
    End Sub

    <Fact>
    Public Sub ProfileButtonOpensAndClosesTheMenu()
        Main.Show()
        ' Each click toggles both the menu panel and the button's selected state.
        Click(Main.btnProfile)
        Assert.True(Main.pnlMenu.Visible)
        Assert.True(Main.btnProfile.IsSelected)
        Click(Main.btnProfile)
        Assert.False(Main.pnlMenu.Visible)
        Assert.False(Main.btnProfile.IsSelected)
    End Sub
End Class
