Partial Public Class ChatBoxMessagePanel
    Inherits Panel
    Dim components As System.ComponentModel.IContainer
    Friend WithEvents Timer1 As Timer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        '
        'Timer1
        '
        Me.Timer1.Interval = 800
        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
