<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChatBoxMessage
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.picId = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlMessage = New cgpt.ChatBoxMessagePanel()
        Me.PushButtonExtra1 = New cgpt.PushButtonExtra()
        CType(Me.picId, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picId
        '
        Me.picId.BackColor = System.Drawing.Color.Transparent
        Me.picId.BackgroundImage = My.Resources.Resources.Sample_User_Icon
        Me.picId.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picId.Location = New System.Drawing.Point(3, 16)
        Me.picId.Name = "picId"
        Me.picId.Size = New System.Drawing.Size(42, 42)
        Me.picId.TabIndex = 0
        Me.picId.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 3)
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(299, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picId, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlMessage, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PushButtonExtra1, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(305, 61)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'pnlMessage
        '
        Me.pnlMessage.AutoAdjustHeight = True
        Me.pnlMessage.BackColor = System.Drawing.Color.Transparent
        Me.pnlMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlMessage.Location = New System.Drawing.Point(51, 16)
        Me.pnlMessage.Name = "pnlMessage"
        Me.pnlMessage.Size = New System.Drawing.Size(223, 58)
        Me.pnlMessage.TabIndex = 3
        '
        'PushButtonExtra1
        '
        Me.PushButtonExtra1.BackColor = System.Drawing.Color.Transparent
        Me.PushButtonExtra1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PushButtonExtra1.HideSelection = False
        Me.PushButtonExtra1.HotColor = System.Drawing.Color.Gray
        Me.PushButtonExtra1.Icon = My.Resources.Resources.clipboard_16
        Me.PushButtonExtra1.Location = New System.Drawing.Point(280, 16)
        Me.PushButtonExtra1.Name = "PushButtonExtra1"
        Me.PushButtonExtra1.ParentButton = Nothing
        Me.PushButtonExtra1.Size = New System.Drawing.Size(20, 20)
        Me.PushButtonExtra1.TabIndex = 4
        '
        'ChatBoxMessage
        '
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Name = "ChatBoxMessage"
        Me.Size = New System.Drawing.Size(305, 61)
        CType(Me.picId, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picId As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents pnlMessage As ChatBoxMessagePanel
    Friend WithEvents PushButtonExtra1 As PushButtonExtra
End Class
