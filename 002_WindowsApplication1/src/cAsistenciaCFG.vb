''' <summary>
''' Groups the attendance settings: search span, DigitosLegajo, the night-hour window, the
''' SabadoIngles concept and start, the automatic-process schedule, overtime limits and two change
''' flags. The class has no initializer, so a new instance holds 0, False and Nothing until each
''' field is assigned.
''' </summary>
Public Class cAsistenciaCFG
    Public ExtensionBusqueda As Integer
    Public DigitosLegajo As Integer
    Public Nocturnas As Boolean
    Public NocturnasDiscriminar As Boolean
    Public NocturnasDesde As Integer
    Public NocturnasHasta As Integer
    Public SabadoInglesConcepto As Long
    Public SabadoInglesInicio As Integer
    Public ProcesoAutomatico As Boolean
    Public ProcesoAutomaticoDesde As Integer
    Public ProcesoAutomaticoHasta As Integer
    Public ProcesoAutomaticoFrecuenciaTipo As String
    Public ProcesoAutomaticoFrecuenciaCantidad As Integer
    Public ProcesoAutomaticoHoraEjecucion As String
    Public ProcesoEnEjecucion As Boolean
    Public ExtrasMaximo As Integer
    Public ExtrasMinimo As Integer
    Public ArchivoSSJJ As String
    ''' <summary>
    ''' LeerRelojAlProcesar is a String, unlike the other on/off options here, which are Booleans.
    ''' </summary>
    Public LeerRelojAlProcesar As String
    Public CualquierEventoZK As Boolean
    Public HorasFijas As Integer
    Public Cambio As Boolean
    Public CambioLegajos As Boolean
End Class
