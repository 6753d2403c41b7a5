Imports System.Diagnostics

Public Class KeyTests
    Inherits ProgramTest

    <Fact>
    Public Sub CtrlBackspaceDeletesTheWordBeforeTheCaret()
        Main.Show()
        Main.Activate()
        Main.txtAsk.Focus()
        Main.txtAsk.Text = "foo bar baz"
        Main.txtAsk.SelectionStart = 7
        Application.DoEvents()
        ' xdotool sends a real key press to the focused window, so the form is activated and
        ' events are pumped first. Traced: the caret at 7 follows "foo bar", so " bar" goes,
        ' leaving "foo baz" with the caret at 3.
        Process.Start("xdotool", "key ctrl+BackSpace").WaitForExit()
        Assert.True(WaitFor(Function() Main.txtAsk.Text <> "foo bar baz"))
        Assert.Equal("foo baz", Main.txtAsk.Text)
        Assert.Equal(3, Main.txtAsk.SelectionStart)
    End Sub
End Class
