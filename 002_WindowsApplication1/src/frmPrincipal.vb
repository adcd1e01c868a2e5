Imports AForge.Video.DirectShow

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private WithEvents FUENTE As VideoCaptureDevice
    Private Sub frmPrincipal_Deactivate(sender As Object, e As EventArgs)

    End Sub
    Private Sub frmPrincipal_Disposed(sender As Object, e As EventArgs)
        ' Any error here, including FUENTE being Nothing, is swallowed so the connection below
        ' still closes.
        Try
            FUENTE.SignalToStop()
            FUENTE = Nothing
        Catch ex As Exception

        End Try


        If oCNX.State = ConnectionState.Open Then
            oCNX.Close()
        End If

    End Sub


End Class
