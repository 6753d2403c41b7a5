<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlMenu = New cgpt.RoundedRect()
        Me.flowMenu = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnHelp = New cgpt.PushButtonEx()
        Me.btnInfo = New cgpt.PushButtonEx()
        Me.pnlSep1 = New System.Windows.Forms.Panel()
        Me.btnClear = New cgpt.PushButtonEx()
        Me.btnSettings = New cgpt.PushButtonEx()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLogOut = New cgpt.PushButtonEx()
        Me.flowConversations = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnNewConvo = New cgpt.PushButtonEx()
        Me.btnProfile = New cgpt.PushButtonEx()
        Me.pnlHome = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlSend = New cgpt.PushButtonExtra()
        Me.picCustomize = New System.Windows.Forms.PictureBox()
        Me.ChatBox1 = New cgpt.ChatBox()
        Me.txtAsk = New cgpt.TextBoxEx()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.flowMenu.SuspendLayout()
        Me.pnlHome.SuspendLayout()
        CType(Me.picCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 15)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = My.MySettings.Default.BackColor
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlMenu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.flowConversations)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnNewConvo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnProfile)
        Me.SplitContainer1.Panel1.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SplitContainer1.Panel1.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SplitContainer1.Panel1.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "MessageFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SplitContainer1.Panel1.Font = My.MySettings.Default.MessageFont
        Me.SplitContainer1.Panel1.ForeColor = My.MySettings.Default.MessageColor
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(3, 3, 0, 8)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlHome)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlSend)
        Me.SplitContainer1.Panel2.Controls.Add(Me.picCustomize)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ChatBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtAsk)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 3, 3, 8)
        Me.SplitContainer1.Size = New System.Drawing.Size(780, 530)
        Me.SplitContainer1.SplitterDistance = 195
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'pnlMenu
        '
        Me.pnlMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMenu.ButtonColor = System.Drawing.Color.Silver
        Me.pnlMenu.Controls.Add(Me.flowMenu)
        Me.pnlMenu.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "MessageFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pnlMenu.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pnlMenu.FlatBottom = False
        Me.pnlMenu.FlatTop = False
        Me.pnlMenu.Font = My.MySettings.Default.MessageFont
        Me.pnlMenu.ForeColor = My.MySettings.Default.MessageColor
        Me.pnlMenu.HasShadow = False
        Me.pnlMenu.Location = New System.Drawing.Point(3, 277)
        Me.pnlMenu.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.pnlMenu.Radius = 20.0!
        Me.pnlMenu.Size = New System.Drawing.Size(190, 214)
        Me.pnlMenu.TabIndex = 1
        Me.pnlMenu.Visible = False
        '
        'flowMenu
        '
        Me.flowMenu.BackColor = System.Drawing.Color.Transparent
        Me.flowMenu.Controls.Add(Me.btnHelp)
        Me.flowMenu.Controls.Add(Me.btnInfo)
        Me.flowMenu.Controls.Add(Me.pnlSep1)
        Me.flowMenu.Controls.Add(Me.btnClear)
        Me.flowMenu.Controls.Add(Me.btnSettings)
        Me.flowMenu.Controls.Add(Me.Panel1)
        Me.flowMenu.Controls.Add(Me.btnLogOut)
        Me.flowMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowMenu.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flowMenu.Location = New System.Drawing.Point(0, 5)
        Me.flowMenu.Name = "flowMenu"
        Me.flowMenu.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.flowMenu.Size = New System.Drawing.Size(190, 204)
        Me.flowMenu.TabIndex = 0
        Me.flowMenu.WrapContents = False
        '
        'btnHelp
        '
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp.DisplayText = Nothing
        Me.btnHelp.HotColor = System.Drawing.Color.Gray
        Me.btnHelp.Icon = My.Resources.Resources.edit_16
        Me.btnHelp.IconSize = New System.Drawing.Size(16, 16)
        Me.btnHelp.IsSelected = False
        Me.btnHelp.Location = New System.Drawing.Point(0, 7)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Padding = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.btnHelp.Size = New System.Drawing.Size(170, 31)
        Me.btnHelp.TabIndex = 0
        Me.btnHelp.Text = "Help & FAQ"
        '
        'btnInfo
        '
        Me.btnInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInfo.DisplayText = Nothing
        Me.btnInfo.HotColor = System.Drawing.Color.Gray
        Me.btnInfo.Icon = My.Resources.Resources.info_16
        Me.btnInfo.IconSize = New System.Drawing.Size(16, 16)
        Me.btnInfo.IsSelected = False
        Me.btnInfo.Location = New System.Drawing.Point(0, 44)
        Me.btnInfo.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Padding = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.btnInfo.Size = New System.Drawing.Size(170, 31)
        Me.btnInfo.TabIndex = 6
        Me.btnInfo.Text = "About"
        '
        'pnlSep1
        '
        Me.pnlSep1.BackColor = System.Drawing.Color.Black
        Me.pnlSep1.Location = New System.Drawing.Point(3, 81)
        Me.pnlSep1.Name = "pnlSep1"
        Me.pnlSep1.Size = New System.Drawing.Size(162, 1)
        Me.pnlSep1.TabIndex = 4
        '
        'btnClear
        '
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.DisplayText = Nothing
        Me.btnClear.HotColor = System.Drawing.Color.Gray
        Me.btnClear.Icon = My.Resources.Resources.delete_16
        Me.btnClear.IconSize = New System.Drawing.Size(16, 16)
        Me.btnClear.IsSelected = False
        Me.btnClear.Location = New System.Drawing.Point(0, 88)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Padding = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.btnClear.Size = New System.Drawing.Size(170, 31)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "Clear Conversations"
        '
        'btnSettings
        '
        Me.btnSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSettings.DisplayText = Nothing
        Me.btnSettings.HotColor = System.Drawing.Color.Gray
        Me.btnSettings.Icon = My.Resources.Resources.gear
        Me.btnSettings.IconSize = New System.Drawing.Size(16, 16)
        Me.btnSettings.IsSelected = False
        Me.btnSettings.Location = New System.Drawing.Point(0, 125)
        Me.btnSettings.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Padding = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.btnSettings.Size = New System.Drawing.Size(170, 31)
        Me.btnSettings.TabIndex = 2
        Me.btnSettings.Text = "Settings"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(3, 162)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(162, 1)
        Me.Panel1.TabIndex = 5
        '
        'btnLogOut
        '
        Me.btnLogOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLogOut.DisplayText = Nothing
        Me.btnLogOut.HotColor = System.Drawing.Color.Gray
        Me.btnLogOut.Icon = My.Resources.Resources.logout_16
        Me.btnLogOut.IconSize = New System.Drawing.Size(16, 16)
        Me.btnLogOut.IsSelected = False
        Me.btnLogOut.Location = New System.Drawing.Point(0, 169)
        Me.btnLogOut.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.btnLogOut.Name = "btnLogOut"
        Me.btnLogOut.Padding = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.btnLogOut.Size = New System.Drawing.Size(170, 31)
        Me.btnLogOut.TabIndex = 3
        Me.btnLogOut.Text = "Log Out"
        '
        'flowConversations
        '
        Me.flowConversations.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flowConversations.AutoScroll = True
        Me.flowConversations.BackColor = My.MySettings.Default.BackColor
        Me.flowConversations.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.flowConversations.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "MessageFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.flowConversations.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.flowConversations.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flowConversations.Font = My.MySettings.Default.MessageFont
        Me.flowConversations.ForeColor = My.MySettings.Default.MessageColor
        Me.flowConversations.Location = New System.Drawing.Point(6, 49)
        Me.flowConversations.Name = "flowConversations"
        Me.flowConversations.Size = New System.Drawing.Size(186, 446)
        Me.flowConversations.TabIndex = 2
        Me.flowConversations.WrapContents = False
        '
        'btnNewConvo
        '
        Me.btnNewConvo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewConvo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNewConvo.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "MessageFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.btnNewConvo.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.btnNewConvo.DisplayText = Nothing
        Me.btnNewConvo.Font = My.MySettings.Default.MessageFont
        Me.btnNewConvo.ForeColor = My.MySettings.Default.MessageColor
        Me.btnNewConvo.HotColor = System.Drawing.Color.Gray
        Me.btnNewConvo.Icon = My.Resources.Resources.add_16
        Me.btnNewConvo.IconSize = New System.Drawing.Size(16, 16)
        Me.btnNewConvo.IsSelected = False
        Me.btnNewConvo.Location = New System.Drawing.Point(3, 6)
        Me.btnNewConvo.Name = "btnNewConvo"
        Me.btnNewConvo.Padding = New System.Windows.Forms.Padding(3)
        Me.btnNewConvo.Size = New System.Drawing.Size(189, 37)
        Me.btnNewConvo.TabIndex = 1
        Me.btnNewConvo.Text = "New Conversation"
        '
        'btnProfile
        '
        Me.btnProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProfile.BackColor = System.Drawing.SystemColors.Control
        Me.btnProfile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProfile.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.btnProfile.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "MessageFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.btnProfile.DisplayText = Nothing
        Me.btnProfile.Font = My.MySettings.Default.MessageFont
        Me.btnProfile.ForeColor = My.MySettings.Default.MessageColor
        Me.btnProfile.HotColor = System.Drawing.Color.Gray
        Me.btnProfile.Icon = My.Resources.Resources.Sample_User_Icon
        Me.btnProfile.IconSize = New System.Drawing.Size(24, 24)
        Me.btnProfile.IsSelected = False
        Me.btnProfile.Location = New System.Drawing.Point(3, 501)
        Me.btnProfile.Name = "btnProfile"
        Me.btnProfile.Padding = New System.Windows.Forms.Padding(3)
        Me.btnProfile.Size = New System.Drawing.Size(189, 22)
        Me.btnProfile.TabIndex = 0
        Me.btnProfile.Text = "Me"
        '
        'pnlHome
        '
        Me.pnlHome.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHome.BackColor = My.MySettings.Default.BackColor
        Me.pnlHome.Controls.Add(Me.LinkLabel1)
        Me.pnlHome.Controls.Add(Me.Label2)
        Me.pnlHome.Controls.Add(Me.Label1)
        Me.pnlHome.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pnlHome.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "MessageFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pnlHome.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.pnlHome.Font = My.MySettings.Default.MessageFont
        Me.pnlHome.ForeColor = My.MySettings.Default.MessageColor
        Me.pnlHome.Location = New System.Drawing.Point(0, 0)
        Me.pnlHome.Name = "pnlHome"
        Me.pnlHome.Size = New System.Drawing.Size(575, 486)
        Me.pnlHome.TabIndex = 0
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(3, 9)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(157, 21)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Instructions for setup"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(84, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(407, 300)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(220, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ChatBuddy Jr."
        '
        'pnlSend
        '
        Me.pnlSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSend.BackColor = System.Drawing.Color.Transparent
        Me.pnlSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlSend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlSend.Enabled = False
        Me.pnlSend.HideSelection = False
        Me.pnlSend.HotColor = System.Drawing.Color.Gray
        Me.pnlSend.Icon = My.Resources.Resources.send_16
        Me.pnlSend.Location = New System.Drawing.Point(525, 503)
        Me.pnlSend.Name = "pnlSend"
        Me.pnlSend.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlSend.ParentButton = Nothing
        Me.pnlSend.Size = New System.Drawing.Size(20, 20)
        Me.pnlSend.TabIndex = 3
        '
        'picCustomize
        '
        Me.picCustomize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCustomize.BackgroundImage = My.Resources.Resources.icons8_paint_palette_16
        Me.picCustomize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picCustomize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCustomize.Location = New System.Drawing.Point(551, 501)
        Me.picCustomize.Name = "picCustomize"
        Me.picCustomize.Size = New System.Drawing.Size(24, 24)
        Me.picCustomize.TabIndex = 2
        Me.picCustomize.TabStop = False
        '
        'ChatBox1
        '
        Me.ChatBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChatBox1.AutoScroll = True
        Me.ChatBox1.AutoScrollMargin = New System.Drawing.Size(25, 0)
        Me.ChatBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ChatBox1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ChatBox1.Location = New System.Drawing.Point(2, 6)
        Me.ChatBox1.Name = "ChatBox1"
        Me.ChatBox1.Size = New System.Drawing.Size(573, 491)
        Me.ChatBox1.TabIndex = 1
        Me.ChatBox1.WrapContents = False
        '
        'txtAsk
        '
        Me.txtAsk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAsk.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtAsk.BackColor = My.MySettings.Default.BackColor
        Me.txtAsk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAsk.CueText = "Ask me anything!"
        Me.txtAsk.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "MessageFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtAsk.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtAsk.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtAsk.Font = My.MySettings.Default.MessageFont
        Me.txtAsk.ForeColor = My.MySettings.Default.MessageColor
        Me.txtAsk.Location = New System.Drawing.Point(3, 503)
        Me.txtAsk.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.txtAsk.Name = "txtAsk"
        Me.txtAsk.Size = New System.Drawing.Size(545, 29)
        Me.txtAsk.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.BackColor
        Me.ClientSize = New System.Drawing.Size(780, 530)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "MessageColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = My.MySettings.Default.MessageColor
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "ChatBuddy Jr."
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlMenu.ResumeLayout(False)
        Me.flowMenu.ResumeLayout(False)
        Me.pnlHome.ResumeLayout(False)
        Me.pnlHome.PerformLayout()
        CType(Me.picCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtAsk As TextBoxEx
    Friend WithEvents ChatBox1 As ChatBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents picCustomize As PictureBox
    Friend WithEvents btnProfile As PushButtonEx
    Friend WithEvents btnNewConvo As PushButtonEx
    Friend WithEvents flowConversations As FlowLayoutPanel
    Friend WithEvents pnlMenu As RoundedRect
    Friend WithEvents flowMenu As FlowLayoutPanel
    Friend WithEvents btnHelp As PushButtonEx
    Friend WithEvents btnClear As PushButtonEx
    Friend WithEvents btnSettings As PushButtonEx
    Friend WithEvents btnLogOut As PushButtonEx
    Friend WithEvents pnlSep1 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pnlSend As PushButtonExtra
    Friend WithEvents btnInfo As PushButtonEx
    Friend WithEvents pnlHome As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
