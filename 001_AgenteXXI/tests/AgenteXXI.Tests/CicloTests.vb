Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports AgenteXXI

' One polling cycle of AgenteXXI against the clock simulator (stubs/RelojSimulador), on a
' database of its own loaded from schema.sql: the main window loads as the program loads it,
' then Iniciar from the tray menu and Detener during the first clock (run under xvfb-run).
Public Class CicloTests

    <Fact>
    Public Sub UnCicloDescargaLasFichadasSincronizaElRelojYEnviaLosComandos()
        Dim base = NuevaBase("agente_ciclo")
        Dim dir = Path.Combine(Path.GetTempPath(), "agente_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim registraciones = Path.Combine(dir, "reloj.txt")
        Dim archivo = Path.Combine(dir, "fichadas.txt")
        ' A valid punch of a known card, a visit leaving and a punch with a wrong date.
        File.WriteAllLines(registraciones, {"00042 15/03/2025 08:30 01 11", "00077 15/03/2025 17:45 01 21", "00042 32/13/2025 08:31 01 11"})
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()

        ' The schema's first-start settings, with retries, duplicate control and automatic sync; no
        ' users, so no login is asked.
        Ejecutar(base, "update cfgaccesos set acc_timeout = 3, acc_reintentos = 1, acc_duplicadas = true, acc_sincroauto = true, acc_difmax = 5;" &
            "delete from usuarios;" &
            "insert into estaciones (idestacion, est_descripcion) values (1, 'Puesto 1'), (2, 'Puesto 2');" &
            "insert into registradores (idreloj, rel_numero, rel_descripcion, rel_modelo, rel_ip, rel_tcp, rel_tipo_comunicacion, rel_serie, rel_velocidad, rel_archivo, rel_activo, rel_estacion) values (1, '1', 'Entrada', '3', '127.0.0.1', " & puerto & ", 1, '', 9600, '" & archivo & "', true, 1);" &
            "insert into registradores (idreloj, rel_numero, rel_descripcion, rel_modelo, rel_ip, rel_tcp, rel_tipo_comunicacion, rel_serie, rel_velocidad, rel_archivo, rel_activo, rel_estacion) values (2, '2', 'Cochera', '3', '127.0.0.1', 1, 1, '', 9600, '" & archivo & "', true, 2);" &
            "insert into personas (idpersona, per_apellido, per_numero, per_tipo_persona, per_destino, per_idperfil) values (7, 'Perez', 42, 0, 0, 0), (8, 'Visita', 77, 2, 7, 3);" &
            "insert into accesosrelperfilregistradoreshorarios (idperfil, idreloj) values (3, 1), (3, 2);" &
            "insert into comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (1, '1512345A0', 'Alta tarjeta')")

        Dim salida As New Text.StringBuilder
        Dim sim = Process.Start(New ProcessStartInfo("mono", "RelojSimulador.exe " & puerto & " """ & registraciones & """ -90") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        AddHandler sim.OutputDataReceived, Sub(s, e)
                                               SyncLock salida
                                                   salida.AppendLine(e.Data)
                                               End SyncLock
                                           End Sub
        sim.BeginOutputReadLine()
        Try
            Dim espera = Now.AddSeconds(60)
            While Not salida.ToString.Contains("escuchando") AndAlso Now < espera
                Threading.Thread.Sleep(100)
            End While
            ' The agent reads info.cfg and writes Tareas.log beside the running program (here the
            ' test host).
            File.WriteAllLines(Path.Combine(Application.StartupPath, "info.cfg"), {"BaseDatos=", "Estacion=1", "tipoBD=postreSQL", "servidorBD=127.0.0.1",
                               "nombreBD=" & base, "usuarioBD=asistencia", "claveBD=asistencia", "AnularINID=N"})
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-AR")

            Dim f = Global.AgenteXXI.My.MyProject.Forms.fr_Principal
            f.Show()
            Assert.Equal("Agente de Comunicaciones de Chekin XXI - Estación: Puesto 1", f.Text)
            ' Detener as soon as the cycle runs: it stops after the first clock.
            Dim detener As New Timer With {.Interval = 50}
            AddHandler detener.Tick, Sub()
                                         If f.Iniciado Then
                                             detener.Stop()
                                             f.mnu_Detener.PerformClick()
                                         End If
                                     End Sub
            detener.Start()
            f.mnu_Iniciar.PerformClick()
            Dim limite = Now.AddSeconds(60)
            Do
                Application.DoEvents()
            Loop While detener.Enabled AndAlso Now < limite
            Assert.Equal("Detenido", f.txt_InfoEstado.Text)
            f.Close()
        Finally
            sim.Kill()
            File.Delete(Path.Combine(Application.StartupPath, "info.cfg"))
            File.Delete(Path.Combine(Application.StartupPath, "Tareas.log"))
        End Try

        Assert.Equal("20250315 510 00042 1 11 7 0 1, 20250315 1065 00077 1 21 8 7 1",
                     Ejecutar(base, "select string_agg(concat_ws(' ', fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_idpersona, fichada_visitado, fichada_idreloj), ', ' order by fichada_hora) from fichadas"))
        Assert.Equal({"00042 15/03/2025 08:30 01 11", "00077 15/03/2025 17:45 01 21"}, File.ReadAllLines(archivo))
        Assert.Equal("00042 32/13/2025 08:31 01 11 *** FECHA ERRONEA ***", File.ReadAllLines(archivo & ".err")(2))
        Assert.Empty(File.ReadAllLines(registraciones))
        ' The visit left: its card is taken from the person and from every clock of its profile;
        ' the other station's clock keeps its command queued.
        Assert.Equal("2 2400077", Ejecutar(base, "select string_agg(cmd_idreloj || ' ' || cmd_comando, ', ') from comandos"))
        Assert.Equal(1L, Ejecutar(base, "select count(*) from personas where per_numero is null"))
        Dim log = salida.ToString
        Assert.Contains("Hora del reloj: " & Format(Now, "dd/MM/yyyy"), log)
        Assert.Contains("Alta tarjeta 12345", log)
        Assert.Contains("Baja tarjeta 00077", log)
    End Sub

    ' An alert mail through the configured SMTP server (aiosmtpd from Debian's packages, which
    ' offers no TLS): sent while the main program's SSL setting is off; with it on, the client asks
    ' for TLS before the user and password go out, and the send fails.
    <Fact>
    Public Sub ElMailDeAlertaUsaElSslConfigurado()
        Dim base = NuevaBase("t46_agente_mail")
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim buzon = Path.Combine(Path.GetTempPath(), "t46_buzon_" & Guid.NewGuid().ToString("N"))
        Dim smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & puerto & " -c aiosmtpd.handlers.Mailbox " & buzon) With {.UseShellExecute = False})
        Try
            Ejecutar(base, "update cfgaccesos set acc_smtp_url = '127.0.0.1', acc_smtp_pto = " & puerto & ", acc_smtp_usu = 'agente', acc_smtp_psw = 'clave', acc_smtp_rte = 'agente@example.com', acc_smtp_des = 'soporte@example.com', acc_smtp_ssl = false")
            Assert.True(ConectarBD(New Estacion With {.tipoBD = bdPG, .servidorBD = "127.0.0.1", .nombreBD = base, .usuarioBD = "asistencia", .claveBD = "asistencia"}, errBD))
            Dim espera = Now.AddSeconds(60)
            Do
                Try
                    Using New Net.Sockets.TcpClient("127.0.0.1", puerto)
                    End Using
                    Exit Do
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Loop While Now < espera
            LeerCfg()
            Assert.Equal("0", EnviarMail("Alerta", "Sin comunicacion"))
            Ejecutar(base, "update cfgaccesos set acc_smtp_ssl = true")
            LeerCfg()
            Assert.NotEqual("0", EnviarMail("Alerta", "Sin comunicacion"))
            Assert.Single(Directory.GetFiles(Path.Combine(buzon, "new")))
        Finally
            smtp.Kill()
            cnnGral.Close()
            File.Delete(Path.Combine(Application.StartupPath, "Tareas.log"))
            If Directory.Exists(buzon) Then Directory.Delete(buzon, True)
        End Try
    End Sub

    Private Function NuevaBase(nombre As String) As String
        Using c As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Database=asistencia;Username=asistencia;Password=asistencia")
            c.Open()
            For Each orden As String In {"drop database if exists " & nombre & " with (force)", "create database " & nombre}
                Using cmd As New Npgsql.NpgsqlCommand(orden, c)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Ejecutar(nombre, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "..", "002_WindowsApplication1", "db", "schema.sql")))
        Return nombre
    End Function

    Private Function Ejecutar(base As String, sql As String) As Object
        Using c As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Username=asistencia;Password=asistencia;Database=" & base)
            c.Open()
            Using cmd As New Npgsql.NpgsqlCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Class
