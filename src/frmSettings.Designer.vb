<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numMaxTokens = New System.Windows.Forms.NumericUpDown()
        Me.lblTemp = New System.Windows.Forms.Label()
        Me.tbrTemp = New System.Windows.Forms.TrackBar()
        Me.tbrTopP = New System.Windows.Forms.TrackBar()
        Me.lblTopP = New System.Windows.Forms.Label()
        Me.tbrFreqPenalty = New System.Windows.Forms.TrackBar()
        Me.lblFreqPenalty = New System.Windows.Forms.Label()
        Me.tbrPresensePenalty = New System.Windows.Forms.TrackBar()
        Me.lblPresensePenalty = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblBadWordTest = New System.Windows.Forms.Label()
        Me.txtChatLogPath = New System.Windows.Forms.TextBox()
        Me.chkLogging = New System.Windows.Forms.CheckBox()
        Me.chkCensorInbound = New System.Windows.Forms.CheckBox()
        Me.chkBlockOutbound = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.tbrCensor = New System.Windows.Forms.TrackBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxEx1 = New cgpt.TextBoxEx()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtGPTModel = New System.Windows.Forms.TextBox()
        Me.txtApiKey = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.numMaxTokens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrTopP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrFreqPenalty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrPresensePenalty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbrCensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(302, 403)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 26)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "API Key"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "GPT Model"
        Me.ToolTip1.SetToolTip(Me.Label2, "ID of the model to use. You can use the List models API to see all of your avail" &
        "able models, or see our Model overview for descriptions of them." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default: gpt-3.5-turbo")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(209, 203)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Max Tokens"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'numMaxTokens
        '
        Me.numMaxTokens.Location = New System.Drawing.Point(282, 201)
        Me.numMaxTokens.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.numMaxTokens.Name = "numMaxTokens"
        Me.numMaxTokens.Size = New System.Drawing.Size(120, 22)
        Me.numMaxTokens.TabIndex = 21
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.Location = New System.Drawing.Point(12, 262)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(71, 13)
        Me.lblTemp.TabIndex = 22
        Me.lblTemp.Text = "Temperature"
        Me.ToolTip1.SetToolTip(Me.lblTemp, "What sampling temperature to use, between 0 and 2. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Higher values will make the output more " &
        "random, while lower values will make it more focused and deterministic." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default: 1" &
        ", recommended: .7")
        '
        'tbrTemp
        '
        Me.tbrTemp.LargeChange = 50
        Me.tbrTemp.Location = New System.Drawing.Point(27, 281)
        Me.tbrTemp.Maximum = 200
        Me.tbrTemp.Name = "tbrTemp"
        Me.tbrTemp.Size = New System.Drawing.Size(176, 45)
        Me.tbrTemp.SmallChange = 25
        Me.tbrTemp.TabIndex = 23
        Me.tbrTemp.TickFrequency = 50
        '
        'tbrTopP
        '
        Me.tbrTopP.LargeChange = 50
        Me.tbrTopP.Location = New System.Drawing.Point(242, 281)
        Me.tbrTopP.Maximum = 100
        Me.tbrTopP.Name = "tbrTopP"
        Me.tbrTopP.Size = New System.Drawing.Size(160, 45)
        Me.tbrTopP.SmallChange = 25
        Me.tbrTopP.TabIndex = 25
        Me.tbrTopP.TickFrequency = 25
        '
        'lblTopP
        '
        Me.lblTopP.AutoSize = True
        Me.lblTopP.Location = New System.Drawing.Point(226, 262)
        Me.lblTopP.Name = "lblTopP"
        Me.lblTopP.Size = New System.Drawing.Size(35, 13)
        Me.lblTopP.TabIndex = 24
        Me.lblTopP.Text = "Top P"
        Me.ToolTip1.SetToolTip(Me.lblTopP, resources.GetString("lblTopP.ToolTip"))
        '
        'tbrFreqPenalty
        '
        Me.tbrFreqPenalty.LargeChange = 50
        Me.tbrFreqPenalty.Location = New System.Drawing.Point(242, 345)
        Me.tbrFreqPenalty.Maximum = 200
        Me.tbrFreqPenalty.Minimum = -200
        Me.tbrFreqPenalty.Name = "tbrFreqPenalty"
        Me.tbrFreqPenalty.Size = New System.Drawing.Size(160, 45)
        Me.tbrFreqPenalty.SmallChange = 25
        Me.tbrFreqPenalty.TabIndex = 29
        Me.tbrFreqPenalty.TickFrequency = 50
        '
        'lblFreqPenalty
        '
        Me.lblFreqPenalty.AutoSize = True
        Me.lblFreqPenalty.Location = New System.Drawing.Point(226, 329)
        Me.lblFreqPenalty.Name = "lblFreqPenalty"
        Me.lblFreqPenalty.Size = New System.Drawing.Size(100, 13)
        Me.lblFreqPenalty.TabIndex = 28
        Me.lblFreqPenalty.Text = "Frequency Penalty"
        Me.ToolTip1.SetToolTip(Me.lblFreqPenalty, resources.GetString("lblFreqPenalty.ToolTip"))
        '
        'tbrPresensePenalty
        '
        Me.tbrPresensePenalty.LargeChange = 50
        Me.tbrPresensePenalty.Location = New System.Drawing.Point(27, 345)
        Me.tbrPresensePenalty.Maximum = 200
        Me.tbrPresensePenalty.Minimum = -200
        Me.tbrPresensePenalty.Name = "tbrPresensePenalty"
        Me.tbrPresensePenalty.Size = New System.Drawing.Size(176, 45)
        Me.tbrPresensePenalty.SmallChange = 25
        Me.tbrPresensePenalty.TabIndex = 27
        Me.tbrPresensePenalty.TickFrequency = 50
        '
        'lblPresensePenalty
        '
        Me.lblPresensePenalty.AutoSize = True
        Me.lblPresensePenalty.Location = New System.Drawing.Point(12, 329)
        Me.lblPresensePenalty.Name = "lblPresensePenalty"
        Me.lblPresensePenalty.Size = New System.Drawing.Size(92, 13)
        Me.lblPresensePenalty.TabIndex = 26
        Me.lblPresensePenalty.Text = "Presence Penalty"
        Me.ToolTip1.SetToolTip(Me.lblPresensePenalty, resources.GetString("lblPresensePenalty.ToolTip"))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 231)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Base URL"
        Me.ToolTip1.SetToolTip(Me.Label4, "ID of the model to use. You can use the List models API to see all of your avail" &
        "able models, or see our Model overview for descriptions of them." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default: gpt-3.5-turbo")
        '
        'btnBrowse
        '
        Me.btnBrowse.Enabled = False
        Me.btnBrowse.Location = New System.Drawing.Point(373, 35)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(29, 23)
        Me.btnBrowse.TabIndex = 37
        Me.btnBrowse.Text = "…"
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Browse to Chat Log file location")
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblBadWordTest
        '
        Me.lblBadWordTest.AutoSize = True
        Me.lblBadWordTest.Location = New System.Drawing.Point(12, 57)
        Me.lblBadWordTest.Name = "lblBadWordTest"
        Me.lblBadWordTest.Size = New System.Drawing.Size(94, 13)
        Me.lblBadWordTest.TabIndex = 39
        Me.lblBadWordTest.Text = "Test word censor"
        Me.ToolTip1.SetToolTip(Me.lblBadWordTest, "Input a word to test it's censor. Use the slider to categorize words.")
        '
        'txtChatLogPath
        '
        Me.txtChatLogPath.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ChatLogPath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtChatLogPath.Enabled = False
        Me.txtChatLogPath.Location = New System.Drawing.Point(242, 35)
        Me.txtChatLogPath.Name = "txtChatLogPath"
        Me.txtChatLogPath.Size = New System.Drawing.Size(125, 22)
        Me.txtChatLogPath.TabIndex = 36
        Me.txtChatLogPath.Text = My.MySettings.Default.ChatLogPath
        Me.ToolTip1.SetToolTip(Me.txtChatLogPath, "Path to the Chat Log")
        '
        'chkLogging
        '
        Me.chkLogging.AutoSize = True
        Me.chkLogging.Checked = My.MySettings.Default.ChatLogging
        Me.chkLogging.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ChatLogging", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkLogging.Location = New System.Drawing.Point(225, 12)
        Me.chkLogging.Name = "chkLogging"
        Me.chkLogging.Size = New System.Drawing.Size(132, 17)
        Me.chkLogging.TabIndex = 33
        Me.chkLogging.Text = "Enable chat Logging"
        Me.ToolTip1.SetToolTip(Me.chkLogging, "Log all chat history to a file")
        Me.chkLogging.UseVisualStyleBackColor = True
        '
        'chkCensorInbound
        '
        Me.chkCensorInbound.AutoSize = True
        Me.chkCensorInbound.Checked = My.MySettings.Default.CensorInbound
        Me.chkCensorInbound.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CensorInbound", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkCensorInbound.Location = New System.Drawing.Point(12, 35)
        Me.chkCensorInbound.Name = "chkCensorInbound"
        Me.chkCensorInbound.Size = New System.Drawing.Size(191, 17)
        Me.chkCensorInbound.TabIndex = 1
        Me.chkCensorInbound.Text = "Censor inappropriate responses"
        Me.ToolTip1.SetToolTip(Me.chkCensorInbound, "This will attempt to censor any words that ChatBuddy Jr. bot may output.")
        Me.chkCensorInbound.UseVisualStyleBackColor = True
        '
        'chkBlockOutbound
        '
        Me.chkBlockOutbound.AutoSize = True
        Me.chkBlockOutbound.Checked = My.MySettings.Default.RestrictOutbound
        Me.chkBlockOutbound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBlockOutbound.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "RestrictOutbound", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkBlockOutbound.Location = New System.Drawing.Point(12, 12)
        Me.chkBlockOutbound.Name = "chkBlockOutbound"
        Me.chkBlockOutbound.Size = New System.Drawing.Size(174, 17)
        Me.chkBlockOutbound.TabIndex = 0
        Me.chkBlockOutbound.Text = "Block inappropriate requests"
        Me.ToolTip1.SetToolTip(Me.chkBlockOutbound, "This will not process any requests that contain a censored word.")
        Me.chkBlockOutbound.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(223, 410)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(73, 13)
        Me.LinkLabel1.TabIndex = 30
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Tag = "https://help.openai.com/en/collections/3742473-chatgpt"
        Me.LinkLabel1.Text = "OpenAI Help"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(130, 410)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(90, 13)
        Me.LinkLabel2.TabIndex = 31
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Tag = "https://openai.com/policies"
        Me.LinkLabel2.Text = "Terms & policies"
        Me.LinkLabel2.UseMnemonic = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(51, 410)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(73, 13)
        Me.LinkLabel3.TabIndex = 32
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Tag = "https://openai.com/policies/privacy-policy"
        Me.LinkLabel3.Text = "Privacy Policy"
        Me.LinkLabel3.UseMnemonic = False
        '
        'tbrCensor
        '
        Me.tbrCensor.AutoSize = False
        Me.tbrCensor.LargeChange = 1
        Me.tbrCensor.Location = New System.Drawing.Point(134, 73)
        Me.tbrCensor.Maximum = 0
        Me.tbrCensor.Minimum = -1
        Me.tbrCensor.Name = "tbrCensor"
        Me.tbrCensor.Size = New System.Drawing.Size(118, 30)
        Me.tbrCensor.TabIndex = 40
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(217, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Good"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(137, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Bad"
        '
        'TextBoxEx1
        '
        Me.TextBoxEx1.CueText = Nothing
        Me.TextBoxEx1.Location = New System.Drawing.Point(12, 73)
        Me.TextBoxEx1.Name = "TextBoxEx1"
        Me.TextBoxEx1.Size = New System.Drawing.Size(116, 22)
        Me.TextBoxEx1.TabIndex = 38
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "baseUrl", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox1.Location = New System.Drawing.Point(84, 228)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(146, 22)
        Me.TextBox1.TabIndex = 35
        Me.TextBox1.Text = My.MySettings.Default.baseUrl
        '
        'txtGPTModel
        '
        Me.txtGPTModel.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "GPTModel", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtGPTModel.Location = New System.Drawing.Point(84, 200)
        Me.txtGPTModel.Name = "txtGPTModel"
        Me.txtGPTModel.Size = New System.Drawing.Size(102, 22)
        Me.txtGPTModel.TabIndex = 19
        Me.txtGPTModel.Text = My.MySettings.Default.GPTModel
        '
        'txtApiKey
        '
        Me.txtApiKey.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ApiKey", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtApiKey.Location = New System.Drawing.Point(58, 169)
        Me.txtApiKey.Name = "txtApiKey"
        Me.txtApiKey.Size = New System.Drawing.Size(344, 22)
        Me.txtApiKey.TabIndex = 16
        Me.txtApiKey.Text = My.MySettings.Default.ApiKey
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(268, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 44)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "*Censored word list affects all users on this machine"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 142)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Advanced Settings"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 441)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbrCensor)
        Me.Controls.Add(Me.lblBadWordTest)
        Me.Controls.Add(Me.TextBoxEx1)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtChatLogPath)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkLogging)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.tbrFreqPenalty)
        Me.Controls.Add(Me.lblFreqPenalty)
        Me.Controls.Add(Me.tbrPresensePenalty)
        Me.Controls.Add(Me.lblPresensePenalty)
        Me.Controls.Add(Me.tbrTopP)
        Me.Controls.Add(Me.lblTopP)
        Me.Controls.Add(Me.tbrTemp)
        Me.Controls.Add(Me.lblTemp)
        Me.Controls.Add(Me.numMaxTokens)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtGPTModel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtApiKey)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkCensorInbound)
        Me.Controls.Add(Me.chkBlockOutbound)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        CType(Me.numMaxTokens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrTopP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrFreqPenalty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrPresensePenalty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbrCensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkBlockOutbound As CheckBox
    Friend WithEvents chkCensorInbound As CheckBox
    Friend WithEvents btnSave As Button
    Friend WithEvents txtApiKey As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtGPTModel As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents numMaxTokens As NumericUpDown
    Friend WithEvents lblTemp As Label
    Friend WithEvents tbrTemp As TrackBar
    Friend WithEvents tbrTopP As TrackBar
    Friend WithEvents lblTopP As Label
    Friend WithEvents tbrFreqPenalty As TrackBar
    Friend WithEvents lblFreqPenalty As Label
    Friend WithEvents tbrPresensePenalty As TrackBar
    Friend WithEvents lblPresensePenalty As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents chkLogging As CheckBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btnBrowse As Button
    Friend WithEvents txtChatLogPath As TextBox
    Friend WithEvents TextBoxEx1 As TextBoxEx
    Friend WithEvents lblBadWordTest As Label
    Friend WithEvents tbrCensor As TrackBar
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
End Class
