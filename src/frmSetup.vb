''' <summary>
''' Walks the user through a first-run wizard of six screens, numbered 0 to 5, that collects their
''' name, an optional avatar, a name for the assistant and an API key into My.Settings. The
''' SetupStep setter drives everything: assigning it rewrites the prompt and shows or hides the text
''' box, picture and browse button for that screen, pre-filling from values already in settings. The
''' Next handler stores the current screen's answer first and then increments SetupStep, so each
''' screen can read what the previous one saved. Back only decrements. Settings are saved and the
''' dialog closes with OK only from the last screen.
''' </summary>
Public Class frmSetup

    ''' <summary>
    ''' Current screen, 0 to 5. Change it through SetupStep, since only the setter updates the
    ''' controls.
    ''' </summary>
    Private _setupStep As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' Assigning through the property rather than the field draws screen 0 when the form is
        ' built.
        SetupStep = 0
    End Sub

    Private Property SetupStep As Integer
        Get
            Return _setupStep
        End Get
        Set(ByVal value As Integer)
            ' Clamps at 0, so the screen number never goes negative.
            If value < 0 Then value = 0
            _setupStep = value

            btnBack.Visible = value > 0

            Select Case _setupStep
                Case 0
                    lblPrompt.Text = "Hi, welcome To ChatBuddy Jr. Let's get started! " & vbCrLf & vbCrLf & "What Is your name? " &
                        "You can change this later in the settings."
                    txtAnswer.CueText = "Tell me your name"
                    txtAnswer.Visible = True
                    ' Pre-fills a saved name, so running the wizard again shows the current value.
                    If Not String.IsNullOrEmpty(My.Settings.MyName) Then txtAnswer.Text = My.Settings.MyName
                    PictureBox1.Visible = False
                    btnBrowse.Visible = False
                    Exit Select
                Case 1
                    lblPrompt.Text = "Hello, " & My.Settings.MyName & ", it's nice to meet you. Would you like to provide an avatar for your profile?"
                    txtAnswer.Visible = False
                    ' Tag records where the picture came from. Nothing means the built-in default,
                    ' "Loaded" means the stored avatar, and a file path means a newly browsed
                    ' image. Next saves the picture only when Tag is set.
                    If Not String.IsNullOrEmpty(My.Settings.Avatar) Then
                        PictureBox1.BackgroundImage = mduHelper.GetImageFromString(My.Settings.Avatar)
                        PictureBox1.Tag = "Loaded"
                    Else
                        PictureBox1.BackgroundImage = My.Resources.Sample_User_Icon
                        PictureBox1.Tag = Nothing
                    End If
                    PictureBox1.Visible = True
                    btnBrowse.Visible = True
                    Exit Select
                Case 2
                    lblPrompt.Text = "I am a robot and do not have a name. Would you like to give me a name? " &
                        "You can change this later in the settings."
                    txtAnswer.CueText = "What's my name?"
                    If Not String.IsNullOrEmpty(My.Settings.AIName) Then
                        txtAnswer.Text = My.Settings.AIName
                    Else
                        txtAnswer.Text = "ChatBuddy"
                    End If
                    txtAnswer.Visible = True
                    PictureBox1.Visible = False
                    btnBrowse.Visible = False
                    Exit Select
                Case 3
                    ' Screen 2 stores the box text as it is, so an empty name and the untouched
                    ' default both count as keeping the original.
                    If String.IsNullOrEmpty(My.Settings.AIName) OrElse My.Settings.AIName = "ChatBuddy" Then
                        lblPrompt.Text = "No problem, I will keep my orginal name." & vbCrLf & vbCrLf
                    Else
                        lblPrompt.Text = "Thanks for naming me! My name is now " & My.Settings.AIName & "." & vbCrLf & vbCrLf
                    End If

                    If String.IsNullOrEmpty(My.Settings.ApiKey) Then
                        lblPrompt.Text &= "We need to setup an API key in order to connect. Follow the steps on the next screen"
                    Else
                        lblPrompt.Text &= "There is already an API Key setup, you can change it on the next screen if needed."
                    End If

                    txtAnswer.Visible = False
                    Exit Select
                Case 4
                    txtAnswer.Visible = True
                    txtAnswer.CueText = "Enter API Key"
                    If String.IsNullOrEmpty(My.Settings.ApiKey) Then
                        txtAnswer.Clear()
                        lblPrompt.Text = "An API Key is needed in order for me to connect to your account. " &
                        "These are provided free by OpenAI, please sign up or log into your existing account by going to " &
                        "platform.openai.com, click your name in the top right corner and select ""View API keys""." &
                        " Create a new secret key, name it whatever you like and then paste the key in the box below."
                    Else
                        txtAnswer.Text = My.Settings.ApiKey
                        lblPrompt.Text = "An API Key is needed in order for me to connect to your account. " &
                        "There is a key already on file shown below, you can change it if needed."
                    End If
                    Exit Select
                Case 5
                    txtAnswer.Visible = False
                    lblPrompt.Text = "Thanks, you are all done!" & vbCrLf & vbCrLf & "You can now ask me questions on the main screen. " &
                        "If you want to change these settings, use the gear next to your name."
                    Exit Select
            End Select

        End Set
    End Property

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        SetupStep -= 1
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' Holding Ctrl while clicking Next skips ahead without checking or storing the current
        ' answer.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            SetupStep += 1
            Exit Sub
        End If

        Select Case SetupStep
            Case 0
                ' An empty name keeps the wizard on screen 0, because Exit Sub also skips the
                ' increment at the end.
                If String.IsNullOrEmpty(txtAnswer.Text) Then Exit Sub
                My.Settings.MyName = txtAnswer.Text
                txtAnswer.Clear()
                Exit Select
            Case 1
                ' A set Tag means a chosen or previously stored picture is shown. Otherwise the
                ' stored avatar is cleared, and screen 1 falls back to the default icon next time.
                If PictureBox1.Tag IsNot Nothing Then
                    My.Settings.Avatar = mduHelper.GetStringFromImage(PictureBox1.BackgroundImage)
                Else
                    My.Settings.Avatar = Nothing
                End If
                Exit Select
            Case 2
                ' Unlike the user's name, an empty assistant name is accepted here.
                My.Settings.AIName = txtAnswer.Text
                txtAnswer.Clear()
                Exit Select
            ' Screen 3 only shows a message, so it stores nothing and falls through to the
            ' increment.
            Case 4
                ' An empty key blocks moving on, as an empty name does.
                If String.IsNullOrEmpty(txtAnswer.Text) Then Exit Sub
                My.Settings.ApiKey = txtAnswer.Text
                txtAnswer.Clear()
                Exit Select
            Case 5
                ' Within this form, settings are written out only here.
                My.Settings.Save()
                Me.DialogResult = DialogResult.OK
                Me.Close()
        End Select

        ' Reached after each answer is stored, so the next screen's setter sees the values just
        ' saved.
        SetupStep += 1
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using f As OpenFileDialog = New OpenFileDialog
            f.CheckFileExists = True
            f.Filter = "Image Files|*.bmp;*.png;*.jpg;*.jpeg|All Files|*.*"
            Select Case f.ShowDialog(Me)
                ' Both OK and Yes count as a confirmed choice.
                Case DialogResult.OK, DialogResult.Yes
                    Try
                        ' Read into memory, so the file is not held open while the image is in use.
                        PictureBox1.BackgroundImage = Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(f.FileName)))
                    Catch
                        ' A file that is not a picture keeps the current avatar.
                        MsgBox("That file is not a picture.", MsgBoxStyle.Exclamation, "Avatar")
                        Exit Sub
                    End Try
                    ' Tag is set only after the image has loaded, which marks it to be saved on
                    ' Next.
                    PictureBox1.Tag = f.FileName
            End Select
        End Using
    End Sub

    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        ' Right-click offers a reset only for a non-default picture. The default icon has a
        ' Nothing Tag and needs no reset.
        If PictureBox1.Tag IsNot Nothing AndAlso e.Button = MouseButtons.Right Then
            Select Case MsgBox("Reset avatar?", MsgBoxStyle.YesNo, "Reset?")
                Case MsgBoxResult.Yes
                    PictureBox1.Tag = Nothing
                    PictureBox1.BackgroundImage = My.Resources.Sample_User_Icon
            End Select
        End If
    End Sub

End Class
