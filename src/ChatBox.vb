' Hosts a scrolling stack of ChatBoxMessage controls and keeps the newest entry in view.
' AddMessage fits each message to the display width and subscribes to its ForceChange event, so
' later text changes scroll to the bottom again. LoadConversation rebuilds the stack from a
' conversation, then stamps the first and last messages with its created and updated times.
Imports System.Runtime.InteropServices

Public Class ChatBox
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(hWnd As IntPtr,
    ByVal msg As Integer, ByVal wParam As Boolean, ByVal lParam As IntPtr) _
        As Integer
    End Function

    Private Const WM_SETREDRAW As Int32 = &HB

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetStyle(ControlStyles.ContainerControl Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Function AddMessage(c As ChatBoxMessage) As ChatBoxMessage

        c.Width = DisplayRectangle.Width - AutoScrollMargin.Width
        Controls.Add(c)
        AddHandler c.ForceChange, AddressOf Message_Resized
        ' Called directly because the message's constructor already raised ForceChange before this
        ' handler was attached.
        Message_Resized(c, Nothing)
        Return c
    End Function

    Private Sub Message_Resized(sender As Object, e As EventArgs)
        ScrollToBottom()
    End Sub

    Public Sub ScrollToBottom()
        ' The control limits the requested position to its largest reachable offset, so
        ' Integer.MaxValue lands at the bottom.
        AutoScrollPosition = New Point(AutoScrollPosition.X, Integer.MaxValue)

    End Sub

    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        MyBase.OnBackColorChanged(e)

        For Each ctl In Controls
            ctl.backcolor = BackColor
        Next

    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)

        For Each ctl In Controls
            ctl.width = DisplayRectangle.Width - AutoScrollMargin.Width
        Next
    End Sub

    Public Sub Clear()
        ' The list is copied first because disposing a control removes it from Controls, which
        ' would skip items in a live loop.
        For Each ctl In Controls.Cast(Of Control).ToList()
            ctl.dispose()
        Next
        Controls.Clear()
    End Sub
    Property DisplaySystemMessages As Boolean
    Public Sub LoadConversation(c As ChatGPT.Net.DTO.ChatGPT.ChatGptConversation)
        SuspendLayout()
        Clear()
        For Each m In c.Messages
            If m.Role = "system" And DisplaySystemMessages = False Then Continue For
            Dim isFromAssistant = (m.Role = "assistant")
            ' Any role other than assistant is shown as the user. The timestamp passed is Nothing,
            ' so the header shows only the name until a time is set below.
            AddMessage(New ChatBoxMessage(If(isFromAssistant, Form1.useAIName, Form1.useMyName), If(isFromAssistant, My.Resources.ChatGPT, Form1.useMyAvatar), Nothing, m.Content, My.Settings.TimestampFont, My.Settings.BackColor, My.Settings.TimestampColor, My.Settings.MessageFont, My.Settings.MessageColor))
        Next
        If (Controls.Count <> 0) Then
            CType(Controls(0), ChatBoxMessage).Timestamp = c.Created
            ' With a single message, only the creation time is shown.
            If Controls.Count > 1 Then
                CType(Controls(Controls.Count - 1), ChatBoxMessage).Timestamp = c.Updated
            End If

        End If
        ResumeLayout(True)


        ScrollToBottom()
        Invalidate()
    End Sub

End Class
