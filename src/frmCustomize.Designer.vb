<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomize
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
        Me.lblTimestampForecolorLabel = New System.Windows.Forms.Label()
        Me.lblTimestampFontLabel = New System.Windows.Forms.Label()
        Me.lblMessageBackcolorLabel = New System.Windows.Forms.Label()
        Me.lblMessageForecolorLabel = New System.Windows.Forms.Label()
        Me.lblMessageFontLabel = New System.Windows.Forms.Label()
        Me.lblTimestampForecolor = New System.Windows.Forms.Label()
        Me.lblTimestampFont = New System.Windows.Forms.Label()
        Me.lblMessageBackcolor = New System.Windows.Forms.Label()
        Me.lblMessageForecolor = New System.Windows.Forms.Label()
        Me.lblMessageFont = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ChatBoxMessage1 = New cgpt.ChatBoxMessage()
        Me.SuspendLayout()
        '
        'lblTimestampForecolorLabel
        '
        Me.lblTimestampForecolorLabel.Location = New System.Drawing.Point(23, 105)
        Me.lblTimestampForecolorLabel.Name = "lblTimestampForecolorLabel"
        Me.lblTimestampForecolorLabel.Size = New System.Drawing.Size(121, 24)
        Me.lblTimestampForecolorLabel.TabIndex = 8
        Me.lblTimestampForecolorLabel.Text = "Timestamp Text Color"
        Me.lblTimestampForecolorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTimestampFontLabel
        '
        Me.lblTimestampFontLabel.Location = New System.Drawing.Point(23, 81)
        Me.lblTimestampFontLabel.Name = "lblTimestampFontLabel"
        Me.lblTimestampFontLabel.Size = New System.Drawing.Size(121, 24)
        Me.lblTimestampFontLabel.TabIndex = 6
        Me.lblTimestampFontLabel.Text = "Timestamp Font"
        Me.lblTimestampFontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMessageBackcolorLabel
        '
        Me.lblMessageBackcolorLabel.Location = New System.Drawing.Point(23, 57)
        Me.lblMessageBackcolorLabel.Name = "lblMessageBackcolorLabel"
        Me.lblMessageBackcolorLabel.Size = New System.Drawing.Size(121, 24)
        Me.lblMessageBackcolorLabel.TabIndex = 4
        Me.lblMessageBackcolorLabel.Text = "Background Color"
        Me.lblMessageBackcolorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMessageForecolorLabel
        '
        Me.lblMessageForecolorLabel.Location = New System.Drawing.Point(23, 33)
        Me.lblMessageForecolorLabel.Name = "lblMessageForecolorLabel"
        Me.lblMessageForecolorLabel.Size = New System.Drawing.Size(121, 24)
        Me.lblMessageForecolorLabel.TabIndex = 2
        Me.lblMessageForecolorLabel.Text = "Message Text Color"
        Me.lblMessageForecolorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMessageFontLabel
        '
        Me.lblMessageFontLabel.Location = New System.Drawing.Point(23, 9)
        Me.lblMessageFontLabel.Name = "lblMessageFontLabel"
        Me.lblMessageFontLabel.Size = New System.Drawing.Size(121, 24)
        Me.lblMessageFontLabel.TabIndex = 0
        Me.lblMessageFontLabel.Text = "Message Font"
        Me.lblMessageFontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTimestampForecolor
        '
        Me.lblTimestampForecolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTimestampForecolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTimestampForecolor.Location = New System.Drawing.Point(152, 105)
        Me.lblTimestampForecolor.Name = "lblTimestampForecolor"
        Me.lblTimestampForecolor.Size = New System.Drawing.Size(203, 24)
        Me.lblTimestampForecolor.TabIndex = 9
        Me.lblTimestampForecolor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTimestampFont
        '
        Me.lblTimestampFont.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTimestampFont.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTimestampFont.Location = New System.Drawing.Point(152, 81)
        Me.lblTimestampFont.Name = "lblTimestampFont"
        Me.lblTimestampFont.Size = New System.Drawing.Size(203, 24)
        Me.lblTimestampFont.TabIndex = 7
        Me.lblTimestampFont.Text = "Timestamp Font"
        Me.lblTimestampFont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessageBackcolor
        '
        Me.lblMessageBackcolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessageBackcolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMessageBackcolor.Location = New System.Drawing.Point(152, 57)
        Me.lblMessageBackcolor.Name = "lblMessageBackcolor"
        Me.lblMessageBackcolor.Size = New System.Drawing.Size(203, 24)
        Me.lblMessageBackcolor.TabIndex = 5
        Me.lblMessageBackcolor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessageForecolor
        '
        Me.lblMessageForecolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessageForecolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMessageForecolor.Location = New System.Drawing.Point(152, 33)
        Me.lblMessageForecolor.Name = "lblMessageForecolor"
        Me.lblMessageForecolor.Size = New System.Drawing.Size(203, 24)
        Me.lblMessageForecolor.TabIndex = 3
        Me.lblMessageForecolor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessageFont
        '
        Me.lblMessageFont.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessageFont.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMessageFont.Location = New System.Drawing.Point(152, 9)
        Me.lblMessageFont.Name = "lblMessageFont"
        Me.lblMessageFont.Size = New System.Drawing.Size(203, 24)
        Me.lblMessageFont.TabIndex = 1
        Me.lblMessageFont.Text = "Message Font"
        Me.lblMessageFont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(291, 280)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Reset to Default"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ChatBoxMessage1
        '
        Me.ChatBoxMessage1.AutoAdjustHeight = True
        Me.ChatBoxMessage1.BackColor = System.Drawing.Color.Transparent
        Me.ChatBoxMessage1.ImageSize = New System.Drawing.Size(42, 42)
        Me.ChatBoxMessage1.Location = New System.Drawing.Point(55, 150)
        Me.ChatBoxMessage1.Message = "This is an example of what the text will look like"
        Me.ChatBoxMessage1.MessageFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChatBoxMessage1.MessageForecolor = System.Drawing.SystemColors.ControlText
        Me.ChatBoxMessage1.Name = "ChatBoxMessage1"
        Me.ChatBoxMessage1.ShowTimeStamp = True
        Me.ChatBoxMessage1.Size = New System.Drawing.Size(269, 72)
        Me.ChatBoxMessage1.TabIndex = 10
        Me.ChatBoxMessage1.Timestamp = New Date(CType(0, Long))
        Me.ChatBoxMessage1.TimestampFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChatBoxMessage1.TimestampForecolor = System.Drawing.SystemColors.ControlText
        Me.ChatBoxMessage1.User = "You"
        Me.ChatBoxMessage1.UserImage = Nothing
        '
        'frmCustomize
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 315)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblTimestampForecolorLabel)
        Me.Controls.Add(Me.lblTimestampFontLabel)
        Me.Controls.Add(Me.lblMessageBackcolorLabel)
        Me.Controls.Add(Me.lblMessageForecolorLabel)
        Me.Controls.Add(Me.lblMessageFontLabel)
        Me.Controls.Add(Me.lblTimestampForecolor)
        Me.Controls.Add(Me.lblTimestampFont)
        Me.Controls.Add(Me.lblMessageBackcolor)
        Me.Controls.Add(Me.lblMessageForecolor)
        Me.Controls.Add(Me.ChatBoxMessage1)
        Me.Controls.Add(Me.lblMessageFont)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTimestampForecolorLabel As Label
    Friend WithEvents lblTimestampFontLabel As Label
    Friend WithEvents lblMessageBackcolorLabel As Label
    Friend WithEvents lblMessageForecolorLabel As Label
    Friend WithEvents lblMessageFontLabel As Label
    Friend WithEvents lblTimestampForecolor As Label
    Friend WithEvents lblTimestampFont As Label
    Friend WithEvents lblMessageBackcolor As Label
    Friend WithEvents lblMessageForecolor As Label
    Friend WithEvents ChatBoxMessage1 As ChatBoxMessage
    Friend WithEvents lblMessageFont As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents Button1 As Button
End Class
