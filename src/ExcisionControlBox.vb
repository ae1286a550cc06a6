''' <summary>
''' The control box of a borderless window: minimize on the left, close on the right, each
''' showing the pointer's MouseState; a left click minimizes or closes the form it sits on.
''' </summary>
Public Class ExcisionControlBox
    Inherits Control

    ''' <summary>
    ''' The two halves never overlap, so Track can leave at most one of these states other than
    ''' None; OnMouseLeave clears both.
    ''' </summary>
    Private MinimizeState, CloseState As MouseState

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Private ReadOnly Property MinimizeRect As Rectangle
        Get
            Return New Rectangle(0, 0, Width \ 2, Height)
        End Get
    End Property

    Private ReadOnly Property CloseRect As Rectangle
        Get
            ' Width - Width \ 2 gives any odd pixel to the close half: for Width 45, minimize
            ' covers x 0 to 21 and close covers x 22 to 44, with no gap or overlap.
            Return New Rectangle(Width \ 2, 0, Width - Width \ 2, Height)
        End Get
    End Property

    ''' <summary>
    ''' The button is passed in separately so OnMouseUp can hand in None and turn a Down half back
    ''' into Over, or into None if the pointer is outside it.
    ''' </summary>
    Private Shared Function StateAt(ByVal r As Rectangle, ByVal e As MouseEventArgs, ByVal pressed As MouseButtons) As MouseState
        If Not r.Contains(e.Location) Then Return MouseState.None
        ' Right or middle presses only show Over, so only a left press can arm a minimize or
        ' close.
        Return If(pressed = MouseButtons.Left, MouseState.Down, MouseState.Over)
    End Function

    Private Sub Track(ByVal e As MouseEventArgs, ByVal pressed As MouseButtons)
        MinimizeState = StateAt(MinimizeRect, e, pressed)
        CloseState = StateAt(CloseRect, e, pressed)
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Track(e, e.Button)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        ' While either half is Down, moves are ignored, so the pressed half stays Down even if the
        ' pointer crosses into the other half; OnMouseUp then decides by where the release lands.
        If MinimizeState <> MouseState.Down AndAlso CloseState <> MouseState.Down Then Track(e, e.Button)
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MinimizeState = MouseState.None
        CloseState = MouseState.None
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Both flags are taken before Track clears the Down states; a half acts only when the left
        ' button was pressed and released inside it, so pressing at x 5 and releasing at Width - 5
        ' does nothing.
        Dim Minimize As Boolean = e.Button = MouseButtons.Left AndAlso MinimizeState = MouseState.Down AndAlso MinimizeRect.Contains(e.Location)
        Dim Close As Boolean = e.Button = MouseButtons.Left AndAlso CloseState = MouseState.Down AndAlso CloseRect.Contains(e.Location)
        Track(e, MouseButtons.None)
        MyBase.OnMouseUp(e)
        ' FindForm's result is used directly, so this assumes the control sits on a form.
        If Minimize Then FindForm().WindowState = FormWindowState.Minimized
        If Close Then FindForm().Close()
    End Sub

    Private Sub Shade(ByVal g As Graphics, ByVal r As Rectangle, ByVal state As MouseState)
        If state = MouseState.None Then Return
        ' ForeColor at alpha 90 when pressed and 45 when hovered gives a translucent tint of the
        ' glyph colour.
        Using Fill As New SolidBrush(Color.FromArgb(If(state = MouseState.Down, 90, 45), ForeColor))
            g.FillRectangle(Fill, r)
        End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Shade(e.Graphics, MinimizeRect, MinimizeState)
        Shade(e.Graphics, CloseRect, CloseState)
        ' X1 and X2 are the centres of the two halves and Y the vertical middle; the minimize
        ' glyph is a 10-pixel bar 4 pixels below Y, and the close glyph is two diagonals across a
        ' 10 by 10 square.
        Dim X1 As Integer = MinimizeRect.Width \ 2, X2 As Integer = CloseRect.X + CloseRect.Width \ 2, Y As Integer = Height \ 2
        Using Glyph As New Pen(ForeColor, 2)
            e.Graphics.DrawLine(Glyph, X1 - 5, Y + 4, X1 + 5, Y + 4)
            e.Graphics.DrawLine(Glyph, X2 - 5, Y - 5, X2 + 5, Y + 5)
            e.Graphics.DrawLine(Glyph, X2 - 5, Y + 5, X2 + 5, Y - 5)
        End Using
    End Sub
End Class
