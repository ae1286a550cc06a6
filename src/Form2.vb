''' <summary>
''' Clicking ExcisionButtonBlue1 passes a fixed web address to Process.Start, so the operating
''' system opens it with its default handler.
''' </summary>
Public Class Form2

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub ExcisionButtonBlue1_Click(sender As Object, e As EventArgs) Handles ExcisionButtonBlue1.Click
        System.Diagnostics.Process.Start("http://patches.example/patchfile")
    End Sub
End Class
