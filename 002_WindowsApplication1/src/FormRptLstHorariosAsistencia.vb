''' <summary>
''' Subscribes an empty handler to the inherited Load event, so loading does no work in this class.
''' </summary>
Public Class FormRptLstHorariosAsistencia

    Private Sub FormRptLstHorariosAsistencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
