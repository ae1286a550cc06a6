''' <summary>
''' A blue button that shows the pointer's MouseState and raises Click when the left button is
''' pressed and released on it.
''' </summary>
Public Class ExcisionButtonBlue
    Inherits Control

    ''' <summary>
    ''' Shared between the mouse handlers, which change it only through SetState, and OnPaint, which
    ''' picks the face colour from it; it starts at None, so a button the pointer has not touched
    ''' paints in the base colour.
    ''' </summary>
    Private State As MouseState = MouseState.None

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        ' With StandardClick off the base class raises no Click of its own, so OnMouseUp is the
        ' only source and can refuse right clicks and releases outside the button.
        SetStyle(ControlStyles.StandardClick, False)
    End Sub

    Private Sub SetState(ByVal value As MouseState)
        State = value
        ' Invalidate queues a repaint so the face colour of the new state shows.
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
        If e.Button = MouseButtons.Left Then SetState(MouseState.Down)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Read before SetState overwrites State: a click needs the left button, a press that left
        ' State at Down, and a release inside the client area; a release at x = Width + 10 fails
        ' the last check, so no Click.
        Dim Clicked As Boolean = e.Button = MouseButtons.Left AndAlso State = MouseState.Down AndAlso ClientRectangle.Contains(e.Location)
        SetState(If(ClientRectangle.Contains(e.Location), MouseState.Over, MouseState.None))
        MyBase.OnMouseUp(e)
        ' Raised after the base handler, so MouseUp subscribers run before Click subscribers.
        If Clicked Then OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim Face As Color = Color.FromArgb(0, 110, 200)
        If State = MouseState.Over Then Face = Color.FromArgb(30, 140, 230)
        If State = MouseState.Down Then Face = Color.FromArgb(0, 80, 160)
        Using Fill As New SolidBrush(Face), Edge As New Pen(Color.FromArgb(0, 50, 110))
            ' Width - 1 and Height - 1 keep the fill and the one-pixel border inside the client
            ' area.
            e.Graphics.FillRectangle(Fill, 0, 0, Width - 1, Height - 1)
            e.Graphics.DrawRectangle(Edge, 0, 0, Width - 1, Height - 1)
        End Using
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
