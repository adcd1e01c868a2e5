Imports AForge.Video
Imports AForge.Video.DirectShow

Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    Private WithEvents FUENTE As VideoCaptureDevice


    Private Sub video_nuevoFrame1(ByVal sender As Object, ByVal eventargs As NewFrameEventArgs)
        IMAGEN = eventargs.Frame.Clone
        pbCamara.Image = IMAGEN
    End Sub

End Class
