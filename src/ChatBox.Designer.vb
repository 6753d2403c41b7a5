<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ChatBox
    Inherits System.Windows.Forms.FlowLayoutPanel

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
        SuspendLayout()
        ' 
        ' ChatBox
        ' 
        AutoScroll = True
        FlowDirection = FlowDirection.TopDown
        Location = New Point(477, 189)
        Name = "ChatBox"
        Size = New Size(755, 355)
        TabIndex = 0
        WrapContents = False
        Name = "ChatBox"
        ResumeLayout(False)
    End Sub
End Class
