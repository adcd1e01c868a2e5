' Stand-in for AForge.Video: the frame event that a video source raises.

Public Class NewFrameEventArgs
    Inherits EventArgs

    Public Sub New(frame As System.Drawing.Bitmap)
        Me.Frame = frame
    End Sub

    Public ReadOnly Property Frame As System.Drawing.Bitmap
End Class

Public Delegate Sub NewFrameEventHandler(sender As Object, eventArgs As NewFrameEventArgs)
