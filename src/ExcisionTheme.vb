''' <summary>
''' The body of a borderless window: paints it in BackColor under a title bar that shows the
''' form's text, and moves the form while the title bar is dragged with the left button.
''' </summary>
Public Class ExcisionTheme
    Inherits ContainerControl

    Private Const TitleHeight As Integer = 32
    Private Dragging As Boolean
    Private DragStart As Point

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        G.Clear(BackColor)
        Using Bar As New SolidBrush(Color.FromArgb(40, 40, 40)), Edge As New Pen(Color.FromArgb(15, 15, 15)), Title As New Font(Font, FontStyle.Bold)
            G.FillRectangle(Bar, 0, 0, Width, TitleHeight)
            G.DrawLine(Edge, 0, TitleHeight, Width, TitleHeight)
            G.DrawRectangle(Edge, 0, 0, Width - 1, Height - 1)
            Dim Form As Form = FindForm()
            If Form IsNot Nothing Then
                TextRenderer.DrawText(G, Form.Text, Title, New Rectangle(10, 0, Width - 20, TitleHeight), Color.FromArgb(205, 205, 205), TextFormatFlags.VerticalCenter)
            End If
        End Using
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Dragging = e.Button = MouseButtons.Left AndAlso e.Y < TitleHeight
        DragStart = e.Location
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If Dragging Then FindForm().Location += New Size(e.X - DragStart.X, e.Y - DragStart.Y)
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        Dragging = False
        MyBase.OnMouseUp(e)
    End Sub
End Class
