''' <summary>
''' Holds the access-control settings: timeout and retries, duplicate and clock-sync options, batch
''' size, mail alert switches with their counts, the SMTP account, visitor options and a change
''' flag. Inicializar assigns a default to each of its fields. On an object where it has not run,
''' numbers are 0, Booleans are False and strings are Nothing.
''' </summary>
Public Class cAccesosCFG
    Public TimeOut As Integer
    Public Reintentos As Integer
    Public Duplicadas As Boolean
    Public ActualizarFechaHora As Boolean
    Public DiferenciaMinutos As Integer
    Public ComandosLote As Long
    Public EnvioMail As Boolean
    Public EnvioATSC As Boolean
    Public EnvioATFH As Boolean
    Public EnvioATRE As Boolean
    Public EnviarMailVisitado As Boolean
    Public CantidadETSC As Integer
    Public CantidadETFH As Integer
    Public CantidadETRE As Integer
    Public SMTPServer As String
    Public SMTPPuerto As String
    Public SMTPUsuario As String
    Public SMTPClave As String
    Public SMTPssl As Boolean
    Public Remitente As String
    Public Destinatario As String
    Public ImprimirCredencialVisita As Boolean

    Public perfilVisitas As Long
    Public Cambio As Boolean
    Sub Inicializar()
        TimeOut = 1
        Reintentos = 3
        Duplicadas = False
        ActualizarFechaHora = False
        DiferenciaMinutos = 2
        ComandosLote = 30
        EnvioMail = False
        EnvioATSC = False
        EnvioATFH = False
        EnvioATRE = False

        EnviarMailVisitado = False
        CantidadETSC = 10
        CantidadETFH = 60
        CantidadETRE = 10

        SMTPServer = ""
        ' The port is kept as text, so the default is the string "0" and any numeric use needs a
        ' conversion.
        SMTPPuerto = "0"
        SMTPUsuario = ""
        SMTPClave = ""
        ' SMTPssl is the only mail option whose default is True.
        SMTPssl = True
        Remitente = ""
        Destinatario = ""
        ImprimirCredencialVisita = False

        perfilVisitas = -1

        Cambio = False
    End Sub
End Class
