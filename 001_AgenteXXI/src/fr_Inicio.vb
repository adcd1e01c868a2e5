Public Class fr_Inicio
    Private Sub fr_Inicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AllowTransparency = True
        Me.SendToBack()
        Me.Version.Text = "Versión: " & My.Application.Info.Version.ToString
        Me.Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub fr_Inicio_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The 10,001 steps of 0.0001 stretch out the fade, and DoEvents lets the form repaint
        ' between steps.
        For i As Decimal = 0 To 1 Step 0.0001D
            Me.Opacity = i
            Application.DoEvents()
        Next
    End Sub
End Class
