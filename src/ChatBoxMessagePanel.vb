' Paints its own text, grows its height to fit that text, and animates a cycling dots sequence
' while the stored text is exactly ". . . ". Setting Text, resizing and changing the font all go
' through OnTextChanged, which starts or stops Timer1, then calls RecalcRect and Invalidate. Each
' timer tick writes _overrideText, which the Text getter returns ahead of the stored text, so
' measuring and painting both show the current frame.
Partial Public Class ChatBoxMessagePanel
    ''' <summary>
    ''' Keeps the trailing space of each dots frame in the drawn layout.
    ''' </summary>
    Public sf As New StringFormat() With {
            .FormatFlags = StringFormatFlags.MeasureTrailingSpaces
        }

    Public Sub New()
        InitializeComponent()
        Me.ForeColor = SystemColors.ControlText
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Private _Freeze As Boolean = False
    Protected Overrides Sub OnResize(ByVal eventargs As EventArgs)
        MyBase.OnResize(eventargs)
        If Not _Freeze Then

            ' A new width changes the wrapping, so the height is measured again.
            OnTextChanged(eventargs)
        End If
    End Sub
    Dim _AutoAdjustHeight As Boolean = True
    Public Property AutoAdjustHeight As Boolean
        Set(value As Boolean)
            _AutoAdjustHeight = value
        End Set
        Get
            Return _AutoAdjustHeight
        End Get
    End Property
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        ' Checks MyBase.Text rather than Text, so a frame set by the animation is never taken for
        ' the trigger.
        If MyBase.Text = ". . . " Then
            Timer1.Enabled = True

        ElseIf _overrideText IsNot Nothing Then  'We are running the hey wait animation
            ' Any other text drops the current frame so the real text shows again.
            _overrideText = Nothing
            Timer1.Enabled = False

        ElseIf Timer1.Enabled Then
            Timer1.Enabled = False

        End If
        Me.RecalcRect()
        Me.Invalidate()
    End Sub
    Private _overrideText As String = Nothing
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Frames cycle ". " to ". . " to ". . . " and back to ". "; any other value is left
        ' unchanged.
        If _overrideText Is Nothing OrElse _overrideText = "" Then
            _overrideText = ". "
        ElseIf _overrideText = ". " Then
            _overrideText = ". . "
        ElseIf _overrideText = ". . " Then
            _overrideText = ". . . "
        ElseIf _overrideText = ". . . " Then
            _overrideText = ". "


        End If
        Me.RecalcRect()
        Me.Invalidate()
    End Sub

    Public Sub RecalcRect()
        If Not Me.AutoAdjustHeight Then Return
        Using g = Me.CreateGraphics
            ' Wraps at the display width, so a longer message measures taller.
            Dim s As SizeF = g.MeasureString(Text, Me.Font, DisplayRectangle.Width)
            ' A single line about 20 pixels high still gives a height of 58.
            s.Height = Math.Max(s.Height, 58) 'Minimum height, to avoid an odd display height when there is only a single line of text.

            ' Setting Height raises OnResize, and without this flag that would call OnTextChanged
            ' and measure again.
            _Freeze = True
            Me.Height = CInt(s.Height)
            _Freeze = False
        End Using


    End Sub
    <System.ComponentModel.Bindable(True)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(ComponentModel.DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            If _overrideText IsNot Nothing Then
                Return _overrideText
            Else
                Return MyBase.Text
            End If
        End Get
        Set(value As String)

            MyBase.Text = value
        End Set
    End Property

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        If Not _Freeze Then
            OnTextChanged(e)
        End If


    End Sub
    ''' <summary>
    ''' Each panel paints with its own brush, built again by every ForeColor change.
    ''' </summary>
    Public ForeGroundBrush As SolidBrush
    Protected Overrides Sub OnForeColorChanged(e As EventArgs)
        MyBase.OnForeColorChanged(e)
        If ForeGroundBrush IsNot Nothing Then ForeGroundBrush.Dispose()
        ForeGroundBrush = New SolidBrush(MyBase.ForeColor)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Builds the brush if ForeColor has not raised a change yet.
        If ForeGroundBrush Is Nothing Then Call OnForeColorChanged(Nothing)
        e.Graphics.DrawString(Text, Font, ForeGroundBrush, New Rectangle(0, 0, DisplayRectangle.Width, DisplayRectangle.Height), sf)


    End Sub
End Class
