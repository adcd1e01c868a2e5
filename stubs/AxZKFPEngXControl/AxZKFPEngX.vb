' Stand-in for AxZKFPEngXControl, the ZK fingerprint reader's ActiveX control (AxZKFPEngX) and its
' event types. No sensor is connected: InitEngine answers 2, so no finger is ever touched,
' captured or enrolled and no event is raised. Only the members that the program calls.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class AxZKFPEngX
    Inherits Control
    Implements ISupportInitialize

    Public Event OnCapture(sender As Object, e As IZKFPEngXEvents_OnCaptureEvent)
    Public Event OnEnroll(sender As Object, e As IZKFPEngXEvents_OnEnrollEvent)
    Public Event OnImageReceived(sender As Object, e As IZKFPEngXEvents_OnImageReceivedEvent)
    Public Event OnFingerTouching As EventHandler
    Public Event OnFingerLeaving As EventHandler

    Public Property OcxState As AxHost.State
    Public Property FPEngineVersion As String

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ''' <summary>0 ready, 1 driver problem, 2 no sensor connected.</summary>
    Public Function InitEngine() As Integer
        Return 2
    End Function

    Public Sub EndEngine()
    End Sub

    ''' <summary>Enrollment waits for a finger on the sensor, which never comes.</summary>
    Public Sub BeginEnroll()
    End Sub

    ''' <summary>No image has been received, so nothing is drawn.</summary>
    Public Function PrintImageEllipseAt(hdc As Long, x As Long, y As Long, aWidth As Integer, aHeight As Integer, bkColor As UInteger) As Boolean
        Return False
    End Function

    ''' <summary>The template of the last enrollment; none without a sensor.</summary>
    Public Function GetTemplate() As Object
        Return Nothing
    End Function

    Public Function GetTemplateAsString() As String
        Return ""
    End Function

    ''' <summary>Encodes a template (bytes) as Base64 text.</summary>
    Public Function EncodeTemplate(ATemplate As Object, ByRef ATemplateStr As String) As Boolean
        If Not TypeOf ATemplate Is Byte() Then Return False
        ATemplateStr = Convert.ToBase64String(CType(ATemplate, Byte()))
        Return True
    End Function
End Class

Public Class IZKFPEngXEvents_OnCaptureEvent
    Inherits EventArgs
End Class

Public Class IZKFPEngXEvents_OnImageReceivedEvent
    Inherits EventArgs
End Class

Public Class IZKFPEngXEvents_OnEnrollEvent
    Inherits EventArgs
    Public actionResult As Boolean
    Public aTemplate As Object
End Class
