' Stand-in for AForge.Video.DirectShow (webcams). No camera is attached: the collection of video
' input devices is empty, and a capture device started anyway sends blank frames until it is
' told to stop.
Imports System.Drawing
Imports System.Threading
Imports AForge.Video

Public Class FilterCategory
    Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
End Class

Public Class FilterInfo
    Public Sub New(name As String, monikerString As String)
        Me.Name = name
        Me.MonikerString = monikerString
    End Sub

    Public ReadOnly Property Name As String
    Public ReadOnly Property MonikerString As String
End Class

''' <summary>The devices of a category attached to this machine: none.</summary>
Public Class FilterInfoCollection
    Inherits CollectionBase

    Public Sub New(category As Guid)
    End Sub

    Default Public ReadOnly Property Item(index As Integer) As FilterInfo
        Get
            Return CType(InnerList(index), FilterInfo)
        End Get
    End Property
End Class

Public Class VideoCaptureDevice
    Private hilo As Thread
    Private parar As Boolean

    Public Event NewFrame As NewFrameEventHandler

    Public Sub New(deviceMoniker As String)
    End Sub

    ''' <summary>Sends a blank 640x480 frame about ten times a second on a thread of its own.</summary>
    Public Sub Start()
        If hilo IsNot Nothing AndAlso hilo.IsAlive Then Return
        parar = False
        hilo = New Thread(Sub()
                              Do Until parar
                                  Using cuadro As New Bitmap(640, 480)
                                      RaiseEvent NewFrame(Me, New NewFrameEventArgs(cuadro))
                                  End Using
                                  Thread.Sleep(100)
                              Loop
                          End Sub)
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    ''' <summary>Asks the thread to stop without waiting for it.</summary>
    Public Sub SignalToStop()
        parar = True
    End Sub

    ''' <summary>Waits until the thread has stopped.</summary>
    Public Sub WaitForStop()
        If hilo IsNot Nothing Then hilo.Join()
    End Sub
End Class
