' Models a small sub-icon that PushButtonEx keeps in its SubItems list, places, paints through
' Render and clicks through PerformClick. Each instance holds its image, a hot flag, a
' HideSelection flag that shows it only while the parent is hot, and an optional click action.
' Render draws the image at one size shared by all instances and lowers its alpha through a colour
' matrix unless the item is hot and enabled. When shown as a control of its own, OnPaint draws at
' the origin using IsParentHot.
Imports System.ComponentModel

<Serializable()>
Public Class PushButtonExtra
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or
                    ControlStyles.OptimizedDoubleBuffer Or
                    ControlStyles.ResizeRedraw Or
                    ControlStyles.UserPaint Or
                    ControlStyles.Selectable Or
                    ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
    End Sub

    Public Sub New(icon As Image)
        MyClass.New()
        Me.Icon = icon
    End Sub

    ''' <summary>
    ''' The action receives this sub-item and the parent's MouseEventArgs when PerformClick runs.
    ''' </summary>
    Public Sub New(icon As Image, onclick As Action(Of Object, EventArgs))
        MyClass.New(icon)
        _OnClick = onclick
    End Sub

    Private _OnClick As Action(Of Object, EventArgs)

    Dim _Icon As Image
    Property Icon As Image
        Get
            Return _Icon
        End Get
        Set(value As Image)
            _Icon = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Render(e.Graphics, New Point(0, 0), IsParentHot)
    End Sub

    ''' <summary>
    ''' Shared by every instance and read-only from outside; PushButtonEx uses it for layout and for
    ''' the width it reserves beside the caption.
    ''' </summary>
    Shared _IconSize As Size = New Size(20, 20)
    Shared ReadOnly Property IconSize As Size
        Get
            Return _IconSize
        End Get
    End Property

    Dim _isParentHot As Boolean = False

    <EditorBrowsable(EditorBrowsableState.Never)>
    <Bindable(False)>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Friend Property IsParentHot() As Boolean
        Get

            Return _isParentHot
        End Get

        Set(value As Boolean)
            If value <> _isParentHot Then
                _isParentHot = value
                Invalidate()
            End If
        End Set
    End Property

    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        MyBase.OnEnabledChanged(e)
        Invalidate()
    End Sub

    Public Sub Render(e As Graphics, p As Point, isParentHot As Boolean)
        ' Nothing is drawn without an icon, while invisible, or when HideSelection is set and the
        ' parent is not hot.
        If (Icon IsNot Nothing AndAlso Visible AndAlso (Not (HideSelection = True And isParentHot = False))) Then
            Dim fr As New Rectangle(p, IconSize)
            ' Identity matrix apart from the alpha scale at (3,3). The starting 0.8 is always
            ' replaced below: 1 when hot, otherwise 0.4, and 0.4 whenever disabled, even when hot.
            Dim cm As Single()() = {
                            New Single() {1, 0, 0, 0, 0},
                            New Single() {0, 1, 0, 0, 0},
                            New Single() {0, 0, 1, 0, 0},
                            New Single() {0, 0, 0, 0.8!, 0},
                            New Single() {0, 0, 0, 0, 1}}
            If (IsHot) Then
                cm(3)(3) = 1
            Else
                cm(3)(3) = 0.4!
            End If
            If (Enabled = False) Then
                cm(3)(3) = 0.4!
            End If
            ' The image is drawn 2 px inside each edge of the 20 by 20 cell, so the full source
            ' image is scaled into 16 by 16.
            fr.Inflate(-2, -2)
            Dim colours = New System.Drawing.Imaging.ColorMatrix(cm)
            Using attribs = New System.Drawing.Imaging.ImageAttributes
                attribs.SetColorMatrix(colours, System.Drawing.Imaging.ColorMatrixFlag.Default, System.Drawing.Imaging.ColorAdjustType.Bitmap)
                e.DrawImage(Icon, fr, 0, 0, Icon.Width, Icon.Height, GraphicsUnit.Pixel, attribs)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        IsHot = True
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        IsHot = False
    End Sub

    Public Property ParentButton As PushButtonEx

    Dim _isHot As Boolean
    <Bindable(False)>
    <Browsable(False)>
    <EditorBrowsable(EditorBrowsableState.Never)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsHot As Boolean
        Get
            Return _isHot
        End Get
        Set(value As Boolean)
            ' Repaints only on a change. When the parent draws this item, the parent's own
            ' Invalidate after a SubItemIndex change is what updates the screen.
            If _isHot <> value Then
                _isHot = value
                Invalidate()
            End If
        End Set
    End Property

    Dim _HideSelection As Boolean = False

    Public Property HideSelection As Boolean
        Get
            Return _HideSelection
        End Get
        Set(value As Boolean)
            _HideSelection = value
        End Set
    End Property

    Dim _HotColor As Color = Color.Gray
    Public Property HotColor As Color
        Get
            Return _HotColor
        End Get
        Set(value As Color)
            _HotColor = value
        End Set
    End Property

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)

    End Sub

    Sub PerformClick(e As MouseEventArgs)
        ' With no action supplied, a click passed on by the parent does nothing.
        If _OnClick IsNot Nothing Then
            _OnClick(Me, e)
        End If
    End Sub
End Class
