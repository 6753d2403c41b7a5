Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test in a new working directory, against the program's own Form1 (My.Forms.Form1),
''' and puts My.Settings back afterwards.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Private ReadOnly _oldDirectory As String = Environment.CurrentDirectory
    Protected ReadOnly WorkDirectory As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        Directory.CreateDirectory(WorkDirectory)
        Environment.CurrentDirectory = WorkDirectory
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    Friend Shared ReadOnly Property Settings As cgpt.My.MySettings
        Get
            Return cgpt.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' The main form as the program's start creates it.
    ''' </summary>
    Protected Shared ReadOnly Property Main As Form1
        Get
            Return cgpt.My.MyProject.Forms.Form1
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        cgpt.My.MyProject.Forms.Form1 = Nothing
        Settings.Reset()
        Environment.CurrentDirectory = _oldDirectory
        Directory.Delete(WorkDirectory, True)
    End Sub

    ''' <summary>
    ''' Raises a control's protected On... method, as Windows Forms does for real input.
    ''' </summary>
    Protected Shared Sub Raise(target As Control, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Protected Shared Sub Click(target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    ''' <summary>
    ''' Clicks sub-button index of a PushButtonEx, the way its own hit test does.
    ''' </summary>
    Protected Shared Sub ClickSubItem(button As PushButtonEx, index As Integer)
        button.SubItemIndex = index
        Click(button)
    End Sub

    Protected Shared Sub Press(target As Control, key As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>
    ''' Sends text from the ask box with Enter.
    ''' </summary>
    Protected Shared Sub Ask(text As String)
        Main.txtAsk.Text = text
        Press(Main.txtAsk, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Runs action on the first dialog of type T (and with the given caption) that opens, inside
    ''' its modal loop.
    ''' </summary>
    Protected Shared Sub OnDialog(Of T As Form)(action As Action(Of T), Optional caption As String = Nothing)
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(d) caption Is Nothing OrElse d.Text = caption)
                      If dialog Is Nothing OrElse Not dialog.Visible Then Return
                      RemoveHandler Application.Idle, handler
                      action(dialog)
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    ''' <summary>
    ''' Pumps messages until condition holds or ten seconds pass.
    ''' </summary>
    Protected Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim until = DateTime.Now.AddSeconds(10)
        Do Until condition()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Asks, then pumps messages until the request is over.
    ''' </summary>
    Protected Shared Sub AskAndWait(text As String)
        Dim locked = GetType(Form1).GetField("sendLocked", BindingFlags.Instance Or BindingFlags.NonPublic)
        Ask(text)
        Assert.True(WaitFor(Function() Not CBool(locked.GetValue(Main))))
    End Sub

    Protected Shared Function Bubbles() As List(Of String)
        Return Main.ChatBox1.Controls.Cast(Of ChatBoxMessage).Select(Function(m) m.Message).ToList()
    End Function

    Protected Shared Function Sidebar() As List(Of String)
        Return Main.flowConversations.Controls.Cast(Of PushButtonEx).Select(Function(b) b.Text).ToList()
    End Function
End Class
