' A single chat entry: an avatar, a header label with the sender and an optional timestamp, a
' message panel and a copy button. The control's height follows the message panel plus the header.
' Setting Message raises ForceChange so a container such as ChatBox can scroll again. Mouse events
' from every child are forwarded and drive a hot state that is passed on to the copy button.
Imports System.ComponentModel

<DefaultEvent("MouseClick")>
Public Class ChatBoxMessage
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The field initializer has already run by this point, so the panel starts with the
        ' default of True.
        pnlMessage.AutoAdjustHeight = _autoAdjustHeight
        SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub
    Private _imageSize As Size = New Drawing.Size(42, 42)
    Dim msgRect As Rectangle
    Public Event ForceChange As EventHandler

    ''' <summary>
    ''' Colour parameters left as Nothing equal Color.Empty, so the checks below keep the colours
    ''' set by InitializeComponent. A Nothing timestamp is Date.MinValue, which RefreshLabel treats
    ''' as absent.
    ''' </summary>
    Sub New(user As String, image As Image, timeStamp As Date, Message As String, Optional timestampfont As Font = Nothing, Optional backcolor As Drawing.Color = Nothing, Optional timestampforecolor As Color = Nothing, Optional messagefont As Font = Nothing, Optional messageforecolor As Color = Nothing)
        Me.New
        ' User is set before Timestamp, so RefreshLabel runs twice and only the second run sees
        ' the timestamp. Message sets the height and raises ForceChange, which has no subscriber
        ' yet here.
        Me.User = user
        Me.Timestamp = timeStamp
        Me.Message = Message
        If image Is Nothing Then image = My.Resources.Sample_User_Icon

        ' Setting the image also resizes the picture box to ImageSize, which is 42 by 42 unless
        ' changed.
        UserImage = image

        If timestampfont IsNot Nothing Then Label1.Font = timestampfont
        If timestampforecolor <> Nothing Then Label1.ForeColor = timestampforecolor
        If backcolor <> Nothing Then Me.BackColor = backcolor
        If messagefont IsNot Nothing Then pnlMessage.Font = messagefont
        If messageforecolor <> Nothing Then pnlMessage.ForeColor = messageforecolor


    End Sub

    <Category("Appearance")>
    Public Property TimestampFont As Font
        Get
            Return Label1.Font
        End Get
        Set(value As Font)
            Label1.Font = value
            ' A font change alters the text's measured size, so the message panel's layout is
            ' recalculated.
            OnResize(Nothing)
        End Set

    End Property
    <Category("Appearance")>
    Public Property TimestampForecolor As Color
        Get
            Return Label1.ForeColor
        End Get
        Set(value As Drawing.Color)
            Label1.ForeColor = value
        End Set
    End Property
    <Category("Appearance")>
    Public Property MessageFont As Font
        Get
            Return pnlMessage.Font
        End Get
        Set(value As Font)
            pnlMessage.Font = value
            OnResize(Nothing)
        End Set
    End Property


    <Category("Appearance")>
    Public Property MessageForecolor As Color
        Get
            Return pnlMessage.ForeColor
        End Get
        Set(value As Drawing.Color)
            pnlMessage.ForeColor = value
            pnlMessage.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Copies the control's colour onto each child so they blend. IsHot also calls this, passing
    ''' Nothing.
    ''' </summary>
    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        MyBase.OnBackColorChanged(e)
        pnlMessage.BackColor = BackColor
        Label1.BackColor = BackColor
        picId.BackColor = BackColor
        TableLayoutPanel1.BackColor = BackColor
        pnlMessage.Invalidate()


    End Sub

    Property UserImage As Image
        Get
            Return picId.BackgroundImage
        End Get
        Set(value As Image)
            picId.BackgroundImage = value
            picId.Size = ImageSize
        End Set
    End Property
    Property ImageSize As Size
        Get
            Return _imageSize
        End Get
        Set(value As Size)
            _imageSize = value
            picId.Size = value
            OnResize(Nothing)
        End Set
    End Property

    Property ShowTimeStamp As Boolean
        Get
            Return Label1.Visible
        End Get
        Set(value As Boolean)
            Label1.Visible = value

        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)


    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)

        pnlMessage.RecalcRect()
    End Sub

    Public Property Message As String
        Get
            Return pnlMessage.Text


        End Get
        Set(value As String)
            pnlMessage.Text = value
            ' Height is the panel height, plus the header's bottom edge when it is shown, plus
            ' one. For example, a 60-pixel panel under a header ending at 20 gives 81, or 61 with
            ' the header hidden.
            Height = pnlMessage.Height + If(Label1.Visible, Label1.Bottom, 0) + 1
            RaiseEvent ForceChange(Me, Nothing)
        End Set
    End Property

    Dim _user As String
    Public Property User As String
        Get
            Return _user
        End Get
        Set(value As String)
            _user = value
            RefreshLabel()
        End Set
    End Property
    Private Sub RefreshLabel()
        ' Timestamp defaults to Date.MinValue, which equals Nothing, so an unset time shows only
        ' the user name. Otherwise the name is followed by the time as month/day/year in 12-hour
        ' form.
        If Timestamp <> Nothing Then
            Label1.Text = _user & " @ " & Format(Timestamp, "M/d/yyyy h:mm:ss tt")
        Else
            Label1.Text = _user
        End If
    End Sub
    ''' <summary>
    ''' Enter events from children are raised again as this control's own, carrying the current
    ''' buttons and the mouse position in screen coordinates.
    ''' </summary>
    Private Sub picId_MouseEnter(sender As Object, e As EventArgs) Handles TableLayoutPanel1.MouseEnter, pnlMessage.MouseEnter
        OnMouseEnter(New MouseEventArgs(MouseButtons, 0, MousePosition.X, MousePosition.Y, 0))

    End Sub

    Private Sub picId_MouseLeave(sender As Object, e As EventArgs) Handles TableLayoutPanel1.MouseLeave, picId.MouseLeave, Label1.MouseLeave, pnlMessage.MouseLeave
        OnMouseLeave(e)

    End Sub

    ''' <summary>
    ''' Raising the event again on this control also fires its MouseMove, which
    ''' ChatBoxMessage_MouseMove handles as well.
    ''' </summary>
    Private Sub picId_MouseMove(sender As Object, e As MouseEventArgs) Handles TableLayoutPanel1.MouseMove, picId.MouseMove, Label1.MouseMove, pnlMessage.MouseMove
        OnMouseMove(e)


    End Sub

    Private Sub picId_Click(sender As Object, e As EventArgs) Handles TableLayoutPanel1.Click, picId.Click, Label1.Click, pnlMessage.Click
        OnClick(e)
    End Sub

    Private Sub pnlMessage_SizeChanged(sender As Object, e As EventArgs) Handles pnlMessage.SizeChanged
        ' Keeps the outer height in step when the panel resizes itself, using the same formula as
        ' the Message setter.
        Height = pnlMessage.Height + If(Label1.Visible, Label1.Bottom, 0) + 1
    End Sub
    Dim _timeStamp As DateTime
    Property Timestamp As DateTime
        Get
            Return _timeStamp
        End Get
        Set(value As DateTime)
            _timeStamp = value
            RefreshLabel()
        End Set
    End Property

    Dim _autoAdjustHeight As Boolean = True
    Public Property AutoAdjustHeight As Boolean
        Get
            Return _autoAdjustHeight
        End Get
        Set(value As Boolean)
            _autoAdjustHeight = value
            pnlMessage.AutoAdjustHeight = value
        End Set
    End Property

    Private Sub PushButtonExtra1_Click(sender As Object, e As EventArgs) Handles PushButtonExtra1.Click
        ' Clipboard.SetText throws on null or empty text, so nothing is copied for an empty
        ' message.
        If Not String.IsNullOrEmpty(pnlMessage.Text) Then
            Clipboard.SetText(pnlMessage.Text)
        End If
    End Sub

    Dim _isHot As Boolean
    Dim _isSelected As Boolean
    <Browsable(False)>
    <EditorBrowsable(EditorBrowsableState.Never)>
    <Bindable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Property IsHot As Boolean
        Get
            ' A selected message always reports hot, whatever the mouse does.
            If _isSelected Then Return True
            Return _isHot
        End Get
        Set(value As Boolean)
            ' Mouse moves fire constantly, and leaving early avoids a repaint when the state has
            ' not changed.
            If value = _isHot Then Exit Property
            _isHot = value
            OnBackColorChanged(Nothing)
            Invalidate()
            PushButtonExtra1.IsParentHot = _isHot
        End Set
    End Property

    Private Sub ChatBoxMessage_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove, TableLayoutPanel1.MouseMove, PushButtonExtra1.MouseMove, picId.MouseMove, Label1.MouseMove, pnlMessage.MouseMove
        IsHot = True
    End Sub

    Private Sub ChatBoxMessage_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, TableLayoutPanel1.MouseEnter, PushButtonExtra1.MouseEnter, picId.MouseEnter, Label1.MouseEnter, pnlMessage.MouseEnter
        IsHot = True
    End Sub

    ''' <summary>
    ''' Moving between two children fires leave and then enter, so the state drops to False briefly
    ''' before returning to True.
    ''' </summary>
    Private Sub ChatBoxMessage_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave, TableLayoutPanel1.MouseLeave, PushButtonExtra1.MouseLeave, picId.MouseLeave, Label1.MouseLeave, pnlMessage.MouseLeave
        IsHot = False
    End Sub
End Class
