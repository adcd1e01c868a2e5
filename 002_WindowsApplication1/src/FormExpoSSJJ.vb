''' <summary>
''' Handles the base class's Load event with an empty handler, so loading adds no behaviour.
''' </summary>
Public Class FormExpoSSJJ

    Private Sub FormExpoSSJJ_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
