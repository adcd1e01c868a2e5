''' <summary>
''' Holds one user's name, login and password, plus one Integer permission for each screen area:
''' system, auditing, users, maintenance, reports dispatch, communication, readers, persons,
''' attendance setup, day edits, processes and access control. The class has no initializer, so each
''' permission is 0 on a new object until assigned. Operacion, Cambio and CambioClave sit at the
''' end.
''' </summary>
Public Class cUsuario
    Public id As Integer
    Public Apellido As String
    Public Nombre As String
    Public Login As String
    Public Clave As String
    Public PermisoSistemaCfg As Integer
    Public PermisoAuditoria As Integer

    Public PermisoUsuarios As Integer

    Public PermisoMantenimiento As Integer

    Public permisoEnvioReportes As Integer
    Public PermisoRegistros As Integer 'Accesos de botones

    Public PermisoComunicacionCfg As Integer
    Public PermisoRegistradores As Integer
    Public PermisoEstaciones As Integer
    Public PermisoDownload As Integer
    Public PermisoUpload As Integer

    Public PermisoGrupos As Integer
    Public PermisoPersonas As Integer
    Public PermisoPersonasListados As Integer
    Public PermisoSincro As Integer

    Public PermisoAsistenciaCfg As Integer
    Public PermisoConceptos As Integer
    Public PermisoHorarios As Integer
    Public PermisoJustificaciones As Integer
    Public PermisoFeriados As Integer
    Public PermisoCategorias As Integer
    Public PermisoNovedades As Integer 'Articulos
    Public PermisoMMDFichadas As Integer 'Modificar Marcaciones del dia
    Public PermisoMMDHorario As Integer
    Public PermisoMMDJustificaciones As Integer
    Public PermisoMMDotros As Integer
    Public PermisoProcesos As Integer
    Public PermisoAsistenciaReportes As Integer

    Public PermisoAccesosCFG As Integer
    Public PermisoMonitorEventos As Integer
    Public PermisoAccesosHorarios As Integer
    Public PermisoAccesosAccesos As Integer
    Public PermisoAccesosPerfiles As Integer
    Public PermisoAccesosNotificaciones As Integer
    Public PermisoAccesosOperaciones As Integer
    Public PermisoAccesosVisitas As Integer
    Public PermisoAccesosVisitasManual As Integer
    Public PermisoAccesosReportes As Integer

    Public Operacion As Integer
    Public Cambio As Boolean
    ''' <summary>
    ''' CambioClave is separate from Cambio, so a password change can be flagged on its own.
    ''' </summary>
    Public CambioClave As Boolean
End Class
