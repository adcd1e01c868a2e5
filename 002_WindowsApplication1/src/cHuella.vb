''' <summary>
''' Holds one stored template: its Dedo number, the Tmp text and its Tamano size.
''' </summary>
Public Class cHuella
    Public Dedo As Integer
    Public Tmp As String
    Public Tamano As Integer
End Class
