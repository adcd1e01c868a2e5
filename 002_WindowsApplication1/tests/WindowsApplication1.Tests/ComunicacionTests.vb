Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The communication jobs through the program's own forms and routines, each on a database of its
' own: the clocks ABM and its operations, the people download and upload, the records files, the
' registrations view and the communication settings. Each clock answers from its text file in
' relojes\ beside the tests (stubs/zkemkeeper/Reloj.vb); an address with no file doesn't answer.
' Run under xvfb-run.
Public Class ComunicacionTests

    ''' <summary>
    ''' Column list for the clocks that tests seed. Each values tuple appended after it must give
    ''' these 17 columns in this order. A test may follow the tuples with ";" and more statements,
    ''' since Ejecutar sends the whole text as one command.
    ''' </summary>
    Private Const Relojes As String = "insert into registradores (rel_numero, rel_descripcion, rel_modelo, rel_ip, rel_tcp, rel_tipo_comunicacion, rel_serie, " &
        "rel_velocidad, rel_clave, rel_archivo, rel_activo, rel_eslector, rel_controlasistencia, rel_tipoacceso, rel_tiempoapertura, rel_modotarjeta, rel_estacion) values "

    Private Shared Sub Preparar(base As String)
        Ingresar(base)
        Directory.CreateDirectory(Path.Combine(Carpeta, "LOGS"))
    End Sub

    ''' <summary>
    ''' Runs a form's private event handler by name, with the form itself as sender and empty
    ''' arguments, so the handler runs at once on this thread without a real click. A misspelt name
    ''' makes GetMethod give Nothing and the Invoke then throws, failing the test.
    ''' </summary>
    Private Shared Sub Clic(f As Form, metodo As String)
        f.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Leaves only the row whose second column equals the text selected and focused, as a user's
    ''' click would. First throws if no row matches. DoEvents lets the list's selection events run
    ''' before the next handler reads the selection.
    ''' </summary>
    Private Shared Sub Elegir(lista As ListView, texto As String)
        lista.SelectedItems.Clear()
        Dim fila As ListViewItem = lista.Items.Cast(Of ListViewItem).First(Function(l) l.SubItems(1).Text = texto)
        fila.Focused = True
        fila.Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>Writes the clock's file (a clock at that address), or with no lines takes it away.</summary>
    Private Shared Function Reloj(direccion As String, ParamArray lineas() As String) As String
        ' Each stub clock reads the file named after its address in relojes\ beside the tests,
        ' such as 127.0.0.11.txt. Lines make that address answer with them. With no lines the file
        ' is deleted, which File.Delete allows even when it is absent, and the address then
        ' doesn't answer. The path is returned so a test can read what the program wrote back into
        ' it.
        Directory.CreateDirectory(Path.Combine(Carpeta, "relojes"))
        Dim archivo As String = Path.Combine(Carpeta, "relojes", direccion & ".txt")
        If lineas.Length = 0 Then File.Delete(archivo) Else File.WriteAllLines(archivo, lineas)
        Return archivo
    End Function

    ''' <summary>
    ''' Joins the rows of the inner select with ";" into one string, so a whole table compares in
    ''' one assertion. The inner select must name its single column fila.
    ''' </summary>
    Private Shared Function Filas(base As String, sql As String) As String
        Return CStr(Ejecutar(base, "select string_agg(fila, ';') from (" & sql & ") t"))
    End Function

    ' Adds a clock of each model that the screen offers (the access models queue their state
    ' commands), refuses a repeated address, edits one and deletes another.
    <Fact>
    Public Sub AbmDeRelojes()
        ' Each test creates its own database by name, dropped and recreated by NuevaBase, so rows
        ' from earlier runs never reach these assertions.
        Dim base As String = NuevaBase("com_abm")
        Preparar(base)
        Dim f As New frmRegistradores
        ' Adds one clock through the screen: New, then the fields, then Save. The number is the
        ' description without its first letter, so "R3" gets number 3 and "R10" number 10.
        Dim alta = Sub(descripcion As String, modelo As String, ip As String)
                       Clic(f, "btnNuevo_Click")
                       f.txtDescripcion.Text = descripcion
                       f.txtNumero.Text = descripcion.Substring(1)
                       f.cbModelo.Text = modelo
                       f.txtIP.Text = ip
                       f.chkActivo.Checked = True
                       Clic(f, "btnGrabar_Click")
                   End Sub
        Dim modelos As New List(Of String)
        Dim ethernet As Integer
        ' Everything runs inside Dialogos, so each message box the screen raises is answered OK
        ' and recorded in order. The assertions below index into that list.
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  modelos.AddRange(f.cbModelo.Items.Cast(Of String))
                                  ' One clock per model the combo offers, at addresses counting up
                                  ' from 127.0.0.20. With ten models that is R0 at .20 up to R9 at
                                  ' .29.
                                  For i = 0 To modelos.Count - 1
                                      alta("R" & i, modelos(i), "127.0.0." & (20 + i))
                                  Next
                                  alta("R10", "ZK - TFT", "127.0.0.21")
                                  Clic(f, "btnCancelar_Click_1")
                                  Elegir(f.lvRegistradores, "R2")
                                  Clic(f, "EditarToolStripMenuItem_Click")
                                  f.txtDescripcion.Text = "Entrada"
                                  f.txtIP.Text = "127.0.0.50"
                                  Clic(f, "btnGrabar_Click")
                                  Elegir(f.lvRegistradores, "R0")
                                  Clic(f, "btnBorrar_Click")
                                  ' Searches by communication type after the delete, when nine
                                  ' clocks remain active.
                                  f.cbBuscarPor.Text = "Tipo comunicacion"
                                  f.txtDato.Text = "ethernet"
                                  f.btnBuscar.PerformClick()
                                  ethernet = f.lvRegistradores.Items.Count
                              End Sub)
        f.Close()

        Assert.Equal(10, modelos.Count)
        ' The refusal is the eleventh box, after those from the ten adds. Skip(11) then leaves the
        ' edit's confirmation, the delete question and its success.
        Assert.Equal("Direccion IP duplicada: No se puede realizar el alta por que la direccion IP ingresada ya existe", vistos(10))
        Assert.Equal({"Confirmacion: Se han actualizado los datos del registrador", "Baja de registrador: Realmente desea borrar al registradorR0.",
                      "Baja exitosa: Se ha borrado correctamente al registrador"}, vistos.Skip(11))
        ' Only active rows are listed. R0 is gone, and R2 shows as Entrada at .50 keeping its
        ' number 2. The model column holds the code the screen stored for each chosen model.
        Assert.Equal("R1|1|1|127.0.0.21;Entrada|2|2|127.0.0.50;R3|3|4|127.0.0.23;R4|4|5|127.0.0.24;R5|5|6|127.0.0.25;R6|6|7|127.0.0.26;R7|7|8|127.0.0.27;R8|8|A|127.0.0.28;R9|9|9|127.0.0.29",
                     Filas(base, "select rel_descripcion || '|' || rel_numero || '|' || rel_modelo || '|' || rel_ip as fila from registradores where rel_activo order by idreloj"))
        Assert.Equal(9, ethernet)
        ' Queued commands belong only to clock ids 4, 5 and 6, which get one, two and three of
        ' them.
        Assert.Equal("4|33|Estado registrador;5|3X4M020|SETEO TIPO ACCESO;5|43|Estado registrador;6|4X5M020|SETEO TIPO ACCESO;6|53|Estado registrador;6|5T0|Modo Tarjeta",
                     Filas(base, "select cmd_idreloj || '|' || cmd_comando || '|' || cmd_descripcion as fila from comandos order by idcomando"))
    End Sub

    ' A new number on an access clock drops its own pending access-type command, not another's.
    <Fact>
    Public Sub NumeroNuevoBorraSoloSuSeteoDeAcceso()
        Dim base As String = NuevaBase("com_seteo")
        Preparar(base)
        ' Two clocks of the same model, each with its own pending access-type command whose text
        ' carries its number (1X1M020 for number 1, 2X2M020 for number 2). Both are set to state
        ' H.
        Ejecutar(base, Relojes & "('1', 'Puerta A', '5', '127.0.0.41', 4370, 1, 'COM1', 115200, '0', '', true, false, false, 'M', 2, '0', -1), " &
                 "('2', 'Puerta B', '5', '127.0.0.42', 4370, 1, 'COM1', 115200, '0', '', true, false, false, 'M', 2, '0', -1);" &
                 "update registradores set rel_estado = 'H'; insert into comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (1, '1X1M020', 'SETEO TIPO ACCESO'), (2, '2X2M020', 'SETEO TIPO ACCESO')")
        Dim f As New frmRegistradores
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  Elegir(f.lvRegistradores, "Puerta A")
                                  Clic(f, "EditarToolStripMenuItem_Click")
                                  f.txtNumero.Text = "3"
                                  Clic(f, "btnGrabar_Click")
                              End Sub)
        f.Close()
        ' Only the edit's confirmation appears.
        Assert.Equal({"Confirmacion: Se han actualizado los datos del registrador"}, vistos)
        ' After Puerta A's number changes from 1 to 3, its command is removed and queued again
        ' with 3 in place of 1. By idcomando it now comes after Puerta B's, which is left as it
        ' was.
        Assert.Equal("2|2X2M020;1|1X3M020", Filas(base, "select cmd_idreloj || '|' || cmd_comando as fila from comandos where cmd_descripcion = 'SETEO TIPO ACCESO' order by idcomando"))
    End Sub

    ' A clock added from an object other than the global one: its columns and the returned id
    ' are the added clock's.
    <Fact>
    Public Sub AltaDeRelojDesdeSuObjeto()
        Dim base As String = NuevaBase("t46_alta_reloj")
        Preparar(base)
        Ejecutar(base, Relojes & "('1', 'Global', '1', '127.0.0.30', 4370, 1, '', 0, '', '', true, false, false, 'E', 1, '0', 0)")
        ' The global clock holds values unlike the new one's (access E, opening time 1, serial G1
        ' against S, 5 and P2). So a row built from the global object would not match the
        ' assertion.
        General.oRegistrador = New cRegistrador With {.Descripcion = "Global", .Estado = "0", .tipoAcceso = "E", .tiempoApertura = 1, .modoTarjeta = "0", .numeroSerie = "G1"}
        Dim r As New cRegistrador With {.Descripcion = "Puerta", .Numero = "2", .Modelo = "4", .IP = "127.0.0.31", .TCP = 4370, .TipoComunicacion = 1, .serie = "",
            .Velocidad = "0", .Archivo = "", .Clave = "", .Activo = True, .Estacion = 1, .Estado = "1", .EsLector = True, .ControlAsistencia = True,
            .tipoAcceso = "S", .tiempoApertura = 5, .modoTarjeta = "5", .numeroSerie = "P2"}
        ' fAltaRegistrador returns an id. It must equal the idreloj stored for Puerta, with the
        ' seeded Global row already in the table.
        Dim id As Integer = General.fAltaRegistrador(General.oCNX, r)
        Assert.Equal("Puerta|1|1|true|true|S|5|5|P2", Filas(base, "select rel_descripcion || '|' || rel_estacion || '|' || rel_estado || '|' || rel_eslector || '|' || rel_controlasistencia || '|' || " &
                     "rel_tipoacceso || '|' || rel_tiempoapertura || '|' || rel_modotarjeta || '|' || rel_numeroserie as fila from registradores where rel_descripcion = 'Puerta'"))
        Assert.Equal(CInt(Ejecutar(base, "select idreloj from registradores where rel_descripcion = 'Puerta'")), id)
    End Sub

    ' Tests the connection of a clock, showing its information; sets the time of the checked one;
    ' a clock that doesn't answer is reported with its error.
    <Fact>
    Public Sub ConexionInformacionYHora()
        Dim base As String = NuevaBase("com_conexion")
        Preparar(base)
        ' Entrada's file gives the stub its product, TFT option and serial, one user and one
        ' record. The connection test reports these as one administrator, one person and one
        ' record, model iFace (TFT), serial ABC123.
        Dim archivo As String = Reloj("127.0.0.11", "opcion|producto|iFace", "opcion|tft|1", "opcion|serie|ABC123", "usuario|1|ANA||2|1|", "fichada|1|2025-03-15 08:30:00|1|0")
        ' Salida's address gets no file, so its connection fails with the -307 error expected
        ' below.
        Reloj("127.0.0.12")
        Ejecutar(base, Relojes & "('1', 'Entrada', '1', '127.0.0.11', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1)," &
                 "('2', 'Salida', '2', '127.0.0.12', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1)")
        Dim informacion As New List(Of String)
        ' The connection result comes in a formResultado window rather than a message box. A
        ' second timer, beside the one in Dialogos, copies the lines of the first visible one and
        ' closes it.
        Dim resultado As New Timer With {.Interval = 100}
        AddHandler resultado.Tick, Sub()
                                       Dim r As formResultado = Application.OpenForms.OfType(Of formResultado).FirstOrDefault(Function(x) x.Visible)
                                       If r Is Nothing Then Exit Sub
                                       informacion.AddRange(r.lvResultado.Items.Cast(Of ListViewItem).Select(Function(l) l.Text))
                                       r.Close()
                                   End Sub
        Dim f As New frmRegistradores
        resultado.Start()
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  Elegir(f.lvRegistradores, "Entrada")
                                  Clic(f, "btnConexion_Click")
                                  ' Setting the time acts on the checked clocks. So the first row,
                                  ' Entrada, is checked before the click, and only its success is
                                  ' reported.
                                  f.lvRegistradores.Items(0).Checked = True
                                  Clic(f, "btnFechaHora_Click")
                                  Elegir(f.lvRegistradores, "Salida")
                                  Clic(f, "btnConexion_Click")
                              End Sub)
        ' The result timer is stopped after Dialogos returns and before the form closes.
        resultado.Stop()
        f.Close()

        ' The first five lines come in this fixed order; the rest are checked only for presence.
        Assert.Equal({"CONEXION EXITOSA", "==================", "Estado del registrador:", " > Cant.Administradores: 1", " > Cantidad de Personas: 1"}, informacion.Take(5))
        Assert.Contains(" > Cantidad de registros: 1", informacion)
        Assert.Contains(" > Modelo: iFace (TFT)", informacion)
        Assert.Contains(" > Numero de serie: ABC123", informacion)
        Assert.Equal({"Operacion exitosa: Fecha y hora actualizada correctamente en el regsitrador Entrada",
                      "Verfique los datos y vuelva a intentar.: No se pudo establecer la comunicacion. Codigo: -307 - Error desconocido"}, vistos)
        ' The stub records a time that is set as a "hora|" line in the clock's file. Today's date
        ' there shows the program sent the current date.
        Assert.Contains("hora|" & Now.ToString("yyyy-MM-dd"), File.ReadAllText(archivo))
    End Sub

    ' With the attendance database synchronised, a ZK clock that is added goes into its machines
    ' (an Access file, read through the OLE DB replacement as SQLite) and one that is edited
    ' updates the machine of its name.
    <Fact>
    Public Sub SincronizacionConAtt()
        Dim base As String = NuevaBase("com_att")
        Preparar(base)
        ' Salida has number 2 and password 5, which its machine row takes on edit. Molinete has no
        ' machine of its name, and no row for it is expected.
        Ejecutar(base, Relojes & "('1', 'Molinete', '5', '127.0.0.33', 7001, 1, 'COM1', 9600, '0', '', true, false, false, 'M', 2, '0', -1)," &
                 "('2', 'Salida', '1', '127.0.0.32', 4370, 1, 'COM1', 9600, '5', '', true, false, true, 'M', 2, '0', -1)")
        Dim att As String = Path.Combine(Carpeta, "att2000.mdb")
        ' An empty file is written first. The program's own connection type, taken by reflection
        ' from oCNX's field, opens it with a Jet connection string, and the machines table is
        ' created in it.
        File.WriteAllBytes(att, {})
        Dim tipo As Type = GetType(General).GetField("oCNX").FieldType
        Dim cnx As Object = Activator.CreateInstance(tipo, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & att)
        ' cnx is declared Object, so Open and the later calls on it are bound at run time.
        cnx.Open()
        For Each orden As String In {"create table machines (id integer primary key autoincrement, MachineAlias text, ConnectType integer, IP text, SerialPort integer, Port integer, " &
                "Baudrate integer, MachineNumber integer, IsHost integer, Enabled integer, CommPassword text, UILanguage integer, DateFormat integer, InOutRecordWarn integer, " &
                "Idle integer, Voice integer, managercount integer, usercount integer, fingercount integer, SecretCount integer, LockControl integer, Purpose integer)",
                "insert into machines (MachineAlias, IP, Port, MachineNumber) values ('Salida', '10.0.0.1', 4370, 9), ('Vieja', '10.0.0.2', 4370, 8)"}
            ' OleDbCommand is taken from the same assembly as oCNX's type, so these commands run
            ' on the program's own classes.
            Activator.CreateInstance(tipo.Assembly.GetType("System.Data.OleDb.OleDbCommand"), orden, cnx).ExecuteNonQuery()
        Next
        ' Sync is turned on in the global settings after login, so the screen's saves also reach
        ' the att file.
        General.oSistemaCFG.SincronizarAtt = True
        General.oSistemaCFG.DirbaseDatosAtt = att
        Dim f As New frmRegistradores
        Dialogos(Sub()
                     f.Show()
                     Application.DoEvents()
                     Clic(f, "btnNuevo_Click")
                     f.txtDescripcion.Text = "Entrada"
                     f.txtNumero.Text = "3"
                     f.cbModelo.Text = "ZK - TFT"
                     f.txtIP.Text = "127.0.0.31"
                     Clic(f, "btnGrabar_Click")
                     Elegir(f.lvRegistradores, "Salida")
                     Clic(f, "EditarToolStripMenuItem_Click")
                     f.txtIP.Text = "127.0.0.34"
                     Clic(f, "btnGrabar_Click")
                 End Sub)
        f.Close()
        Dim maquinas As New DataTable
        ' The machines are read back after the form closed, on the connection opened at setup,
        ' which is then closed.
        Activator.CreateInstance(tipo.Assembly.GetType("System.Data.OleDb.OleDbDataAdapter"), "select MachineAlias, IP, Port, Baudrate, MachineNumber, CommPassword from machines order by id", cnx).Fill(maquinas)
        cnx.Close()

        ' Salida keeps its row, now with the edited address and the clock's baud rate, number and
        ' password. Vieja is untouched: its null Baudrate and CommPassword join as empty text.
        ' Entrada is appended last with port 4370, baud 115200 and number 3.
        Assert.Equal({"Salida|127.0.0.34|4370|9600|2|5", "Vieja|10.0.0.2|4370||8|", "Entrada|127.0.0.31|4370|115200|3|0"},
                     maquinas.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    ' Browses a clock's people and downloads them with their card, password, fingerprints and face:
    ' a new person is added, a known one updated; a clock that doesn't answer is reported.
    <Fact>
    Public Sub DescargaDePersonas()
        Dim base As String = NuevaBase("com_descarga")
        Preparar(base)
        ' Entrada's stub holds two users and three templates. Two are fingerprints (fingers 0 and
        ' 3) of user 15. One belongs to user 16 under index 50, and the summary counts it as a
        ' face.
        Reloj("127.0.0.31", "usuario|15|JUAN PEREZ|1234|0|1|998877", "usuario|16|ANA||2|1|", "plantilla|15|0|1|AAAA", "plantilla|15|3|1|BBBB", "plantilla|16|50|1|CARA")
        Reloj("127.0.0.32")
        ' Person 16 exists before the download, so user 16 updates that row while user 15 becomes
        ' a new person.
        Ejecutar(base, "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_tarjeta, per_agrupacion1) values ('16', 'Gomez', 'Ana', 16, 0, 1);" &
                 Relojes & "('1', 'Entrada', '2', '127.0.0.31', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1)," &
                 "('2', 'Salida', '2', '127.0.0.32', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1)")
        Dim f As New FormDownload
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  Elegir(f.lvRegistradores, "Entrada")
                                  Clic(f, "btnNavegar_Click")
                                  ' Every person the browse listed is checked for download.
                                  For Each fila As ListViewItem In f.lvPersonasNuevas.Items
                                      fila.Checked = True
                                  Next
                                  Clic(f, "btnDescargar_Click")
                                  Elegir(f.lvRegistradores, "Salida")
                                  Clic(f, "btnNavegar_Click")
                              End Sub)
        f.Close()

        ' Skip(2) leaves out the first two boxes; then come the download summary and Salida's
        ' failure.
        Assert.Equal({"FIN DE LA DESCARGA: Personas leidas: 2. Huellas leidas: 2. Huellas grabadas: 2.  Rostros grabados: 1",
                      "WindowsApplication1: no se pudo comunicar con el registrador, verifique los parametros y vuelva a intentar."}, vistos.Skip(2))
        ' Ordered by idpersona, the existing Gomez row comes first and keeps its surname, taking
        ' name ANA, privilege 2 and face CARA from the clock. The new person 15 gets 15 as legajo
        ' and surname, with card 998877 and password 1234.
        Assert.Equal("16|Gomez|16|0|ANA||2|CARA;15|15|15|998877|JUAN PEREZ|1234|0|",
                     Filas(base, "select per_legajo || '|' || per_apellido || '|' || per_numero || '|' || per_tarjeta || '|' || per_nombre_corto || '|' || per_clave_reloj || '|' || per_privilegio_reloj || '|' || coalesce(per_tmpface, '') as fila from personas order by idpersona"))
        ' Both fingerprints belong to idpersona 2, the new person, since the existing one is 1.
        Assert.Equal("2|0|AAAA;2|3|BBBB", Filas(base, "select idpersona || '|' || hue_dedo || '|' || hue_tmp as fila from huellas order by hue_dedo"))
    End Sub

    ' Uploads the checked people with their fingerprints and cards to the checked clocks; the clock
    ' that doesn't answer is logged.
    <Fact>
    Public Sub SubidaDePersonas()
        Dim base As String = NuevaBase("com_subida")
        Preparar(base)
        ' Entrada's file starts with one hora line, which is still first in the expected file
        ' after the upload.
        Dim archivo As String = Reloj("127.0.0.41", "hora|2025-01-01 00:00:00")
        Reloj("127.0.0.42")
        ' Juan has short name, password, card and two fingerprints; Ana has none of them.
        Ejecutar(base, "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_tarjeta, per_agrupacion1, per_nombre_corto, per_clave_reloj, per_privilegio_reloj) " &
                 "values ('15', 'Perez', 'Juan', 15, 998877, 1, 'JUAN', '1234', 0), ('16', 'Gomez', 'Ana', 16, 0, 1, '', '', 2);" &
                 "insert into huellas (idpersona, hue_dedo, hue_tmp) values (1, '0', 'AAAA'), (1, '3', 'BBBB');" &
                 Relojes & "('1', 'Entrada', '2', '127.0.0.41', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1)," &
                 "('2', 'Salida', '2', '127.0.0.42', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1)")
        Dim f As New formPersonas
        Dialogos(Sub()
                     f.Show()
                     Application.DoEvents()
                     ' Every person and every clock is checked, so both clocks are tried.
                     For Each fila As ListViewItem In f.lvPersonas.Items.Cast(Of ListViewItem).Concat(f.lvRegistradores.Items.Cast(Of ListViewItem))
                         fila.Checked = True
                     Next
                     f.chkHuella.Checked = True
                     f.chkTarjetas.Checked = True
                     Clic(f, "btnSubirHuellas_Click")
                 End Sub)
        f.Close()

        ' Ana, with no short name, is sent as "Ana,Gomez", first name then surname, with card 0
        ' and privilege 2. Juan is sent by his short name JUAN, followed by his fingerprints.
        Assert.Equal({"hora|2025-01-01 00:00:00", "usuario|16|Ana,Gomez|0|2|1|0", "usuario|15|JUAN|1234|0|1|998877", "plantilla|15|0|1|AAAA", "plantilla|15|3|1|BBBB"},
                     File.ReadAllLines(archivo))
        Dim log As String = File.ReadAllText(Path.Combine(Carpeta, "LOGS", "upload.log"))
        ' Salida has no stub file, so its failure is logged to upload.log in the LOGS folder made
        ' by Preparar.
        Assert.Contains(" > Registrador Salida. Mod: ZK - TFT" & Environment.NewLine & " >> No se pudo establecer la comunicacion con el registrador.", log)
    End Sub

    ' Reads a records file of each format that the screen lists, one line each, into fichadas;
    ' then a file with a wrong date, a repeated record and a short line.
    <Fact>
    Public Sub ArchivosDeRegistraciones()
        Dim base As String = NuevaBase("com_archivos")
        Preparar(base)
        ' One person numbered 42 and one clock numbered 1 with no address, since reading files
        ' needs no stub.
        Ejecutar(base, "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_agrupacion1) values ('42', 'Perez', 'Juan', 42, 1);" &
                 Relojes & "('1', 'Entrada', '2', '', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1)")
        Dim T As String = vbTab
        ' One line per format, each a record of card 42 on 15/03/2025 at one minute from 08:01 to
        ' 08:15 in order. The saved hours are 481 to 495 minutes after midnight, as 08:01 gives 8
        ' × 60 + 1 = 481.
        Dim lineas(,) As String = {
            {"CRONOS", "00042 15/03/2025 08:01 01 20"},
            {"PEN-ZK", "      42" & T & "2025-03-15 08:02:00" & T & "1" & T & "0" & T & "1" & T & "0"},
            {"PEN CRONOS FC", "00042" & T & "1" & T & "000000042" & T & "6" & T & "0" & T & "0" & T & "0" & T & "0" & T & "0" & T & "2025-03-15 08:03:05"},
            {"PEN CRONOS FP", "00042" & T & "1" & T & "0000000042" & T & "01" & T & "1" & T & "0" & T & "2025-03-15 08:04:00"},
            {"REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee", "00000042 15/03/2025 08:05 01 20"},
            {"REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee", "0000000042 15/03/2025 08:06 01 21"},
            {"REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr", "00000042 15/03/2025 08:07 E  001"},
            {"REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e", "01 15/03/25 08:08 00000042 S"},
            {"ZK-2008", "  42 15/03/2025 08:09:00 01         "},
            {"AdBioTek", "00042 15/03/2025 08:10:00"},
            {"RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr", "2025/03/15,08:11,000042,0001"},
            {"NUCLEUS = ttttt;dd/mm/aaaa;hh:mm;rrrrr;00", "00042;15/03/2025;08:12;00001;00"},
            {"CAS  tttttttttttttttt,ddmmaaaa,hh:mm,E,rrr,cks(32)", "42;15032025;08:13;S;001;aZxbTCud"},
            {"TEMPUS-II = tttt <TAB> nombre <TAB> aaaa-MM-dd hh:mm:ss <TAB> r", "0042" & T & "JUAN" & T & "" & T & "2025-03-15 08:14:00" & T & "1"},
            {"Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll", "00042 15/03/25 08:15 01 20"}}
        Dim archivo As String = Path.Combine(Carpeta, "registraciones.txt")
        Dim f As New formRegistraciones
        ' Each reading rewrites the same file, and the format is chosen by its full text in the
        ' combo.
        Dim leer = Sub(formato As String, texto() As String)
                       File.WriteAllLines(archivo, texto)
                       f.txtArchivo.Text = archivo
                       f.cbFormato.Text = formato
                       Clic(f, "btnLeer_Click")
                   End Sub
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  For i = 0 To lineas.GetUpperBound(0)
                                      leer(lineas(i, 0), {lineas(i, 1)})
                                  Next
                                  ' In the last CRONOS file, month 13 and the cut-short line count
                                  ' as errors. The 08:01 line repeats the first format's saved
                                  ' record, so it is a duplicate: 3 read, 0 saved, 1 duplicate, 2
                                  ' errors.
                                  leer("CRONOS", {"00042 15/13/2025 08:20 01 20", "00042 15/03/2025 08:01 01 20", "0004 15/03"})
                              End Sub)
        f.Close()

        ' Each of the first fifteen reads reports one record read and saved.
        Assert.Equal(Enumerable.Repeat("Fin de lectura.: Registros leidos: 1, grabados: 1. Duplicados: 0. Erroneos: 0", 15), vistos.Take(15))
        Assert.Equal("Fin de lectura.: Registros leidos: 3, grabados: 0. Duplicados: 1. Erroneos: 2", vistos.Last)
        ' Rows in id order keep the order of the formats, one per minute; the event column holds
        ' what each format's line gives.
        Assert.Equal("481|1|20;482|1|0;483|1|0;484|1|1;485|1|20;486|1|21;487|1|20;488|1|21;489|1|20;490|1|20;491|1|20;492|1|20;493|1|21;494|1|20;495|1|20",
                     Filas(base, "select fichada_hora || '|' || fichada_registrador || '|' || fichada_evento as fila from fichadas where fichada_fecha = '20250315' and fichada_idpersona = 1 and fichada_idreloj = 1 order by idfichada"))
        ' The records file is gone after the last reading.
        Assert.False(File.Exists(archivo))
    End Sub

    ' A record a few minutes after midnight is a duplicate of the same card and clock within the
    ' duplicates minutes before it, late on the day before, but not of one late on its own day.
    <Fact>
    Public Sub DuplicadaTrasLaMedianoche()
        Dim base As String = NuevaBase("t46_duplicada")
        ' Ingresar alone is enough, since only a routine is called and no LOGS folder is needed.
        Ingresar(base)
        ' With five duplicate minutes, a record at 00:03 (hora 3) on the 16th is 4 minutes after
        ' 23:59 (hora 1439) of the 15th, as 1440 − 1439 + 3 = 4.
        General.oComunicacionCFG.MinutosDuplicado = 5
        Ejecutar(base, "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_idreloj) values ('20250316', 1439, '42', 1), ('20250316', 1439, '43', 1), ('20250315', 1439, '43', 1)")

        ' Card 42 has only a 23:59 record of the 16th itself, later that same day, so 00:03 is not
        ' its duplicate.
        Assert.False(General.fControlFichadaDuplicada(New cFichada With {.Fecha = "20250316", .Hora = 3, .Numero = "42", .idReloj = 1}, General.oCNX))
        ' Card 43's 23:59 on the 15th lies within the five minutes before, so this one is a
        ' duplicate.
        Assert.True(General.fControlFichadaDuplicada(New cFichada With {.Fecha = "20250316", .Hora = 3, .Numero = "43", .idReloj = 1}, General.oCNX))
    End Sub

    ' Lists today's records at the start and finds the stored ones by date, surname, clock and
    ' unassigned; a date in another form is refused.
    <Fact>
    Public Sub VistaDeRegistraciones()
        Dim base As String = NuevaBase("com_vista")
        Preparar(base)
        ' Today's date in the stored yyyyMMdd form, so two records fall on the day the screen
        ' lists at start.
        Dim hoy As String = Today.ToString("yyyyMMdd")
        Ejecutar(base, "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_agrupacion1) values ('1', 'Perez', 'Juan', 42, 1), ('2', 'Gomez', 'Ana', 43, 1);" &
                 Relojes & "('1', 'Entrada', '2', '', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1), ('2', 'Salida', '2', '', 4370, 1, 'COM1', 115200, '0', '', true, false, true, 'M', 2, '0', -1);" &
                 "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values " &
                 "('" & hoy & "', 480, '42', '1', '0', 'N', 1, 1), ('" & hoy & "', 1020, '42', '2', '1', 'N', 1, 2), ('20250315', 485, '43', '1', '0', 'N', 2, 1), ('20250315', 490, '99', '1', '0', 'N', -1, 1)")
        Dim f As New formRegistraciones
        Dim listas As New List(Of String)
        ' Each snapshot joins rows with ";". Within a row, the second to sixth columns are joined
        ' with spaces: date, time, number, registrador and name.
        Dim listar = Sub() listas.Add(String.Join(";", f.lvRegistraciones.Items.Cast(Of ListViewItem).Select(Function(l) String.Join(" ", l.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(5).Select(Function(s) s.Text)))))
        Dim buscar = Sub(por As String, dato As String)
                         f.cbBuscar.Text = por
                         f.txtBuscar.Text = dato
                         Clic(f, "btnBuscar_Click")
                         listar()
                     End Sub
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  listar()
                                  buscar("Fecha", "15/03/2025")
                                  buscar("Apellido", "erez")
                                  buscar("Registrador", "Salida")
                                  buscar("No Asignadas", "")
                                  buscar("Fecha", "15-03-2025")
                              End Sub)
        f.Close()

        Dim d As String = Today.ToString("dd/MM/yyyy")
        ' At start only today's two rows appear, the 17:00 one first. The date search shows
        ' Gomez's row but not the unassigned one of that date, which only No Asignadas lists, with
        ' an empty name as ",". "erez" finds both of Perez's rows and Salida finds the 17:00 one.
        ' The refused date leaves the last list as it was.
        Assert.Equal({d & " 17:00 42 2 Perez,Juan;" & d & " 08:00 42 1 Perez,Juan", "15/03/2025 08:05 43 1 Gomez,Ana",
                      d & " 17:00 42 2 Perez,Juan;" & d & " 08:00 42 1 Perez,Juan", d & " 17:00 42 2 Perez,Juan", "15/03/2025 08:10 99 1 ,",
                      "15/03/2025 08:10 99 1 ,"}, listas)
        ' Only the date typed with dashes raised a box, and its caption is empty.
        Assert.Equal({": Fecha incorrecta"}, vistos)
    End Sub
    ' The communication panel saved and read back: its window, frequency, options, records file and
    ' formats, duplicates minutes and station into cfgComunicacion, agent mode and close into
    ' info.cfg. The duplicates minutes are typed past their bound (0 to 10): the bound is saved
    ' and shown.
    <Fact>
    Public Sub ParametrosDeComunicacion()
        Dim base As String = NuevaBase("com_parametros")
        ' Planta is given id 4, so choosing it below must save station 4.
        Ejecutar(base, "insert into estaciones (idestacion, est_descripcion) values (4, 'Planta')")
        Dim infoCfg As String = Path.Combine(Carpeta, "info.cfg")
        ' info.cfg is kept and written back in Finally, because the save writes agent mode and
        ' close into it.
        Dim original As String = File.ReadAllText(infoCfg)
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        Dim leido As New frmPrincipal
        Try
            PrincipalTests.Pulsar(f.btnComunicacionCfg)
            f.txtInicio.Text = "07:00"
            f.txtFin.Text = "20:00"
            f.cbFrecuenciaTipo.Text = "Horas"
            f.txtFrecuenciaCantidad.Text = "2"
            f.optIniciarAutomatico.Checked = True
            f.optBorrarRegistracionees.Checked = True
            f.optActualizarFechaHora.Checked = True
            f.txtArchivo.Text = "C:\relojes\regis.cro"
            f.cbFormato.Text = "Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll"
            f.cbFormatoSalida.Text = "ADESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e"
            ' The minutes control is typed through its inner TextBox: 2 then 25, past the bound of
            ' 10.
            Dim minutos As TextBox = f.iiMinutosDuplicado.Controls.OfType(Of TextBox).First()
            minutos.Text = "2"
            minutos.Text = "25"
            f.cbEstaciones.Text = "Planta"
            f.chkModoAgente.Checked = True
            f.chkCerrar.Checked = True
            Dialogos(Sub() f.bntComunicacionGrabar.PerformClick())
            Assert.Equal("10", f.iiMinutosDuplicado.Text)
            ' The settings are reloaded and read into a second frmPrincipal, so the fields
            ' compared are filled from what was stored.
            General.pInicializarAplicacion()
            leido.pLeerCFG(General.oCNX, False, True, False, False, False, True)

            Assert.Equal({"07:00", "20:00", "Horas", "2", "C:\relojes\regis.cro", "Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll", "ADESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e", "10"},
                         {leido.txtInicio.Text, leido.txtFin.Text, leido.cbFrecuenciaTipo.Text, leido.txtFrecuenciaCantidad.Text, leido.txtArchivo.Text, leido.cbFormato.Text, leido.cbFormatoSalida.Text, CStr(leido.iiMinutosDuplicado.Value)})
            Assert.True(leido.optIniciarAutomatico.Checked And leido.optBorrarRegistracionees.Checked And leido.optActualizarFechaHora.Checked)
            ' The chosen formats are held in oComunicacionCFG as the codes listed, and station
            ' Planta as its id 4.
            Assert.Equal({"O", "D", "4"}, {General.oComunicacionCFG.FormatoArchivoLectura, General.oComunicacionCFG.FormatoSalida, CStr(General.oComunicacionCFG.Estacion)})
            Assert.True(General.oComunicacionCFG.modoAgente And General.oComunicacionCFG.CerrarAutomatico)
            Assert.Equal("Planta", General.oSistemaCFG.Estacion)
        Finally
            ' The reader is disposed, f closed and info.cfg restored, then the application is
            ' reinitialized so the global settings no longer hold the saved ones.
            leido.Dispose()
            f.Close()
            File.WriteAllText(infoCfg, original)
            General.pInicializarAplicacion()
        End Try
    End Sub

    ' Iniciar reads the records of every clock of the station, of each model (ZK, Cronos FC and FP),
    ' counts a repeated record as duplicate and reports the clock that doesn't answer; after Detener
    ' the cycle's timer reads nothing.
    <Fact>
    Public Sub InicioYDetencionDeLaComunicacion()
        Dim base As String = NuevaBase("com_ciclo")
        ' Entrada's stub holds records of cards 42 and 43, and Cronos FC's holds two identical
        ' ones. Cronos FP's holds one, and the fourth address has no file.
        Reloj("127.0.0.61", "fichada|42|2025-03-15 08:30:00|1|0", "fichada|43|2025-03-15 08:31:00|1|1")
        Reloj("127.0.0.62", "fichada|42|2025-03-15 09:30:00|1|0", "fichada|42|2025-03-15 09:30:00|1|0")
        Dim fp As String = Reloj("127.0.0.63", "fichada|43|2025-03-15 10:30:00|1|1")
        Reloj("127.0.0.64")
        ' All four clocks name ciclo.txt as their rel_archivo. It is deleted first, so its line
        ' count is this run's only.
        Dim salida As String = Path.Combine(Carpeta, "ciclo.txt")
        File.Delete(salida)
        ' Every clock is in station 1, the station the communication settings name, with a window
        ' of 00:00 to 23:59 and automatic start off.
        Ejecutar(base, "insert into estaciones (idestacion, est_descripcion) values (1, 'Planta');" &
                 "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_agrupacion1) values ('42', 'Perez', 'Juan', 42, 1), ('43', 'Gomez', 'Ana', 43, 1);" &
                 Relojes & "('1', 'Entrada', '2', '127.0.0.61', 4370, 1, 'COM1', 115200, '0', '" & salida & "', true, false, true, 'M', 2, '0', 1)," &
                 "('2', 'Cronos FC', '7', '127.0.0.62', 5005, 1, 'COM1', 115200, '0', '" & salida & "', true, false, true, 'M', 2, '0', 1)," &
                 "('3', 'Cronos FP', '8', '127.0.0.63', 5005, 1, 'COM1', 115200, '0', '" & salida & "', true, false, true, 'M', 2, '0', 1)," &
                 "('4', 'Sin respuesta', '2', '127.0.0.64', 4370, 1, 'COM1', 115200, '0', '" & salida & "', true, false, true, 'M', 2, '0', 1);" &
                 "update cfgcomunicacion set com_estacion = 1, com_inicio = '00:00', com_fin = '23:59', com_frecuencia_tipo = 1, com_frecuencia_cantidad = 30, com_automatico = 'N', com_borrar = 'S'")
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        Try
            General.oSistemaCFG.serverCC = ""
            PrincipalTests.Pulsar(f.btnMonitor)
            ' Start and then Stop run one cycle. A new 18:00 record (hora 1080) is then added to
            ' Cronos FP's file and the timer's handler is called directly with HoraEjecucion at
            ' 00:00:00. That record is absent from the expected rows.
            f.btnIniciar.PerformClick()
            f.btnDetener.PerformClick()
            File.AppendAllLines(fp, {"fichada|42|2025-03-15 18:00:00|1|1"})
            General.oComunicacionCFG.HoraEjecucion = "00:00:00"
            f.GetType().GetMethod("TimerComunicacion_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})

            ' 08:30 gives 510 and 08:31 gives 511 from Entrada, 09:30 gives 570 once from Cronos
            ' FC, and 10:30 gives 630 from Cronos FP. fichada_registrador is each clock's number,
            ' and cards 42 and 43 map to persons 1 and 2.
            Assert.Equal("510|1|0|1|1;511|1|1|2|1;570|2|1|1|2;630|3|1|2|3",
                         Filas(base, "select fichada_hora || '|' || fichada_registrador || '|' || fichada_evento || '|' || fichada_idpersona || '|' || fichada_idreloj as fila from fichadas where fichada_fecha = '20250315' order by idfichada"))
            ' The clock that doesn't answer gets the -307 error in its row of the monitor list.
            ' Cronos FC's row ends with one saved and one duplicate.
            Assert.Contains(f.lvComunicacion.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = "Sin respuesta" And i.SubItems(3).Text = "Error en la conexion. Error: -307 Error desconocido")
            Assert.Contains(f.lvComunicacion.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = "Cronos FC" And i.SubItems(3).Text.EndsWith("Grabadas: 1. Duplicadas: 1."))
            ' ciclo.txt is expected to hold five lines, while four records are saved.
            Assert.Equal(5, File.ReadAllLines(salida).Length)
            Assert.Equal("Proxima ejecucion: detenida", f.lblComProximaEjecucion.Text)
        Finally
            ' The main window is closed even when an assertion fails.
            f.Close()
        End Try
    End Sub
End Class
