Imports AForge.Video
Imports AForge.Video.DirectShow

Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stopped with SignalToStop when editing is cancelled or the toolbar close button is used.
    ''' </summary>
    Private WithEvents FUENTE As VideoCaptureDevice


    Private Sub video_nuevoFrame1(ByVal sender As Object, ByVal eventargs As NewFrameEventArgs)
        ' Cloned so the bitmap shown stays valid after the camera thread moves on to its next
        ' frame.
        Dim nuevo As System.Drawing.Bitmap = CType(eventargs.Frame.Clone, System.Drawing.Bitmap)
        Try
            ' BeginInvoke runs the swap on the UI thread without blocking the capture thread.
            pbCamara.BeginInvoke(New Action(Sub()
                                                Dim anterior As IDisposable = TryCast(IMAGEN, IDisposable)
                                                IMAGEN = nuevo
                                                pbCamara.Image = IMAGEN
                                                ' Disposed only after the picture box holds the new
                                                ' frame, so it never draws a disposed bitmap.
                                                If anterior IsNot Nothing Then anterior.Dispose()
                                            End Sub))
        Catch ex As InvalidOperationException
            ' The form was closed while the camera thread was still sending a frame.
            nuevo.Dispose()
        End Try
    End Sub

End Class
