''' <summary>
''' Holds one reader's settings: model, description, serial, speed, IP and TCP values, communication
''' type, number and key, flags for active, delete and date, station id, reader and attendance
''' options, access type, opening time and state.
''' </summary>
Public Class cRegistrador
    Public IDRegistrador As Long
    ''' <summary>
    ''' Modelo alone is an auto-implemented property; reflection or data binding that reads only
    ''' properties sees it but none of the public fields.
    ''' </summary>
    Public Property Modelo As String
    Public Descripcion As String
    Public serie As String
    Public Velocidad As String
    Public IP As String
    Public TCP As Integer
    Public TipoComunicacion As Integer
    Public Activo As Boolean
    Public Numero As String
    Public Clave As String
    Public Borrar As Boolean
    Public Fecha As Boolean
    Public Operacion As Integer
    Public Archivo As String
    Public Cambio As Boolean
    Public CambioClave As Boolean
    Public cambioTipoAcceso As Boolean
    Public Estacion As Long

    Public EsLector As Boolean
    Public ControlAsistencia As Boolean
    Public tipoAcceso As String
    Public tiempoApertura As Integer
    Public Estado As String

    Public modoTarjeta As String
    Public numeroSerie As String

End Class
