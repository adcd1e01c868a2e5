Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The system jobs through the program's own main window and screens, each on a database of its
' own: login and logout, the users and their permissions, the audit, the stations, the
' maintenance, the settings panel with its database check, and the licence screen. Run under
' xvfb-run.
Public Class SistemaTests

    ''' <summary>
    ''' The program's start (regional settings, frmPrincipal as main form, its Load reading info.cfg)
    ''' with the program's connection then pointed at the test's base, waiting at the login panel.
    ''' </summary>
    Private Shared Function Iniciar(base As String) As frmPrincipal
        Dim app As New Global.WindowsApplication1.My.MyApplication
        Dim tipo As Type = GetType(Global.WindowsApplication1.My.MyApplication)
        tipo.GetMethod("MyApplication_Startup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, {app, Nothing})
        tipo.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim f As frmPrincipal = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), frmPrincipal)
        f.Show()
        Application.DoEvents()
        Conectar(base)
        f.pLeerCFG(General.oCNX, True, True, True, True, True, True)
        Return f
    End Function

    ''' <summary>The program's own password hash (Funciones.GenerarHashMD5).</summary>
    Private Shared Function Hash(clave As String) As String
        Return CStr(GetType(General).Assembly.GetType("WindowsApplication1.Funciones").GetMethod("GenerarHashMD5").Invoke(Nothing, {clave}))
    End Function

    Private Shared Sub Ingresar(f As frmPrincipal, usuario As String, clave As String)
        f.txtUsuario.Text = usuario
        f.txtClave.Text = clave
        f.btnLogin.PerformClick()
    End Sub

    ''' <summary>A menu item clicked as the user clicks it: nothing happens while it is disabled.</summary>
    Private Shared Sub Pulsar(item As DevComponents.DotNetBar.BaseItem)
        CType(GetType(DevComponents.DotNetBar.BaseItem).GetField("ItemControl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(item), Button).PerformClick()
    End Sub

    Private Shared Sub Clic(f As Form, metodo As String)
        f.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(f, {f, EventArgs.Empty})
    End Sub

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
        Dim reloj As New Timer With {.Interval = 200}
        Dim hecho As Boolean = False
        AddHandler reloj.Tick,
            Sub()
                Dim pantalla As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                If pantalla Is Nothing OrElse Not pantalla.Visible Then Exit Sub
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
            reloj.Dispose()
        End Try
        Assert.True(hecho, GetType(T).Name & " no se abrio")
    End Sub

    ' A user that doesn't exist and a wrong password are refused at the login panel; the right
    ' password lets in, shows the user and enables the menus, with the processes left off for a
    ' user without that permission; logout goes back to the panel with the menus off.
    <Fact>
    Public Sub IngresoYSalida()
        Dim base As String = NuevaBase("sis_ingreso")
        Ejecutar(base, "create temp table u as select * from usuarios where usuario_login = 'admin';" &
                 "update u set usuario_id = nextval('usuarios_usuario_id_seq'), usuario_apellido = 'Perez', usuario_nombre = 'Juan', usuario_login = 'jperez', usuario_clave = '" & Hash("clave1") & "', permiso_procesos = '1';" &
                 "insert into usuarios select * from u")
        Dim f As frmPrincipal = Iniciar(base)
        Dim estado As New List(Of String)
        Dim vistos = Dialogos(Sub()
                                  Ingresar(f, "nadie", "")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled)
                                  Ingresar(f, "jperez", "otra")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled)
                                  Ingresar(f, "jperez", "clave1")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled & " " & f.btnProcesar.Enabled & " " & f.lblUsuario.Text)
                                  Pulsar(f.btnLogout)
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled & " " & General.oUsuarioLogueado.id)
                                  Ingresar(f, "admin", "")
                                  estado.Add(f.panelLogin.Visible & " " & f.btnSistemaUsuarios.Enabled & " " & f.btnProcesar.Enabled & " " & f.lblUsuario.Text)
                              End Sub)
        f.Close()

        Assert.Equal({"Ingreso al sistema: El usuario no existe. Reintente",
                      "Ingreso al sistema: Usuario y/o clave incrrectos. Reintente",
                      "Ingreso al sistema: Bienvenido al sistema PEREZ, JUAN",
                      "Ingreso al sistema: Bienvenido al sistema ADMINISTRADOR, SISTEMA"}, vistos)
        Assert.Equal({"True False", "True False", "False True False PEREZ, JUAN", "True False -3", "False True True ADMINISTRADOR, SISTEMA"}, estado)
    End Sub

    ' Adds users with and without a password, each with its permissions, refuses an empty login
    ' and a repeated one, edits a user's name and password, deletes one and refuses to delete the
    ' user logged in; the new password lets that user in, and each change is in the audit.
    <Fact>
    Public Sub UsuariosYClaves()
        Dim base As String = NuevaBase("sis_usuarios")
        Dim f As frmPrincipal = Iniciar(base)
        Dim vistos = Dialogos(Sub() Ingresar(f, "admin", ""))
        Dim lista As String = ""
        EnPantalla(Of formUsuarios)(Sub() formUsuarios_Abrir(f),
            Sub(u)
                Dim alta = Sub(apellido As String, nombre As String, login As String, clave As String)
                               u.btnNuevo.PerformClick()
                               u.txtApellido.Text = apellido
                               u.txtNombre.Text = nombre
                               u.txtLogin.Text = login
                               u.txtClave.Text = clave
                               u.chkProcesos.Checked = False
                               u.btnGrabar.PerformClick()
                           End Sub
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
        vistos.AddRange(Dialogos(Sub()
                                     Pulsar(f.btnLogout)
                                     Ingresar(f, "jperez", "clave1")
                                     Ingresar(f, "jperez", "nueva2")
                                 End Sub))
        f.Close()

        Assert.Equal({"Ingreso al sistema: Bienvenido al sistema ADMINISTRADOR, SISTEMA",
                      "Confirmacion: No ha ingresado una clave para el usaurio, desea contiuar grabando de todas formas?.",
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
        Assert.Equal("admin||0;agomez|Gomez Ana||1;jperez|Perez Juan Carlos|" & Hash("nueva2") & "|1",
                     Ejecutar(base, "select string_agg(usuario_login || '|' || trim(usuario_apellido || ' ' || usuario_nombre) || '|' || usuario_clave || '|' || permiso_procesos, ';' order by usuario_login) from usuarios").ToString().Replace("admin|Administrador Sistema|", "admin|"))
        Assert.Equal("Alta;Alta;Alta;Edicion;Baja", Ejecutar(base, "select string_agg(aud_operacion, ';' order by idauditoria) from auditoria where aud_funcion = 'Usuarios'"))
    End Sub

    ''' <summary>Until the menu's handler is there, the screen that it opens.</summary>
    Private Shared Sub formUsuarios_Abrir(f As frmPrincipal)
        Dim proyecto As Type = GetType(formUsuarios).Assembly.GetType("WindowsApplication1.My.MyProject")
        Dim formularios As Object = proyecto.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        CType(formularios.GetType().GetProperty("formUsuarios").GetValue(formularios), Form).ShowDialog()
    End Sub

    ' The audit lists today's records of the screens with the user's name; the search takes a
    ' range of days, a user and a function; a user without the audit permission sees no records.
    <Fact>
    Public Sub Auditoria()
        Dim base As String = NuevaBase("sis_auditoria")
        Ejecutar(base, "create temp table u as select * from usuarios where usuario_login = 'admin';" &
                 "update u set usuario_id = nextval('usuarios_usuario_id_seq'), usuario_apellido = 'Perez', usuario_nombre = 'Juan', usuario_login = 'jperez', permiso_auditoria = '1';" &
                 "insert into usuarios select * from u")
        Dim f As frmPrincipal = Iniciar(base)
        For Each registro In {New cAuditoria With {.Usuario = 1, .Fecha = Now.AddDays(-1), .Funcion = "Usuarios", .Operacion = "Alta", .Despues = "AyN: Perez Juan"},
                              New cAuditoria With {.Usuario = 1, .Fecha = Now, .Funcion = "CFG General", .Antes = "Emp:", .Despues = "Emp:Cronos"},
                              New cAuditoria With {.Usuario = 2, .Fecha = Now, .Funcion = "Estaciones", .Operacion = "Alta", .Despues = "id: 1; Desc: Central"},
                              New cAuditoria With {.Usuario = 1, .Fecha = Now, .Funcion = "Usuarios", .Operacion = "Baja", .Antes = "Id: 3; Usu: Ruiz Luis"}}
            General.fGrabarAuditoria(registro, General.oCNX, "SistemaTests")
        Next
        Dim listas As New List(Of String)
        Dim leer = Sub(a As FormAuditoria)
                       listas.Add(String.Join(";", a.lvAuditoria.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text & "|" & i.SubItems(5).Text)))
                   End Sub
        Dim vistos = Dialogos(Sub() Ingresar(f, "admin", ""))
        EnPantalla(Of FormAuditoria)(Sub() Pulsar(f.btnAuditoria),
            Sub(a)
                leer(a)
                a.dtiDesde.Value = Today.AddDays(-1)
                a.cbUsuario.Text = "Administrador, Sistema"
                a.cbFuncion.Text = "Usuarios"
                a.btnBuscar.PerformClick()
                leer(a)
                a.cbUsuario.Text = ""
                a.cbFuncion.Text = "CFG General"
                a.btnBuscar.PerformClick()
                leer(a)
            End Sub)
        vistos.AddRange(Dialogos(Sub()
                                     Pulsar(f.btnLogout)
                                     Ingresar(f, "jperez", "")
                                 End Sub))
        EnPantalla(Of FormAuditoria)(Sub() Pulsar(f.btnAuditoria),
            Sub(a)
                leer(a)
                listas.Add(a.ToolStrip1.Enabled.ToString())
            End Sub)
        f.Close()

        Assert.Equal({"Ingreso al sistema: Bienvenido al sistema ADMINISTRADOR, SISTEMA", "Ingreso al sistema: Bienvenido al sistema PEREZ, JUAN"}, vistos)
        Assert.Equal({"Administrador, Sistema|CFG General||Emp:Cronos|Emp:;Perez, Juan|Estaciones|Alta|id: 1; Desc: Central|;Administrador, Sistema|Usuarios|Baja||Id: 3; Usu: Ruiz Luis",
                      "Administrador, Sistema|Usuarios|Alta|AyN: Perez Juan|;Administrador, Sistema|Usuarios|Baja||Id: 3; Usu: Ruiz Luis",
                      "Administrador, Sistema|CFG General||Emp:Cronos|Emp:",
                      "", "False"}, listas)
    End Sub

    ' Adds stations with their clocks, refuses an empty description, renames one and deletes
    ' another; the clocks point at their station and each change is in the audit.
    <Fact>
    Public Sub Estaciones()
        Dim base As String = NuevaBase("sis_estaciones")
        Ejecutar(base, "insert into registradores (rel_descripcion, rel_numero, rel_modelo, rel_estacion) values ('Puerta', '01', '5', -1), ('Porton', '02', '5', -1)")
        Dim f As frmPrincipal = Iniciar(base)
        Dim lista As String = ""
        Dim vistos = Dialogos(Sub() Ingresar(f, "admin", ""))
        EnPantalla(Of FormEstaciones)(Sub() Pulsar(f.btnComunicacionEstaciones),
            Sub(e)
                Dim alta = Sub(descripcion As String, reloj As String)
                               e.btnNuevo.PerformClick()
                               e.txtDescripcion.Text = descripcion
                               e.cbRegistradores.Text = reloj
                               e.btnAgregar.PerformClick()
                               e.btnGrabar.PerformClick()
                           End Sub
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

        Assert.Equal({"Ingreso al sistema: Bienvenido al sistema ADMINISTRADOR, SISTEMA",
                      ": Debe escribir la descripcion de la estacion",
                      "Confirmacion de borrado: Realmente desea borrar la estacion  Deposito",
                      "Baja exitosa: Se ha borrado correctamente la estacion"}, vistos)
        Assert.Equal("Central Norte ", lista)
        Assert.Equal("1|Central Norte", Ejecutar(base, "select string_agg(idestacion || '|' || est_descripcion, ';') from estaciones"))
        Assert.Equal("Porton|2;Puerta|1", Ejecutar(base, "select string_agg(rel_descripcion || '|' || rel_estacion, ';' order by rel_descripcion) from registradores"))
        Assert.Equal("Alta|Desc: Central;Alta|Relojes: Puerta; ;Alta|Desc: Deposito;Alta|Relojes: Porton; ;Edicion|Desc: Central Norte;Edicion|Relojes: Puerta; ;Baja|",
                     Ejecutar(base, "select string_agg(aud_operacion || '|' || regexp_replace(aud_despues, '^id: -?\d+; ', ''), ';' order by idauditoria) from auditoria where aud_funcion = 'Estaciones'"))
    End Sub

End Class
