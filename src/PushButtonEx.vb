' Draws an owner-painted button with an optional left icon, a caption and a right-hand row of
' small PushButtonExtra sub-icons, and lets the caption be renamed in place. Mouse movement makes
' the button hot and finds the visible sub-item under the pointer. SubItemIndex records that
' sub-item, and a click then goes to its PerformClick instead of the normal MouseClick. Painting
' uses the same SubItemDisplayRects layout as the hit test, and TextDisplayRect narrows the
' caption area to leave room for the icon and the sub-icons. StartEdit shows the editor over the
' caption; Enter calls EndEdit and Escape calls CancelEdit, and each of these hides the editor and
' raises AfterLabelEdit.
Imports System.ComponentModel

Public Class PushButtonEx
    Inherits UserControl

    Sub New()
        InitializeComponent()
        ' OnPaintBackground and OnPaint draw the whole surface, so double buffering and a full
        ' repaint on resize are turned on; SupportsTransparentBackColor allows a transparent
        ' BackColor.
        SetStyle(ControlStyles.CacheText Or
                    ControlStyles.SupportsTransparentBackColor Or
                    ControlStyles.OptimizedDoubleBuffer Or
                    ControlStyles.AllPaintingInWmPaint Or
                    ControlStyles.ResizeRedraw Or
                    ControlStyles.Selectable Or
                    ControlStyles.StandardClick Or
                    ControlStyles.UserPaint, True)

        Cursor = Cursors.Hand
        Padding = New Padding(3)
    End Sub

    ''' <summary>
    ''' Every caption draw uses this format: one line, no wrapping, cut character by character when
    ''' the text is too wide. Only the Icon setter changes its horizontal alignment.
    ''' </summary>
    Dim sf As New StringFormat(StringFormatFlags.NoWrap) With {
                        .Alignment = StringAlignment.Center,
                        .LineAlignment = StringAlignment.Center,
                        .Trimming = StringTrimming.Character
                    }
    Dim _icon As Image
    Public Property Icon As Image
        Get
            Return _icon
        End Get
        Set(value As Image)
            _icon = value
            ' With an icon the caption begins beside it, so it is left aligned inside
            ' TextDisplayRect; without an icon it is centred.
            If _icon IsNot Nothing Then
                sf.Alignment = StringAlignment.Near
            Else
                sf.Alignment = StringAlignment.Center
            End If
            Invalidate()
        End Set
    End Property

    Dim _iconsize As New Size(32, 32)
    Public Property IconSize As Size
        Get
            Return _iconsize
        End Get
        Set(value As Size)
            _iconsize = value
            Invalidate()
        End Set
    End Property

    Dim _isHot As Boolean
    Dim _isSelected As Boolean

    <EditorBrowsable(EditorBrowsableState.Never)>
    <Bindable(False)>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Property IsHot() As Boolean
        Get
            ' A selected button reads as hot wherever the mouse is, so selection keeps the hot
            ' background and also shows sub-icons that have HideSelection set.
            If _isSelected Then
                Return True
            Else
                Return _isHot
            End If
        End Get

        Set(value As Boolean)
            If value <> _isHot Then
                _isHot = value
                ' BackColorChanged is raised because the BackColor getter depends on the hot
                ' state; the event args passed are Nothing.
                OnBackColorChanged(Nothing)
                Invalidate()
            End If
        End Set
    End Property

    Dim _displayText As String = Nothing
    Public Overrides Property BackColor As Color
        Get
            ' While hot the getter reports HotColor and leaves the stored base colour alone, so a
            ' colour set while hot only shows once the button is no longer hot.
            If IsHot Then
                Return _HotColor
            Else
                Return MyBase.BackColor
            End If
        End Get
        Set(value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    Property IsSelected As Boolean
        Get
            Return _isSelected
        End Get

        Set(value As Boolean)
            If value <> _isSelected Then
                _isSelected = value
                Invalidate()
            End If
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        IsHot = True
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        IsHot = False
        ' Leaving the control clears the chosen sub-item, and through the SubItemIndex setter that
        ' sub-item is no longer hot.
        SubItemIndex = -1
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        ' rects holds one entry per visible sub-item in list order, so cidx moves on only for
        ' visible items to keep the two in step. For example, if only items 0 and 2 are visible,
        ' item 2 uses rects(1).
        Dim rects As Rectangle() = SubItemDisplayRects()
        Dim idxfound As Boolean = False
        Dim cidx As Integer = 0
        For i As Integer = 0 To SubItems.Count - 1
            If SubItems(i).Visible Then
                ' Each visible sub-item takes its hot flag from the hit test. If several
                ' rectangles matched, the last match would win SubItemIndex.
                SubItems(i).IsHot = rects(cidx).Contains(e.Location)
                If SubItems(i).IsHot Then
                    SubItemIndex = i
                    idxfound = True
                End If
                cidx += 1
            End If
        Next
        If idxfound = False Then
            SubItemIndex = -1
        End If
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        ' A click over a sub-icon goes only to that sub-item, and the base MouseClick does not
        ' run. The index is cleared before the call so the sub-item is no longer hot when its
        ' action runs.
        If SubItemIndex <> -1 Then
            Dim idx = SubItemIndex
            SubItemIndex = -1
            SubItems(idx).PerformClick(e)
        Else
            MyBase.OnMouseClick(e)
        End If
    End Sub

    <Browsable(True)>
    <EditorBrowsable(EditorBrowsableState.Always)>
    <Bindable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
            Invalidate()
        End Set
    End Property

    Property DisplayText As String
        Get
            Return _displayText
        End Get
        Set(value As String)
            _displayText = value
            Invalidate()
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Never)>
    <Bindable(False)>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private ReadOnly Property TextDisplayRect As Rectangle
        Get
            ' Stays 0 when there are no sub-items, so the caption then uses the full width.
            Dim subitemsize As Integer
            If SubItems IsNot Nothing AndAlso SubItems.Count <> 0 Then
                Dim vitems As IEnumerable(Of PushButtonExtra)
                ' When the button is not hot, Render skips sub-items with HideSelection, so they
                ' reserve no width; when it is hot, every visible sub-item does.
                If IsHot = False Then
                    vitems = SubItems.Where(Function(a) a.Visible And a.HideSelection = False)
                Else
                    vitems = SubItems.Where(Function(a) a.Visible)
                End If
                ' Width reserved for the sub-icons, n * 20 + (n - 1) * 4. For example, 3 visible
                ' items reserve 68 px, and none reserve 0.
                subitemsize = Math.Max(0, vitems.Count * PushButtonExtra.IconSize.Width + (vitems.Count - 1) * subItemSpacing)
            End If
            If _icon IsNot Nothing Then
                ' The caption starts IconSize.Width + 5 px in and is IconSize.Width + 10 px
                ' narrower, which leaves 5 px after it, before the sub-icon width is taken off.
                ' For example, a 200 px display width, a 32 px icon and 2 sub-icons give 200 - 42
                ' - 44 = 114 px.
                Return New Rectangle(DisplayRectangle.Left + _iconsize.Width + 5, DisplayRectangle.Top, DisplayRectangle.Width - (_iconsize.Width + 10) - subitemsize, DisplayRectangle.Height)
            Else
                Dim r = DisplayRectangle
                r.Width -= subitemsize
                Return r
            End If
        End Get
    End Property

    Dim _HotColor As Color = Color.Gray
    Property HotColor As Color
        Get
            Return _HotColor
        End Get
        Set(value As Color)
            _HotColor = value
            ' Only a hot button shows HotColor, so a button that is not hot needs no repaint.
            If IsHot Then Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        ' While hot, the whole surface is cleared to HotColor; otherwise the base paints the
        ' normal background, transparency included.
        If IsHot Then
            e.Graphics.Clear(_HotColor)
        Else
            MyBase.OnPaintBackground(e)
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _icon IsNot Nothing Then
            Dim iconrect As RectangleF
            ' When the control is shorter than IconSize, both target sizes are capped by the
            ' display rectangle; otherwise the height passed is at least the icon height. The
            ' result is then moved to the display rectangle's corner.
            If Height < _iconsize.Height Then
                iconrect = mduHelper.KeepAspectRatioResize(_icon, Math.Min(_iconsize.Width, DisplayRectangle.Width), Math.Min(_iconsize.Height, DisplayRectangle.Height))
            Else
                iconrect = mduHelper.KeepAspectRatioResize(_icon, Math.Min(_iconsize.Width, DisplayRectangle.Width), Math.Max(_iconsize.Height, DisplayRectangle.Height))
            End If

            iconrect.Offset(DisplayRectangle.Location)

            e.Graphics.DrawImage(_icon, iconrect, New Rectangle(0, 0, _icon.Width, _icon.Height), GraphicsUnit.Pixel)
        End If

        ' The caption is not drawn while the text editor is showing. A non-empty DisplayText is
        ' drawn in place of Text and leaves Text itself unchanged.
        If txtEdit.Visible = False Then
            Using fBrush = New SolidBrush(ForeColor)
                Dim drawvalue = If(String.IsNullOrEmpty(_displayText), Text, _displayText)
                e.Graphics.DrawString(drawvalue, Font, fBrush, TextDisplayRect, sf)
            End Using
        End If

        ' Sub-icons are drawn last, over the caption, at the same rectangles OnMouseMove tests,
        ' and each is told whether the button is hot. With no sub-items, SubItemDisplayRects
        ' returns Nothing, but the loop then never indexes it.
        Dim rects As Rectangle() = SubItemDisplayRects()
        Dim cidx As Integer = 0
        For i As Integer = 0 To SubItems.Count - 1
            If SubItems(i).Visible Then
                SubItems(i).Render(e.Graphics, rects(cidx).Location, IsHot)
                cidx += 1
            End If
        Next

    End Sub

    Sub PerformClick()
        ' Raises Click with Nothing as the event args; no sub-item is involved.
        OnClick(Nothing)
    End Sub

    Dim _InEdit As Boolean

    <EditorBrowsable(EditorBrowsableState.Never)>
    <Bindable(False)>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Property InEdit As Boolean
        Get
            Return _InEdit
        End Get
        Set(value As Boolean)
            _InEdit = value
        End Set
    End Property

    ''' <summary>
    ''' Selection is set first so the button stays hot during editing. The editor is then placed
    ''' over TextDisplayRect and filled with Text, and End and Shift+Home keystrokes are queued to
    ''' the active window, arriving after txtEdit takes focus.
    ''' </summary>
    Sub StartEdit()
        InEdit = True
        IsSelected = True
        tableEdit.Bounds = TextDisplayRect
        txtEdit.Text = Text
        SendKeys.Send("{END}")
        SendKeys.Send("+{HOME}")
        txtEdit.CueText = Text
        tableEdit.Visible = True
        txtEdit.Focus()
    End Sub

    Sub EndEdit()
        ' Handlers get index 0 and the typed text before Text is changed.
        Dim args As New LabelEditEventArgs(0, txtEdit.Text)
        RaiseEvent AfterLabelEdit(Me, args)
        ' A handler may set CancelEdit to keep the old Text; otherwise the typed label becomes it.
        If Not args.CancelEdit Then Text = args.Label
        tableEdit.Visible = False
        InEdit = False
    End Sub

    Sub CancelEdit()
        tableEdit.Visible = False
        ' Cancelling raises the same event with a Nothing label and leaves Text unchanged, so
        ' handlers tell a cancel from a commit by Label being Nothing. IsSelected set by StartEdit
        ' stays True after both EndEdit and CancelEdit.
        RaiseEvent AfterLabelEdit(Me, New LabelEditEventArgs(0, Nothing))
        InEdit = False
    End Sub

    Public Event AfterLabelEdit As LabelEditEventHandler

    Private Sub txtEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEdit.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' The key is marked handled so the editor does not process Enter or Escape itself.
                e.SuppressKeyPress = True
                CancelEdit()
            Case Keys.Enter
                e.SuppressKeyPress = True
                EndEdit()
        End Select
    End Sub

    Private Function SubItemDisplayRects() As Rectangle()
        If SubItems Is Nothing OrElse SubItems.Count = 0 Then Return Nothing
        ' The first rectangle sits at the right edge, inset by Padding.Right, and is centred
        ' vertically in the padded height. For example, with Y 3, height 58 and padding 3, the top
        ' is 3 + 3 + (52 / 2 - 10) = 22.
        Dim rx As New Rectangle(DisplayRectangle.Width - Padding.Right - PushButtonExtra.IconSize.Width, CInt(Me.DisplayRectangle.Y + Padding.Top + ((Me.DisplayRectangle.Height - Padding.Vertical) / 2 - PushButtonExtra.IconSize.Height / 2)), PushButtonExtra.IconSize.Width, PushButtonExtra.IconSize.Height)
        Dim ritemplist = SubItems.Where(Function(a) a.Visible)
        Dim RectList As Rectangle() = New Rectangle(ritemplist.Count - 1) {}
        For i = 0 To ritemplist.Count - 1
            RectList(i) = rx
            ' Each later rectangle moves 24 px to the left (a 20 px icon plus 4 px spacing), so
            ' the first visible sub-item is the rightmost.
            rx.Offset(-(PushButtonExtra.IconSize.Width + subItemSpacing), 0)
        Next
        Return RectList

    End Function

    ''' <summary>
    ''' Gap in pixels between sub-icons, used both in this layout and in the width that
    ''' TextDisplayRect reserves.
    ''' </summary>
    Shared subItemSpacing As Integer = 4

    Dim _subItemIndex As Integer = -1

    <EditorBrowsable(EditorBrowsableState.Never)>
    <Bindable(False)>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property SubItemIndex As Integer
        Get
            Return _subItemIndex
        End Get
        Set(value As Integer)
            ' Changing the index moves the hot flag from the old sub-item to the new one, and -1
            ' means none. The index counts the whole SubItems list, hidden items included.
            If value <> _subItemIndex Then
                If _subItemIndex <> -1 Then SubItems(_subItemIndex).IsHot = False
                _subItemIndex = value
                If _subItemIndex <> -1 Then SubItems(_subItemIndex).IsHot = True
                Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' List order sets the right-to-left placement. Items are painted through Render from OnPaint
    ''' and hit tested in OnMouseMove.
    ''' </summary>
    Dim _subItems As New List(Of PushButtonExtra)

    <EditorBrowsable(EditorBrowsableState.Never)>
    <Bindable(False)>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    ReadOnly Property SubItems As List(Of PushButtonExtra)
        Get
            Return _subItems
        End Get
    End Property
End Class
