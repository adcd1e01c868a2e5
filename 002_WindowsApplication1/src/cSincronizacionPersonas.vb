''' <summary>
''' Holds the settings for syncing persons from a file: range, last run, automatic schedule, station
''' and default access and attendance flags. inicializar leaves cambio untouched.
''' </summary>
Public Class cSincronizacionPersonas
    Public sArchivo As String
    Public iDesde As Integer
    Public iHasta As Integer
    Public sUltimaSincroFecha As String
    Public iUltimaSincroHora As Integer
    Public sUltimaSincroTipo As String
    Public sAutomaticoActivo As String
    Public idEstacion As Integer
    Public frecuenciaCantidad As Integer
    Public frecuenciaTipo As String
    Public defaultAsistencia As String
    Public defaultAccesos As String
    Public cambio As Boolean
    Public huboDescartes As Boolean

    Public Sub inicializar()
        sArchivo = ""
        iDesde = 360
        iHasta = 1080
        ' sUltimaSincroFecha is a String, so the number is stored as its text digits.
        sUltimaSincroFecha = 20000101
        iUltimaSincroHora = 0
        sUltimaSincroTipo = "M"
        ' sAutomaticoActivo is also a String, so assigning False stores the text "False", and
        ' later checks must compare text.
        sAutomaticoActivo = False
        idEstacion = 1
        frecuenciaCantidad = 3
        frecuenciaTipo = tHORA
        defaultAccesos = "S"
        defaultAsistencia = "S"
        huboDescartes = False
    End Sub
End Class
