''' <summary>
''' A Windows Forms form whose Load handler takes no action when the form loads.
''' </summary>
Public Class FormRptFichaInf

    Private Sub FormRptFichaInf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
