Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

' The devices through the program's own code: each clock answers from its text file in relojes\
' beside the tests (stubs/zkemkeeper/Reloj.vb), and the USB licence key is never present. Run
' under xvfb-run.
Public Class DispositivosTests

    Private Shared Function EscribirReloj(direccion As String, ParamArray lineas() As String) As String
        Directory.CreateDirectory(Path.Combine(Carpeta, "relojes"))
        Directory.CreateDirectory(Path.Combine(Carpeta, "LOGS"))
        Dim archivo As String = Path.Combine(Carpeta, "relojes", direccion & ".txt")
        File.WriteAllLines(archivo, lineas)
        Return archivo
    End Function

    ' FormDownload's Navegar lists the people that a ZK (TFT) clock holds, with privilege and card.
    <Fact>
    Public Sub NavegarListaLasPersonasDelReloj()
        EscribirReloj("127.0.0.2", "usuario|15|JUAN PEREZ|1234|0|1|998877", "usuario|16|ANA||2|1|")
        General.oUsuarioLogueado = New cUsuario
        General.oRegistrador = New cRegistrador With {.IDRegistrador = 1, .Modelo = "2", .Descripcion = "Entrada", .TipoComunicacion = 1,
            .IP = "127.0.0.2", .TCP = 4370, .Numero = "1", .Clave = "0", .Velocidad = "115200", .serie = "COM1"}
        Using f As New FormDownload
            GetType(FormDownload).GetMethod("btnNavegar_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
            Dim filas = f.lvPersonasNuevas.Items
            Assert.Equal(2, filas.Count)
            Assert.Equal({"15", "JUAN PEREZ", "Fichador", "998877"}, {filas(0).Text, filas(0).SubItems(1).Text, filas(0).SubItems(2).Text, filas(0).SubItems(3).Text})
            Assert.Equal({"16", "ANA", "Administrador", "0"}, {filas(1).Text, filas(1).SubItems(1).Text, filas(1).SubItems(2).Text, filas(1).SubItems(3).Text})
        End Using
    End Sub

    ' Reading the station's ZK clocks saves the records written into the clock's file and sends
    ' them by FTP, then clears them from the clock and sets its time, as the settings ask.
    <Fact>
    Public Sub LaLecturaGrabaLasFichadasDelRelojYLoVacia()
        Dim base As String = NuevaBase("disp_lectura")
        Dim archivo As String = EscribirReloj("127.0.0.3", "fichada|42|2025-03-15 08:30:00|1|0", "fichada|42|2025-03-15 17:45:10|1|1")
        Dim salida As String = Path.Combine(Path.GetTempPath(), "fichadas_" & Guid.NewGuid().ToString("N") & ".txt")
        Ejecutar(base, "insert into personas (idpersona, per_apellido, per_numero) values (7, 'Perez', 42);" &
            "insert into registradores (idreloj, rel_numero, rel_descripcion, rel_modelo, rel_ip, rel_tcp, rel_tipo_comunicacion, rel_serie, rel_velocidad, rel_clave, rel_archivo, rel_borrar, rel_eslector, rel_activo, rel_estacion) " &
            "values (1, '1', 'Entrada', '2', '127.0.0.3', 4370, 1, 'COM1', '115200', '0', '" & salida & "', true, false, true, 1)")
        General.oComunicacionCFG = New comunicacionCFG With {.Borrar = True, .ActualizarFechaHora = True, .FormatoSalida = "C", .EnvioFTP = "S", .MinutosDuplicado = 1,
            .ServerFTP = "127.0.0.1", .UsuarioFTP = "reportes", .ClaveFTP = "clave"}
        Conectar(base)
        General.oSistemaCFG.serverCC = ""

        Using s As New EnviosTests.Servidores
            General.oComunicacionCFG.PuertoFTP = s.Ftp
            modProsesamiento.pLeerRelojes(1)
            Assert.Equal(File.ReadAllBytes(salida), File.ReadAllBytes(Path.Combine(s.Recibidos, Path.GetFileName(salida))))
        End Using

        Assert.Equal(2L, CLng(Ejecutar(base, "select count(*) from fichadas where fichada_idpersona = 7 and fichada_idreloj = 1")))
        Assert.Equal(2, File.ReadAllLines(salida).Length)
        Dim reloj As String() = File.ReadAllLines(archivo)
        Assert.DoesNotContain(reloj, Function(l) l.StartsWith("fichada|"))
        Assert.Contains(reloj, Function(l) l.StartsWith("hora|" & Now.ToString("yyyy-MM-dd")))
    End Sub

    ' Reading the clocks of every make keeps the records of those whose own delete flag is off,
    ' though clearing is on in the settings; a model 1 ZK clock's records reach Transacciones with
    ' the clock's id, not its number.
    <Fact>
    Public Sub LaLecturaNoVaciaLosRelojesQueNoSeBorranYGuardaSuId()
        Dim base As String = NuevaBase("disp_borrar")
        Dim salida As String = Path.Combine(Path.GetTempPath(), "fichadas_" & Guid.NewGuid().ToString("N") & ".txt")
        Dim modelos As String() = {"1", "8", "7"}, relojes(2) As String
        For i = 0 To 2
            relojes(i) = EscribirReloj("127.0.0.8" & i, "fichada|42|2025-03-15 0" & i + 7 & ":30:00|1|0")
            Ejecutar(base, "insert into registradores (idreloj, rel_modelo, rel_ip, rel_numero, rel_descripcion, rel_tcp, rel_tipo_comunicacion, rel_serie, rel_velocidad, rel_clave, rel_archivo, rel_borrar, rel_eslector, rel_activo, rel_estacion) " &
                "values (" & i + 5 & ", '" & modelos(i) & "', '127.0.0.8" & i & "', '1', 'Reloj', 4370, 1, 'COM1', '115200', '0', '" & salida & "', false, false, true, 1)")
        Next
        General.oComunicacionCFG = New comunicacionCFG With {.Borrar = True, .FormatoSalida = "C", .MinutosDuplicado = 1}
        Conectar(base)
        General.oSistemaCFG.serverCC = ""
        modProsesamiento.pLeerRelojes(1)
        modProsesamiento.pLeerRelojesFP_CLOCKC(1)
        modProsesamiento.pLeerRelojesSBXPC(1)
        Assert.Equal(5L, CLng(Ejecutar(base, "select idreloj from transacciones where hora = '07:30'")))
        Assert.Equal(3L, CLng(Ejecutar(base, "select count(*) from fichadas")))
        Assert.All(relojes, Sub(r) Assert.Contains(File.ReadAllLines(r), Function(l) l.StartsWith("fichada|")))
    End Sub

    ' A fingerprint enrolled on the URU reader and saved joins the person's ZK fingerprints, which
    ' the form then counts and lists; the person's FPVL fingerprints stay apart.
    <Fact>
    Public Sub HuellaEnroladaEnURUSeSumaALasDeZK()
        Dim base As String = NuevaBase("t46_uru")
        Ejecutar(base, "insert into personas (idpersona, per_apellido, per_numero, per_agrupacion1) values (7, 'Perez', 42, -1);" &
            "insert into huellas values (7, '1', 'plantilla', 9); insert into huellasfpvl values (7, '2', 'plantilla')")
        Conectar(base)
        General.oPersona = General.fBuscarPersona(7, General.oCNX)
        Using f As New FormURU
            f.cbDedos.Text = "indice der"
            Dim vistos = Dialogos(Sub() GetType(FormURU).GetMethod("uru_OnEnroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f,
                                      {f, New AxZKFPEngXControl.IZKFPEngXEvents_OnEnrollEvent With {.actionResult = True, .aTemplate = New Byte() {1, 2}}}))
            Assert.Equal(": se ha grabado la huella correctamente.", vistos.Last())
            Assert.Equal({"2", "anular izq, indice der"}, {f.lblHuellas.Text, f.lblDedosEnrolados.Text})
        End Using
    End Sub

    ' Without the USB key no module is enabled: the program stays the communication edition.
    <Fact>
    Public Sub SinLlaveNingunModuloQuedaHabilitado()
        General.oRockey = New cLlaveProteccion
        Assert.True(General.fControlLlave(Nothing))
        Assert.False(General.oRockey.AsisXXI Or General.oRockey.F22net Or General.oRockey.ChekinXXI)
        Assert.Equal(General.pOpcom, General.sPRODUCTO)
    End Sub
End Class
