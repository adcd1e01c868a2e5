''' <summary>
''' Holds the communication settings: start and end, frequency, automatic, Borrar and clock options,
''' the file read and its format, duplicate minutes, station, FTP sending and output format, plus
''' agent flags. FrecuenciaTipo is an Integer here, while cSincronizacionPersonas and cAsistenciaCFG
''' keep their frequency type as a String.
''' </summary>
Public Class comunicacionCFG
    Public Inicio As String
    Public Fin As String
    Public FrecuenciaTipo As Integer
    Public FrecuenciaCantidad As Integer
    Public Automatico As Boolean
    Public Borrar As Boolean
    Public ActualizarFechaHora As Boolean
    Public CerrarAutomatico As Boolean
    Public ArchivoLectura As String
    Public FormatoArchivoLectura As String
    Public MinutosDuplicado As Integer
    Public Estacion As Long
    Public HoraEjecucion As String
    Public ComunicacionEnEjecucion As Boolean
    Public Cambio As Boolean
    Public EnvioFTP As String
    Public ServerFTP As String
    Public PuertoFTP As Integer
    Public UsuarioFTP As String
    Public ClaveFTP As String
    Public FormatoSalida As String

    Public modoAgente As Boolean
    Public registradosActivos As Boolean
End Class
