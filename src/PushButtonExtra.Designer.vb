Partial Class PushButtonExtra

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'PushButtonExtra
        '
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DoubleBuffered = True
        Me.Name = "PushButtonExtra"
        Me.Size = New System.Drawing.Size(20, 20)
        Me.ResumeLayout(False)

    End Sub

End Class
