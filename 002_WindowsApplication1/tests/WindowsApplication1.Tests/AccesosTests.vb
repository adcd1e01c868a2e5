Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The access-control screens of the licensed editions, opened directly behind the licence check,
' each on a database of its own: what a user does on them, the messages they show and the rows
' they leave. Run under xvfb-run.
Public Class AccesosTests

    ' Two access panels (models 4 and 5) and an attendance clock (model 2), as the clocks screen
    ' saves them.
    Private Const Relojes As String = "insert into registradores (rel_numero, rel_descripcion, rel_modelo, rel_activo, rel_estacion, rel_estado, rel_clave, " &
        "rel_eslector, rel_controlasistencia, rel_tipoacceso, rel_tiempoapertura, rel_modotarjeta) values ('1', 'Puerta 1', '4', true, 1, 'H', '0', false, false, '1', 3, '0'), " &
        "('2', 'Puerta 2', '5', true, 1, 'A', '0', false, false, '2', 5, '0'), ('3', 'Reloj ZK', '2', true, 1, 'H', '0', false, true, '1', 3, '0');"
    Private Const Horarios As String = "insert into accesoshorarios (horacc_codigo, horacc_descripcion, horacc_desde, horacc_hasta, horacc_lunes, horacc_martes, " &
        "horacc_miercoles, horacc_jueves, horacc_viernes, horacc_sabado, horacc_domingo) values ('A', 'Manana', 480, 750, true, true, true, true, true, false, false), " &
        "('B', 'Tarde', 780, 1080, true, true, true, true, true, false, false);"

    ''' <summary>
    ''' The access screens run under this product name, which is set after Ingresar so that any
    ''' product value Ingresar leaves in General.sPRODUCTO is replaced.
    ''' </summary>
    Private Shared Sub Preparar(base As String)
        Ingresar(base)
        General.sPRODUCTO = "Asis / Chekin XXI"
    End Sub

    ''' <summary>Runs an event handler of the form as the click (or double click) does.</summary>
    Private Shared Sub Clic(f As Form, metodo As String)
        ' GetMethod finds only a non-public instance handler. A misspelt name gives Nothing and
        ' fails on the next line, and an overloaded name throws AmbiguousMatchException. The
        ' handler must take exactly two parameters, because the second one's type is read by
        ' index.
        Dim m = f.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim e As Object = EventArgs.Empty
        ' Mouse handlers get a left-button event with a click count of two at (0,0), so one event
        ' serves both MouseClick and MouseDoubleClick. Every other handler gets EventArgs.Empty,
        ' so a handler typed to any other event class fails in Invoke.
        If m.GetParameters()(1).ParameterType Is GetType(MouseEventArgs) Then e = New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)
        ' The sender passed is the form, not the control the handler belongs to.
        m.Invoke(f, {f, e})
    End Sub

    ''' <summary>Focuses the row whose column holds the text, as clicking it does.</summary>
    Private Shared Sub Elegir(lista As ListView, texto As String, Optional columna As Integer = 0)
        ' First throws when no row matches, which stops the test at that step. Only the focus is
        ' set, not the selection, so handlers that read FocusedItem see the row, and callers
        ' select it themselves where selection matters.
        lista.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(columna).Text = texto).Focused = True
    End Sub

    ''' <summary>
    ''' Rows are joined by ";" and cells by ",", so a row with id 1, code A and description Manana
    ''' begins "1,A,Manana". A cell holding a comma, such as "surname, name", is not escaped, so
    ''' assertions compare the whole string. An empty list gives "".
    ''' </summary>
    Private Shared Function Lista(lv As ListView) As String
        Return String.Join(";", lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
    End Function

    ''' <summary>The rows of the table in the order of its first column, as "a|b;a|b".</summary>
    Private Shared Function Filas(base As String, columnas As String, tabla As String) As String
        ' The order is by the table's own first column, not the first listed one. concat_ws skips
        ' NULLs, so a null column leaves no empty slot. The table argument may carry a where
        ' clause or a comma join of two tables. PostgreSQL booleans render as t or f.
        Return CStr(Ejecutar(base, "select string_agg(concat_ws('|', " & columnas & "), ';') from (select * from " & tabla & " order by 1) t"))
    End Function

    ' The access settings panel: what is saved is read back into the panel and the settings.
    <Fact>
    Public Sub ParametrosSeGrabanYSeLeen()
        Dim base As String = NuevaBase("acc_parametros")
        ' The two profiles get ids 1 and 2, so choosing "Visitas" in the combo must be saved as id
        ' 2, as checked on the settings and the stored row.
        Ejecutar(base, "insert into accesosperfiles (per_descripcion) values ('Planta'), ('Visitas')")
        Preparar(base)
        ' Dialogos runs the block and returns each message box it met as "caption: text".
        Dim vistos = Dialogos(Sub()
                                  Using p As New frmPrincipal
                                      p.txtTimeOut.Text = "4"
                                      p.txtReintentos.Text = "5"
                                      p.chkDuplicadas.Checked = True
                                      p.txtCantidadETSC.Text = "20"
                                      p.txtRemitente.Text = "accesos@empresa.com"
                                      p.chkMailVisitado.Checked = True
                                      p.cbPerfilVisitas.Text = "Visitas"
                                      p.txtAccDigitosLegajo.Text = "8"
                                      p.pGrabarAccesosCFG(True, True)
                                  End Using
                              End Sub)
        ' Reinitialising after the save means General.oAccesosCFG is checked as it is built from
        ' the saved rows, not as the panel left it.
        General.pInicializarAplicacion()
        Using p As New frmPrincipal
            ' A new form reads the settings back, so the values come from the database and not
            ' from the controls that were filled in.
            p.pLeerCFG(General.oCNX, False, False, True, True, False, True)
            Assert.Equal({"4", "5", "True", "20", "accesos@empresa.com", "True", "Visitas", "8"},
                         {p.txtTimeOut.Text, p.txtReintentos.Text, CStr(p.chkDuplicadas.Checked), p.txtCantidadETSC.Text, p.txtRemitente.Text, CStr(p.chkMailVisitado.Checked), p.cbPerfilVisitas.Text, p.txtAccDigitosLegajo.Text})
        End Using
        Assert.Equal({"Grabacion parametros de accesos: Grabacion de parametros de accesos exitosa."}, vistos)
        Assert.Equal(2L, General.oAccesosCFG.perfilVisitas)
        ' The two settings tables are joined without a condition, so a single expected row shows
        ' each table holds one row. The sender and the number of file digits come from different
        ' tables.
        Assert.Equal("4|5|t|20|accesos@empresa.com|t|2|8", Filas(base, "acc_timeout, acc_reintentos, acc_duplicadas, acc_et_sincom, acc_smtp_rte, acc_mail_visitado, acc_perfilvisitas, asis_digitos_legajo", "cfgaccesos, cfgasistencia"))
    End Sub

    ' Access schedules: two saved, one refused for a numeric code, one edited, one found and deleted. Each
    ' save sends the schedules as profiles to every active access panel.
    <Fact>
    Public Sub HorariosAltaEdicionYBaja()
        Dim base As String = NuevaBase("acc_horarios")
        ' The panels are needed because each schedule save sends profiles to the active access
        ' panels.
        Ejecutar(base, Relojes)
        Preparar(base)
        Using f As New FormAccesosHorarios
            ' Each add starts a new record. Monday and Friday follow the flag and Sunday takes its
            ' opposite, so a weekday schedule stores S on Monday and Friday and N on Sunday.
            Dim alta = Sub(codigo As String, descripcion As String, desde As String, hasta As String, semana As Boolean)
                           Clic(f, "btnNuevo_Click")
                           f.txtCodigo.Text = codigo
                           f.txtDescripcion.Text = descripcion
                           f.txtDesde.Text = desde
                           f.txtHasta.Text = hasta
                           f.chkLunes.Checked = semana
                           f.chkViernes.Checked = semana
                           f.chkDomingo.Checked = Not semana
                           Clic(f, "btnGrabar_Click")
                       End Sub
            Dim vistos = Dialogos(Sub()
                                      f.Show()
                                      ' The code is typed in lower case and the stored code is
                                      ' "A", so the screen saves it upper-cased.
                                      alta("a", "Manana", "08:00", "12:30", True)
                                      alta("B", "Tarde", "13:00", "18:00", False)
                                      ' The numeric code "7" is refused before anything else is
                                      ' checked. The test counts only the two saves before it and
                                      ' the later edit as sending profiles.
                                      alta("7", "Noche", "22:00", "06:00", True)
                                      ' Cancel clears the record the refused add left on the form.
                                      Clic(f, "btnCancelar_Click")
                                      ' The row is found by its description in column 2. A click
                                      ' followed by a double click loads it for editing.
                                      Elegir(f.lvHorarios, "Manana", 2)
                                      Clic(f, "lvHorarios_MouseClick")
                                      Clic(f, "lvHorarios_MouseDoubleClick")
                                      ' The end time moves from 12:30 to 13:00, which is stored as
                                      ' 780 minutes (13 × 60).
                                      f.txtHasta.Text = "13:00"
                                      Clic(f, "btnGrabar_Click")
                                      ' Searching by description for "Tar" must leave only the
                                      ' afternoon schedule listed.
                                      f.cbBuscarPor.Text = "Descripcion"
                                      f.txtBuscar.Text = "Tar"
                                      Clic(f, "btnBuscar_Click")
                                      Assert.Equal({"Tarde"}, f.lvHorarios.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
                                      Elegir(f.lvHorarios, "Tarde", 2)
                                      Clic(f, "lvHorarios_MouseClick")
                                      ' No answer is passed to Dialogos here. The last message
                                      ' must be the deletion's success, so no confirmation stands
                                      ' in the way.
                                      Clic(f, "btnBorrar_Click")
                                  End Sub)
            Assert.Contains("Verifique: El codigo de horario debe ser una letra.", vistos)
            ' There are three sends: the two accepted adds and the edit. Neither the refused add
            ' nor the deletion sends profiles.
            Assert.Equal(3, vistos.Where(Function(v) v = ": Se han enviado los perfiles a los registradores del sistema").Count)
            Assert.Equal("Baja exitosa: Se ha borrado correctamente el horario", vistos.Last())
            ' The columns after the times are the flags for Monday to Sunday, so "S,N,N,N,S,N,N"
            ' is Monday and Friday only, as the weekday add set them.
            Assert.Equal("1,A,Manana,08:00,13:00,S,N,N,N,S,N,N", Lista(f.lvHorarios))
        End Using
        ' The times are stored as minutes since midnight: 08:00 → 480 and 13:00 → 780. The ::char
        ' casts give t or f.
        Assert.Equal("1|A|Manana|480|780|t|f|f|f|t|f|f", Filas(base, "idhorario, horacc_codigo, horacc_descripcion, horacc_desde, horacc_hasta, horacc_lunes::char, horacc_martes::char, horacc_miercoles::char, horacc_jueves::char, horacc_viernes::char, horacc_sabado::char, horacc_domingo::char", "accesoshorarios"))
        ' The last save's profiles: the count, then code, hours and the day mask of each.
        Assert.Equal("1|1P02B1300180010000001A0800130010100010|Alta Perfiles;2|2P02B1300180010000001A0800130010100010|Alta Perfiles",
                     Filas(base, "cmd_idreloj, cmd_comando, cmd_descripcion", "comandos where idcomando > 4"))
    End Sub

    ' Accesses: two saved with their panels (the attendance clock is not offered), one refused for
    ' a code over 6 characters, one edited to drop a panel and one deleted with its panels.
    <Fact>
    Public Sub AccesosConSusRegistradores()
        Dim base As String = NuevaBase("acc_accesos")
        Ejecutar(base, Relojes)
        Preparar(base)
        Using f As New FormAccesosAccesos
            ' Rows of the available list are selected by their description in column 1. ButtonX1
            ' moves the selection to the chosen list before saving.
            Dim alta = Sub(codigo As String, descripcion As String, relojes As String())
                           Clic(f, "btnNuevo_Click")
                           f.txtCodigo.Text = codigo
                           f.txtDescripcion.Text = descripcion
                           For Each i As ListViewItem In f.lvDisponibles.Items
                               i.Selected = relojes.Contains(i.SubItems(1).Text)
                           Next
                           Clic(f, "ButtonX1_Click")
                           Clic(f, "btnGrabar_Click")
                       End Sub
            Dim vistos = Dialogos(Sub()
                                      f.Show()
                                      ' Only panels 1 and 2 are offered. Clock 3 is left out even
                                      ' though it is active.
                                      Assert.Equal("1,Puerta 1;2,Puerta 2", Lista(f.lvDisponibles))
                                      alta("ENT", "Entrada", {"Puerta 1", "Puerta 2"})
                                      alta("DEP", "Deposito", {"Puerta 2"})
                                      ' A description over the column's 30 characters is refused by the database,
                                      ' and the other accesses keep their panels.
                                      alta("NORTE", "Entrada principal del edificio norte", {"Puerta 1"})
                                      ' Each row is (access, panel). The refused description left
                                      ' no row, and the two saved accesses kept theirs.
                                      Assert.Equal("1|1;1|2;2|2", Filas(base, "idacceso, idreloj", "rel_acceso_registradores"))
                                      ' "PORTON1" has 7 characters, one over the limit, so it is
                                      ' refused by the screen with the message checked below.
                                      alta("PORTON1", "Porton", {"Puerta 1"})
                                      Clic(f, "btnCancelar_Click")
                                      Elegir(f.lvAccesos, "Entrada", 2)
                                      ' A double click on the access loads it with its chosen
                                      ' panels for editing.
                                      Clic(f, "lvAccesos_DoubleClick")
                                      f.txtDescripcion.Text = "Entrada norte"
                                      ' The first chosen panel is panel 1, and ButtonX2 takes it
                                      ' back out of the chosen list.
                                      f.lvSeleccionados.Items(0).Selected = True
                                      Clic(f, "ButtonX2_Click")
                                      Clic(f, "btnGrabar_Click")
                                      Assert.Equal("2,Puerta 2", Lista(f.lvSeleccionados))
                                      Elegir(f.lvAccesos, "Deposito", 2)
                                      ' Selecting the access through SelectedIndexChanged is
                                      ' enough for Borrar, which asks for confirmation.
                                      ' DialogResult.Yes is passed so the confirmation is answered
                                      ' yes.
                                      Clic(f, "lvAccesos_SelectedIndexChanged")
                                      Clic(f, "btnBorrar_Click")
                                  End Sub, DialogResult.Yes)
            Assert.Contains(": El campo codigo no puede superar los 6 caracteres", vistos)
            Assert.Equal("Confirmacion de borrado: Esta seguro que desea borrar el Acceso Deposito?", vistos.Last())
            Assert.Equal("1,ENT,Entrada norte", Lista(f.lvAccesos))
        End Using
        ' The refused adds left no surviving access, so only the edited access keeps id 1.
        Assert.Equal("1|ENT|Entrada norte", Filas(base, "idacceso, acc_codigo, acc_descripcion", "accesosaccesos"))
        ' Only (1, 2) is left. The edit dropped panel 1 and the deletion took the second access's
        ' panel with it.
        Assert.Equal("1|2", Filas(base, "idacceso, idreloj", "rel_acceso_registradores"))
    End Sub

    ' Access profiles: the panels of an access, each given one or two schedules; a profile without
    ' description is refused, one is deleted with its panels.
    <Fact>
    Public Sub PerfilesConRegistradoresYHorarios()
        Dim base As String = NuevaBase("acc_perfiles")
        ' Schedules A and B get ids 1 and 2. Access 1 has panels 1 and 2, and access 2 has panel
        ' 2.
        Ejecutar(base, Relojes & Horarios & "insert into accesosaccesos (acc_codigo, acc_descripcion) values ('ENT', 'Entrada'), ('DEP', 'Deposito');" &
                 "insert into rel_acceso_registradores values (1, 1), (1, 2), (2, 2);")
        Preparar(base)
        Using f As New FormAccesosPerfiles
            ' horarios holds one array per row that ButtonX3 lists for the access, in list order,
            ' and each array holds the schedule descriptions given to that panel.
            Dim alta = Sub(descripcion As String, acceso As String, horarios As String()())
                           Clic(f, "btnNuevo_Click")
                           f.txtDescripcion.Text = descripcion
                           f.cbAccesos.Text = acceso
                           Clic(f, "ButtonX3_Click")
                           For Each fila As ListViewItem In f.lvPerfil.Items
                               ' The profile selection is cleared before each schedule so that
                               ' only the current panel row takes it. The schedule row is then
                               ' focused and also selected, as a click does both, before ButtonX2
                               ' adds it.
                               For Each h In horarios(fila.Index)
                                   f.lvPerfil.SelectedItems.Clear()
                                   fila.Selected = True
                                   Elegir(f.lvHorarios, h, 1)
                                   f.lvHorarios.Items.Cast(Of ListViewItem).First(Function(i) i.Focused).Selected = True
                                   Clic(f, "ButtonX2_Click")
                               Next
                           Next
                           Clic(f, "btnGrabar_Click")
                       End Sub
            Dim vistos = Dialogos(Sub()
                                      f.Show()
                                      alta("Planta", "Entrada", {New String() {"Manana", "Tarde"}, New String() {"Tarde"}})
                                      alta("Deposito noche", "Deposito", {New String() {"Manana"}})
                                      ' The description is empty, so the save is refused. Two
                                      ' empty arrays are still needed, because the loop reads one
                                      ' array for each of the access's two panel rows and a
                                      ' shorter array would throw.
                                      alta("", "Entrada", {New String() {}, New String() {}})
                                      Clic(f, "btnCancelar_Click")
                                      Elegir(f.lvPerfiles, "Planta", 1)
                                      Clic(f, "lvPerfiles_SelectedIndexChanged")
                                      ' Each row is the panel followed by its two schedule slots.
                                      ' Panel 2 got one schedule, so its second slot is empty.
                                      Assert.Equal("Puerta 1,Manana,Tarde;Puerta 2,Tarde,", Lista(f.lvPerfil))
                                      f.txtBuscar.Text = "Dep"
                                      Clic(f, "btnBuscar_Click")
                                      ' "Dep" matches the second profile's description, which has
                                      ' id 2.
                                      Assert.Equal("2,Deposito noche", Lista(f.lvPerfiles))
                                      Elegir(f.lvPerfiles, "Deposito noche", 1)
                                      Clic(f, "lvPerfiles_SelectedIndexChanged")
                                      Clic(f, "btnBorrar_Click")
                                  End Sub, DialogResult.Yes)
            Assert.Contains(": No completo el campo descripcion", vistos)
            Assert.Equal("1,Planta", Lista(f.lvPerfiles))
        End Using
        Assert.Equal("1|Planta", Filas(base, "idperfil, per_descripcion", "accesosperfiles"))
        ' Profile 1 keeps panel 1 with schedules 1 and 2, and panel 2 with schedule 2 and -1 in
        ' the unused slot. The deleted profile's rows are gone with it.
        Assert.Equal("1|1|1|2;1|2|2|-1", Filas(base, "idperfil, idreloj, idhorario1, idhorario2", "accesosrelperfilregistradoreshorarios"))
    End Sub

    ' Notifications of an event of a person at a panel: two saved, one with mail and no sender
    ' refused, one edited to another event and person, one deleted.
    <Fact>
    Public Sub NotificacionesDeEventos()
        Dim base As String = NuevaBase("acc_notificaciones")
        ' The two people get ids 1 and 2 in insert order.
        Ejecutar(base, Relojes & "insert into personas (per_apellido, per_nombre, per_numero, per_agrupacion1) values ('Perez', 'Juan', 15, -1), ('Gomez', 'Ana', 16, -1)")
        Preparar(base)
        Using f As New FormAccesosNotificaciones
            ' Every add turns on active, on-screen and mail, with a fixed recipient, so only the
            ' sender decides whether mail is accepted.
            Dim alta = Sub(codigo As String, descripcion As String, persona As String, reloj As String, evento As String, remitente As String)
                           Clic(f, "btnNuevo_Click")
                           f.txtCodigo.Text = codigo
                           f.txtDescripcion.Text = descripcion
                           f.cbPersonas.Text = persona
                           f.cbRegistradores.Text = reloj
                           f.cbEventos.Text = evento
                           f.chkActiva.Checked = True
                           f.chkPantalla.Checked = True
                           f.chkMail.Checked = True
                           f.txtRtte.Text = remitente
                           f.txtDestinatario.Text = "seguridad@empresa.com"
                           Clic(f, "btnGrabar_Click")
                       End Sub
            Dim vistos = Dialogos(Sub()
                                      f.Show()
                                      alta("N1", "Juan inhabilitado", "Perez, Juan", "Puerta 1", "E-Inhabilitada", "accesos@empresa.com")
                                      ' The person combo is left at "Elija" and the notification
                                      ' is still saved, as its later listing shows.
                                      alta("N2", "Puerta forzada", "Elija", "Puerta 2", "P-Forzada", "accesos@empresa.com")
                                      ' With mail on and an empty sender the save is refused, with
                                      ' the message checked below.
                                      alta("N3", "Sin remitente", "Gomez, Ana", "Puerta 2", "E-Habilitada", "")
                                      Clic(f, "btnCancelar_Click")
                                      Elegir(f.lvNotificaciones, "N1", 1)
                                      ' A double click loads the notification, and the combos must
                                      ' show its saved person, panel and event.
                                      Clic(f, "lvNotificaciones_MouseDoubleClick")
                                      Assert.Equal({"Perez, Juan", "Puerta 1", "E-Inhabilitada"}, {f.cbPersonas.Text, f.cbRegistradores.Text, f.cbEventos.Text})
                                      f.cbPersonas.Text = "Gomez, Ana"
                                      f.cbEventos.Text = "S-Inhabilitada"
                                      Clic(f, "btnGrabar_Click")
                                      ' "Puerta" matches the second notification's description but
                                      ' not the first's, so only one row is listed.
                                      f.txtBuscar.Text = "Puerta"
                                      Clic(f, "btnBuscar_Click")
                                      Assert.Equal("2,N2,Puerta forzada,S,S", Lista(f.lvNotificaciones))
                                      Elegir(f.lvNotificaciones, "N2", 1)
                                      Clic(f, "lvNotificaciones_SelectedIndexChanged")
                                      Clic(f, "btnBorrar_Click")
                                  End Sub, DialogResult.Yes)
            Assert.Contains(": Si activa el envio de mail, debe completar el remitente", vistos)
            Assert.Equal("1,N1,Juan inhabilitado,S,S", Lista(f.lvNotificaciones))
        End Using
        ' The edit stored the second person (2) and "S-Inhabilitada" as event 22. The panel stays
        ' 1 and the sender is kept.
        Assert.Equal("1|N1|t|22|2|1|accesos@empresa.com", Filas(base, "idnotificacion, not_codigo, not_activa, not_evento, not_persona, not_registrador, not_rtte", "accesosnotificaciones"))
    End Sub

    ' The event monitor lists the panels' events newest first and, on each tick, the ones that came
    ' in since; with the photo option the newest, with its photo, shows in the person popup.
    <Fact>
    Public Sub MonitorMuestraLosEventosQueLlegan()
        Dim base As String = NuevaBase("acc_monitor")
        ' The panel-1 event at 480 and the clock event at 495 fall on the same date. The second
        ' person has type 2 and a document as file number.
        Ejecutar(base, Relojes & "insert into personas (per_apellido, per_nombre, per_numero, per_legajo, per_tipo_persona, per_agrupacion1) values ('Perez', 'Juan', 15, '100', 0, -1), ('Gomez', 'Ana', 16, '30111222', 2, -1);" &
                 "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_evento, fichada_idpersona, fichada_idreloj) values ('20250315', 480, '15', '11', 1, 1), ('20250315', 495, '15', '0', 1, 3)")
        Preparar(base)
        Using f As New FormAccesosMonitorEventos
            f.Show()
            ' The first tick lists only the event at panel 1. The clock's event is not shown. 480
            ' minutes shows as 08:00, and "20250315" as 15/03/2025.
            Clic(f, "Timer1_Tick")
            Assert.Equal("E-Habilitada,15/03/2025 08:00,100,Perez, Juan,Empleado,15,Puerta 1,Habiltado", Lista(f.lvEventos))
            ' The new event at 490 (08:10) is at panel 2 for the second person, so the next tick
            ' must pick it up as newer.
            Ejecutar(base, "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_evento, fichada_idpersona, fichada_idreloj) values ('20250315', 490, '16', '12', 2, 2)")
            f.chkFoto.Checked = True
            ' An empty file named after the person id (2) is enough, because only the popup's
            ' ImageLocation is checked.
            IO.Directory.CreateDirectory(General.oSistemaCFG.dirFotos)
            IO.File.WriteAllBytes(IO.Path.Combine(General.oSistemaCFG.dirFotos, "2.jpg"), {})
            Clic(f, "Timer1_Tick")
            ' Newest first, so the new event leads the list. Type 2 shows as "Visita", and panel
            ' 2's access type shows as "Por Acceso".
            Assert.Equal("E-Inhabilitada,15/03/2025 08:10,30111222,Gomez, Ana,Visita,16,Puerta 2,Por Acceso", Lista(f.lvEventos).Split(";"c)(0))
            ' Single also checks that exactly one person popup is open.
            Dim p = Application.OpenForms.OfType(Of FormAccesosPopupPersona).Single()
            Assert.Equal({"E-Inhabilitada - Visita", "Gomez, Ana", "Doc: 30111222", "Acceso: Puerta 2", "Fecha: 15/03/2025 08:10"},
                         {p.lblEvento.Text, p.lblPersona.Text, p.lblLegajo.Text, p.lblReloj.Text, p.lblFechaHora.Text})
            Assert.EndsWith("2.jpg", p.PictureBox1.ImageLocation)
        End Using
    End Sub

    ' An event with no event code is listed as unknown, with no error box.
    <Fact>
    Public Sub MonitorMuestraEventoSinCodigo()
        Dim base As String = NuevaBase("acc_monitor_nulo")
        Ejecutar(base, Relojes & "insert into personas (per_apellido, per_nombre, per_numero, per_legajo, per_tipo_persona, per_agrupacion1) values ('Perez', 'Juan', 15, '100', 0, -1);" &
                 "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_idpersona, fichada_idreloj) values ('20250315', 480, '15', 1, 1)")
        Preparar(base)
        Using f As New FormAccesosMonitorEventos
            f.Show()
            ' No message box may appear while the event without a code is read.
            Assert.Empty(Dialogos(Sub() Clic(f, "Timer1_Tick")))
            Assert.Equal("Desconocido,15/03/2025 08:00,100,Perez, Juan,Empleado,15,Puerta 1,Habiltado", Lista(f.lvEventos))
        End Using
    End Sub

    ' Visits: a visitor is registered with the person visited, the company, the card and the
    ' visitors' profile, which queues the card for the profile's panels; a second one with the same
    ' document is refused; the manual entry and exit are recorded for the visitor's card.
    <Fact>
    Public Sub VisitaConVisitadoTarjetaEntradaYSalida()
        Dim base As String = NuevaBase("acc_visitas")
        ' Visitor profile 1 gives panel 1 schedule A, and panel 2 schedules A and B. The settings
        ' point visitors to that profile.
        Ejecutar(base, Relojes & Horarios & "insert into personas (per_apellido, per_nombre, per_numero, per_legajo, per_tipo_persona, per_agrupacion1) values ('Perez', 'Juan', 15, '100', 0, -1);" &
                 "insert into accesosperfiles (per_descripcion) values ('Visitas');" &
                 "insert into accesosrelperfilregistradoreshorarios values (1, 1, 1, -1), (1, 2, 1, 2);" &
                 "update cfgaccesos set acc_perfilvisitas = 1")
        Preparar(base)
        Using f As New FormAccesosGestionVisitas
            ' Every visitor gets the same surname and name and visits the same employee, so two
            ' calls with the same document collide.
            Dim alta = Sub(documento As String, tarjeta As String)
                           Clic(f, "btnNuevo_Click")
                           f.txtLegajo.Text = documento
                           f.txtApellido.Text = "Lopez"
                           f.txtNombre.Text = "Maria"
                           f.txtIDEnroll.Text = tarjeta
                           f.cbDestinoVisita.Text = "Perez, Juan"
                           f.txtEmpresaVisita.Text = "Acme"
                           Clic(f, "btnGrabar_Click")
                       End Sub
            Dim vistos = Dialogos(Sub()
                                      f.Show()
                                      alta("30111222", "501")
                                      ' The second registration repeats the document and the name,
                                      ' and it is refused with the duplicate message.
                                      alta("30111222", "502")
                                      Clic(f, "btnCancelar_Click")
                                      Elegir(f.lvPersonas, "30111222", 1)
                                      Clic(f, "lvPersonas_SelectedIndexChanged")
                                      ' Loading the visitor shows the profile taken from the
                                      ' settings and the card entered.
                                      Assert.Equal({"Lopez", "Perez, Juan", "Acme", "501", "Visitas"}, {f.txtApellido.Text, f.cbDestinoVisita.Text, f.txtEmpresaVisita.Text, f.txtIDEnroll.Text, f.cbPerfilesAccesos.Text})
                                      Clic(f, "btnEntradaM_Click")
                                      Clic(f, "btnSalidaM_Click")
                                  End Sub)
            Assert.Equal({"Dato duplicado: El nombre y apellido que intenta dar de alta ya existe", "Entrada manual: Se inserto la entrada con exito ", "Salida manual: Se inserto con exito la salida manuál  "}, vistos)
        End Using
        ' The visitor gets id 2, type 2, the visited employee's id 1 as destination, card 501 as
        ' number and profile 1.
        Assert.Equal("2|30111222|Lopez|2|1|Acme|501|1", Filas(base, "idpersona, per_legajo, per_apellido, per_tipo_persona, per_destino, per_empresa_visita, per_numero, per_idperfil", "personas where per_tipo_persona = 2"))
        ' Saving the visitor queued one card command for each panel of its profile, so panels 1
        ' and 2 each get one.
        Assert.Equal("1|1500501A0;2|2500501AB", Filas(base, "cmd_idreloj, cmd_comando", "comandos"))
        ' The manual entry and exit are recorded as events 42 and 43 on card 501 for person 2,
        ' both with panel -2.
        Assert.Equal("501|42|2|-2;501|43|2|-2", Filas(base, "fichada_numero, fichada_evento, fichada_idpersona, fichada_idreloj", "fichadas"))
    End Sub

    ' With mail to the visited person on, saving a visitor and its manual entry each mail the
    ' visited employee, with SSL as the settings say: a server without TLS takes the mails with
    ' SSL off, and with it on none goes out and the error is shown.
    <Fact>
    Public Sub MailAlVisitadoConElSSLDeLaConfiguracion()
        ' Servidores provides the SMTP port the settings point at, and Correos returns the mails
        ' it received.
        Using s As New EnviosTests.Servidores
            Dim base As String = NuevaBase("t46_visitas_mail")
            Ejecutar(base, "insert into personas (per_apellido, per_nombre, per_numero, per_legajo, per_tipo_persona, per_agrupacion1, per_mail) values ('Perez', 'Juan', 15, '100', 0, -1, 'juan@empresa.example');" &
                     "update cfgaccesos set acc_mail_visitado = true, acc_smtp_url = '127.0.0.1', acc_smtp_pto = " & s.Smtp & ", acc_smtp_rte = 'accesos@empresa.example', acc_smtp_ssl = false")
            Preparar(base)
            Using f As New FormAccesosGestionVisitas
                Dim visita = Sub(apellido As String, documento As String)
                                 Clic(f, "btnNuevo_Click")
                                 f.txtLegajo.Text = documento
                                 f.txtApellido.Text = apellido
                                 f.txtNombre.Text = "Maria"
                                 ' The card is the document from its sixth character on:
                                 ' "30111222" gives "222".
                                 f.txtIDEnroll.Text = documento.Substring(5)
                                 f.cbDestinoVisita.Text = "Perez, Juan"
                                 Clic(f, "btnGrabar_Click")
                                 ' Both the save and the manual entry try to mail the visited
                                 ' person, which makes two messages for each visitor.
                                 Clic(f, "btnEntradaM_Click")
                             End Sub
                Dim vistos = Dialogos(Sub()
                                          f.Show()
                                          visita("Lopez", "30111222")
                                          ' SSL is turned on in memory for the second visitor
                                          ' only. The server has no TLS, so both of that visitor's
                                          ' mails fail.
                                          General.oAccesosCFG.SMTPssl = True
                                          visita("Diaz", "30333444")
                                      End Sub)
                Assert.Equal(2, vistos.Where(Function(v) v = "Gestion de Visitas: Se ha enviado un cooreo al visitado con exito").Count)
                Assert.Equal(2, vistos.Where(Function(v) v.StartsWith("Gestion de visitas: Error al enviar mail al visitado.")).Count)
            End Using
            ' Both mails received are to the visited person and name the first visitor, and
            ' nothing else was delivered.
            Assert.Equal(2, s.Correos().Where(Function(c) c.Contains("To: juan@empresa.example") And c.Contains("Visitante = Lopez, Maria")).Count)
            Assert.Equal(2, s.Correos().Length)
        End Using
    End Sub

    ' Deleting checked visitors takes each one's card off the panels of its own profile, with the
    ' panel command itself; deleting the one shown takes its fingerprints too. The one shown counts
    ' its ZK fingerprints; a manual exit of checked visitors records each one's own card.
    <Fact>
    Public Sub BorrarVisitasQuitaSusTarjetasDeLosPaneles()
        Dim base As String = NuevaBase("acc_visitas_baja")
        ' Profile 1 reaches panel 1 and profile 2 reaches panel 2. The fourth visitor has profile
        ' 3, which has no panels, and holds one row in each fingerprint table.
        Ejecutar(base, Relojes & "insert into accesosperfiles (per_descripcion) values ('Visitas'), ('Proveedores');" &
                 "insert into accesosrelperfilregistradoreshorarios values (1, 1, -1, -1), (2, 2, -1, -1);" &
                 "insert into personas (per_apellido, per_nombre, per_numero, per_legajo, per_tipo_persona, per_agrupacion1, per_idperfil) values " &
                 "('Lopez', 'Maria', 501, '30111222', 2, -1, 1), ('Diaz', 'Pedro', 502, '30333444', 2, -1, 2), ('Sosa', 'Eva', 503, '30555666', 2, -1, 1), ('Ruiz', 'Luis', 504, '30777888', 2, -1, 3);" &
                 "insert into huellas values (4, '1', 'plantilla', 9); insert into huellasfc values (4, '2', 'plantilla')")
        Preparar(base)
        Using f As New FormAccesosGestionVisitas
            Dialogos(Sub()
                         f.Show()
                         ' The fourth visitor is focused and selected, so it is the one shown and
                         ' the one deleted with its fingerprints. With no panels in its profile,
                         ' it queues no command.
                         Elegir(f.lvPersonas, "Ruiz", 2)
                         f.lvPersonas.FocusedItem.Selected = True
                         Assert.Equal("Cantidad de huellas: 1", f.lblHuellas.Text)
                         Clic(f, "btnBorrar_Click")
                     End Sub)
            Assert.Equal(0L, Ejecutar(base, "select count(*) from huellas"))
            ' The second round shows the third visitor and checks the other two that are left.
            ' Exit and deletion then apply only to the checked ones.
            Dim vistos = Dialogos(Sub()
                                      f.Show()
                                      Elegir(f.lvPersonas, "Sosa", 2)
                                      Clic(f, "lvPersonas_SelectedIndexChanged")
                                      For Each i As ListViewItem In f.lvPersonas.Items
                                          i.Checked = i.SubItems(2).Text <> "Sosa"
                                      Next
                                      Clic(f, "btnSalidaM_Click")
                                      Clic(f, "btnBorrar_Click")
                                  End Sub, DialogResult.Yes)
            ' The two checked visitors are deleted. The shown visitor stays, as the remaining row
            ' confirms.
            Assert.Equal("Baja de personas: Se han eliminado 2 personas.", vistos.Last())
        End Using
        Assert.Equal("3|Sosa", Filas(base, "idpersona, per_apellido", "personas"))
        ' The rows are ordered by the table's first column, not by card, so the second visitor's
        ' exit on 502 comes before 501. Each exit is recorded with the visitor's own card and id.
        Assert.Equal("502|43|2;501|43|1", Filas(base, "fichada_numero, fichada_evento, fichada_idpersona", "fichadas"))
        ' Each deleted visitor's card command goes only to the panel of its own profile: 502 to
        ' panel 2 and 501 to panel 1.
        Assert.Equal("2|2400502;1|1400501", Filas(base, "cmd_idreloj, cmd_comando", "comandos"))
    End Sub

    ' Operations on the checked access panels queue their commands for the agent: date and time,
    ' and the reset, which clears what was pending and reloads the panel whole.
    <Fact>
    Public Sub OperacionesEncolanLosComandosDeLosPaneles()
        Dim base As String = NuevaBase("acc_operaciones")
        ' Both people have profile 1, but the second has number 0. A command for panel 1 is
        ' already pending.
        Ejecutar(base, Relojes & Horarios & "insert into personas (per_apellido, per_nombre, per_numero, per_agrupacion1, per_idperfil) values ('Perez', 'Juan', 15, -1, 1), ('Gomez', 'Ana', 0, -1, 1);" &
                 "insert into accesosrelperfilregistradoreshorarios values (1, 1, 1, 2);" &
                 "insert into comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (1, '16', 'Estado Inhailitado')")
        Preparar(base)
        Using f As New FormAccesosOperaciones
            f.Show()
            Assert.Equal("1,Puerta 1;2,Puerta 2", Lista(f.lvRegistradores))
            ' Only panel 2 is checked, so the date and time command goes to it alone.
            f.lvRegistradores.Items(1).Checked = True
            Clic(f, "btnFechaHora_Click")
            Assert.Equal("cmd FECHAyHORA 21", Lista(f.lvEstado))
            ' lblNinguno clears every check, so the reset reaches panel 1 only.
            Clic(f, "lblNinguno_Click")
            f.lvRegistradores.Items(0).Checked = True
            Clic(f, "btnReset_Click")
            ' The reset queues, in order, the enabled state, the reset itself, date and time, the
            ' profiles, the cards and the final state. Only one card is queued, because the person
            ' with number 0 gets none.
            Assert.Equal("cmd HABILITADO 13;cmd RESET 1C;cmd FECHA-HORA 11;cmd ALTA Perfiles 1P02A0800123010111110B1300180010111110;cmd ALTA tarjeta 1500015AB;cmd ESTADO 13", Lista(f.lvEstado))
        End Using
        ' The command pending before the reset on panel 1 is gone. Panel 2's date command comes
        ' first because it was queued first.
        Assert.Equal("2|21|Fecha Hora;1|13|Estado Habilitado;1|1C|Reset Registrador;1|11|Fecha y Hora;1|1P02A0800123010111110B1300180010111110|Alta Perfiles;1|1500015AB|Alta tarjeta;1|13|Estado Hailitado",
                     Filas(base, "cmd_idreloj, cmd_comando, cmd_descripcion", "comandos"))
        ' The reset is audited with the panels it reached.
        Assert.Equal("RESET|Centrales: Puerta 1;", Filas(base, "aud_operacion, aud_despues", "auditoria where aud_operacion = 'RESET'"))
    End Sub

    ' The events report: Generar copies the events of the dates, with their person, group,
    ' visited person and panel, and the panels' technical alarms into rptacceventos of
    ' reportes.mdb, then opens the report on it.
    <Fact>
    Public Sub ReporteDeEventos()
        Dim base As String = NuevaBase("acc_reporte")
        ' Two events and the alarm are dated today, and one event is dated 2020. The 2020 event is
        ' missing from the report rows, so it falls outside the report's dates.
        Dim hoy As String = Format(Now, "yyyyMMdd")
        Ejecutar(base, Relojes & "insert into agrupacion1 (agrup1_descripcion) values ('Ventas');" &
                 "insert into personas (per_apellido, per_nombre, per_numero, per_tipo_persona, per_agrupacion1, per_empresa_visita) values ('Perez', 'Juan', 15, 0, 1, ''), ('Gomez', 'Ana', 16, 2, -1, 'Acme');" &
                 "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_evento, fichada_idpersona, fichada_idreloj, fichada_visitado, fichada_registrador) values " &
                 "('" & hoy & "', 480, '15', '11', 1, 1, null, '1'), ('" & hoy & "', 490, '16', '12', 2, 2, 1, '2'), ('20200101', 495, '15', '11', 1, 1, null, '1');" &
                 "insert into alertastecnicos values ('" & hoy & "', '10:15:00', 1, '30', '')")
        Preparar(base)
        Dim visor As String = ""
        ' The timer watches for the report form, keeps its caption and selection formula, then
        ' closes it.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   For Each r In Application.OpenForms.OfType(Of FormRptAccesosEventos)().ToList()
                                       visor = r.Text & ": " & r.CrystalReportViewer1.SelectionFormula
                                       r.Close()
                                   Next
                               End Sub
        reloj.Start()
        Using f As New FormAccesosReportes
            f.Show()
            ' Generating the report must show no message box.
            Assert.Empty(Dialogos(Sub() Clic(f, "btnReporte_Click")))
        End Using
        reloj.Stop()
        Assert.Equal("Reporte de Eventos:  {rptacceventos.idpersona} >= 0", visor)
        Dim filas = FilasReportes("select idpersona, apynom, agrupacion1, fecha, evento, hora, empresavisita, visitado, registrador, idfichada from rptacceventos")
        ' 480 and 490 minutes show as 08:00 and 08:10. The card "15" is padded to eight digits,
        ' and the visited id 1 is shown as the employee's name. The alarm row has idpersona 0 and
        ' its time cut to minutes.
        Assert.Equal({"1|Perez, Juan|Ventas|" & hoy & "|E-Habilitada|08:00|||Puerta 1|00000015", "2|Gomez, Ana||" & hoy & "|E-Inhabilitada|08:10|Acme|Perez, Juan|Puerta 2|00000016",
                      "-1|||||||||", "0|||" & hoy & "|AT-Sin Comunicacion|10:15|||Puerta 1|0"}, filas)
    End Sub

End Class
