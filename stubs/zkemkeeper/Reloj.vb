' Stand-in for a clock's memory and link, shared by the clock stand-ins zkemkeeper, AxSBXPCLib and
' FP_CLOCKLib (each compiles this file in as a Friend class). A clock is a plain text file per
' device address in the folder "relojes" beside the program: relojes\<ip>.txt for a network
' clock, relojes\COM<port>-<number>.txt for a serial one, relojes\USB-<number>.txt for USB. An
' address with no file is a clock that doesn't answer. One line per item, fields split by "|":
'   hora|2024-05-01 08:00:00                  time last set on the clock
'   opcion|~ZKFPVersion|10                    a setting the clock reports (also producto, serie,
'                                             firmware, mac, tft, info<n>, estado<n>)
'   usuario|15|JUAN|1234|0|1|123456           id, name, password, privilege, enabled, card
'                                             (an empty or 0 card is none)
'   plantilla|15|3|1|<data>                   id, index (0-9 finger, 17 or 50 face), flag, data
'   foto|15|<base64>                          photo of the person
'   fichada|15|2024-05-01 08:00:00|1|0|0      id, date and time, verify mode, in/out, work code
' Only id and date are needed on a fichada line written by hand. Every change is written back at
' once. Calls made while no clock is connected fail with error -1, a failed connection leaves
' -307, and data that the clock doesn't hold leaves 0.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO

