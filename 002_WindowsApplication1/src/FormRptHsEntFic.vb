''' <summary>
''' Wires an empty handler to the inherited Load event, so loading runs no code in this class.
''' </summary>
Public Class FormRptHsEntFic

    Private Sub FormRptHsEntFic_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
