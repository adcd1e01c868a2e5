' Shows a live camera preview: each frame is copied on the capture thread and handed to the UI
' thread, which swaps it into the picture box and IMAGENFOTO. When WebCam is enabled, disposing
' the form stops capture and waits for it to end.
Imports System.Data.SqlClient
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class FormAccesosGestionVisitas
    Inherits System.Windows.Forms.Form

    Private WithEvents FUENTEFOTO As AForge.Video.DirectShow.VideoCaptureDevice

    Private Sub cbTipoPersona_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoPersona.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub FormAccesosGestionVisitas_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        If oSistemaCFG.WebCam = True Then
            Try
                ' SignalToStop asks the capture thread to stop; WaitForStop then waits for it to finish.
                ' If the camera was never created, FUENTEFOTO is Nothing and the resulting
                ' exception is swallowed so closing still succeeds.
                FUENTEFOTO.SignalToStop()
                FUENTEFOTO.WaitForStop()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub video_nuevoFrame1(ByVal sender As Object, ByVal eventargs As AForge.Video.NewFrameEventArgs)
        ' Frames stop being posted once the form is closing, since there is no longer a window to
        ' show them.
        If Me.IsDisposed OrElse Me.Disposing Then Return
        ' The copy is needed because the event's frame belongs to the capture thread and may be
        ' released once this handler returns.
        Dim nuevaImagen As Bitmap = CType(eventargs.Frame.Clone(), Bitmap)
        Try
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 Dim anterior As Image = pbCamara.Image
                                                 IMAGENFOTO = nuevaImagen
                                                 pbCamara.Image = IMAGENFOTO
                                                 ' The old bitmap is freed only after the picture box
                                                 ' stops showing it.
                                                 If anterior IsNot Nothing Then anterior.Dispose()
                                             End Sub))
        Catch ex As InvalidOperationException
            ' The copy is freed here because it never reached the picture box.
            nuevaImagen.Dispose()
        End Try
    End Sub

End Class