Friend Class Reloj

    Friend Class Usuario
        Friend Id, Nombre, Clave, Tarjeta As String
        Friend Privilegio As Integer
        Friend Habilitado As Boolean = True
    End Class

    Friend Class Plantilla
        Friend Id As String
        Friend Indice, Flag As Integer
        Friend Datos As String
    End Class

    Friend Class Fichada
        Friend Id As String
        Friend Fecha As Date
        Friend Verificacion, Evento, Codigo As Integer

        Friend Sub Partir(ByRef anio As Integer, ByRef mes As Integer, ByRef dia As Integer, ByRef hora As Integer, ByRef minuto As Integer, ByRef segundo As Integer)
            anio = Fecha.Year : mes = Fecha.Month : dia = Fecha.Day
            hora = Fecha.Hour : minuto = Fecha.Minute : segundo = Fecha.Second
        End Sub
    End Class

    Private Const Formato As String = "yyyy-MM-dd HH:mm:ss"
    Private archivo As String
    Friend UltimoError As Integer
    Private Hora As String
    Private ReadOnly Opciones As New Dictionary(Of String, String)
    Friend ReadOnly Usuarios As New List(Of Usuario)
    Friend ReadOnly Plantillas As New List(Of Plantilla)
    Friend ReadOnly Fotos As New Dictionary(Of String, String)
    Private ReadOnly Fichadas As New List(Of Fichada)
    Private colaUsuarios As Queue(Of KeyValuePair(Of Usuario, Integer))
    Private colaFichadas As Queue(Of Fichada)

    ' ---- Link

    ''' <summary>Reads the clock at this address; False (error -307) when no file stands for it.</summary>
    Friend Function Conectar(direccion As String) As Boolean
        Dim ruta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "relojes", Trim(direccion) & ".txt")
        archivo = Nothing
        If Not File.Exists(ruta) Then UltimoError = -307 : Return False
        Hora = Nothing : Opciones.Clear() : Usuarios.Clear() : Plantillas.Clear() : Fotos.Clear() : Fichadas.Clear()
        For Each linea As String In File.ReadAllLines(ruta)
            Dim c() As String = (linea & "||||||").Split("|"c)
            Select Case c(0)
                Case "hora"
                    Hora = c(1)
                Case "opcion"
                    Opciones(c(1)) = c(2)
                Case "usuario"
                    Usuarios.Add(New Usuario With {.Id = c(1), .Nombre = c(2), .Clave = c(3), .Privilegio = Val(c(4)), .Habilitado = c(5) <> "0", .Tarjeta = c(6)})
                Case "plantilla"
                    Plantillas.Add(New Plantilla With {.Id = c(1), .Indice = Val(c(2)), .Flag = Val(c(3)), .Datos = c(4)})
                Case "foto"
                    Fotos(c(1)) = c(2)
                Case "fichada"
                    Fichadas.Add(New Fichada With {.Id = c(1), .Fecha = Date.Parse(c(2), CultureInfo.InvariantCulture), .Verificacion = Val(c(3)), .Evento = Val(c(4)), .Codigo = Val(c(5))})
            End Select
        Next
        archivo = ruta
        UltimoError = 0
        Return True
    End Function

    Friend Sub Desconectar()
        archivo = Nothing
    End Sub

    ''' <summary>False with error -1 while no clock is connected.</summary>
    Friend Function Conectado() As Boolean
        If archivo Is Nothing Then UltimoError = -1
        Return archivo IsNot Nothing
    End Function

    ''' <summary>Returns the result, leaving error 0 (no such data) when it is False.</summary>
    Friend Function Resultado(ok As Boolean) As Boolean
        If Not ok Then UltimoError = 0
        Return ok
    End Function

    Friend Sub Guardar()
        Dim lineas As New List(Of String)
        If Hora IsNot Nothing Then lineas.Add("hora|" & Hora)
        For Each o In Opciones
            lineas.Add("opcion|" & o.Key & "|" & o.Value)
        Next
        For Each u In Usuarios
            lineas.Add(String.Join("|", "usuario", u.Id, u.Nombre, u.Clave, u.Privilegio, If(u.Habilitado, 1, 0), u.Tarjeta))
        Next
        For Each p In Plantillas
            lineas.Add(String.Join("|", "plantilla", p.Id, p.Indice, p.Flag, p.Datos))
        Next
        For Each f In Fotos
            lineas.Add("foto|" & f.Key & "|" & f.Value)
        Next
        For Each f In Fichadas
            lineas.Add(String.Join("|", "fichada", f.Id, f.Fecha.ToString(Formato, CultureInfo.InvariantCulture), f.Verificacion, f.Evento, f.Codigo))
        Next
        File.WriteAllLines(archivo, lineas)
    End Sub

    ' ---- Time, settings and state

    Friend Function PonerHora() As Boolean
        If Not Conectado() Then Return False
        Hora = Now.ToString(Formato, CultureInfo.InvariantCulture)
        Guardar()
        Return True
    End Function

    ''' <summary>A setting of the clock; False (error 0) when its file doesn't hold it.</summary>
    Friend Function Opcion(nombre As String, ByRef valor As String) As Boolean
        If Not Conectado() Then Return False
        Dim v As String = Nothing
        If Not Resultado(Opciones.TryGetValue(nombre, v)) Then Return False
        valor = v
        Return True
    End Function

    ''' <summary>GetDeviceInfo: the setting info&lt;n&gt;.</summary>
    Friend Function Info(indice As Integer, ByRef valor As Integer) As Boolean
        Dim v As String = Nothing
        If Not Opcion("info" & indice, v) Then Return False
        valor = Val(v)
        Return True
    End Function

    ''' <summary>
    ''' GetDeviceStatus: 1 administrators, 2 users, 3 fingerprints, 4 passwords, 6 records,
    ''' 21 faces. Any other index answers the setting estado&lt;n&gt;, else 0.
    ''' </summary>
    Friend Function Estado(indice As Integer, ByRef valor As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim v As String = Nothing
        Select Case indice
            Case 1 : valor = Usuarios.FindAll(Function(u) u.Privilegio > 0).Count
            Case 2 : valor = Usuarios.Count
            Case 3 : valor = Plantillas.FindAll(Function(p) p.Indice <= 9).Count
            Case 4 : valor = Usuarios.FindAll(Function(u) u.Clave <> "").Count
            Case 6 : valor = Fichadas.Count
            Case 21 : valor = Plantillas.FindAll(Function(p) p.Indice = 50).Count
            Case Else : Opciones.TryGetValue("estado" & indice, v) : valor = Val(v)
        End Select
        Return True
    End Function

    ' ---- Users, their backups (fingers 0 to 9, 10 password, 11 card, faces) and photos

    ''' <summary>The user with this id; Nothing (error 0) when the clock doesn't hold it.</summary>
    Friend Function BuscarUsuario(id As String) As Usuario
        If Not Conectado() Then Return Nothing
        Dim u As Usuario = Usuarios.Find(Function(x) x.Id = id)
        Resultado(u IsNot Nothing)
        Return u
    End Function

    ''' <summary>The user with this id, enrolled anew when the clock doesn't hold it yet.</summary>
    Friend Function UsuarioEnrolado(id As String) As Usuario
        Dim u As Usuario = Usuarios.Find(Function(x) x.Id = id)
        If u Is Nothing Then
            u = New Usuario With {.Id = id, .Nombre = "", .Clave = "", .Tarjeta = ""}
            Usuarios.Add(u)
        End If
        Return u
    End Function

    ''' <summary>Readies the user rows: one per user, or one per enrolled finger, password and card.</summary>
    Friend Function LeerUsuarios(porRespaldo As Boolean) As Boolean
        If Not Conectado() Then Return False
        colaUsuarios = New Queue(Of KeyValuePair(Of Usuario, Integer))
        For Each u In Usuarios
            If Not porRespaldo Then colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, 0)) : Continue For
            For Each p In Plantillas.FindAll(Function(x) x.Id = u.Id And x.Indice <= 9)
                colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, p.Indice))
            Next
            If u.Clave <> "" Then colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, 10))
            If Val(u.Tarjeta) <> 0 Then colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, 11))
        Next
        Return True
    End Function

    ''' <summary>The next user row and its backup number; Nothing (error 0) after the last.</summary>
    Friend Function SiguienteUsuario(ByRef respaldo As Integer) As Usuario
        If Not Conectado() Then Return Nothing
        If Not Resultado(colaUsuarios IsNot Nothing AndAlso colaUsuarios.Count > 0) Then Return Nothing
        Dim fila As KeyValuePair(Of Usuario, Integer) = colaUsuarios.Dequeue()
        respaldo = fila.Value
        Return fila.Key
    End Function

    ''' <summary>GetAllUserID of the SBXPC and FP_CLOCK clocks: one row per enrolled backup.</summary>
    Friend Function SiguienteRespaldo(maquina As Integer, ByRef id As Integer, ByRef maquinaE As Integer, ByRef respaldo As Integer, ByRef privilegio As Integer, ByRef habilitado As Integer) As Boolean
        Dim u As Usuario = SiguienteUsuario(respaldo)
        If u Is Nothing Then Return False
        id = CInt(u.Id)
        maquinaE = maquina
        privilegio = u.Privilegio
        habilitado = If(u.Habilitado, 1, 0)
        Return True
    End Function

    ''' <summary>
    ''' GetEnrollData of the SBXPC and FP_CLOCK clocks: backup 10 gives the password and 11 the card
    ''' in clave; any other the template's data, as the clock keeps it.
    ''' </summary>
    Friend Function LeerRespaldo(id As Integer, respaldo As Integer, ByRef privilegio As Integer, ByRef clave As Integer, ByRef datos As String) As Boolean
        Dim u As Usuario = BuscarUsuario(CStr(id))
        If u Is Nothing Then Return False
        Select Case respaldo
            Case 10
                If Not Resultado(u.Clave <> "") Then Return False
                clave = Val(u.Clave)
            Case 11
                If Not Resultado(Val(u.Tarjeta) <> 0) Then Return False
                clave = Val(u.Tarjeta)
            Case Else
                Dim p As Plantilla = BuscarPlantilla(u.Id, respaldo)
                If p Is Nothing Then Return False
                datos = p.Datos
        End Select
        privilegio = u.Privilegio
        Return True
    End Function

    ''' <summary>SetEnrollData of the SBXPC and FP_CLOCK clocks, the counterpart of LeerRespaldo.</summary>
    Friend Function GuardarRespaldo(id As Integer, respaldo As Integer, privilegio As Integer, clave As Integer, datos As String) As Boolean
        If Not Conectado() Then Return False
        Dim u As Usuario = UsuarioEnrolado(CStr(id))
        u.Privilegio = privilegio
        Select Case respaldo
            Case 10 : u.Clave = CStr(clave)
            Case 11 : u.Tarjeta = CStr(clave)
            Case Else : Return GuardarPlantilla(u.Id, respaldo, 1, datos)
        End Select
        Guardar()
        Return True
    End Function

    ''' <summary>The template; Nothing (error 0) when the clock doesn't hold it.</summary>
    Friend Function BuscarPlantilla(id As String, indice As Integer) As Plantilla
        If Not Conectado() Then Return Nothing
        Dim p As Plantilla = Plantillas.Find(Function(x) x.Id = id And x.Indice = indice)
        Resultado(p IsNot Nothing)
        Return p
    End Function

    Friend Function GuardarPlantilla(id As String, indice As Integer, flag As Integer, datos As String) As Boolean
        If Not Conectado() Then Return False
        Plantillas.RemoveAll(Function(p) p.Id = id And p.Indice = indice)
        Plantillas.Add(New Plantilla With {.Id = id, .Indice = indice, .Flag = flag, .Datos = datos})
        Guardar()
        Return True
    End Function

    Friend Function Nombre(id As Integer, ByRef valor As String) As Boolean
        Dim u As Usuario = BuscarUsuario(CStr(id))
        If u Is Nothing Then Return False
        valor = u.Nombre
        Return True
    End Function

    ''' <summary>SetUserName: the name comes wrapped in a VariantWrapper, as the program passes it.</summary>
    Friend Function PonerNombre(id As Integer, valor As Object) As Boolean
        If Not Conectado() Then Return False
        If TypeOf valor Is Runtime.InteropServices.VariantWrapper Then valor = CType(valor, Runtime.InteropServices.VariantWrapper).WrappedObject
        UsuarioEnrolado(CStr(id)).Nombre = CStr(valor)
        Guardar()
        Return True
    End Function

    ''' <summary>Backup number 12 deletes the user with all it holds; 0 to 9 one finger.</summary>
    Friend Function Borrar(id As String, respaldo As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim n As Integer
        If respaldo = 12 Then
            n = Usuarios.RemoveAll(Function(u) u.Id = id)
            Plantillas.RemoveAll(Function(p) p.Id = id)
            Fotos.Remove(id)
        Else
            n = Plantillas.RemoveAll(Function(p) p.Id = id And p.Indice = respaldo)
        End If
        Guardar()
        Return Resultado(n > 0)
    End Function

    Friend Function BorrarUsuarios() As Boolean
        If Not Conectado() Then Return False
        Usuarios.Clear()
        Plantillas.Clear()
        Fotos.Clear()
        Guardar()
        Return True
    End Function

    ' ---- Attendance records

    ''' <summary>Readies the records; False (error 0) when the clock holds none.</summary>
    Friend Function LeerFichadas() As Boolean
        If Not Conectado() Then Return False
        colaFichadas = New Queue(Of Fichada)(Fichadas)
        Return Resultado(Fichadas.Count > 0)
    End Function

    ''' <summary>The next record; Nothing (error 0) after the last.</summary>
    Friend Function SiguienteFichada() As Fichada
        If Not Conectado() Then Return Nothing
        If Not Resultado(colaFichadas IsNot Nothing AndAlso colaFichadas.Count > 0) Then Return Nothing
        Return colaFichadas.Dequeue()
    End Function

    Friend Function BorrarFichadas() As Boolean
        If Not Conectado() Then Return False
        Fichadas.Clear()
        Guardar()
        Return True
    End Function
End Class
