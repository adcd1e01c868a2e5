''' <summary>
''' Defines two holders. cPersonaEnrolada keeps id, name, card, key and template count for an
''' enrolled entry. persona keeps a full person record: identity, groupings, schedule and category
''' ids, dates, device privilege and key, template lists, face templates, visit data and contact
''' fields. Only persona has Inicializar, which sets ids to -1, S/N flags to "N" and most strings to
''' empty.
''' </summary>
Public Class cPersonaEnrolada
    Public idEnrol As Long
    Public nombre As String
    Public tarjeta As Integer
    Public clave As String
    Public cantHuellas As Integer
End Class
Public Class persona
    Public IDPersona As Long
    Public Legajo As String
    Public Apellido As String
    Public Nombre As String
    Public NombreCorto As String
    Public IDEnroll As Long
    Public Tarjeta As Long
    Public Agrupacion1 As Long
    Public Agrupacion2 As Long
    Public Agrupacion3 As Long
    Public Horario As Long
    Public Categoria As Long
    Public FechaAlta As String
    Public FechaBaja As String
    Public Extras As String
    Public PrimeraUltima As String
    Public InicioRotacion As String
    Public SabadoIngles As String
    Public Operacion As Int32
    Public PrivilegioReloj As Integer
    Public ClaveReloj As String
    Public Huellas As List(Of cHuella)

    Public huellasFPVL As List(Of cHuella)
    Public huellasFC As List(Of cHuella)

    Public idPerfil As Long
    Public TipoPersona As Integer
    Public Destino As Long
    Public EmpresaVisita As String
    Public Cambio As Boolean

    Public CambioFoto As Boolean
    Public VencimientoTarjeta As String
    Public VencimientoVarios As String
    Public Direccion As String
    Public telefono As String
    Public FechaNacimiento As String
    Public HorasFijas As Integer
    Public Mail As String
    Public pinPerDrive As Integer
    Public sFaceTmp As String
    Public sFaceTmpFC As String
    Public sFaceTmpVL As String
    Public iFaceLen As Integer
    Public iFaceLenFC As Integer
    Public iFaceLenVL As Integer
    Public cuil As String

    Sub Inicializar()
        Me.IDPersona = -1
        Me.Legajo = ""
        Me.Apellido = ""
        Me.Nombre = ""
        Me.NombreCorto = ""
        Me.IDEnroll = -1
        Me.Tarjeta = 0
        Me.Agrupacion1 = -1
        Me.Agrupacion2 = -1
        Me.Agrupacion3 = -1
        Me.Horario = -1
        ' Categoria defaults to 1 rather than -1 like the other linked ids, so a new person
        ' already refers to category id 1.
        Me.Categoria = 1
        Me.FechaAlta = ""
        Me.FechaBaja = ""
        Me.Extras = "N"
        Me.PrimeraUltima = "N"
        Me.SabadoIngles = "N"
        Me.idPerfil = -1
        Me.Operacion = tVIEW
        Me.Cambio = False
        Me.CambioFoto = False
        Me.Destino = -1
        Me.EmpresaVisita = ""
        Me.TipoPersona = 0
        Me.PrivilegioReloj = 0
        Me.VencimientoTarjeta = ""
        Me.VencimientoVarios = ""
        Me.Direccion = ""
        Me.telefono = ""
        Me.FechaNacimiento = ""
        Me.Mail = ""
        Me.pinPerDrive = -1
        ' Only the first face template and its length are reset. sFaceTmpFC, sFaceTmpVL, their
        ' lengths, ClaveReloj, InicioRotacion and HorasFijas keep their prior values.
        Me.sFaceTmp = ""
        Me.iFaceLen = -1

        Me.cuil = ""

        ' Only Huellas gets a new list; huellasFPVL and huellasFC stay as they were, which is
        ' Nothing on a new object.
        Me.Huellas = New List(Of cHuella)
    End Sub
End Class
