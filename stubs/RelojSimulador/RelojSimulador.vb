' Stands in for the clocks (models 3 to 6) that AgenteXXI polls over TCP, or over a serial port
' through a socat pseudo-terminal pair connected to this same program. It listens on 127.0.0.1 on
' the port that the clock's row names and answers the frames that AgenteXXI sends (Enviar,
' EnviarComando): STX "R" number command [data] ETX XOR. Its records are the lines of a plain text
' file, in the clock's fixed-width format ("00042 15/03/2025 08:30 01 11", or a 10-digit card).
'
'   mono RelojSimulador.exe <puerto> <archivo de registraciones> [desfase del reloj en minutos]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module RelojSimulador

    Const STX As Char = ChrW(2)
    Const ETX As Char = ChrW(3)
    Const ACK As Char = ChrW(6)
    Const NAK As Char = ChrW(&H15)

    Dim Cp850 As Encoding = Encoding.GetEncoding(850)
    Dim Archivo As String
    Dim Fichadas As New List(Of String)
    Dim Tarjetas As New List(Of String)
    Dim Desfase As TimeSpan                 'Hora del reloj menos hora de la máquina
    Dim UltimoBorrado As DateTime = Now
    Dim Leidas As Integer                   'Registraciones enviadas desde el último LEER
    Dim Leyendo As Boolean                  'Un ACK pide la registración siguiente
    Dim Perfiles As Integer                 'Tramas de perfil que siguen a un "P"

    Sub Main(ByVal args() As String)
        If args.Length < 2 Then
            Console.WriteLine("Uso: RelojSimulador <puerto> <archivo de registraciones> [desfase en minutos]")
            Environment.Exit(1)
        End If
        Archivo = args(1)
        If args.Length > 2 Then Desfase = TimeSpan.FromMinutes(CInt(args(2)))
        If Not File.Exists(Archivo) Then File.WriteAllText(Archivo, "")

        Dim srv As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        srv.Start()
        Console.WriteLine("Reloj simulado escuchando en 127.0.0.1:" & args(0) & " | Registraciones: " & Archivo)
        Do
            Using cli As TcpClient = srv.AcceptTcpClient()
                Console.WriteLine("Conexión desde " & cli.Client.RemoteEndPoint.ToString)
                Try
                    Atender(cli.GetStream())
                Catch ex As IOException
                End Try
                Console.WriteLine("Desconectado")
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' Reads the stream and answers each whole message: a lone ACK or a frame STX..ETX followed by
    ''' its XOR character. The records file is read again on every connection, so lines added by
    ''' hand are downloaded.
    ''' </summary>
    Sub Atender(ByVal ns As NetworkStream)
        Dim buf(255) As Byte
        Dim pendiente As String = ""
        Fichadas = New List(Of String)(Array.FindAll(File.ReadAllLines(Archivo), Function(l) l.Trim <> ""))
        Leyendo = False
        Do
            Dim n As Integer = ns.Read(buf, 0, buf.Length)
            If n = 0 Then Exit Do
            pendiente &= Cp850.GetString(buf, 0, n)
            Do While pendiente.Length > 0
                If pendiente(0) = ACK Then
                    pendiente = pendiente.Substring(1)
                    Responder(ns, SiguienteFichada())
                ElseIf pendiente(0) = STX Then
                    Dim fin As Integer = pendiente.IndexOf(ETX)
                    If fin < 0 OrElse fin + 1 >= pendiente.Length Then Exit Do
                    Dim recibido As String = pendiente.Substring(0, fin + 2)
                    pendiente = pendiente.Substring(fin + 2)
                    Responder(ns, Procesar(recibido))
                Else
                    pendiente = pendiente.Substring(1)
                End If
            Loop
        Loop
    End Sub

    Sub Responder(ByVal ns As NetworkStream, ByVal rsp As String)
        If rsp = "" Then Exit Sub
        Dim b() As Byte = Cp850.GetBytes(rsp)
        ns.Write(b, 0, b.Length)
        Console.WriteLine("  >> " & Visible(rsp))
    End Sub

    Function Procesar(ByVal recibido As String) As String
        Dim cuerpo As String = recibido.Substring(1, recibido.Length - 3)   'Entre STX y ETX
        Console.WriteLine("<< " & Visible(recibido))
        If CalcularXOR(recibido.Substring(0, recibido.Length - 1)) <> recibido(recibido.Length - 1) OrElse cuerpo.Length < 3 OrElse cuerpo(0) <> "R" Then
            Return NAK
        End If

        If Perfiles > 0 Then    'Tras "P" cada trama es un perfil: código, días, desde y hasta
            Perfiles -= 1
            Console.WriteLine("   Perfil " & Visible(cuerpo.Substring(2)))
            Return ACK
        End If
        Dim nro As Char = cuerpo(1)
        Dim datos As String = cuerpo.Substring(3)
        Dim hora As DateTime = Now + Desfase
        Leyendo = False

        Select Case cuerpo(2)
            Case "A"    'Fecha y hora actual
                Return ACK & Trama("A" & nro & Format(hora, "MMddHHmm") & Format(hora, "ssyy") & (hora.DayOfWeek + 1))
            Case "B"    'Último borrado y cantidad de registraciones
                Return ACK & Trama("B" & nro & Format(UltimoBorrado, "MMddHHmm") & Format(Fichadas.Count, "00000"))
            Case "D"    'Estado y tipo de tarjeta (0 = 10 dígitos, 1 = 5 dígitos)
                Return ACK & Trama("D" & "0" & If(Fichadas.Count > 0 AndAlso Fichadas(0).Length > 28, "0", "1"))
            Case "0"    'Leer: la primera registración; cada ACK pide la siguiente
                Leidas = 0
                Leyendo = True
                Dim rsp As String = SiguienteFichada()
                Return If(rsp = "", ACK, rsp)
            Case "2"    'Borrar registraciones
                Fichadas.Clear()
                UltimoBorrado = hora
                File.WriteAllLines(Archivo, Fichadas)
                Console.WriteLine("   Registraciones borradas")
            Case "1"    'Sincronizar: yyMMdd, día de la semana, HHmm
                Dim nueva As DateTime
                If datos.Length <> 11 OrElse Not DateTime.TryParseExact(datos.Substring(0, 6) & datos.Substring(7, 4), "yyMMddHHmm", Nothing, Globalization.DateTimeStyles.None, nueva) Then Return NAK
                Desfase = TimeSpan.FromMinutes(Math.Round((nueva - Now).TotalMinutes))
                Console.WriteLine("   Hora del reloj: " & Format(Now + Desfase, "dd/MM/yyyy HH:mm"))
            Case "C"    'Reset: borra registraciones y tarjetas
                Fichadas.Clear()
                Tarjetas.Clear()
                File.WriteAllLines(Archivo, Fichadas)
                Console.WriteLine("   Reset: registraciones y tarjetas borradas")
            Case "5"    'Alta de tarjeta: número seguido de dos caracteres de acceso
                Dim tarjeta As String = datos.Substring(0, Math.Max(datos.Length - 2, 0))
                If Not Tarjetas.Contains(tarjeta) Then Tarjetas.Add(tarjeta)
                Console.WriteLine("   Alta tarjeta " & tarjeta & " | Tarjetas: " & String.Join(",", Tarjetas))
            Case "P"    'Alta de perfiles: la cantidad; siguen tantas tramas de perfil
                Perfiles = CInt(Val(datos))
            Case "4"    'Baja de tarjeta
                Tarjetas.Remove(datos)
                Console.WriteLine("   Baja tarjeta " & datos & " | Tarjetas: " & String.Join(",", Tarjetas))
            Case Else
                Console.WriteLine("   Comando " & cuerpo(2) & ": " & Visible(datos))
        End Select
        Return ACK
    End Function

    ''' <summary>
    ''' ACK and the frame of the next record, or nothing when no reading is under way.
    ''' </summary>
    Function SiguienteFichada() As String
        If Not Leyendo OrElse Leidas >= Fichadas.Count Then
            Leyendo = False
            Return ""
        End If
        Leidas += 1
        Return ACK & Trama("0" & Fichadas(Leidas - 1))
    End Function

    Function Trama(ByVal cuerpo As String) As String
        Dim t As String = STX & cuerpo & ETX
        Return t & CalcularXOR(t)
    End Function

    Function CalcularXOR(ByVal Linea As String) As Char
        Dim vXOR As Byte
        For Each b As Byte In Cp850.GetBytes(Linea)
            vXOR = vXOR Xor b
        Next
        Return Cp850.GetString(New Byte() {vXOR})(0)
    End Function

    Function Visible(ByVal s As String) As String
        Dim sb As New StringBuilder
        For Each c As Char In s
            If AscW(c) < 32 Then sb.Append("<" & Hex(AscW(c)).PadLeft(2, "0"c) & ">") Else sb.Append(c)
        Next
        Return sb.ToString
    End Function

End Module
