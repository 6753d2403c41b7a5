' Settings dialog that shows the stored sampling parameters on integer track bars scaled by 100,
' labels each value, and writes them back when saved. A censor track bar adds or removes the word
' typed in TextBoxEx1 from the stored bad-word list. A flag keeps code-driven moves of that bar
' from changing the list.
Imports System.Windows.Forms

Public Class frmSettings
    ''' <summary>
    ''' True only while TextBoxEx1_TextChanged moves tbrCensor, so tbrCensor_ValueChanged leaves the
    ''' bad-word list alone.
    ''' </summary>
    Private _setCensor As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        tbrFreqPenalty.Value = CInt(My.Settings.frequencyPenalty * 100.0F)
        ' Values are scaled to hundredths for the integer track bars, so a stored 0.7 becomes 70,
        ' and any finer precision is rounded away by CInt.
        tbrPresensePenalty.Value = CInt(My.Settings.presensePenalty * 100.0F)
        tbrTemp.Value = CInt(My.Settings.Temp * 100.0F)
        tbrTopP.Value = CInt(My.Settings.Top_P * 100.0F)
        ' The handlers are called directly because ValueChanged does not fire when the loaded
        ' value equals the bar's current value, which would leave the labels unset.
        tbrFreqPenalty_ValueChanged(tbrFreqPenalty, Nothing)
        tbrPresensePenalty_ValueChanged(tbrPresensePenalty, Nothing)
        tbrTemp_ValueChanged(tbrTemp, Nothing)
        tbrTopP_ValueChanged(tbrTopP, Nothing)
    End Sub

    Private Sub tbrTemp_ValueChanged(sender As Object, e As EventArgs) Handles tbrTemp.ValueChanged
        lblTemp.Text = "Temperature: " & (tbrTemp.Value / 100)
    End Sub

    Private Sub tbrTopP_ValueChanged(sender As Object, e As EventArgs) Handles tbrTopP.ValueChanged
        lblTopP.Text = "Top P: " & (tbrTopP.Value / 100)
    End Sub

    Private Sub tbrPresensePenalty_ValueChanged(sender As Object, e As EventArgs) Handles tbrPresensePenalty.ValueChanged
        lblPresensePenalty.Text = "Presense Penalty: " & (tbrPresensePenalty.Value / 100)
    End Sub

    Private Sub tbrFreqPenalty_ValueChanged(sender As Object, e As EventArgs) Handles tbrFreqPenalty.ValueChanged
        lblFreqPenalty.Text = "Frequency Penalty: " & (tbrFreqPenalty.Value / 100)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked, LinkLabel2.LinkClicked, LinkLabel1.LinkClicked
        ' Each of the three link labels keeps its target in Tag, and the shell opens whatever it
        ' holds.
        Process.Start(sender.tag)
    End Sub

    Private Sub chkLogging_CheckedChanged(sender As Object, e As EventArgs) Handles chkLogging.CheckedChanged
        txtChatLogPath.Enabled = chkLogging.Checked
        btnBrowse.Enabled = chkLogging.Checked
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.FileName = txtChatLogPath.Text
            saveFileDialog.Filter = "Text Files (*.txt)|*.txt|Log Files (*.log)|*.log|All Files (*.*)|*.*"

            ' Yes is accepted as a confirmation in the same way as OK.
            Select Case saveFileDialog.ShowDialog(Me)
                Case DialogResult.OK, DialogResult.Yes
                    txtChatLogPath.Text = saveFileDialog.FileName
            End Select
        End Using
    End Sub

    Private Sub TextBoxEx1_TextChanged(sender As Object, e As EventArgs) Handles TextBoxEx1.TextChanged
        _setCensor = True
        ' The bar reflects whether Form1's filter already treats the text as profane: -1 for
        ' censored, 0 for allowed.
        If My.Forms.Form1.wordFilter.TextContainsProfanity(TextBoxEx1.Text) Then
            tbrCensor.Value = -1
        Else
            tbrCensor.Value = 0
        End If
        _setCensor = False
    End Sub

    Private Sub tbrCensor_ValueChanged(sender As Object, e As EventArgs) Handles tbrCensor.ValueChanged
        If _setCensor = False Then
            Select Case tbrCensor.Value
                Case -1
                    ' Words are stored lowercase, so Remove below matches only the lowercase form.
                    My.Settings.Bad_words.Add(TextBoxEx1.Text.ToLower)
                Case 0
                    My.Settings.Bad_words.Remove(TextBoxEx1.Text.ToLower)
            End Select
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' This reverses the constructor's scaling, so 70 is saved as 0.7.
        My.Settings.frequencyPenalty = CSng(tbrFreqPenalty.Value / 100)
        My.Settings.presensePenalty = CSng(tbrPresensePenalty.Value / 100)
        My.Settings.Temp = CSng(tbrTemp.Value / 100)
        My.Settings.Top_P = CSng(tbrTopP.Value / 100)

        ' The Save call also persists any earlier bad-word list changes.
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
