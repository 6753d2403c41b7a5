''' <summary>
''' Lets the user pick fonts and colors for chat messages and timestamps, preview them live, and
''' store them in application settings. The three color labels act as swatches: each label's
''' BackColor holds the chosen color. The two font labels hold their chosen font in their own Font
''' property. Every change, whether from a click handler or the reset button, ends with
''' RefreshSample, which copies the label state into the ChatBoxMessage1 preview and the form
''' background. Nothing reaches My.Settings until the save button copies the labels back and
''' persists them.
''' </summary>
Public Class frmCustomize

    Public Sub New()
        InitializeComponent()
        ' Font settings that were never saved are Nothing, so in that case the label keeps its
        ' designer font.
        If My.Settings.MessageFont IsNot Nothing Then
            lblMessageFont.Font = My.Settings.MessageFont
        End If
        If My.Settings.TimestampFont IsNot Nothing Then
            lblTimestampFont.Font = My.Settings.TimestampFont
        End If

        ' An unset Color setting equals Color.Empty, so the swatch falls back to the system text
        ' color.
        If My.Settings.MessageColor <> Color.Empty Then
            lblMessageForecolor.BackColor = My.Settings.MessageColor
        Else
            lblMessageForecolor.BackColor = SystemColors.ControlText
        End If

        If My.Settings.TimestampColor <> Color.Empty Then
            lblTimestampForecolor.BackColor = My.Settings.TimestampColor
        Else
            lblTimestampForecolor.BackColor = SystemColors.ControlText
        End If

        If My.Settings.BackColor <> Color.Empty Then
            lblMessageBackcolor.BackColor = My.Settings.BackColor
        Else
            lblMessageBackcolor.BackColor = SystemColors.Control
        End If
        ' Runs once after loading so the preview matches the loaded values before any click.
        RefreshSample()
    End Sub

    Private Sub lblMessageFont_MouseClick(sender As Object, e As MouseEventArgs) _
        Handles lblMessageFont.MouseClick
        ' A left click opens a picker seeded with the current value, and a right click resets to
        ' the default without a dialog.
        If e.Button = MouseButtons.Left Then
            Using x As New FontDialog()
                x.Font = lblMessageFont.Font
                ' Caps the sizes the dialog offers at 32 points. The timestamp picker sets no such
                ' cap.
                x.MaxSize = 32

                Select Case x.ShowDialog(Me)
                    ' vbOK and vbYes have the same numeric values as DialogResult.OK and
                    ' DialogResult.Yes, so either result accepts the choice. Cancel leaves the
                    ' label and preview unchanged.
                    Case vbOK, vbYes
                        lblMessageFont.Font = x.Font
                        RefreshSample()
                End Select
            End Using
        ElseIf e.Button = MouseButtons.Right Then
            ' The right-click reset is 8.25 point Segoe UI, which is the reset button's timestamp
            ' size but not its message size.
            lblMessageFont.Font = New Font("Segoe UI", 8.25)
            RefreshSample()
        End If
    End Sub

    Private Sub lblTimestampFont_MouseClick(sender As Object, e As MouseEventArgs) _
        Handles lblTimestampFont.MouseClick
        If e.Button = MouseButtons.Left Then
            Using x As New FontDialog()
                x.Font = lblTimestampFont.Font

                Select Case x.ShowDialog(Me)
                    Case vbOK, vbYes
                        lblTimestampFont.Font = x.Font
                        RefreshSample()
                End Select
            End Using
        ElseIf e.Button = MouseButtons.Right Then
            lblTimestampFont.Font = New Font("Segoe UI", 8.25)
            RefreshSample()
        End If
    End Sub


    Private Sub lblTimestampForecolor_MouseClick(sender As Object, e As MouseEventArgs) _
        Handles lblTimestampForecolor.MouseClick
        If e.Button = MouseButtons.Left Then
            Using x As New ColorDialog()
                ' Seeding the dialog with the swatch makes it open on the current color.
                x.Color = lblTimestampForecolor.BackColor
                Select Case x.ShowDialog(Me)
                    Case vbOK, vbYes
                        lblTimestampForecolor.BackColor = x.Color
                        RefreshSample()
                End Select
            End Using
        ElseIf e.Button = MouseButtons.Right Then
            lblTimestampForecolor.BackColor = SystemColors.ControlText
            RefreshSample()
        End If
    End Sub

    Private Sub lblMessageForecolor_MouseClick(sender As Object, e As MouseEventArgs) _
     Handles lblMessageForecolor.MouseClick
        If e.Button = MouseButtons.Left Then
            Using x As New ColorDialog()
                x.Color = lblMessageForecolor.BackColor
                Select Case x.ShowDialog(Me)
                    Case vbOK, vbYes
                        lblMessageForecolor.BackColor = x.Color
                        RefreshSample()
                End Select
            End Using
        ElseIf e.Button = MouseButtons.Right Then
            lblMessageForecolor.BackColor = SystemColors.ControlText
            RefreshSample()
        End If
    End Sub

    ''' <summary>
    ''' This swatch resets to SystemColors.Control, not to ControlText like the two text color
    ''' swatches.
    ''' </summary>
    Private Sub lblMessageBackcolor_MouseClick(sender As Object, e As MouseEventArgs) _
     Handles lblMessageBackcolor.MouseClick
        If e.Button = MouseButtons.Left Then
            Using x As New ColorDialog()
                x.Color = lblMessageBackcolor.BackColor
                Select Case x.ShowDialog(Me)
                    Case vbOK, vbYes
                        lblMessageBackcolor.BackColor = x.Color
                        RefreshSample()
                End Select
            End Using
        ElseIf e.Button = MouseButtons.Right Then
            lblMessageBackcolor.BackColor = SystemColors.Control
            RefreshSample()
        End If
    End Sub

    ''' <summary>
    ''' Reads only the labels, so it can be called after any single change and still shows the full
    ''' current combination.
    ''' </summary>
    Private Sub RefreshSample()
        With ChatBoxMessage1
            .MessageFont = lblMessageFont.Font
            .TimestampFont = lblTimestampFont.Font
            .BackColor = lblMessageBackcolor.BackColor
            .MessageForecolor = lblMessageForecolor.BackColor
            .TimestampForecolor = lblTimestampForecolor.BackColor

        End With
        ' The form background follows the message background as well, so the preview blends with
        ' the window.
        Me.BackColor = lblMessageBackcolor.BackColor
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) _
        Handles btnSave.Click
        My.Settings.BackColor = lblMessageBackcolor.BackColor
        My.Settings.MessageColor = lblMessageForecolor.BackColor
        My.Settings.MessageFont = lblMessageFont.Font
        My.Settings.TimestampColor = lblTimestampForecolor.BackColor
        My.Settings.TimestampFont = lblTimestampFont.Font
        ' Save persists the values; without it they would last only for this run.
        My.Settings.Save()

        ' Setting DialogResult lets a caller that opened this form with ShowDialog see OK and know
        ' the settings were saved.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Restores all five values at once: 12 point message font, 8.25 point timestamp font, system
    ''' text colors and system control background. Nothing is stored until the save button is
    ''' clicked.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        lblMessageFont.Font = New Font("Segoe UI", 12)
        lblTimestampFont.Font = New Font("Segoe UI", 8.25!)
        lblTimestampForecolor.BackColor = SystemColors.ControlText
        lblMessageForecolor.BackColor = SystemColors.ControlText
        lblMessageBackcolor.BackColor = SystemColors.Control
        RefreshSample()
    End Sub
End Class
