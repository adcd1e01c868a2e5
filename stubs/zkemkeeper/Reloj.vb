' Stand-in for the memory of a clock, shared by the clock stand-ins zkemkeeper, AxSBXPCLib and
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
' Only id and date are needed on a fichada line written by hand.
Imports System.Collections.Generic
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
    End Class

    Private Const Formato As String = "yyyy-MM-dd HH:mm:ss"
    Private ReadOnly archivo As String
    Friend Hora As String
    Friend ReadOnly Opciones As New Dictionary(Of String, String)
    Friend ReadOnly Usuarios As New List(Of Usuario)
    Friend ReadOnly Plantillas As New List(Of Plantilla)
    Friend ReadOnly Fotos As New Dictionary(Of String, String)
    Friend ReadOnly Fichadas As New List(Of Fichada)

    Private Sub New(archivo As String)
        Me.archivo = archivo
    End Sub

    ''' <summary>Reads the clock at this address; Nothing when no file stands for it.</summary>
    Friend Shared Function Abrir(direccion As String) As Reloj
        Dim ruta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "relojes", Trim(direccion) & ".txt")
        If Not File.Exists(ruta) Then Return Nothing
        Dim r As New Reloj(ruta)
        For Each linea As String In File.ReadAllLines(ruta)
            Dim c() As String = (linea & "||||||").Split("|"c)
            Select Case c(0)
                Case "hora"
                    r.Hora = c(1)
                Case "opcion"
                    r.Opciones(c(1)) = c(2)
                Case "usuario"
                    r.Usuarios.Add(New Usuario With {.Id = c(1), .Nombre = c(2), .Clave = c(3), .Privilegio = Val(c(4)), .Habilitado = c(5) <> "0", .Tarjeta = c(6)})
                Case "plantilla"
                    r.Plantillas.Add(New Plantilla With {.Id = c(1), .Indice = Val(c(2)), .Flag = Val(c(3)), .Datos = c(4)})
                Case "foto"
                    r.Fotos(c(1)) = c(2)
                Case "fichada"
                    r.Fichadas.Add(New Fichada With {.Id = c(1), .Fecha = Date.Parse(c(2), Globalization.CultureInfo.InvariantCulture), .Verificacion = Val(c(3)), .Evento = Val(c(4)), .Codigo = Val(c(5))})
            End Select
        Next
        Return r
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
            lineas.Add(String.Join("|", "fichada", f.Id, f.Fecha.ToString(Formato, Globalization.CultureInfo.InvariantCulture), f.Verificacion, f.Evento, f.Codigo))
        Next
        File.WriteAllLines(archivo, lineas)
    End Sub

    Friend Sub PonerHora()
        Hora = Now.ToString(Formato, Globalization.CultureInfo.InvariantCulture)
        Guardar()
    End Sub

    Friend Function BuscarUsuario(id As String) As Usuario
        Return Usuarios.Find(Function(u) u.Id = id)
    End Function

    ''' <summary>The user with this id, enrolled anew when the clock doesn't hold it yet.</summary>
    Friend Function UsuarioEnrolado(id As String) As Usuario
        Dim u As Usuario = BuscarUsuario(id)
        If u Is Nothing Then
            u = New Usuario With {.Id = id, .Nombre = "", .Clave = "", .Tarjeta = ""}
            Usuarios.Add(u)
        End If
        Return u
    End Function

    Friend Function BuscarPlantilla(id As String, indice As Integer) As Plantilla
        Return Plantillas.Find(Function(p) p.Id = id And p.Indice = indice)
    End Function

    Friend Sub GuardarPlantilla(id As String, indice As Integer, flag As Integer, datos As String)
        Plantillas.RemoveAll(Function(p) p.Id = id And p.Indice = indice)
        Plantillas.Add(New Plantilla With {.Id = id, .Indice = indice, .Flag = flag, .Datos = datos})
        Guardar()
    End Sub

    ''' <summary>Backup number 12 deletes the user with all it holds; 0 to 9 one finger.</summary>
    Friend Function Borrar(id As String, respaldo As Integer) As Boolean
        Dim n As Integer
        If respaldo = 12 Then
            n = Usuarios.RemoveAll(Function(u) u.Id = id)
            Plantillas.RemoveAll(Function(p) p.Id = id)
            Fotos.Remove(id)
        Else
            n = Plantillas.RemoveAll(Function(p) p.Id = id And p.Indice = respaldo)
        End If
        Guardar()
        Return n > 0
    End Function

    Friend Sub BorrarUsuarios()
        Usuarios.Clear()
        Plantillas.Clear()
        Fotos.Clear()
        Guardar()
    End Sub

    Friend Sub BorrarFichadas()
        Fichadas.Clear()
        Guardar()
    End Sub

    ''' <summary>
    ''' Counts shared by the clocks' GetDeviceStatus: 1 administrators, 2 users, 3 fingerprints,
    ''' 4 passwords, 6 records. Any other index answers the setting estado&lt;n&gt;, else 0.
    ''' </summary>
    Friend Function Estado(indice As Integer) As Integer
        Select Case indice
            Case 1 : Return Usuarios.FindAll(Function(u) u.Privilegio > 0).Count
            Case 2 : Return Usuarios.Count
            Case 3 : Return Plantillas.FindAll(Function(p) p.Indice <= 9).Count
            Case 4 : Return Usuarios.FindAll(Function(u) u.Clave <> "").Count
            Case 6 : Return Fichadas.Count
        End Select
        Return Val(Opcion("estado" & indice))
    End Function

    ''' <summary>A setting of the clock, Nothing when its file doesn't hold it.</summary>
    Friend Function Opcion(nombre As String) As String
        Dim valor As String = Nothing
        Opciones.TryGetValue(nombre, valor)
        Return valor
    End Function

    ' ---- What a clock hands out one row at a time after ReadAllUserID and ReadAllGLogData

    Private colaUsuarios As Queue(Of KeyValuePair(Of Usuario, Integer))
    Private colaFichadas As Queue(Of Fichada)

    ''' <summary>
    ''' Readies the user rows: one per user, or (SBXPC and FP_CLOCK clocks) one per enrolled
    ''' backup of each user: fingers 0 to 9, 10 password, 11 card.
    ''' </summary>
    Friend Sub LeerUsuarios(porRespaldo As Boolean)
        colaUsuarios = New Queue(Of KeyValuePair(Of Usuario, Integer))
        For Each u In Usuarios
            If Not porRespaldo Then colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, 0)) : Continue For
            For Each p In Plantillas.FindAll(Function(x) x.Id = u.Id And x.Indice <= 9)
                colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, p.Indice))
            Next
            If u.Clave <> "" Then colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, 10))
            If Val(u.Tarjeta) <> 0 Then colaUsuarios.Enqueue(New KeyValuePair(Of Usuario, Integer)(u, 11))
        Next
    End Sub

    ''' <summary>The next user row and its backup number; Nothing after the last.</summary>
    Friend Function SiguienteUsuario(ByRef respaldo As Integer) As Usuario
        If colaUsuarios Is Nothing OrElse colaUsuarios.Count = 0 Then Return Nothing
        Dim fila As KeyValuePair(Of Usuario, Integer) = colaUsuarios.Dequeue()
        respaldo = fila.Value
        Return fila.Key
    End Function

    ''' <summary>Readies the records; False when the clock holds none.</summary>
    Friend Function LeerFichadas() As Boolean
        colaFichadas = New Queue(Of Fichada)(Fichadas)
        Return Fichadas.Count > 0
    End Function

    ''' <summary>The next record; Nothing after the last.</summary>
    Friend Function SiguienteFichada() As Fichada
        If colaFichadas Is Nothing OrElse colaFichadas.Count = 0 Then Return Nothing
        Return colaFichadas.Dequeue()
    End Function
End Class
