Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The main window's own controls, clicked and filled as a user does after the program's start and
' the login of the seeded user admin, each on a database of its own: a settings field and the
' communication panel's save, a menu button and its screen, the communication cycle with a clock
' (its text file in relojes\ beside the tests, stubs/zkemkeeper/Reloj.vb), the licence timer, and
' the test of the records database's connection against MariaDB (user and password asistencia,
' database ralmedex on 127.0.0.1, made by setup.sh). Run under xvfb-run.
Public Class PrincipalTests

    ''' <summary>
    ''' The program's start with its connection then pointed at the base, and admin logged in.
    ''' </summary>
    Friend Shared Function Abrir(base As String) As frmPrincipal
        Dim app As New Global.WindowsApplication1.My.MyApplication
        Dim tipo As Type = GetType(Global.WindowsApplication1.My.MyApplication)
        tipo.GetMethod("MyApplication_Startup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, {app, Nothing})
        tipo.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim f As frmPrincipal = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), frmPrincipal)
        f.Show()
        Application.DoEvents()
        Conectar(base)
        f.pLeerCFG(General.oCNX, True, True, True, True, True, True)
        f.txtUsuario.Text = "admin"
        Dialogos(Sub() f.btnLogin.PerformClick())
        Return f
    End Function

    ''' <summary>A menu item clicked as the user clicks it.</summary>
    Friend Shared Sub Pulsar(item As DevComponents.DotNetBar.BaseItem)
        CType(GetType(DevComponents.DotNetBar.BaseItem).GetField("ItemControl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(item), Button).PerformClick()
    End Sub

    ' The menu's automatic sending of reports opens its screen, where a new rule is saved.
    <Fact>
    Public Sub ElMenuAbreElEnvioDeReportesQueGrabaUnaRegla()
        Dim base As String = NuevaBase("pri_envios")
        Ejecutar(base, "insert into reportesplantillas (plantilla, tiporeporte) values ('Resumen mensual', 'Exportacion a SSJJ')")
        Dim f As frmPrincipal = Abrir(base)
        Dim vistos As New List(Of String)
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick,
            Sub()
                Dim p As FormEnvioReportes = Application.OpenForms.OfType(Of FormEnvioReportes).FirstOrDefault()
                If p Is Nothing OrElse Not p.Visible Then Exit Sub
                reloj.Stop()
                p.btnNuevo.PerformClick()
                p.txtDescripcion.Text = "Resumen semanal"
                p.cbPlantilla.Text = "Resumen mensual"
                p.txtMail.Text = "jefe@empresa.local"
                p.txtHoraEnvio.Text = "09:00"
                p.chkLunes.Checked = True
                p.txtDiasDesde.Text = "7"
                p.txtDiasHasta.Text = "1"
                vistos.AddRange(Dialogos(Sub() p.btnGrabar.PerformClick()))
                p.btnSalir.PerformClick()
            End Sub
        reloj.Start()
        Pulsar(f.btnAutomatizarReportes)
        reloj.Dispose()
        f.Close()

        Assert.Equal({"Envio automatico de reportes: Grabacion exitosa del envio Resumen semanal."}, vistos)
        Assert.Equal("Resumen semanal|1|true|7|1|540|jefe@empresa.local",
                     Ejecutar(base, "select descripcion || '|' || idplantilla || '|' || lunes || '|' || diasdesde || '|' || diashasta || '|' || horaenvio || '|' || mail from reportesenvios"))
    End Sub

    ' Typing in a communication field marks the settings as changed; Grabar writes the panel to
    ' cfgComunicacion and the records database's fields to info.cfg.
    <Fact>
    Public Sub LosCamposDeComunicacionSeGraban()
        Dim base As String = NuevaBase("pri_campos")
        Dim infoCfg As String = Path.Combine(Carpeta, "info.cfg")
        Dim original As String = File.ReadAllText(infoCfg)
        Dim f As frmPrincipal = Abrir(base)
        Try
            Pulsar(f.btnComunicacionCfg)
            f.txtServerFTP.Text = "ftp.empresa.local"
            Assert.True(General.oComunicacionCFG.Cambio)
            f.txtMySQLServidor.Text = "127.0.0.1"
            f.txtMySQLBase.Text = "ralmedex"
            Dim vistos = Dialogos(Sub() f.bntComunicacionGrabar.PerformClick())

            Assert.Equal({"Grabacion parametros de comunicacion: Grabacion de parametros de comunicacion exitosa."}, vistos)
            Assert.False(General.oComunicacionCFG.Cambio)
            Assert.Equal("ftp.empresa.local", Ejecutar(base, "select com_ftp_server from cfgcomunicacion"))
            Dim info As String() = File.ReadAllLines(infoCfg)
            Assert.Contains("serverCC=127.0.0.1", info)
            Assert.Contains("bdCC=ralmedex", info)
        Finally
            f.Close()
            File.WriteAllText(infoCfg, original)
        End Try
    End Sub

    ' Iniciar starts the communication cycle: the station's clock is read at once, its records
    ' are saved and shown in the monitor, and the next reading is set; Detener stops the cycle.
    <Fact>
    Public Sub IniciarLeeLosRelojesDeLaEstacion()
        Dim base As String = NuevaBase("pri_comunicacion")
        Directory.CreateDirectory(Path.Combine(Carpeta, "relojes"))
        File.WriteAllLines(Path.Combine(Carpeta, "relojes", "127.0.0.61.txt"), {"fichada|42|2025-03-15 08:30:00|1|0", "fichada|42|2025-03-15 17:45:10|1|1"})
        Dim salida As String = Path.Combine(Path.GetTempPath(), "fichadas_" & Guid.NewGuid().ToString("N") & ".txt")
        Ejecutar(base, "insert into estaciones (idestacion, est_descripcion) values (1, 'Planta');" &
            "insert into personas (idpersona, per_apellido, per_numero) values (7, 'Perez', 42);" &
            "insert into registradores (idreloj, rel_numero, rel_descripcion, rel_modelo, rel_ip, rel_tcp, rel_tipo_comunicacion, rel_serie, rel_velocidad, rel_clave, rel_archivo, rel_borrar, rel_eslector, rel_activo, rel_estacion) " &
            "values (1, '1', 'Entrada', '2', '127.0.0.61', 4370, 1, 'COM1', '115200', '0', '" & salida & "', true, false, true, 1);" &
            "update cfgcomunicacion set com_estacion = 1, com_inicio = '00:00', com_fin = '23:59', com_frecuencia_tipo = 1, com_frecuencia_cantidad = 30, com_automatico = 'N'")
        Dim f As frmPrincipal = Abrir(base)
        Try
            Pulsar(f.btnMonitor)
            f.btnIniciar.PerformClick()

            Assert.Equal(2L, CLng(Ejecutar(base, "select count(*) from fichadas where fichada_idpersona = 7 and fichada_idreloj = 1")))
            Assert.Contains(f.lvComunicacion.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = "Entrada")
            Assert.Equal("Proxima ejecucion: " & General.oComunicacionCFG.HoraEjecucion, f.lblComProximaEjecucion.Text)
            Assert.True(f.btnDetener.Enabled)
            f.btnDetener.PerformClick()
            Assert.False(General.oComunicacionCFG.Automatico)
            Assert.True(f.btnIniciar.Enabled)
        Finally
            f.Close()
        End Try
    End Sub

    ' The licence timer keeps the check in force: an edition other than the communication one,
    ' without its licence file, is told so and the program closes.
    <Fact>
    Public Sub SinLicenciaElTemporizadorCierraElPrograma()
        Dim f As frmPrincipal = Abrir(NuevaBase("pri_licencia"))
        General.sPRODUCTO = "Asis XXI"
        f.timerProteccion.Interval = 50
        Dim vistos = Dialogos(Sub()
                                  Dim limite As Date = Now.AddSeconds(10)
                                  Do While f.Visible And Now < limite
                                      Application.DoEvents()
                                  Loop
                              End Sub)
        Assert.False(f.Visible)
        Assert.Equal({"Plataforma SoldaRex. Control de licencia: No hay una licencia vigente del programa Asis XXI. El programa se cerrara."}, vistos)
    End Sub

    ' Probar Conexion opens the database of the fields beside it and tells the outcome.
    <Fact>
    Public Sub ProbarConexionConLaBaseDeFichadas()
        Dim f As frmPrincipal = Abrir(NuevaBase("pri_mysql"))
        Try
            Pulsar(f.btnComunicacionCfg)
            f.txtMySQLServidor.Text = "127.0.0.1"
            f.txtMySQLBase.Text = "ralmedex"
            f.txtMySQLUsuario.Text = "asistencia"
            f.txtMySQLClave.Text = "asistencia"
            Dim vistos = Dialogos(Sub() f.btnCnxMysql.PerformClick())
            f.txtMySQLClave.Text = "otra"
            vistos.AddRange(Dialogos(Sub() f.btnCnxMysql.PerformClick()))

            Assert.Equal("Prueba de conexion: Conexion exitosa con 127.0.0.1/ralmedex.", vistos(0))
            Assert.StartsWith("Prueba de conexion: No se pudo conectar con 127.0.0.1/ralmedex. Error: Access denied", vistos(1))
        Finally
            f.Close()
        End Try
    End Sub

End Class
