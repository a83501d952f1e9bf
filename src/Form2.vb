''' <summary>
''' Subscribes to its own Load event with an empty handler, so loading runs no extra code.
''' </summary>
Public Class Form2
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
