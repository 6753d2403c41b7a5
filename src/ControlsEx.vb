' Two WinForms controls. RoundedRect draws itself entirely: RoundedButtonRender fills a rounded or
' partly flat path in ButtonColor, can add a soft shadow, places the background image in the
' bottom-right corner, then draws the text using the StringFormat held in _sf. Each appearance
' setter and each overridden change handler calls Invalidate, so the next OnPaint redraws from the
' current property values. TextBoxEx extends TextBox with a native cue banner, Ctrl+Backspace word
' deletion, and Enter handling that bypasses dialog processing.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text

Public Class RoundedRect

    ''' <summary>
    ''' InitializeComponent runs first. UserPaint with AllPaintingInWmPaint and
    ''' OptimizedDoubleBuffer sends all drawing through OnPaintBackground and OnPaint into one
    ''' buffer, and ResizeRedraw repaints on every resize.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.StandardClick Or ControlStyles.Selectable Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ContainerControl, True)
    End Sub
    ''' <summary>
    ''' Used as the width and height of each corner arc's bounding square, so the visible corner
    ''' curve spans half this value; the default 20 gives 10-pixel corners.
    ''' </summary>
    Private _r As Single = 20.0F

    <Browsable(True), Category("Appearance"), EditorBrowsable(EditorBrowsableState.Always)>
    <Bindable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property Radius As Single
        Get
            Return _r
        End Get
        Set(ByVal value As Single)
            _r = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        Me.Invalidate()
    End Sub
    Protected Overrides Sub OnForeColorChanged(ByVal e As EventArgs)
        MyBase.OnForeColorChanged(e)
        Me.Invalidate()
    End Sub
    Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
        MyBase.OnBackColorChanged(e)
        Me.Invalidate()
    End Sub
    Protected Overrides Sub OnBackgroundImageChanged(ByVal e As EventArgs)
        MyBase.OnBackgroundImageChanged(e)
        Me.Invalidate()
    End Sub
    Protected Overrides Sub OnBackgroundImageLayoutChanged(ByVal e As EventArgs)
        MyBase.OnBackgroundImageLayoutChanged(e)
        Me.Invalidate()
    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Fill colour of the shape; Color.Transparent skips both the fill and the shadow in
    ''' RoundedButtonRender.
    ''' </summary>
    Private _ButtonColor As Color = Color.Green
    <Browsable(True), Category("Appearance"), EditorBrowsable(EditorBrowsableState.Always)>
    <Bindable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ButtonColor As Color
        Get
            Return _ButtonColor
        End Get
        Set(ByVal value As Color)
            _ButtonColor = value
            ' Passes Nothing as the event args, so ButtonColorChanged handlers receive a null
            ' EventArgs.
            OnButtonColorChanged(Nothing)
            Me.Invalidate()
        End Set
    End Property

    Public Event ButtonColorChanged As EventHandler
    Protected Friend Overridable Sub OnButtonColorChanged(ByVal e As EventArgs)
        RaiseEvent ButtonColorChanged(Me, e)
    End Sub

    <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
    <Bindable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
     Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' FlatBottom and FlatTop together select which of the four path branches in
    ''' RoundedButtonRender builds the outline.
    ''' </summary>
    Private _flatBottom As Boolean = False
    Property FlatBottom As Boolean
        Get
            Return _flatBottom
        End Get
        Set(ByVal value As Boolean)
            _flatBottom = value
            Me.Invalidate()
        End Set
    End Property
    Private _flatTop As Boolean
    Property FlatTop As Boolean
        Get
            Return _flatTop
        End Get
        Set(ByVal value As Boolean)
            _flatTop = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Shared by TextAlign, which reads and writes its two alignments, and OnPaint, which passes it
    ''' to DrawString. Center/Center matches the declared default MiddleCenter, and NoClip lets text
    ''' draw past its layout rectangle.
    ''' </summary>
    Private _sf As New StringFormat() With {.LineAlignment = StringAlignment.Center,
        .Alignment = StringAlignment.Center,
        .FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip
    }

    <Browsable(True), Category("Appearance"), EditorBrowsable(EditorBrowsableState.Always)>
    <Bindable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    <DefaultValue(ContentAlignment.MiddleCenter)>
    Public Property TextAlign As ContentAlignment
        Get
            ' LineAlignment selects the row (Center is Middle, Far is Bottom, anything else Top),
            ' and Alignment selects the column (Center, Far is Right, else Left). For example,
            ' Alignment Far with LineAlignment Near reads back as TopRight.
            If (_sf.LineAlignment = StringAlignment.Center) Then
                Return If((_sf.Alignment = StringAlignment.Center), ContentAlignment.MiddleCenter, If((_sf.Alignment = StringAlignment.Far), ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
            End If

            If (_sf.LineAlignment = StringAlignment.Far) Then
                Return If((_sf.Alignment = StringAlignment.Center), ContentAlignment.BottomCenter, If((_sf.Alignment = StringAlignment.Far), ContentAlignment.BottomRight, ContentAlignment.BottomLeft))
            End If

            Return If((_sf.Alignment = StringAlignment.Center), ContentAlignment.TopCenter, If((_sf.Alignment = StringAlignment.Far), ContentAlignment.TopRight, ContentAlignment.TopLeft))
        End Get
        Set(ByVal value As ContentAlignment)
            ' A value matching none of the nine cases, such as combined flags, leaves _sf
            ' unchanged but still invalidates.
            Select Case value
                Case ContentAlignment.BottomCenter
                    _sf.Alignment = StringAlignment.Center
                    _sf.LineAlignment = StringAlignment.Far
                    Exit Select
                Case ContentAlignment.BottomLeft
                    _sf.Alignment = StringAlignment.Near
                    _sf.LineAlignment = StringAlignment.Far
                    Exit Select
                Case ContentAlignment.BottomRight
                    _sf.Alignment = StringAlignment.Far
                    _sf.LineAlignment = StringAlignment.Far
                    Exit Select
                Case ContentAlignment.MiddleCenter
                    _sf.Alignment = StringAlignment.Center
                    _sf.LineAlignment = StringAlignment.Center
                    Exit Select
                Case ContentAlignment.MiddleLeft
                    _sf.Alignment = StringAlignment.Near
                    _sf.LineAlignment = StringAlignment.Center
                    Exit Select
                Case ContentAlignment.MiddleRight
                    _sf.Alignment = StringAlignment.Far
                    _sf.LineAlignment = StringAlignment.Center
                    Exit Select
                Case ContentAlignment.TopCenter
                    _sf.Alignment = StringAlignment.Center
                    _sf.LineAlignment = StringAlignment.Near
                    Exit Select
                Case ContentAlignment.TopLeft
                    _sf.Alignment = StringAlignment.Near
                    _sf.LineAlignment = StringAlignment.Near
                    Exit Select
                Case ContentAlignment.TopRight
                    _sf.Alignment = StringAlignment.Far
                    _sf.LineAlignment = StringAlignment.Near
                    Exit Select
            End Select

            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Clear overwrites whatever the base painted, including its background image. The image
    ''' therefore appears only where RoundedButtonRender places it.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)
        e.Graphics.Clear(Me.BackColor)
    End Sub
    ''' <summary>
    ''' Scales srcSize uniformly by the smaller of the two axis ratios so it fits destRect, centres
    ''' it on the axis with spare room, and then caps the size by maxSize. A zero component of
    ''' maxSize, or SizeF.Empty, means no cap on that axis. For example, src 200x100 into dest
    ''' 100x100 gives ratios 0.5 and 1.0, so scale 0.5, top (100-50)/2=25, and result (0,25,100,50).
    ''' </summary>
    Public Shared Function ScaleRect(ByVal srcSize As Size, ByVal destRect As Rectangle, ByVal maxSize As SizeF) As RectangleF
        Dim scaleF As Single = 0.0F
        Dim scaleWidth As Single = 0.0F
        Dim scaleHeight As Single = 0.0F
        scaleWidth = CSng(destRect.Width / srcSize.Width)
        scaleHeight = CSng(destRect.Height / srcSize.Height)

        Dim leftF As Single
        Dim topF As Single
        ' Only one of leftF and topF is assigned; the other stays 0. Both offsets come from the
        ' uncapped size.
        If scaleHeight < scaleWidth Then
            scaleF = scaleHeight
            leftF = (destRect.Width - (srcSize.Width * scaleF)) / 2
        Else
            scaleF = scaleWidth
            topF = (destRect.Height - (srcSize.Height * scaleF)) / 2
        End If

        Dim widthF As Single = (srcSize.Width * scaleF)
        Dim heightF As Single = (srcSize.Height * scaleF)
        Dim sizeF As New SizeF()

        If maxSize = SizeF.Empty Then
            sizeF = New SizeF(widthF, heightF)
        ElseIf maxSize.Width = 0 Then
            sizeF = New SizeF(widthF, Math.Min(heightF, maxSize.Height))
        ElseIf maxSize.Height = 0 Then
            sizeF = New SizeF(Math.Min(widthF, maxSize.Width), heightF)
        Else
            sizeF = New SizeF(Math.Min(widthF, maxSize.Width), Math.Min(heightF, maxSize.Height))
        End If

        Return New RectangleF(destRect.X + leftF, destRect.Y + topF, sizeF.Width, sizeF.Height)
    End Function

    Private _shadow As Boolean = False
    Property HasShadow As Boolean
        Get
            Return _shadow
        End Get
        Set(ByVal value As Boolean)
            _shadow = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' The cast of BackgroundImage to Bitmap happens before the render call. Any exception from it
    ''' or from rendering is discarded by the empty Catch.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Me.Visible Then
            Try
                RoundedButtonRender(e, New Rectangle(Point.Empty, Me.Size), Me.Radius, Me.ButtonColor, CType(Me.BackgroundImage, Bitmap), Me.ForeColor, Me.Text, Me.Font, _sf, Me.Padding, Me.FlatBottom, Me.FlatTop, Me.HasShadow)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws in a fixed order, each layer over the previous: fill, shadow, image, text. Being
    ''' Shared and Friend, it can paint this look into any PaintEventArgs without a RoundedRect
    ''' instance.
    ''' </summary>
    Friend Shared Sub RoundedButtonRender(ByVal e As PaintEventArgs, ByVal bounds As Rectangle, ByVal Radius As Single, ButtonColor As Color, imageBack As Bitmap, ForeColor As Color, Text As String, Font As Font, ByVal sf As StringFormat, padding As Padding, Optional ByVal bFlatBottom As Boolean = False, Optional ByVal bFlatTop As Boolean = False, Optional ByVal bShadow As Boolean = False)
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        If ButtonColor <> Color.Transparent Then
            Dim graphicPath As New System.Drawing.Drawing2D.GraphicsPath()

            ' With a shadow, the path is built 4 pixels inside each edge to leave room for the
            ' shadow strokes. The Inflate at the restore below undoes this for the bitmap, image
            ' and text.
            If bShadow Then bounds.Inflate(-4, -4) 'adjust if HasShadow

            ' Flat bottom: two top arcs, then straight right and bottom edges. CloseFigure joins
            ' back to the start, giving a straight left edge.
            If (bFlatBottom And Not bFlatTop) Then
                graphicPath.AddArc(bounds.X + 0, bounds.Y + 0, Radius, Radius, 180, 90) 'TL
                graphicPath.AddArc(bounds.Right - Radius, bounds.Y + 0, Radius, Radius, 270, 90) 'TR
                graphicPath.AddLine(bounds.Right, bounds.Y + 0, bounds.Right, bounds.Bottom) 'BR
                graphicPath.AddLine(bounds.Right, bounds.Bottom, bounds.X + 0, bounds.Bottom)
            ElseIf (Not bFlatBottom And bFlatTop) Then
                graphicPath.AddLine(bounds.X + 0, bounds.Y + 0, (bounds.Right - 0), bounds.Y + 0) 'TL
                graphicPath.AddLine(bounds.Right + 0, bounds.Y + 0, (bounds.Right - 0), bounds.Bottom) 'TR
                graphicPath.AddArc(bounds.Right - Radius, bounds.Bottom - Radius, Radius, Radius, 0, 90) 'BR
                graphicPath.AddArc(bounds.X + 0, bounds.Bottom - Radius, Radius, Radius, 90, 90) 'BL
            ElseIf (bFlatTop And bFlatBottom) Then 'flat top and flat bottom
                graphicPath.AddLine(bounds.X + 0, bounds.Y + 0, (bounds.Right - 0), bounds.Y + 0) 'TL
                graphicPath.AddLine(bounds.Right + 0, bounds.Y + 0, (bounds.Right - 0), bounds.Bottom) 'TR
                graphicPath.AddLine(bounds.Right, bounds.Y + 0, bounds.Right, bounds.Bottom) 'BR
                graphicPath.AddLine(bounds.Right, bounds.Bottom, bounds.X + 0, bounds.Bottom) 'BL
            Else
                graphicPath.AddArc(bounds.X + 0, bounds.Y + 0, Radius, Radius, 180, 90) 'TL
                graphicPath.AddArc(bounds.Right - Radius, bounds.Y + 0, Radius, Radius, 270, 90) 'TR
                graphicPath.AddArc(bounds.Right - Radius, bounds.Bottom - Radius, Radius, Radius, 0, 90) 'BR
                graphicPath.AddArc(bounds.X + 0, bounds.Bottom - Radius, Radius, Radius, 90, 90) 'BL
            End If
            graphicPath.CloseFigure()

            If bShadow Then bounds.Inflate(4, 4) 'adjust for Shadow

            Using br = New SolidBrush(ButtonColor)
                e.Graphics.FillPath(br, graphicPath)
            End Using

            If bShadow Then
                ' The shadow bitmap uses the restored full bounds and is drawn at the origin.
                ' Because the strokes are centred on the path, their inner half lies over the edge
                ' of the fill just drawn.
                Using b As New Bitmap(bounds.Width, bounds.Height)
                    DrawShadowSmooth(graphicPath, 100, 20, b)
                    e.Graphics.DrawImage(b, New Point(0, 0))
                End Using
            End If
            graphicPath.Dispose()
        End If

        If imageBack IsNot Nothing Then
            ' The image is fitted to the whole bounds and capped at 118x118. Only the resulting
            ' width and height are used; the rectangle is then pinned flush to the bottom-right
            ' corner. For example, bounds 200x100 and image 50x50 scale by 2 to 100x100, drawn at
            ' (100,0).
            Dim rectNew As RectangleF = ScaleRect(imageBack.Size, New Rectangle(0, 0, bounds.Width, bounds.Height), New SizeF(118, 118)) 'limit to given size
            e.Graphics.DrawImage(imageBack, New Rectangle(CInt(Math.Max(0F, bounds.Right - rectNew.Width)), CInt((bounds.Bottom - rectNew.Height)), CInt(rectNew.Width), CInt(rectNew.Height)), New Rectangle(Point.Empty, imageBack.Size), GraphicsUnit.Pixel)
        End If

        If Not String.IsNullOrEmpty(Text) Then
            Using foreBr = New SolidBrush(ForeColor)
                ' Text is laid out in bounds shrunk by Padding and aligned by sf.
                e.Graphics.DrawString(Text, Font, foreBr, GetClientRectangle(bounds, padding), sf)
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Shadows hides the base property only for callers typed as RoundedRect; a call through a
    ''' Control reference still gets the unpadded base rectangle.
    ''' </summary>
    Shadows ReadOnly Property ClientRectangle As Rectangle
        Get
            Return GetClientRectangle(MyBase.ClientRectangle, Me.Padding)
        End Get
    End Property
    ''' <summary>
    ''' Padding(5,5,5,5) on 100x40 gives a rectangle at (5,5) sized 90x30.
    ''' </summary>
    Private Shared Function GetClientRectangle(r As Rectangle, p As Padding) As Rectangle
        ' Padding larger than the size produces a negative width or height.
        Return New Rectangle(r.X + p.Left, r.Y + p.Top, r.Width - p.Horizontal, r.Height - p.Vertical)
    End Function
    ''' <summary>
    ''' Strokes the path radius+1 times with pen widths falling from radius to 0. The alpha grows
    ''' each pass by a step that itself grows by intensity/radius/(radius/2). With intensity 100 and
    ''' radius 20 the step grows by 0.5, so alpha runs 0, 0, 0.5, 1.5, 3 and so on, reaching 95 on
    ''' the width-0 pass.
    ''' </summary>
    Private Shared Sub DrawShadowSmooth(ByVal gp As Drawing2D.GraphicsPath, ByVal intensity As Integer, ByVal radius As Integer, bDest As Bitmap)
        Using g As Graphics = Graphics.FromImage(bDest)
            g.Clear(Color.Transparent)
            ' SourceCopy makes each narrower stroke replace, not blend with, the wider one below
            ' it. Each pixel keeps the alpha of the narrowest pen that reached it, so the shadow
            ' darkens toward the path.
            g.CompositingMode = Drawing2D.CompositingMode.SourceCopy
            Dim r As Single = 0F
            Dim rStep As Single = 0F
            Dim rInc As Double = intensity / radius / (radius / 2)

            Dim i = radius
            Do While i >= 0
                Using p As New Pen(Color.FromArgb(CInt(r), 0, 0, 0), i)
                    p.LineJoin = Drawing2D.LineJoin.Round
                    g.DrawPath(p, gp)
                End Using
                r += rStep
                rStep = CSng(rStep + rInc)
                i -= 1
            Loop
        End Using
    End Sub

End Class

Public Class TextBoxEx
    Inherits TextBox
#Region " Overrides "
    ''' <summary>
    ''' Edit-control messages that set and read the grey placeholder text shown while the box is
    ''' empty.
    ''' </summary>
    Private Const EM_SETCUEBANNER As Integer = &H1501
    Private Const EM_GETCUEBANNER As Integer = &H1502

    ''' <summary>
    ''' Two signatures for the two messages. Setting passes the cue string as lParam; reading passes
    ''' a StringBuilder buffer as wParam with its capacity as lParam.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr,
                                        ByVal msg As Integer,
                                        ByVal wParam As Integer,
                                        <MarshalAs(UnmanagedType.LPWStr)> ByVal lParam As String) As Integer
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr,
                                        ByVal msg As Integer,
                                        ByVal wParam As StringBuilder,
                                        ByVal lParam As Integer) As Integer
    End Function

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    <Category("Appearance")>
    Public Property CueText() As String
        Get
            ' Reading the cue returns at most 256 characters. A zero result from the message
            ' yields Nothing.
            Dim Value As New StringBuilder(256)
            If SendMessage(Handle, EM_GETCUEBANNER, Value, Value.Capacity) <> 0 Then
                Return Value.ToString
            End If
            Return Nothing
        End Get
        Set(ByVal Value As String)
            ' Using Handle creates the native window if needed. A wParam of 0 hides the cue while
            ' the box has focus.
            SendMessage(Handle, EM_SETCUEBANNER, 0, Value)
        End Set
    End Property

    ''' <summary>
    ''' Ctrl+Backspace removes from the last space at or before the caret up to the caret. InStrRev
    ''' is 1-based, so the space sits at index i-1 and is removed too. For example, "hello world"
    ''' with the caret at 11 finds the space at 6, removes 6 characters from index 5, leaves
    ''' "hello", and puts the caret at 5.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Back
                If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                    If Text.Length > 0 AndAlso SelectionStart > 0 Then
                        Dim i As Integer = InStrRev(Text, " ", SelectionStart)
                        If i > 0 Then
                            Text = Text.Remove(i - 1, SelectionStart - i + 1)
                            ' Assigning Text resets the caret, so it is placed again where the
                            ' removal began.
                            SelectionStart = i - 1
                        ElseIf i = 0 Then
                            ' With no space before the caret, everything before it is removed.
                            Text = Text.Remove(0, SelectionStart)
                            SelectionStart = 0
                        ElseIf (SelectionStart > 0 AndAlso Text(SelectionStart - 1) = " ") Then
                            Text = Text.Remove(SelectionStart - 1, 1)
                            SelectionStart -= 1
                        End If
                    End If
                    ' Suppressing the key press stops the plain Backspace from also deleting a
                    ' character. The early exit skips the base call, so KeyDown subscribers never
                    ' see Ctrl+Backspace.
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
        End Select
        MyBase.OnKeyDown(e)
    End Sub

    ''' <summary>
    ''' Returning False for Enter leaves it unconsumed as a dialog key, so it reaches the text box
    ''' instead of the form. keyData includes modifiers, so only a bare Enter matches; Shift+Enter
    ''' goes to the base.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                Return False
        End Select
        Return MyBase.ProcessDialogKey(keyData)
    End Function
#End Region
End Class
