Partial Class PushButtonEx

    Friend WithEvents tableEdit As TableLayoutPanel
    Friend WithEvents txtEdit As TextBoxEx

    Private Sub InitializeComponent()
        Me.tableEdit = New System.Windows.Forms.TableLayoutPanel()
        Me.txtEdit = New cgpt.TextBoxEx()
        Me.tableEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.tableEdit.ColumnCount = 1
        Me.tableEdit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableEdit.Controls.Add(Me.txtEdit, 0, 1)
        Me.tableEdit.Location = New System.Drawing.Point(12, 27)
        Me.tableEdit.Name = "TableLayoutPanel1"
        Me.tableEdit.RowCount = 3
        Me.tableEdit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableEdit.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableEdit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableEdit.Size = New System.Drawing.Size(200, 97)
        Me.tableEdit.TabIndex = 0
        Me.tableEdit.Visible = False
        '
        'txtEdit
        '
        Me.txtEdit.CueText = Nothing
        Me.txtEdit.Location = New System.Drawing.Point(3, 38)
        Me.txtEdit.Name = "TextBoxEx1"
        Me.txtEdit.Size = New System.Drawing.Size(118, 20)
        Me.txtEdit.TabIndex = 0
        Me.txtEdit.BorderStyle = BorderStyle.None
        Me.txtEdit.Padding = New Padding(0)
        Me.txtEdit.Margin = New Padding(0)
        '
        'PushButtonEx
        '
        Me.Controls.Add(Me.tableEdit)
        Me.Name = "PushButtonEx"
        Me.tableEdit.ResumeLayout(False)
        Me.tableEdit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
