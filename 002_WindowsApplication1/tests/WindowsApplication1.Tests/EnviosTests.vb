Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The automatic sending of reports (the rules of reportesEnvios that timerReportes runs, the mail
' of pEnviarMail and the FTP upload) against an SMTP server that keeps what it receives
' (aiosmtpd) and an FTP server (pyftpdlib), from Debian's packages, started on 127.0.0.1 and
' pointed at by the program's settings; and the expiry control. Run under xvfb-run.
Public Class EnviosTests

    Private Shared ReadOnly Programa As String = WindowsApplication1.My.MyProject.Application.Info.DirectoryPath

    ''' <summary>
    ''' The SMTP server, keeping each mail in the Maildir Buzon, and the FTP server of user
    ''' reportes, keeping each upload in Recibidos; stopped and removed on Dispose.
    ''' </summary>
    Friend Class Servidores
        Implements IDisposable
        Public Smtp As Integer = PuertoLibre(), Ftp As Integer = PuertoLibre()
        Public Buzon As String = Path.Combine(Path.GetTempPath(), "env_buzon_" & Guid.NewGuid().ToString("N"))
        Public Recibidos As String = Path.Combine(Path.GetTempPath(), "env_ftp_" & Guid.NewGuid().ToString("N"))
        Private ReadOnly procesos As New List(Of Process)

        Public Sub New()
            Directory.CreateDirectory(Recibidos)
            Iniciar(Smtp, "-m aiosmtpd -n -l 127.0.0.1:" & Smtp & " -c aiosmtpd.handlers.Mailbox " & Buzon)
            Iniciar(Ftp, "-m pyftpdlib -i 127.0.0.1 -p " & Ftp & " -w -d " & Recibidos & " -u reportes -P clave")
        End Sub

        ''' <summary>Starts a server module of Debian's python3 and waits until its port answers.</summary>
        Private Sub Iniciar(puerto As Integer, argumentos As String)
            Dim p As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            p.BeginOutputReadLine()
            p.BeginErrorReadLine()
            procesos.Add(p)
            For i As Integer = 1 To 600
                Try
                    Using New TcpClient("127.0.0.1", puerto)
                        Return
                    End Using
                Catch ex As SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Throw New TimeoutException("/usr/bin/python3 " & argumentos)
        End Sub

        Public Function Correos() As String()
            Dim nuevos As String = Path.Combine(Buzon, "new")
            If Not Directory.Exists(nuevos) Then Return {}
            Return Directory.GetFiles(nuevos).Select(Function(a) File.ReadAllText(a)).ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each p As Process In procesos
                If Not p.HasExited Then p.Kill()
                p.WaitForExit()
            Next
            For Each carpeta As String In {Buzon, Recibidos}
                If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
            Next
        End Sub
    End Class

    ''' <summary>A port on 127.0.0.1 that nothing listens on.</summary>
    Private Shared Function PuertoLibre() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim puerto As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return puerto
    End Function

    ''' <summary>
    ''' A database with one person and yesterday's result, the export to payroll saved as a
    ''' template that writes its file beside the program, and the mail and FTP settings pointing
    ''' at the ports; the program's state after its start and login on it.
    ''' </summary>
    Private Shared Function Preparar(nombre As String, smtp As Integer, ftp As Integer) As String
        Dim base As String = NuevaBase("env_" & nombre)
        Dim ayer As String = Today.AddDays(-1).ToString("yyyyMMdd")
        Ejecutar(base, "insert into categorias (idcategoria, cat_descripcion, cat_ausencia, cat_tarde, cat_anticipada, cat_psp, cat_pausa, cat_feriado, cat_franco, cat_pausa_horario) values (1, 'Operarios', 'S', 'S', 'S', 'N', 'N', 'S', 'N', 'N');" &
            "update conceptos set con_exportacion = 'NOR' where idconcepto = 1;" &
            "insert into personas (idpersona, per_legajo, per_apellido, per_nombre, per_agrupacion1, per_agrupacion2, per_agrupacion3, per_categoria, per_horario) values (1, '10', 'Gomez', 'Ana', 0, 0, 0, 1, 1);" &
            "insert into resultados (idresultado, res_fecha, res_idpersona, res_anore1, res_justificacion1, res_tipo_horario, res_calculo, res_tole1, res_tole2, res_tols1, res_tols2, res_pausa_descontar, res_e1, res_s1, res_justificacion2, res_justificacion3, res_justificacion4) values " &
            "(1, '" & ayer & "', 1, '', -1, '2', 'R', 0, 0, 0, 0, 'N', 480, 1020, -1, -1, -1);" &
            "insert into fichadasresultado values (1, '" & ayer & "', 480), (1, '" & ayer & "', 1020);" &
            "update cfgaccesos set acc_smtp_url = '127.0.0.1', acc_smtp_pto = " & smtp & ", acc_smtp_usu = 'reportes', acc_smtp_psw = 'clave', acc_smtp_ssl = false;" &
            "update cfgcomunicacion set com_ftp = 'S', com_ftp_server = '127.0.0.1', com_ftp_puerto = " & ftp & ", com_ftp_usuario = 'reportes', com_ftp_clave = 'clave'")
        Ingresar(base)
        Directory.CreateDirectory(Path.Combine(Programa, "LOGS"))
        File.Delete(Path.Combine(Programa, "envio_" & nombre & ".txt"))

        Dim oFiltro As New cFiltroReporte
        oFiltro.Inicializar()
        oFiltro.plantilla = "Liquidacion"
        oFiltro.TipoReporte = General.tSSJJ
        oFiltro.ExpoArchivo = True
        oFiltro.ExpoPantalla = False
        oFiltro.ArchivoExpo = Programa & "\envio_" & nombre & ".txt"
        General.fGrabarPlantilla(oFiltro, General.oCNX)
        Return base
    End Function

    ''' <summary>
    ''' A rule saved on the rules screen (FormEnvioReportes) for the template and last week, sent
    ''' at 00:00 on day dia of the month, or with dia 0 on the weekdays given.
    ''' </summary>
    Private Shared Sub Regla(descripcion As String, dia As Integer, ParamArray dias() As DayOfWeek)
        Using f As New FormEnvioReportes
            f.Show()
            f.btnNuevo.PerformClick()
            f.txtDescripcion.Text = descripcion
            f.cbPlantilla.Text = "Liquidacion"
            f.txtMail.Text = "rrhh@empresa.example"
            f.txtHoraEnvio.Text = "00:00"
            f.txtDiaEnvio.Text = dia
            Dim casillas As CheckBox() = {f.chkDomingo, f.chkLunes, f.chkMartes, f.chkMiercoles, f.chkJueves, f.chkViernes, f.chkSabado}
            For Each d As DayOfWeek In dias
                casillas(d).Checked = True
            Next
            f.txtDiasDesde.Text = "7"
            f.txtDiasHasta.Text = "1"
            Assert.Equal({"Envio automatico de reportes: Grabacion exitosa del envio " & descripcion & "."}, Dialogos(Sub() f.btnGrabar.PerformClick()))
        End Using
    End Sub

    ''' <summary>One tick of timerReportes on the main window, answering the export's message.</summary>
    Private Shared Function Tick() As List(Of String)
        Using principal As New frmPrincipal
            Return Dialogos(Sub() GetType(frmPrincipal).GetMethod("timerReportes_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(principal, {principal.timerReportes, EventArgs.Empty}))
        End Using
    End Function

    ''' <summary>What the action adds to the program's log of that name.</summary>
    Private Shared Function Anotado(nombre As String, accion As Action) As String
        Dim archivo As String = Path.Combine(Programa, "LOGS", nombre)
        Dim antes As Integer = If(File.Exists(archivo), File.ReadAllText(archivo).Length, 0)
        accion()
        Return If(File.Exists(archivo), File.ReadAllText(archivo).Substring(antes), "")
    End Function

    ' A rule due today generates its report (the export to payroll of last week) and sends it as
    ' a mail attachment and by FTP; the rule is marked as sent today.
    <Fact>
    Public Sub ReglaDelDiaEnviaElReportePorMailYFTP()
        Using s As New Servidores
            Dim base As String = Preparar("dia", s.Smtp, s.Ftp)
            Regla("Liquidacion semanal", Now.Day)

            Assert.StartsWith("Exportacion Exitosa: Fin de exportacion.", Assert.Single(Tick()))

            Dim reporte As Byte() = File.ReadAllBytes(Path.Combine(Programa, "envio_dia.txt"))
            Assert.StartsWith("10;NOR;", Text.Encoding.ASCII.GetString(reporte))
            Dim correo As String = Assert.Single(s.Correos())
            Assert.Contains("To: rrhh@empresa.example", correo)
            Assert.Contains("Subject: SoldaRex - Envio automatico de reporte", correo)
            Assert.Contains("content-disposition: attachment; filename=envio_dia.txt", correo)
            Assert.Contains(Convert.ToBase64String(reporte), correo.Replace(vbCrLf, "").Replace(vbLf, ""))
            Assert.Equal(reporte, File.ReadAllBytes(Path.Combine(s.Recibidos, "envio_dia.txt")))
            Assert.Equal(Today.ToString("yyyyMMdd"), Ejecutar(base, "select ultimoenvio from reportesenvios"))
        End Using
    End Sub

    ' Rules of another day of the month, of other weekdays, or already sent today generate and
    ' send nothing, and stay as they were.
    <Fact>
    Public Sub ReglasQueNoCorrespondenNoEnvianNada()
        Using s As New Servidores
            Dim base As String = Preparar("otro", s.Smtp, s.Ftp)
            Regla("Otro dia", Now.Day Mod 28 + 1)
            Regla("Otros dias de semana", 0, [Enum].GetValues(GetType(DayOfWeek)).Cast(Of DayOfWeek).Where(Function(d) d <> Now.DayOfWeek).ToArray())
            Regla("Ya enviado", Now.Day)
            Ejecutar(base, "update reportesenvios set ultimoenvio = '" & Today.ToString("yyyyMMdd") & "' where descripcion = 'Ya enviado'")

            Dim vistos As List(Of String) = Nothing
            Dim log As String = Anotado("generarReportes.log", Sub() vistos = Tick())

            Assert.Empty(vistos)
            Assert.False(File.Exists(Path.Combine(Programa, "envio_otro.txt")))
            Assert.Empty(s.Correos())
            Assert.Empty(Directory.GetFiles(s.Recibidos))
            Assert.Contains("No corresponde enviar,  Dia de envio: " & (Now.Day Mod 28 + 1) & ", no es la fecha correcta - Envio: Otro dia", log)
            Assert.Contains("No corresponde enviar,  Envio por dia de semana, no es el dia correcto. Hoy es: " & Now.DayOfWeek.ToString & " - Envio: Otros dias de semana", log)
            Assert.Contains("No corresponde el envio o fue enviado previamente. Envio: Ya enviado", log)
            Assert.Equal("Otro dia|;Otros dias de semana|;Ya enviado|" & Today.ToString("yyyyMMdd"), Ejecutar(base, "select string_agg(descripcion || '|' || coalesce(ultimoenvio, ''), ';' order by descripcion) from reportesenvios"))
        End Using
    End Sub

    ' With the SMTP and FTP settings on ports where no server listens, the report is generated but
    ' the program logs its own mail error and FTP error.
    <Fact>
    Public Sub ServidorErroneoDejaElErrorDelPrograma()
        Preparar("error", PuertoLibre(), PuertoLibre())
        Regla("Liquidacion semanal", Now.Day)
        Dim logFTP As String = ""
        Dim logMail As String = Anotado("excepcion.enviarMail-" & Today.ToString("yyyyMMdd") & ".log", Sub() logFTP = Anotado("generarReportes.log", Sub() Tick()))

        Assert.True(File.Exists(Path.Combine(Programa, "envio_error.txt")))
        Assert.Contains("-> Error: ", logMail)
        Assert.Contains("smtp srv: 127.0.0.1smtp pto: " & General.oAccesosCFG.SMTPPuerto & "smto usr: reportes", logMail)
        Assert.Contains("Error en el envio FTP. Detalle: ", logFTP)
    End Sub

    ' A tick of TimerVencimientos disables the cards whose first or second expiry has passed, of
    ' the people with a card and an access profile: it queues the card's removal on each clock of
    ' the profile and clears the card number. The rest are left as they were.
    <Fact>
    Public Sub ControlDeVencimientosDeshabilitaLosVencidos()
        Dim base As String = NuevaBase("env_vencimientos")
        Dim ayer As String = Today.AddDays(-1).ToString("yyyyMMdd"), manana As String = Today.AddDays(1).ToString("yyyyMMdd")
        Ejecutar(base, "insert into accesosperfiles (per_descripcion) values ('Planta');" &
            "insert into registradores (rel_descripcion, rel_numero, rel_modelo, rel_clave, rel_activo, rel_eslector, rel_controlasistencia, rel_tipoacceso, rel_tiempoapertura, rel_modotarjeta) values ('Puerta', '01', '5', '0', true, false, false, 'E', 5, '5'), ('Porton', '02', '5', '0', true, false, false, 'E', 5, '5');" &
            "insert into accesosrelperfilregistradoreshorarios (idperfil, idreloj, idhorario1, idhorario2) values (1, 1, -1, -1), (1, 2, -1, -1);" &
            "insert into personas (per_legajo, per_apellido, per_numero, per_idperfil, per_vencimiento1, per_vencimiento2) values " &
            "('1', 'Vencida', 101, 1, '" & ayer & "', ''), ('2', 'VencidoVarios', 102, 1, '', '" & ayer & "1200'), ('3', 'Vigente', 103, 1, '" & manana & "', '" & manana & "'), " &
            "('4', 'SinVencimiento', 104, 1, '', null), ('5', 'SinPerfil', 105, 0, '" & ayer & "', ''), ('6', 'SinTarjeta', 0, 1, '" & ayer & "', '')")
        Ingresar(base)
        Dim principal As frmPrincipal = WindowsApplication1.My.MyProject.Forms.frmPrincipal
        Dim vistos As List(Of String)
        Try
            vistos = Dialogos(Sub() GetType(frmPrincipal).GetMethod("TimerVencimientos_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(principal, {principal.TimerVencimientos, EventArgs.Empty}))
        Finally
            principal.TimerVencimientos.Enabled = False
        End Try

        Assert.Equal({"Control de vencimiento.: Se actualizaron los vencimientos. 2 personas fueron deshabilitadas"}, vistos)
        Assert.Equal("1|;2|;3|103;4|104;5|105;6|0", Ejecutar(base, "select string_agg(per_legajo || '|' || coalesce(per_numero::text, ''), ';' order by per_legajo) from personas"))
        Assert.Equal("1|01400101|Baja tarjeta;1|01400102|Baja tarjeta;2|02400101|Baja tarjeta;2|02400102|Baja tarjeta", Ejecutar(base, "select string_agg(cmd_idreloj || '|' || cmd_comando || '|' || cmd_descripcion, ';' order by cmd_idreloj, cmd_comando) from comandos"))
    End Sub

    ' Answering No to the confirmation leaves the cards as they are and the timer running.
    <Fact>
    Public Sub ControlDeVencimientosNoConfirmadoSigueConElTimer()
        Dim base As String = NuevaBase("t46_vencimientos")
        Ejecutar(base, "insert into personas (per_legajo, per_apellido, per_numero, per_idperfil, per_vencimiento1) values ('1', 'Vencida', 101, 1, '" & Today.AddDays(-1).ToString("yyyyMMdd") & "')")
        Ingresar(base)
        Dim principal As frmPrincipal = WindowsApplication1.My.MyProject.Forms.frmPrincipal
        Dim vistos As List(Of String)
        Dim encendido As Boolean
        Try
            vistos = Dialogos(Sub() General.pControlVencimientos(General.oCNX, True, True), DialogResult.No)
            encendido = principal.TimerVencimientos.Enabled
        Finally
            principal.TimerVencimientos.Enabled = False
        End Try

        Assert.Equal({"Control de vencimientos.: Hay personas con vencimientos caducos, desea ejecutar la inhabilitacion de tarjetas?"}, vistos)
        Assert.True(encendido)
        Assert.Equal(101L, CLng(Ejecutar(base, "select per_numero from personas")))
    End Sub

End Class
