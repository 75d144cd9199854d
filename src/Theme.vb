' The theme controls that Form1 uses, drawn in the form's dark look.

Class NSButton
    Inherits Control

    ''' <summary>
    ''' The look set by the last mouse or enabled change. OnPaint picks the fill from it, and Block
    ''' stands for a disabled button.
    ''' </summary>
    Private State As MouseState

    Sub New()
        ' UserPaint with AllPaintingInWmPaint leaves all drawing, background included, to OnPaint.
        ' Double buffering avoids flicker, and ResizeRedraw repaints the whole control so the
        ' border follows a new size.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        ForeColor = Color.FromArgb(235, 235, 235)
    End Sub

    ''' <summary>
    ''' Every state change goes through here so that the button repaints in its new colors.
    ''' </summary>
    Private Sub SetState(ByVal value As MouseState)
        State = value
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        SetState(MouseState.Over)
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        SetState(MouseState.None)
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Only the left button gives the pressed look; other buttons leave the state as it was.
        If e.Button = MouseButtons.Left Then SetState(MouseState.Down)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' The click, which may disable the button, comes before this.
        If Enabled Then SetState(If(ClientRectangle.Contains(e.Location), MouseState.Over, MouseState.None))
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' Disabling paints grey through Block. Re-enabling returns to None, not Over, even with
        ' the pointer on the button, until the next mouse enter.
        SetState(If(Enabled, MouseState.None, MouseState.Block))
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' These are the colors for None; only Over, Down and Block change the fill, and only Block
        ' changes the text color.
        Dim Fill As Color = Color.FromArgb(60, 60, 60)
        Dim Fore As Color = ForeColor
        Select Case State
            Case MouseState.Over : Fill = Color.FromArgb(75, 75, 75)
            Case MouseState.Down : Fill = Color.FromArgb(40, 40, 40)
            Case MouseState.Block : Fill = Color.FromArgb(50, 50, 50) : Fore = Color.Gray
        End Select
        e.Graphics.Clear(Fill)
        ' The border is drawn to Width - 1 and Height - 1 because a one-pixel outline covers one
        ' pixel past those coordinates; a 100-wide button is outlined at x 0 to 99.
        e.Graphics.DrawRectangle(If(State = MouseState.Block, Pens.Gray, Pens.DeepSkyBlue), 0, 0, Width - 1, Height - 1)
        ' Text is centered both ways and wraps onto more lines when it is wider than the button.
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
    End Sub
End Class

Class NSComboBox
    Inherits ComboBox

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        ' A negative index has no item behind it, so nothing is painted and Items is not indexed
        ' out of range.
        If e.Index < 0 Then Return
        ' DrawItemState is a set of flags, so masking tests the Selected bit whatever other bits,
        ' such as Focus, are set.
        Dim Selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
        Using Back As New SolidBrush(If(Selected, Color.FromArgb(0, 110, 150), BackColor))
            e.Graphics.FillRectangle(Back, e.Bounds)
        End Using
        TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), Font, e.Bounds, ForeColor, TextFormatFlags.VerticalCenter)
    End Sub
End Class

Class NSProgressBar
    Inherits Control

    Private _Minimum As Integer
    Private _Maximum As Integer = 100
    Private _Value As Integer

    Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Property Minimum As Integer
        Get
            Return _Minimum
        End Get
        Set(ByVal value As Integer)
            _Minimum = value
            ' Assigning through the Value property clamps the current value to the new bounds and
            ' repaints; a value of 50 becomes 30 when Maximum is set to 30.
            Me.Value = _Value
        End Set
    End Property

    Property Maximum As Integer
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Integer)
            _Maximum = value
            Me.Value = _Value
        End Set
    End Property

    Property Value As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            ' Min is applied first, so Minimum wins when the bounds are inverted: with Minimum 10
            ' and Maximum 5, a value of 7 gives Min(7, 5) = 5, then Max(10, 5) = 10.
            _Value = Math.Max(_Minimum, Math.Min(value, _Maximum))
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.Clear(Color.FromArgb(50, 50, 50))
        ' An empty or inverted range would divide by zero or give a negative width, so then only
        ' the background and border are drawn.
        If _Maximum > _Minimum Then
            ' The fill takes its share of the inner width inside the one-pixel border. With Width
            ' 102, range 0 to 3 and Value 1, that is 100 * 1 / 3 = 33.33, which CInt rounds to 33.
            Dim Filled As Integer = CInt((Width - 2) * (_Value - _Minimum) / (_Maximum - _Minimum))
            e.Graphics.FillRectangle(Brushes.DeepSkyBlue, 1, 1, Filled, Height - 2)
        End If
        e.Graphics.DrawRectangle(Pens.Silver, 0, 0, Width - 1, Height - 1)
    End Sub
End Class

''' <summary>
''' It derives from ContainerControl so it can hold child controls, with its own painted frame and
''' headings.
''' </summary>
Class NSGroupBox
    Inherits ContainerControl

    Private _Title As String = ""
    Private _SubTitle As String = ""
    Private _DrawSeperator As Boolean

    Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Property Title As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
            Invalidate()
        End Set
    End Property

    Property SubTitle As String
        Get
            Return _SubTitle
        End Get
        Set(ByVal value As String)
            _SubTitle = value
            Invalidate()
        End Set
    End Property

    Property DrawSeperator As Boolean
        Get
            Return _DrawSeperator
        End Get
        Set(ByVal value As Boolean)
            _DrawSeperator = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.Clear(BackColor)
        ' The title at y 6, the subtitle at y 24 and the separator at y 44 are fixed offsets that
        ' do not follow the font size; an empty title or subtitle is skipped.
        If Not String.IsNullOrEmpty(_Title) Then TextRenderer.DrawText(e.Graphics, _Title, Font, New Point(8, 6), Color.DeepSkyBlue)
        If Not String.IsNullOrEmpty(_SubTitle) Then TextRenderer.DrawText(e.Graphics, _SubTitle, Font, New Point(8, 24), Color.Silver)
        ' The line runs from x 8 to Width - 9, which gives the same 8-pixel inset on both sides.
        If _DrawSeperator Then e.Graphics.DrawLine(Pens.Gray, 8, 44, Width - 9, 44)
        e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
    End Sub
End Class
