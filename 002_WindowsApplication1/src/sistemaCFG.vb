''' <summary>
''' Holds system-wide settings: company and grouping names, database folders, two sets of server,
''' database, user, password and engine fields, compaction and log-cleanup options, camera choices
''' and a photo folder. SalirApp is the only field with an initializer; every other field starts at
''' its type default.
''' </summary>
Public Class sistemaCFG
    Public Empresa As String
    Public Agrupacion1 As String
    Public Agrupacion2 As String
    Public Agrupacion3 As String
    Public DirBaseDatos As String
    Public Estacion As String
    Public CUIT As String
    Public CambioCFG As Boolean
    Public CambioAgr As Boolean
    Public serverCC As String
    Public bdCC As String
    Public userCC As String
    Public passCC As String
    Public motorCC As String
    Public CompactarBase As Boolean
    Public WebCam As Boolean
    Public depurarLogs As Boolean
    Public depurarDias As Integer
    Public DirbaseDatosAtt As String
    Public SincronizarAtt As Boolean

    Public servidorBD As String
    Public nombreBD As String
    Public usuarioBD As String
    Public claveBD As String
    Public tipoBD As String

    Public camaraScanner As String
    Public camaraFoto As String
    Public dirFotos As String

    Public SalirApp As Boolean = False
End Class
