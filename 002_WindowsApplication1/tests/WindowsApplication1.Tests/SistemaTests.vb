Imports System.IO
Imports System.Windows.Forms
Imports WindowsApplication1

' The system jobs through the program's own main window and screens, each on a database of its
' own: login and logout, the users and their permissions, the audit, the stations, the
' maintenance, the settings panel with its database check, and the licence screen. Run under
' xvfb-run.
Public Class SistemaTests

    ''' <summary>The program's own password hash (Funciones.GenerarHashMD5).</summary>
    Private Shared Function Hash(clave As String) As String
        ' The hash is computed by calling the program's own method through reflection: Funciones
        ' is looked up by name in the program's assembly, and GenerarHashMD5 is invoked as a
        ' shared method with no target. Stored passwords therefore match what the login screen
        ' compares against. If that type or method were renamed, GetType or GetMethod would return
        ' Nothing and this line would throw.
        Return CStr(GetType(General).Assembly.GetType("WindowsApplication1.Funciones").GetMethod("GenerarHashMD5").Invoke(Nothing, {clave}))
    End Function

    ''' <summary>A second user, jperez (Perez, Juan), with the seeded admin's permissions but the one denied.</summary>
    Private Shared Sub OtroUsuario(base As String, permisoDenegado As String, Optional clave As String = "")
        ' The admin row is copied into a temp table and changed there, then inserted, so the new
        ' user gets every admin permission column as it is. The id comes from the usuarios
        ' sequence so it can't clash with admin's. The denied column is set to '1', which later
        ' tests show as the value that turns a permission off, while admin keeps 0. With the
        ' default empty clave, jperez logs in with an empty password.
        Ejecutar(base, "create temp table u as select * from usuarios where usuario_login = 'admin';" &
                 "update u set usuario_id = nextval('usuarios_usuario_id_seq'), usuario_apellido = 'Perez', usuario_nombre = 'Juan', usuario_login = 'jperez', " &
                 "usuario_clave = '" & clave & "', " & permisoDenegado & " = '1';" &
                 "insert into usuarios select * from u")
    End Sub

    ''' <summary>
    ''' Entrar fills the login panel and clicks. PerformClick runs the handler synchronously, so any
    ''' message the login shows appears inside the caller's Dialogos action.
    ''' </summary>
    Private Shared Sub Entrar(f As frmPrincipal, usuario As String, clave As String)
        f.txtUsuario.Text = usuario
        f.txtClave.Text = clave
        f.btnLogin.PerformClick()
    End Sub

    ''' <summary>
    ''' Selected and Focused are both set on the row the next edit or delete acts on. DoEvents then
    ''' runs any queued window messages, so handlers reacting to the new selection finish before the
    ''' next button click.
    ''' </summary>
    Private Shared Sub Elegir(lista As ListView, fila As Integer)
        lista.Items(fila).Focused = True
        lista.Items(fila).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs abrir (a click that shows a screen of type T as a dialog), and once the screen is up
    ''' runs usar on it and closes it.
    ''' </summary>
    Private Shared Sub EnPantalla(Of T As Form)(abrir As Action, usar As Action(Of T))
        ' The Windows Forms timer ticks on the UI thread. While abrir is blocked in ShowDialog,
        ' the dialog's modal loop keeps dispatching these ticks, which is how usar gets to run on
        ' the open screen.
        Dim reloj As New Timer With {.Interval = 200}
        Dim hecho As Boolean = False
        AddHandler reloj.Tick,
            Sub()
                ' The screen can already be listed in OpenForms before it is shown. The Visible
                ' check waits until it is actually up, and the search simply tries again every 200
                ' ms.
                Dim pantalla As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                If pantalla Is Nothing OrElse Not pantalla.Visible Then Exit Sub
                ' The timer is stopped before usar so that a nested dialog or a long action can't
                ' trigger a second entry into this handler.
                reloj.Stop()
                Try
                    usar(pantalla)
                Finally
                    hecho = True
                    pantalla.Close()
                End Try
            End Sub
        reloj.Start()
        Try
            abrir()
        Finally
            ' After the dialog returns, the timer is disposed so that no more ticks search later
            ' screens.
            reloj.Dispose()
        End Try
        ' hecho stays False when abrir returns without ever showing a T, for example when the
        ' click is ignored. In that case the test fails with the screen's type name.
        Assert.True(hecho, GetType(T).Name & " no se abrio")
    End Sub

    ' A user that doesn't exist and a wrong password are refused at the login panel; the right
    ' password lets in, shows the user and enables the menus, with the processes left off for a
    ' user without that permission; logout goes back to the panel with the menus off and no user.
    <Fact>
    Public Sub IngresoYSalida()
        ' jperez gets the hash of clave1 and has permiso_procesos denied. The session starts with
        ' a logout, so every login attempt begins from the login panel.
        Dim base As String = NuevaBase("sis_ingreso")
        OtroUsuario(base, "permiso_procesos", Hash("clave1"))
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        Dim estado As New List(Of String)
        ' Only the four login attempts raise messages: a wrong user, a wrong password, and two
        ' welcomes. Both logouts pass silently, which is why four texts are expected, in the order
        ' of the calls.
        Dim vistos = Dialogos(Sub()
                                  PrincipalTests.Pulsar(f.btnLogout)
                                  Entrar(f, "nadie", "")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled)
                                  Entrar(f, "jperez", "otra")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled)
                                  Entrar(f, "jperez", "clave1")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled & " " & f.btnProcesar.Enabled & " " & f.lblUsuario.Text)
                                  PrincipalTests.Pulsar(f.btnLogout)
                                  ' After logout, oUsuarioLogueado.id reads -3 and the label says
                                  ' no session is open.
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled & " " & General.oUsuarioLogueado.id & " " & f.lblUsuario.Text)
                                  Entrar(f, "admin", "")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled & " " & f.btnProcesar.Enabled & " " & f.lblUsuario.Text)
                              End Sub)
        f.Close()

        Assert.Equal({"Ingreso al sistema: El usuario no existe. Reintente",
                      "Ingreso al sistema: Usuario y/o clave incrrectos. Reintente",
                      "Ingreso al sistema: Bienvenido al sistema PEREZ, JUAN",
                      "Ingreso al sistema: Bienvenido al sistema ADMINISTRADOR, SISTEMA"}, vistos)
        ' Each entry is panel visible, then users button enabled, and after a login also processes
        ' enabled and the name shown in the label. For example, jperez logged in gives "False True
        ' False PEREZ, JUAN": the panel is hidden, the users button is on, processes is off
        ' because of the denied permission, and the name is shown as SURNAME, NAME in capitals.
        Assert.Equal({"True False", "True False", "False True False PEREZ, JUAN", "True False -3 No ha iniciado sesion", "False True True ADMINISTRADOR, SISTEMA"}, estado)
    End Sub

    ' Adds users with and without a password, each with its permissions, refuses an empty login
    ' and a repeated one, edits a user's name and password, deletes one and refuses to delete the
    ' user logged in; the new password lets that user in, and each change is in the audit.
    <Fact>
    Public Sub UsuariosYClaves()
        Dim base As String = NuevaBase("sis_usuarios")
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        Dim vistos As New List(Of String)
        Dim lista As String = ""
        EnPantalla(Of formUsuarios)(Sub() PrincipalTests.Pulsar(f.btnSistemaUsuarios),
            Sub(u)
                ' Every user created through alta has chkProcesos unchecked, which is stored as
                ' permiso_procesos = 1.
                Dim alta = Sub(apellido As String, nombre As String, login As String, clave As String)
                               u.btnNuevo.PerformClick()
                               u.txtApellido.Text = apellido
                               u.txtNombre.Text = nombre
                               u.txtLogin.Text = login
                               u.txtClave.Text = clave
                               u.chkProcesos.Checked = False
                               u.btnGrabar.PerformClick()
                           End Sub
                ' Answering Yes lets agomez be saved with no password. Lopez is refused for an
                ' empty login, and the second jperez for a login that already exists. Cancelar
                ' then leaves the edit state so Ruiz can be created. Row 2 is jperez, given the
                ' order admin, agomez, jperez, lruiz that the later deletions and final list show.
                ' A successful creation raises no message, and only the edit reports success.
                vistos.AddRange(Dialogos(Sub()
                                             alta("Perez", "Juan", "jperez", "clave1")
                                             alta("Gomez", "Ana", "agomez", "")
                                             alta("Lopez", "Luis", "", "x")
                                             alta("Otro", "Perez", "jperez", "x")
                                             u.btnCancelar.PerformClick()
                                             alta("Ruiz", "Luis", "lruiz", "x")
                                             Elegir(u.lvUsuarios, 2)
                                             u.tsmEditar.PerformClick()
                                             u.txtNombre.Text = "Juan Carlos"
                                             u.txtClave.Text = "nueva2"
                                             u.btnGrabar.PerformClick()
                                         End Sub, DialogResult.Yes))
                ' Answering OK accepts the deletion prompt. Row 0 is admin, who is refused as the
                ' user logged in. Row 3 is lruiz, who is deleted.
                vistos.AddRange(Dialogos(Sub()
                                             Elegir(u.lvUsuarios, 0)
                                             u.btnBorrar.PerformClick()
                                             Elegir(u.lvUsuarios, 3)
                                             u.btnBorrar.PerformClick()
                                         End Sub, DialogResult.OK))
                For Each fila As ListViewItem In u.lvUsuarios.Items
                    lista &= fila.SubItems(3).Text & " "
                Next
            End Sub)
        ' jperez's old password is refused after the edit and the new one is accepted, with the
        ' edited name in the welcome.
        vistos.AddRange(Dialogos(Sub()
                                     PrincipalTests.Pulsar(f.btnLogout)
                                     Entrar(f, "jperez", "clave1")
                                     Entrar(f, "jperez", "nueva2")
                                 End Sub))
        f.Close()

        Assert.Equal({"Confirmacion: No ha ingresado una clave para el usaurio, desea contiuar grabando de todas formas?.",
                      "Aviso: No puede dejar en blanco el campo Usuario.",
                      "Alta de usuario: El usuario ingresado ya existe, selecciones otro codigo para ingreso al sistema.",
                      "Edicion de usuario: Se ha actualizado al usuario con exito.",
                      "Baja de registrador: Realmente desea borrar al usuarioAdministrador, Sistema (login: admin).",
                      "Eliminacion de usuario: No puede borrar el usuario que esta usando el sistema actualmente",
                      "Baja de registrador: Realmente desea borrar al usuarioRuiz, Luis (login: lruiz).",
                      "Baja exitosa: Se ha borrado correctamente el usuario",
                      "Ingreso al sistema: Usuario y/o clave incrrectos. Reintente",
                      "Ingreso al sistema: Bienvenido al sistema PEREZ, JUAN CARLOS"}, vistos)
        Assert.Equal("admin agomez jperez ", lista)
        ' The Replace drops admin's name so that only admin's empty password and permiso_procesos
        ' 0 are compared. agomez has an empty clave. jperez stores the hash of nueva2, not the
        ' text itself, and both new users hold 1 from the unchecked box.
        Assert.Equal("admin||0;agomez|Gomez Ana||1;jperez|Perez Juan Carlos|" & Hash("nueva2") & "|1",
                     Ejecutar(base, "select string_agg(usuario_login || '|' || trim(usuario_apellido || ' ' || usuario_nombre) || '|' || usuario_clave || '|' || permiso_procesos, ';' order by usuario_login) from usuarios").ToString().Replace("admin|Administrador Sistema|", "admin|"))
        ' Three creations (jperez, agomez, lruiz), one edit and one deletion are audited. The
        ' refused creations and the refused deletion leave no record.
        Assert.Equal("Alta;Alta;Alta;Edicion;Baja", Ejecutar(base, "select string_agg(aud_operacion, ';' order by idauditoria) from auditoria where aud_funcion = 'Usuarios'"))
    End Sub

    ' Deleting several checked users that include the one logged in skips that one only: the
    ' others are deleted, with the summary.
    <Fact>
    Public Sub BajaDeVariosUsuariosSinElLogueado()
        Dim base As String = NuevaBase("sis_bajas")
        OtroUsuario(base, "permiso_procesos")
        Ejecutar(base, "update usuarios set usuario_apellido = 'Acosta' where usuario_login = 'jperez'")
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        Dim vistos As New List(Of String)
        EnPantalla(Of formUsuarios)(Sub() PrincipalTests.Pulsar(f.btnSistemaUsuarios),
            Sub(u)
                For Each fila As ListViewItem In u.lvUsuarios.Items
                    fila.Checked = True
                Next
                ' All rows are checked, so the one Borrar click asks once for the whole batch,
                ' refuses admin as the logged-in user, and deletes the rest with a single summary.
                vistos.AddRange(Dialogos(Sub() u.btnBorrar.PerformClick()))
            End Sub)
        f.Close()

        Assert.Equal({"Baja de usuarios.: Hay mas de un usuario seleccionado. Realmente desea eliminarlos a todos?",
                      "Baja de usuarios: No se puede eliminar al usuario admin por que es el usuario logueado",
                      "Baja exitosa: Se ha borrado correctamente el usuario"}, vistos)
        ' Only admin remains, so the skip applied to the logged-in user alone.
        Assert.Equal("admin", Ejecutar(base, "select string_agg(usuario_login, ';') from usuarios"))
    End Sub

    ' The audit lists today's records of the screens with the user's name; the search takes a
    ' range of days, a user and a function; a user without the audit permission sees no records.
    <Fact>
    Public Sub Auditoria()
        Dim base As String = NuevaBase("sis_auditoria")
        OtroUsuario(base, "permiso_auditoria")
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        ' One record is dated yesterday and three today. Usuario 2 is jperez, the id the sequence
        ' gave the copied user, which is why the list shows "Perez, Juan" for it.
        For Each registro In {New cAuditoria With {.Usuario = 1, .Fecha = Now.AddDays(-1), .Funcion = "Usuarios", .Operacion = "Alta", .Despues = "AyN: Perez Juan"},
                              New cAuditoria With {.Usuario = 1, .Fecha = Now, .Funcion = "CFG General", .Antes = "Emp:", .Despues = "Emp:Empresa de Prueba"},
                              New cAuditoria With {.Usuario = 2, .Fecha = Now, .Funcion = "Estaciones", .Operacion = "Alta", .Despues = "id: 1; Desc: Central"},
                              New cAuditoria With {.Usuario = 1, .Fecha = Now, .Funcion = "Usuarios", .Operacion = "Baja", .Antes = "Id: 3; Usu: Ruiz Luis"}}
            ' The records are written through General.oCNX after Abrir, so they go into this
            ' test's database.
            General.fGrabarAuditoria(registro, General.oCNX, "SistemaTests")
        Next
        Dim listas As New List(Of String)
        Dim leer = Sub(a As FormAuditoria)
                       ' The captured columns are user, function, operation, after and before, in
                       ' that order, as the expected rows show.
                       listas.Add(String.Join(";", a.lvAuditoria.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text & "|" & i.SubItems(5).Text)))
                   End Sub
        Dim vistos As New List(Of String)
        EnPantalla(Of FormAuditoria)(Sub() PrincipalTests.Pulsar(f.btnAuditoria),
            Sub(a)
                ' The screen opens on today's records only, in insertion order, so yesterday's
                ' Alta is absent.
                leer(a)
                ' From yesterday, for admin and Usuarios, the search returns yesterday's Alta and
                ' today's Baja.
                a.dtiDesde.Value = Today.AddDays(-1)
                a.cbUsuario.Text = "Administrador, Sistema"
                a.cbFuncion.Text = "Usuarios"
                a.btnBuscar.PerformClick()
                leer(a)
                ' With the user cleared, no user filter applies, and the start date stays at
                ' yesterday from the search before.
                a.cbUsuario.Text = ""
                a.cbFuncion.Text = "CFG General"
                a.btnBuscar.PerformClick()
                leer(a)
            End Sub)
        vistos.AddRange(Dialogos(Sub()
                                     PrincipalTests.Pulsar(f.btnLogout)
                                     Entrar(f, "jperez", "")
                                 End Sub))
        ' jperez lacks permiso_auditoria, so the screen still opens but lists nothing and its
        ' toolbar is disabled, which is the final "" and "False".
        EnPantalla(Of FormAuditoria)(Sub() PrincipalTests.Pulsar(f.btnAuditoria),
            Sub(a)
                leer(a)
                listas.Add(a.ToolStrip1.Enabled.ToString())
            End Sub)
        f.Close()

        Assert.Equal({"Ingreso al sistema: Bienvenido al sistema PEREZ, JUAN"}, vistos)
        Assert.Equal({"Administrador, Sistema|CFG General||Emp:Empresa de Prueba|Emp:;Perez, Juan|Estaciones|Alta|id: 1; Desc: Central|;Administrador, Sistema|Usuarios|Baja||Id: 3; Usu: Ruiz Luis",
                      "Administrador, Sistema|Usuarios|Alta|AyN: Perez Juan|;Administrador, Sistema|Usuarios|Baja||Id: 3; Usu: Ruiz Luis",
                      "Administrador, Sistema|CFG General||Emp:Empresa de Prueba|Emp:",
                      "", "False"}, listas)
    End Sub

    ' An audit record of an insert has no before value and one of a delete no after value; the
    ' list shows them with that column empty.
    <Fact>
    Public Sub AuditoriaSinAntesNiDespues()
        Dim base As String = NuevaBase("t46_auditoria")
        ' Ingresar runs first because pCargarListaAuditoria is given only the SQL and the list,
        ' with no connection.
        Ingresar(base)
        ' aud_idusuario -1 matches no user, so the assert reads only columns 2 to 5 and leaves the
        ' user column aside. The NULL before or after value is what shows as an empty cell.
        Ejecutar(base, "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_operacion, aud_despues) values (now(), -1, 'Usuarios', 'Alta', 'Usu: Perez Juan');" &
                 "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_operacion, aud_antes) values (now(), -1, 'Usuarios', 'Baja', 'Usu: Perez Juan')")
        ' A ListView that isn't on any form is enough here, because pCargarListaAuditoria only
        ' fills its items.
        Dim lista As New ListView

        General.pCargarListaAuditoria("select * from auditoria order by idauditoria", lista)

        Assert.Equal({"Usuarios|Alta|Usu: Perez Juan|", "Usuarios|Baja||Usu: Perez Juan"},
                     lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text & "|" & i.SubItems(5).Text))
    End Sub

    ' Adds stations with their clocks, refuses an empty description, renames one and deletes
    ' another; the clocks point at their station and each change is in the audit.
    <Fact>
    Public Sub Estaciones()
        Dim base As String = NuevaBase("sis_estaciones")
        ' Both clocks start with rel_estacion -1, so neither belongs to a station until one is
        ' saved with it.
        Ejecutar(base, "insert into registradores (rel_descripcion, rel_numero, rel_modelo, rel_estacion) values ('Puerta', '01', '5', -1), ('Porton', '02', '5', -1)")
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        Dim lista As String = ""
        Dim vistos As New List(Of String)
        EnPantalla(Of FormEstaciones)(Sub() PrincipalTests.Pulsar(f.btnComunicacionEstaciones),
            Sub(e)
                ' Each creation picks a clock by its text in the combo, adds it with Agregar, and
                ' then saves.
                Dim alta = Sub(descripcion As String, reloj As String)
                               e.btnNuevo.PerformClick()
                               e.txtDescripcion.Text = descripcion
                               e.cbRegistradores.Text = reloj
                               e.btnAgregar.PerformClick()
                               e.btnGrabar.PerformClick()
                           End Sub
                ' An empty description is refused with an empty title. Cancelar leaves that new
                ' station before Deposito is made. Row 0 is Central, which is renamed, and row 1
                ' is Deposito, which is deleted after its confirmation. Successful saves raise no
                ' message.
                vistos.AddRange(Dialogos(Sub()
                                             alta("Central", "Puerta")
                                             alta("", "Porton")
                                             e.btnCancelar.PerformClick()
                                             alta("Deposito", "Porton")
                                             Elegir(e.lvEstaciones, 0)
                                             e.tsmEditar.PerformClick()
                                             e.txtDescripcion.Text = "Central Norte"
                                             e.btnGrabar.PerformClick()
                                             Elegir(e.lvEstaciones, 1)
                                             e.btnBorrar.PerformClick()
                                         End Sub))
                For Each fila As ListViewItem In e.lvEstaciones.Items
                    lista &= fila.SubItems(1).Text & " "
                Next
            End Sub)
        f.Close()

        Assert.Equal({": Debe escribir la descripcion de la estacion",
                      "Confirmacion de borrado: Realmente desea borrar la estacion  Deposito",
                      "Baja exitosa: Se ha borrado correctamente la estacion"}, vistos)
        Assert.Equal("Central Norte ", lista)
        ' Only Central Norte is left, keeping id 1, so renaming keeps the id.
        Assert.Equal("1|Central Norte", Ejecutar(base, "select string_agg(idestacion || '|' || est_descripcion, ';') from estaciones"))
        ' Porton still points at station 2 after Deposito is deleted, so the deletion doesn't
        ' reset its clocks.
        Assert.Equal("Porton|2;Puerta|1", Ejecutar(base, "select string_agg(rel_descripcion || '|' || rel_estacion, ';' order by rel_descripcion) from registradores"))
        ' Each save writes two records, one with the description and one with the clocks. The
        ' regexp strips the leading "id: N; " so the ids, negative ones included, don't affect the
        ' comparison.
        Assert.Equal("Alta|Desc: Central;Alta|Relojes: Puerta; ;Alta|Desc: Deposito;Alta|Relojes: Porton; ;Edicion|Desc: Central Norte;Edicion|Relojes: Puerta; ;Baja|",
                     Ejecutar(base, "select string_agg(aud_operacion || '|' || regexp_replace(aud_despues, '^id: -?\d+; ', ''), ';' order by idauditoria) from auditoria where aud_funcion = 'Estaciones'"))
    End Sub

    ' Maintenance deletes the log files and the audit records older than the chosen days, keeps
    ' the newer ones and records the purge; a user without the maintenance permission can't purge.
    <Fact>
    Public Sub Mantenimiento()
        Dim base As String = NuevaBase("sis_depurar")
        OtroUsuario(base, "permiso_mantenimiento")
        ' One record is 40 days old and one 2 days old. With 30 days, only the first is old enough
        ' to be purged.
        Ejecutar(base, "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_operacion) values (now() - interval '40 days', 1, 'Usuarios', 'Alta'), (now() - interval '2 days', 1, 'Usuarios', 'Baja')")
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        ' The LOGS folder under Carpeta is where the purge looks. Any other .log there older than
        ' 30 days would change the counts in the message.
        Dim logs As String = Path.Combine(Carpeta, "LOGS")
        Directory.CreateDirectory(logs)
        Dim viejo As String = Path.Combine(logs, "sis_depurar_viejo.log")
        Dim nuevo As String = Path.Combine(logs, "sis_depurar_nuevo.log")
        Dim otro As String = Path.Combine(logs, "sis_depurar_viejo.txt")
        ' There is an old .log, a new .log and an old .txt. The .txt shows that only .log files
        ' are purged, even when they are old enough.
        For Each archivo In {viejo, nuevo, otro}
            File.WriteAllText(archivo, "log")
        Next
        File.SetLastWriteTime(viejo, Now.AddDays(-40))
        File.SetLastWriteTime(otro, Now.AddDays(-40))
        Dim habilitado As Boolean
        Dim vistos = Dialogos(Sub()
                                  PrincipalTests.Pulsar(f.btnLogout)
                                  Entrar(f, "jperez", "")
                              End Sub)
        EnPantalla(Of FormDepurar)(Sub() PrincipalTests.Pulsar(f.btnMantenimiento),
            Sub(d)
                ' For jperez the button is disabled, so the click does nothing and raises no
                ' message. The screen still opens, which keeps EnPantalla's check satisfied.
                habilitado = d.btnDepurar.Enabled
                d.btnDepurar.PerformClick()
            End Sub)
        vistos.AddRange(Dialogos(Sub()
                                     PrincipalTests.Pulsar(f.btnLogout)
                                     Entrar(f, "admin", "")
                                 End Sub))
        EnPantalla(Of FormDepurar)(Sub() PrincipalTests.Pulsar(f.btnMantenimiento),
            Sub(d)
                d.nudDias.Value = 30
                ' With 30 days, the 40-day-old log and audit record are deleted, giving the counts
                ' 1 and 1.
                vistos.AddRange(Dialogos(Sub() d.btnDepurar.PerformClick()))
            End Sub)
        f.Close()

        Assert.False(habilitado)
        Assert.Equal({"Ingreso al sistema: Bienvenido al sistema PEREZ, JUAN",
                      "Ingreso al sistema: Bienvenido al sistema ADMINISTRADOR, SISTEMA",
                      "Depuracion: Se borraron 1 archivos de log y 1 registros de auditoria."}, vistos)
        Assert.Equal({False, True, True}, {viejo, nuevo, otro}.Select(Function(a) File.Exists(a)))
        ' The 2-day-old Baja remains, with no after value, which coalesce turns into an empty
        ' string. The purge adds its own record with the days and both counts.
        Assert.Equal("Baja|;Depuracion|Dias: 30; Logs: 1; Auditoria: 1", Ejecutar(base, "select string_agg(aud_operacion || '|' || coalesce(aud_despues, ''), ';' order by idauditoria) from auditoria"))
        ' The files that survived are removed so the next run starts from the same folder.
        File.Delete(nuevo)
        File.Delete(otro)
    End Sub

    ' The settings panel: an Access database that isn't there is refused, Conectar tries the
    ' PostgreSQL fields (a wrong password fails), Grabar writes the company and CUIT to the
    ' database and the connection, photos folder, webcam and keep-database option to info.cfg,
    ' with an audit record; Revisar puts back a column that the database lacks.
    <Fact>
    Public Sub ConfiguracionDelSistema()
        Dim base As String = NuevaBase("sis_config")
        ' The column is dropped so that Revisar has a column to add back. After that, the 30 read
        ' from the row comes from the re-added column.
        Ejecutar(base, "alter table cfggeneral drop column diasdepuracion")
        Dim info As String = Path.Combine(Carpeta, "info.cfg")
        ' Grabar rewrites info.cfg beside the program, so the file's text is saved here and
        ' written back in Finally, even when an assert fails.
        Dim original As String = File.ReadAllText(info)
        Try
            Dim f As frmPrincipal = PrincipalTests.Abrir(base)
            Dim visible As Boolean
            ' The six messages come in the order of the clicks: the missing Access file on Grabar,
            ' the wrong password and then the right one on Conectar, the PostgreSQL save, and the
            ' column added and the check finished from Revisar.
            Dim vistos = Dialogos(Sub()
                                      PrincipalTests.Pulsar(f.btnSistemaCfg)
                                      visible = f.panelSistemaCFG.Visible
                                      f.rbAccess.Checked = True
                                      f.txtDirBaseDatos.Text = Path.Combine(Carpeta, "no_existe.mdb")
                                      f.btnGrabarCFGSistema.PerformClick()
                                      f.rbPG.Checked = True
                                      f.txtBD.Text = base
                                      f.txtClaveBD.Text = "mala"
                                      f.btnConectarBD.PerformClick()
                                      f.txtClaveBD.Text = "asistencia"
                                      f.btnConectarBD.PerformClick()
                                      f.txtEmpresa.Text = "Empresa de Prueba SA"
                                      f.txtCUIT.Text = "30-12345678-9"
                                      f.txtFotos.Text = "/tmp/fotos"
                                      f.chkWebCam.Checked = True
                                      f.chkMantenerBD.Checked = False
                                      f.btnGrabarCFGSistema.PerformClick()
                                      f.btnRevisarBaseDatos.PerformClick()
                                  End Sub)
            f.Close()

            Assert.True(visible)
            Assert.Equal(6, vistos.Count)
            Assert.Equal("Directorio de base de datos Access: No existe la base " & Path.Combine(Carpeta, "no_existe.mdb") & ". Verifique", vistos(0))
            ' Only the start of the message is compared, because the provider's error text follows
            ' it.
            Assert.StartsWith("Conexion a la base de datos: No se pudo conectar a la base de datos. Error: ", vistos(1))
            Assert.Equal({"Conexion a la base de datos: Conexion exitosa con la base de datos.",
                          "Grabacion datos de sistema: Grabacion de datos de sistema exitosa.",
                          "Control y actualizacion de base de datos: Se agrego el campo diasDepuracion en la tabla cfgGeneral.",
                          "Revisar base: Revision de la base de datos finalizada."}, vistos.Skip(2))
            Assert.Equal("Empresa de Prueba SA|30-12345678-9|30", Ejecutar(base, "select empresa || '|' || cuit || '|' || diasdepuracion from cfggeneral"))
            Assert.Contains("Emp:Empresa de Prueba SA; CUIT:30-12345678-9", CStr(Ejecutar(base, "select aud_despues from auditoria where aud_funcion = 'CFG General'")))
            Dim lineas = File.ReadAllLines(info)
            ' Unchecking keep-database is saved as N and the webcam option as S. The server,
            ' database name, type and photos folder come from the fields in effect at the second
            ' Grabar.
            For Each linea In {"MantenimientoBD=N", "Webcam=S", "ServidorBD=127.0.0.1", "nombreBD=" & base, "tipoBD=PostgreSQL", "dirFotos=/tmp/fotos"}
                Assert.Contains(linea, lineas)
            Next
        Finally
            File.WriteAllText(info, original)
        End Try
    End Sub

    ' Without a key the program is the communication edition and the licence screen offers its
    ' activation: with no activation file it is refused, the request for credentials by mail
    ' needs the customer, and the credentials can't be made without the machine's serial.
    <Fact>
    Public Sub LicenciaSinLlave()
        Dim base As String = NuevaBase("sis_licencia")
        Dim f As frmPrincipal = PrincipalTests.Abrir(base)
        Dim semilla As String = Path.Combine(Carpeta, "semilla.dat")
        ' semilla.dat is deleted first, so its absence at the end shows that none of the clicks
        ' wrote it.
        File.Delete(semilla)
        Dim vistos As New List(Of String)
        Dim textos As String = ""
        ' The licence screen is opened directly with ShowDialog rather than from a menu button.
        EnPantalla(Of FormLicencia)(Sub() Call New FormLicencia().ShowDialog(),
            Sub(l)
                ' Without a key, the labels show the product with no expiry, the button offers
                ' activation, and the file box defaults to activacion.dat.
                textos = l.lblProducto.Text & "|" & l.lblVigencia.Text & "|" & l.btnLeerSemilla.Text & "|" & Path.GetFileName(l.txtArchivo.Text)
                l.txtArchivo.Text = Path.Combine(Carpeta, "sis_licencia_no_existe.dat")
                ' Reading from a file that isn't there is refused. Asking by mail with an empty
                ' customer is refused. Without mail, generating the credentials fails.
                vistos.AddRange(Dialogos(Sub()
                                             l.btnLeerSemilla.PerformClick()
                                             l.chkMail.Checked = True
                                             l.txtCliente.Text = ""
                                             l.btnGenerarSemilla.PerformClick()
                                             l.chkMail.Checked = False
                                             l.btnGenerarSemilla.PerformClick()
                                         End Sub))
            End Sub)
        f.Close()

        Assert.Equal("Producto: Opcom XXI|Vence: Sin vencimiento.|Activar licencia|activacion.dat", textos)
        Assert.Equal(3, vistos.Count)
        Assert.StartsWith("Renovacion de licencia: Se ha producido un error al abrir el archivo = " & Path.Combine(Carpeta, "sis_licencia_no_existe.dat") & " =.", vistos(0))
        Assert.Equal(": Debe completar el campo cliente", vistos(1))
        ' Only the start of the message is compared, because the text after it can vary.
        Assert.StartsWith("Gestion de licencia: Error al generar las credenciales.", vistos(2))
        Assert.False(File.Exists(semilla))
        ' The product name kept in General stays the same after the failed activation attempts.
        Assert.Equal("Opcom XXI", General.sPRODUCTO)
    End Sub

End Class
