Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The people screens through the program's own forms and routines, each on a database of its own:
' the people ABM and import, the groups, the people sync from a file and the camera scanner. Run
' under xvfb-run.
Public Class PersonasTests

    ''' <summary>The program after its start and login, in the edition opened behind the licence check.</summary>
    Private Shared Sub Preparar(base As String, producto As String)
        ' Login comes first and the edition is assigned after it, so the value passed here is the
        ' one in force when the forms below are created and read sPRODUCTO.
        Ingresar(base)
        General.sPRODUCTO = producto
    End Sub

    ''' <summary>
    ''' Runs a private event handler by name through reflection, with the form as sender and
    ''' EventArgs.Empty, so it runs at once on this thread without a real click. A misspelt name
    ''' makes GetMethod return Nothing and the Invoke fail. An exception inside the handler comes
    ''' out wrapped in TargetInvocationException, which ListadoCsvSinNombreDeLaAgrupacion1 unwraps.
    ''' </summary>
    Private Shared Sub Clic(f As Form, metodo As String)
        f.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' fila is a zero-based row in the list's current display order. Focus is set before selection,
    ''' and the message pump runs afterwards. This lets the ListView's selection events reach the
    ''' form before the next handler reads the selected row.
    ''' </summary>
    Private Shared Sub Elegir(lista As ListView, fila As Integer)
        lista.Items(fila).Focused = True
        lista.Items(fila).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>Answers the next file dialog that opens with the file, as a user picking it, once its Open button can be clicked.</summary>
    Private Shared Sub ElegirArchivo(ruta As String)
        ' A WinForms timer is used because the file dialog is modal: the click that opens it does
        ' not return until it closes. The timer's ticks still run inside the dialog's own message
        ' loop. For that reason this must be called before the click that opens the dialog.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                ' Until a form whose type name ends in DialogForm is open, and its accept button
                ' can be selected, the tick returns and tries again 100 ms later.
                Dim dialogo As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(d) d.GetType().FullName.EndsWith("DialogForm"))
                If dialogo Is Nothing OrElse Not CType(dialogo.AcceptButton, Control).CanSelect Then Return
                ' The timer is disposed before answering, so one call answers exactly one dialog.
                ' A later dialog is then left for another ElegirArchivo call.
                reloj.Dispose()
                ' The path goes into the first ComboBox with DropDown style, the editable name
                ' box. First throws if the dialog has no such box.
                dialogo.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ruta
                dialogo.AcceptButton.PerformClick()
            End Sub
        reloj.Start()
    End Sub

    ''' <summary>The form's default instance, the one that the program's own code reaches.</summary>
    Private Shared Function Instancia(Of T As Form)() As T
        ' My.MyProject and its Forms property are not public outside the program's assembly, so
        ' both are reached by reflection. The property named after T then returns the default
        ' instance that My.Forms keeps for that form type.
        Dim proyecto As Type = GetType(formPersonas).Assembly.GetType("WindowsApplication1.My.MyProject")
        Dim formularios As Object = proyecto.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(formularios.GetType().GetProperty(GetType(T).Name).GetValue(formularios), T)
    End Function

    Private Shared Function Filas(base As String) As String
        ' Each person becomes one '|'-joined piece, and the pieces are joined with ';' in legajo
        ' order. Only per_numero is coalesced. A null in any other column makes that person's
        ' whole piece null, because PostgreSQL's || yields null on null, and string_agg then skips
        ' it. Example from AbmDePersonas: "1|Perez|Juan
        ' Carlos|15|1234|<today>||2|1|1|1|<date>1830".
        Return CStr(Ejecutar(base, "select string_agg(per_legajo || '|' || per_apellido || '|' || per_nombre || '|' || coalesce(per_numero::text, '') || '|' || per_tarjeta || '|' || per_fecha_alta || '|' || per_fecha_baja || '|' || per_agrupacion1 || '|' || per_horario || '|' || per_categoria || '|' || per_idperfil || '|' || per_vencimiento1, ';' order by per_legajo) from personas"))
    End Function

    ''' <summary>A new database with the group, schedule and category that a person needs.</summary>
    Private Shared Function BaseConUnGrupo(nombre As String) As String
        ' Each insert is the first row of its table in a fresh database. The callers rely on that:
        ' their people refer to the group, schedule and category as 1.
        Dim base As String = NuevaBase(nombre)
        Ejecutar(base, "insert into agrupacion1 (agrup1_codigo, agrup1_descripcion) values ('V', 'Ventas');" &
                 "insert into categorias (cat_descripcion) values ('Mensual');" &
                 "insert into horarios (hor_codigo, hor_descripcion, hor_tipo) values ('M', 'Manana', '1')")
        Return base
    End Function

    ' Adds, finds, edits and deletes people with their grouping, schedule, category, access
    ' profile, card and expiry; a repeated legajo and an empty surname are refused; the cards of
    ' the profile's clock are queued as commands.
    <Fact>
    Public Sub AbmDePersonas()
        ' Two groups let the edit move a person from Ventas (1) to Administracion (2). The profile
        ' Planta is linked to the single clock Puerta, so card changes of people with that profile
        ' turn into rows of comandos.
        Dim base As String = NuevaBase("per_abm")
        Ejecutar(base, "insert into agrupacion1 (agrup1_codigo, agrup1_descripcion) values ('V', 'Ventas'), ('A', 'Administracion');" &
                 "insert into categorias (cat_descripcion) values ('Mensual');" &
                 "insert into horarios (hor_codigo, hor_descripcion, hor_tipo) values ('M', 'Manana', '1');" &
                 "insert into accesosperfiles (per_descripcion) values ('Planta');" &
                 "insert into registradores (rel_descripcion, rel_numero, rel_modelo, rel_clave, rel_activo, rel_eslector, rel_controlasistencia, rel_tipoacceso, rel_tiempoapertura, rel_modotarjeta) values ('Puerta', '01', '5', '0', true, false, false, 'E', 5, '5');" &
                 "insert into accesosrelperfilregistradoreshorarios (idperfil, idreloj, idhorario1, idhorario2) values (1, 1, -1, -1)")
        Preparar(base, General.pAsisChekinXXI)
        Dim vence As Date = Today.AddDays(30)
        Dim encontrados As String = ""
        Dim f As New formPersonas
        ' Each call starts a new record with btnNuevo, fills every field and saves. The expiry
        ' date and the typed time "18:30" are stored together. For a date 30 days ahead, the
        ' stored per_vencimiento1 is that date as yyyyMMdd followed by "1830", as the final row
        ' shows.
        Dim alta = Sub(legajo As String, apellido As String, nombre As String, enroll As String, tarjeta As String, grupo As String)
                       Clic(f, "btnNuevo_Click")
                       f.txtLegajo.Text = legajo
                       f.txtApellido.Text = apellido
                       f.txtNombre.Text = nombre
                       f.txtIDEnroll.Text = enroll
                       f.txtTarjeta.Text = tarjeta
                       f.cbAgrupacion1.Text = grupo
                       f.cbHorario.Text = "Manana"
                       f.cbCategoria.Text = "Mensual"
                       f.cbPerfilesAccesos.Text = "Planta"
                       f.dtiFechaAlta.Value = Today
                       f.dtiVencimiento1.Value = vence
                       f.txtVencimiento1.Text = "18:30"
                       Clic(f, "btnGrabar_Click")
                   End Sub
        ' All steps run inside Dialogos so every message box is answered and recorded in order.
        ' The four expected messages come from the repeated legajo 1 in the third alta, the empty
        ' surname in the fourth, and the delete confirmation with its success message.
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  alta("1", "Perez", "Juan", "15", "1234", "Ventas")
                                  alta("2", "Gomez", "Ana", "16", "0", "Administracion")
                                  alta("1", "Lopez", "Luis", "17", "0", "Ventas")
                                  ' This button is clicked after each refused save, before the
                                  ' next alta opens its own new record.
                                  Clic(f, "ToolStripButton5_Click")
                                  alta("3", "", "Luis", "17", "0", "Ventas")
                                  Clic(f, "ToolStripButton5_Click")
                                  ' Searching surnames for "ome" lists only Gomez. SubItems(2) is
                                  ' the surname column, so encontrados ends as "Gomez".
                                  f.cbBuscarPor.Text = "Apellido"
                                  f.txtBuscar.Text = "ome"
                                  Clic(f, "btnBuscar_Click_1")
                                  For Each fila As ListViewItem In f.lvPersonas.Items
                                      encontrados &= fila.SubItems(2).Text
                                  Next
                                  ' An empty search lists everyone again. The later steps show the
                                  ' display order: row 1 is Perez (legajo 1), whose name and group
                                  ' are edited, and row 0 is Gomez (legajo 2), who is deleted.
                                  f.txtBuscar.Text = ""
                                  Clic(f, "btnBuscar_Click_1")
                                  Elegir(f.lvPersonas, 1)
                                  Clic(f, "EditarPersonaToolStripMenuItem_Click")
                                  f.txtNombre.Text = "Juan Carlos"
                                  f.cbAgrupacion1.Text = "Administracion"
                                  Clic(f, "btnGrabar_Click")
                                  Elegir(f.lvPersonas, 0)
                                  Clic(f, "ToolStripButton3_Click")
                              End Sub)
        f.Close()

        Assert.Equal("Gomez", encontrados)
        Assert.Equal({"Dato duplicado: El legajo que intenta dar de alta ya existe",
                      "Edicion de persona: No puede dejar vacio el campo apellido",
                      "Confirmacion de borrado: Realmente desea borrar a la persona Gomez, Ana (Legajo: 2)",
                      "Baja exitosa: Se ha borrado correctamente a la persona"}, vistos)
        ' The surviving row is Perez with the edited name and group 2. Gomez is gone, and the
        ' refused third and fourth altas left no rows.
        Assert.Equal("1|Perez|Juan Carlos|15|1234|" & Today.ToString("yyyyMMdd") & "||2|1|1|1|" & vence.ToString("yyyyMMdd") & "1830", Filas(base))
        ' Ordered by idcomando: the two saved people each queued an add, and the deletion queued
        ' one removal. The edit of Perez queued nothing.
        Assert.Equal("0150001500|Alta tarjeta;0150001600|Alta tarjeta;01400016|Baja tarjeta",
                     Ejecutar(base, "select string_agg(cmd_comando || '|' || cmd_descripcion, ';' order by idcomando) from comandos"))
    End Sub

    ' Adds groups to each of the three groupings, refuses a repeated code, edits and deletes one,
    ' imports groups from a file.
    <Fact>
    Public Sub GruposDeLasTresAgrupaciones()
        Dim base As String = NuevaBase("per_grupos")
        ' The edition is set to pAsisXXI here. The later steps work on all three groupings from
        ' this one screen.
        Preparar(base, General.pAsisXXI)
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "per_sectores.txt")
        File.WriteAllLines(archivo, {"D1;Deposito", "D2;Planta"})
        Dim f As New formGrupos
        ' The grouping is chosen before Nuevo. The per-table assertions show that each save lands
        ' in the table of the grouping selected at that moment.
        Dim grupo = Sub(agrupacion As String, codigo As String, descripcion As String)
                        f.cbAgrupaciones.Text = agrupacion
                        Clic(f, "btnNuevo_Click")
                        f.txtCodigo.Text = codigo
                        f.txtDescripcion.Text = descripcion
                        Clic(f, "btnGrabar_Click_1")
                    End Sub
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  grupo("AGRUPACION1", "V", "Ventas")
                                  grupo("AGRUPACION1", "A", "Administracion")
                                  ' Code V already exists in AGRUPACION1, so this save is refused
                                  ' with the "ya existe" message. Cancel then leaves the edit
                                  ' before the next grouping.
                                  grupo("AGRUPACION1", "V", "Otra")
                                  Clic(f, "btnCancelar_Click_1")
                                  grupo("AGRUPACION2", "N", "Norte")
                                  grupo("AGRUPACION3", "T", "Tarde")
                                  f.cbAgrupaciones.Text = "AGRUPACION1"
                                  Clic(f, "btnBuscar_Click")
                                  ' After the search, row 0 is Administracion, which is edited,
                                  ' and row 1 is Ventas, which is deleted. The confirmation naming
                                  ' Ventas shows this.
                                  Elegir(f.lvGrupos, 0)
                                  Clic(f, "EditarGrupoToolStripMenuItem_Click")
                                  f.txtDescripcion.Text = "Administracion General"
                                  Clic(f, "btnGrabar_Click_1")
                                  Elegir(f.lvGrupos, 1)
                                  Clic(f, "btnBorrar_Click_1")
                                  ' The answer to the file dialog has to be armed before
                                  ' btnImportar opens it.
                                  ElegirArchivo(archivo)
                                  Clic(f, "btnImportar_Click")
                              End Sub, DialogResult.Yes)
        f.Close()

        Assert.Contains("Error en alta de gruopo: El codigo de grupo que intenta ingresar ya existe", vistos)
        Assert.Contains("Baja de grupo: Esta seguro que quiere eliminar el grupo Ventas", vistos)
        Assert.Contains("Fin de la importacion: Se importaron 2 registros", vistos)
        ' In id order, Ventas (V) is gone and Administracion (A) keeps its row with the new
        ' description. The two imported groups follow as new rows, so the import created them
        ' rather than matching existing codes.
        Assert.Equal("A|Administracion General;D1|Deposito;D2|Planta", Ejecutar(base, "select string_agg(agrup1_codigo || '|' || agrup1_descripcion, ';' order by idagrupacion1) from agrupacion1"))
        Assert.Equal("N|Norte", Ejecutar(base, "select string_agg(agrup2_codigo || '|' || agrup2_descripcion, ';') from agrupacion2"))
        Assert.Equal("T|Tarde", Ejecutar(base, "select string_agg(agrup3_codigo || '|' || agrup3_descripcion, ';') from agrupacion3"))
    End Sub

    ' The toolbar search boxes show at their designed width (Mono lays them out 0 pixels wide); a
    ' name typed into the groups screen's box and searched lists only its group.
    <Fact>
    Public Sub CajasDeBusquedaConSuAncho()
        Dim base As String = NuevaBase("per_cajas_busqueda")
        Ejecutar(base, "insert into agrupacion1 (agrup1_codigo, agrup1_descripcion) values ('V', 'Ventas'), ('A', 'Administracion')")
        Preparar(base, General.pAsisChekinXXI)
        Dim f As New formGrupos
        ' Each box's form is created here. The boxes are listed in the order of the widths
        ' expected at the end.
        Dim cajas As ToolStripTextBox() = {New formPersonas().txtBuscar, f.txtDato, New formRegistraciones().txtBuscar, New FormAccesosAccesos().txtBuscar,
                                           New FormAccesosHorarios().txtBuscar, New FormAccesosNotificaciones().txtBuscar, New FormAccesosPerfiles().txtBuscar}
        Dialogos(Sub()
                     For Each caja In cajas
                         ' Each box's owning ToolStrip leads back to its form, which is shown so
                         ' the boxes get laid out before their widths are read.
                         caja.Owner.FindForm().Show()
                     Next
                     Application.DoEvents()
                     f.cbBuscar.Text = "Descripcion"
                     f.txtDato.Text = "Vent"
                     Clic(f, "btnBuscar_Click")
                 End Sub)
        ' The expected widths are paired by position with the cajas array: people, groups,
        ' registrations, accesses, schedules, notifications, profiles.
        Assert.Equal({120, 132, 132, 100, 132, 100, 132}, cajas.Select(Function(c) c.TextBox.Width))
        Assert.Equal({"Ventas"}, f.lvGrupos.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
    End Sub

    ' The people list exported to CSV while the first grouping has no name in the settings.
    <Fact>
    Public Sub ListadoCsvSinNombreDeLaAgrupacion1()
        Dim base As String = BaseConUnGrupo("t46_per_csv")
        ' The person uses the ids of BaseConUnGrupo's rows. The empty agrupacion1 name in
        ' cfggeneral is what the listing has to cope with.
        Ejecutar(base, "update cfggeneral set agrupacion1 = '';" &
                 "insert into personas (per_legajo, per_apellido, per_nombre, per_agrupacion1, per_horario, per_categoria, per_fecha_alta, per_fecha_baja) values ('1', 'Perez', 'Juan', 1, 1, 1, '20250301', '')")
        Preparar(base, General.pAsisChekinXXI)
        Dim f As New formPersonas
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  ' No program here opens .csv files, so opening the written file fails.
                                  Assert.IsType(Of System.ComponentModel.Win32Exception)(Assert.Throws(Of TargetInvocationException)(Sub() Clic(f, "btnListadoCSV_Click")).InnerException)
                              End Sub)
        f.Close()
        Assert.Empty(vistos)
        ' The program writes personas.csv beside itself. The last line is the only person: the
        ' stored date 20250301 appears as 01/03/2025, and group 1 appears by its description
        ' Ventas.
        Dim lineas = File.ReadAllLines(WindowsApplication1.My.MyProject.Application.Info.DirectoryPath & "\personas.csv")
        Assert.Equal("1;Perez;Juan;1;;;;Ventas;;;Manana;Mensual;;;;;01/03/2025;;;;;;;;;;", lineas.Last())
    End Sub

    ' People imported from a file are listed with the others: active and employees.
    <Fact>
    Public Sub ImportacionDePersonas()
        Dim base As String = BaseConUnGrupo("per_importar")
        Preparar(base, General.pAsisXXI)
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "per_personas.txt")
        ' Each line has twelve ';' fields. The second line has an empty name and a two-word
        ' surname field "Sosa Marta".
        File.WriteAllLines(archivo, {"0010;21;Ruiz;Mensual;V;N;M;Pedro;False;01/02/2025;N;555", "0011;22;Sosa Marta;Mensual;V;S;M;;True;03/02/2025;N;0"})
        Dim f As New formPersonas
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  ElegirArchivo(archivo)
                                  Clic(f, "btnImportar_Click")
                                  Clic(f, "btnBuscar_Click_1")
                              End Sub)
        ' Columns 1, 2, 3 and 7 are legajo, surname, name and start date. The expected text shows
        ' "Sosa Marta" listed as surname Sosa and name Marta, with dates in dd/MM/yyyy.
        Dim lista As String = String.Join(";", f.lvPersonas.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(7).Text))
        f.Close()

        Assert.Equal({"Fin de la importacion: Se importaron 2 registros"}, vistos)
        Assert.Equal("0010|Ruiz|Pedro|01/02/2025;0011|Sosa|Marta|03/02/2025", lista)
    End Sub

    ' A photo chosen for a person is saved in the photos folder as <id>.jpg and shown when the
    ' person is opened again.
    <Fact>
    Public Sub FotoDeLaPersona()
        Dim base As String = NuevaBase("per_foto")
        Ejecutar(base, "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_tarjeta, per_agrupacion1, per_horario, per_categoria, per_idperfil, per_fecha_alta, per_fecha_baja) values ('1', 'Perez', 'Juan', 15, 0, -1, -1, -1, -1, '20250101', '')")
        Preparar(base, General.pAsisXXI)
        ' The photo file is named after the person's id, 1, inside dirFotos. A leftover file from
        ' an earlier run is deleted first so it cannot satisfy the existence check.
        Dim foto As String = Path.Combine(General.oSistemaCFG.dirFotos, "1.jpg")
        Directory.CreateDirectory(General.oSistemaCFG.dirFotos)
        File.Delete(foto)
        Dim elegida As String = Path.Combine(Path.GetTempPath(), "per_foto.jpg")
        ' The unusual 30x40 size lets the final size comparison prove that the reopened form shows
        ' this very picture.
        Using imagen As New Drawing.Bitmap(30, 40)
            imagen.Save(elegida, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        ' Runs the action and waits until the picture box has loaded the image it was given.
        Dim cargar = Sub(f As formPersonas, accion As Action)
                         Dim listo As Boolean = False
                         ' The handler is attached before the action, so a load that finishes
                         ' during the action is not missed. Each call adds another handler to the
                         ' same picture box, but each one only sets its own flag.
                         AddHandler f.pbCamara.LoadCompleted, Sub() listo = True
                         accion()
                         ' The wait is bounded to ten seconds. On timeout it returns quietly, and
                         ' the later assertions report the failure.
                         Dim hasta As Date = Now.AddSeconds(10)
                         While Not listo AndAlso Now < hasta
                             Application.DoEvents()
                         End While
                     End Sub
        Dim abrir = Function() As formPersonas
                        Dim f As New formPersonas
                        f.Show()
                        Application.DoEvents()
                        Clic(f, "btnBuscar_Click_1")
                        ' Selecting the only person makes the form load that person's picture,
                        ' which is why the selection is waited on.
                        cargar(f, Sub() Elegir(f.lvPersonas, 0))
                        Return f
                    End Function
        Dialogos(Sub()
                     Dim f As formPersonas = abrir()
                     Clic(f, "EditarPersonaToolStripMenuItem_Click")
                     ElegirArchivo(elegida)
                     ' Clicking the picture box opens the file dialog, answered by the
                     ' ElegirArchivo armed just before. The wait then covers the chosen picture's
                     ' load.
                     cargar(f, Sub() Clic(f, "pbCamara_Click"))
                     Clic(f, "btnGrabar_Click")
                     f.Close()
                 End Sub)
        Assert.True(File.Exists(foto))
        ' A second, fresh form reloads the person from the database and the photos folder, not
        ' from the first form's state.
        Dim otra As formPersonas = abrir()
        Assert.Equal(New Drawing.Size(30, 40), otra.pbCamara.Image.Size)
        otra.Close()
    End Sub

    ' The sync screen runs the sync pass over a file: adds, a change and a removal are applied;
    ' an unknown operation, a short line and an empty surname are discarded and logged; the file
    ' is kept aside and the time of the sync saved.
    <Fact>
    Public Sub SincronizacionDesdeArchivo()
        Dim base As String = NuevaBase("per_sincro")
        Ejecutar(base, "insert into agrupacion1 (agrup1_codigo, agrup1_descripcion) values ('V', 'Ventas'), ('A', 'Administracion');" &
                 "insert into categorias (cat_descripcion) values ('Mensual');" &
                 "insert into horarios (hor_codigo, hor_descripcion, hor_tipo) values ('M', 'Manana', '1');" &
                 "insert into accesosperfiles (per_descripcion) values ('Planta');" &
                 "insert into estaciones (est_descripcion) values ('Central');" &
                 "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_tarjeta, per_agrupacion1, per_horario, per_categoria, per_idperfil, per_fecha_alta, per_fecha_baja, per_vencimiento1) values " &
                 "('0008', 'Diaz', 'Eva', 8, 0, 1, 1, 1, 1, '20200101', '', ''), ('0009', 'Viejo', 'Borrar', 9, 0, 1, 1, 1, 1, '20200101', '', '')")
        Preparar(base, General.pAsisXXI)
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "per_sincro_" & Guid.NewGuid().ToString("N") & ".txt")
        ' Worked through the code: the A lines add legajos 1 and 2, padded to four digits as
        ' "0001" and "0002". M changes 0008 to Eva Maria in Administracion with no start date. B
        ' removes 0009. X, the short line (record 6) and the empty surname are discarded. The
        ' schedule matches both "Manana" and the code "M", as both added people get schedule 1.
        File.WriteAllLines(archivo, {
            "A;1;11;Perez;Juan;Mensual;Ventas;S;Manana;N;01/03/2025;N;1234;;Planta;31/12/2026",
            "A;2;12;Gomez;Ana;Mensual;Administracion;N;M;N;02/03/2025;N;;;Planta;",
            "M;8;8;Diaz;Eva Maria;Mensual;Administracion;N;Manana;N;;N;;;Planta;",
            "B;9;;;;;;;;;;;;;;",
            "X;3;13;Mal;Operacion;Mensual;Ventas;N;Manana;N;;N;;;;",
            "A;4;14;Corta",
            "A;5;15;;SinApellido;Mensual;Ventas;N;Manana;N;;N;;;;"})
        ' The default instance is used so that program code reaching formPersonasSincronizacion
        ' through My.Forms sees these same text boxes.
        Dim f = Instancia(Of formPersonasSincronizacion)()
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                                  f.txtArchivo.Text = archivo
                                  f.txtSincroDigitosLegajo.Text = "4"
                                  ' Saving first stores the file path and the four legajo digits.
                                  ' The cfgsincropersonas assertion later reads that saved path.
                                  Clic(f, "btnGrabar_Click")
                                  Clic(f, "btnSincronizar_Click")
                              End Sub)
        f.Close()

        Assert.Contains("Resultado Sincronizar: Fin de la sincronizacion. Hay registros descartados. Revise el log.", vistos)
        ' Gomez's empty card field is stored as 0. The expiry 31/12/2026 is stored as 20261231.
        Assert.Equal("0001|Perez|Juan|11|1234|20250301||1|1|1|1|20261231;0002|Gomez|Ana|12|0|20250302||2|1|1|1|;0008|Diaz|Eva Maria|8|0|||2|1|1|1|", Filas(base))
        ' The program's logs\ folder, which MONO_IOMAP may match to a LOGS folder already there.
        Dim descartes As String = File.ReadAllText(Directory.GetFiles(Carpeta, "sincro-ultima-error.log", SearchOption.AllDirectories).OrderBy(Function(a) File.GetLastWriteTime(a)).Last())
        Assert.Contains("Error operacion desconocida = X", descartes)
        Assert.Contains("Registro 6 = A;4;14;Corta", descartes)
        Assert.Contains("Apellido vacio, se descarta el registro", descartes)
        ' The source file no longer exists under its own name, and exactly one file named after it
        ' plus a '-' suffix is left beside it.
        Assert.False(File.Exists(archivo))
        Assert.Single(Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(archivo) & "-*"))
        Assert.Equal(archivo & "|" & Today.ToString("yyyyMMdd"), Ejecutar(base, "select archivo || '|' || ultimasincrofecha from cfgsincropersonas"))
    End Sub

    ' A run that finds a backup of its own minute already there: the failed copy is logged, the
    ' source file is kept and the time of the sync is still saved.
    <Fact>
    Public Sub SincronizacionConRespaldoExistente()
        Dim base As String = NuevaBase("t46_sincro_respaldo")
        Preparar(base, General.pAsisXXI)
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "t46_sincro_" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(archivo, {"X;3;13;Mal;Operacion;Mensual;Ventas;N;Manana;N;;N;;;;"})
        ' Backups are made for the current and the next minute in the program's name pattern, so
        ' the copy collides even if the minute turns between this setup and the run.
        For Each minuto As Date In {Now, Now.AddMinutes(1)}
            File.WriteAllText(archivo & "-" & minuto.ToString("yyyy-MM-dd_HH-mm"), "")
        Next
        ' The sync routine is called directly with the path in oCfgSincro, without the sync
        ' screen.
        General.oCfgSincro.sArchivo = archivo
        General.pSincronizarPersonas()

        Assert.True(File.Exists(archivo))
        Assert.Contains("Error de sistema", File.ReadAllText(Directory.GetFiles(Carpeta, "sincro-ultima-error.log", SearchOption.AllDirectories).OrderBy(Function(a) File.GetLastWriteTime(a)).Last()))
        Assert.Equal(Today.ToString("yyyyMMdd"), Ejecutar(base, "select ultimasincrofecha from cfgsincropersonas"))
    End Sub

    ' Syncs on a clock of the profile: a removal takes the card off even with the same id and
    ' profile, and an add on the freed id puts it back; a failed add or update (a repeated legajo
    ' or id) and a removal of an unknown legajo are discards, with no card and no audit.
    <Fact>
    Public Sub SincronizacionConTarjetasDelReloj()
        Dim base As String = NuevaBase("per_sincro_tarjetas")
        Ejecutar(base, "insert into agrupacion1 (agrup1_codigo, agrup1_descripcion) values ('V', 'Ventas');" &
                 "insert into categorias (cat_descripcion) values ('Mensual');" &
                 "insert into horarios (hor_codigo, hor_descripcion, hor_tipo) values ('M', 'Manana', '1');" &
                 "insert into accesosperfiles (per_descripcion) values ('Planta');" &
                 "insert into registradores (rel_descripcion, rel_numero, rel_modelo, rel_clave, rel_activo, rel_eslector, rel_controlasistencia, rel_tipoacceso, rel_tiempoapertura, rel_modotarjeta) values ('Puerta', '01', '5', '0', true, false, false, 'E', 5, '5');" &
                 "insert into accesosrelperfilregistradoreshorarios (idperfil, idreloj, idhorario1, idhorario2) values (1, 1, -1, -1);" &
                 "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_tarjeta, per_agrupacion1, per_horario, per_categoria, per_idperfil, per_fecha_alta, per_fecha_baja, per_vencimiento1) values " &
                 "('0008', 'Diaz', 'Eva', 8, 0, 1, 1, 1, 1, '20200101', '', ''), ('0009', 'Viejo', 'Borrar', 9, 0, 1, 1, 1, 1, '20200101', '', '');" &
                 "update cfgasistencia set asis_digitos_legajo = 4")
        Preparar(base, General.pAsisXXI)
        ' Three runs, each with one discard. Run 1 removes 0009, reuses its id 9 for the new
        ' legajo 0010, and is refused for legajo 0008 repeated with id 22. Run 2 is refused
        ' because it moves 0008 to id 9, now taken. Run 3 removes the unknown legajo 0099.
        For Each lineas As String() In {
            New String() {"B;9;9;Viejo;Borrar;Mensual;Ventas;N;Manana;N;;N;;;Planta;",
             "A;10;9;Nuevo;Borrar;Mensual;Ventas;N;Manana;N;01/03/2025;N;;;Planta;",
             "A;8;22;Otro;Uno;Mensual;Ventas;N;Manana;N;01/03/2025;N;;;Planta;"},
            New String() {"M;8;9;Diaz;Eva;Mensual;Ventas;N;Manana;N;01/01/2020;N;;;Planta;"},
            New String() {"B;99;;;;;;;;;;;;;;"}}
            ' Each run gets a fresh file, because a run moves its file aside.
            General.oCfgSincro.sArchivo = Path.Combine(Path.GetTempPath(), "sincro_" & Guid.NewGuid().ToString("N") & ".txt")
            File.WriteAllLines(General.oCfgSincro.sArchivo, lineas)
            General.pSincronizarPersonas()
            Assert.True(General.oCfgSincro.huboDescartes)
        Next
        ' Only the removal of id 9 and its re-add reach the clock. The expected audit count of 2
        ' matches those same two applied records.
        Assert.Equal("01400009|Baja tarjeta;0150000900|Alta tarjeta", Ejecutar(base, "select string_agg(cmd_comando || '|' || cmd_descripcion, ';' order by idcomando) from comandos"))
        Assert.Equal(2L, Ejecutar(base, "select count(*) from auditoria where aud_funcion = 'Sincro Personas'"))
    End Sub

    ' The camera stand-in has no device, so the scanner says the configured camera is missing; the
    ' blank frames that a started device sends hold no code: the scanner reads nothing from them
    ' and keeps scanning.
    <Fact>
    Public Sub EscanerConLaCamaraDePrueba()
        Dim base As String = NuevaBase("per_escaner")
        Preparar(base, General.pChekinXXI)
        ' The configured camera name is also the name the device below is opened with.
        General.oSistemaCFG.camaraScanner = "USB Camera"
        Dim f As New formCamaraScanner
        Dim vistos = Dialogos(Sub()
                                  f.Show()
                                  Application.DoEvents()
                              End Sub)
        ' Showing the form with this name yields only the missing-camera message and leaves
        ' timerBegin off.
        Assert.Equal({": no se encontro la camara. Verifique."}, vistos)
        Assert.False(f.timerBegin.Enabled)

        Dim camara As New AForge.Video.DirectShow.VideoCaptureDevice("USB Camera")
        Dim cuadro As MethodInfo = GetType(formCamaraScanner).GetMethod("video_nuevoFrame1", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The device's frames are routed to the form's private frame handler through reflection,
        ' as if the form had started the device itself.
        AddHandler camara.NewFrame, Sub(s, e) cuadro.Invoke(f, {s, e})
        GetType(formCamaraScanner).GetField("texto", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, "")
        f.timerBegin.Enabled = True
        ' The 500 ms sleep gives frames time to arrive on the device's own thread. DoEvents runs
        ' anything they posted, and the tick is then run by hand once. Stopping and waiting
        ' ensures no frame handler runs after the form closes.
        camara.Start()
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Clic(f, "timerBegin_Tick")
        camara.SignalToStop()
        camara.WaitForStop()

        ' A shown image proves frames reached the handler. The empty lblDoc and the still enabled
        ' timer show that nothing was read and scanning goes on.
        Assert.NotNull(f.pbScanner.Image)
        Assert.Equal("", f.lblDoc.Text)
        Assert.True(f.timerBegin.Enabled)
        f.Close()
    End Sub

    ' A start date typed key by key (the keyboard's WM_CHAR messages) into a new person's box is
    ' saved as typed, and the box keeps the focus, which the keyboard's next keys go to.
    <Fact>
    Public Sub FechaAltaTecleada()
        Dim base As String = BaseConUnGrupo("per_fecha_alta_tecleada")
        Preparar(base, General.pAsisChekinXXI)
        Dim alta As Date = Today.AddDays(-1)
        Dim f As New formPersonas
        Dim foco As Boolean
        Dialogos(Sub()
                     f.Show()
                     Clic(f, "btnNuevo_Click")
                     f.txtLegajo.Text = "1"
                     f.txtApellido.Text = "Perez"
                     f.txtNombre.Text = "Juan"
                     f.txtIDEnroll.Text = "15"
                     f.cbAgrupacion1.Text = "Ventas"
                     f.cbHorario.Text = "Manana"
                     f.cbCategoria.Text = "Mensual"
                     f.dtiFechaAlta.Focus()
                     ' Each character of the date in dd/MM/yyyy, slashes included, is delivered
                     ' straight to the box's window target as a WM_CHAR message. This bypasses the
                     ' message queue, so each key is handled before the next.
                     For Each tecla As Char In alta.ToString("dd/MM/yyyy")
                         f.dtiFechaAlta.WindowTarget.OnMessage(Message.Create(f.dtiFechaAlta.Handle, &H102, New IntPtr(AscW(tecla)), IntPtr.Zero))
                     Next
                     ' Focus is read before saving, so the value reflects the box after the last
                     ' key and not whatever the save does.
                     foco = f.dtiFechaAlta.Focused
                     Clic(f, "btnGrabar_Click")
                 End Sub)
        f.Close()
        Assert.Equal(alta.ToString("yyyyMMdd"), Ejecutar(base, "select per_fecha_alta from personas"))
        Assert.True(foco)
    End Sub

    ' A person edited with the card box left empty is saved with no card (0).
    <Fact>
    Public Sub TarjetaVaciaAlEditar()
        Dim base As String = BaseConUnGrupo("per_tarjeta_vacia")
        ' The person starts with card 1234, so a stored 0 afterwards can only come from the
        ' emptied box.
        Ejecutar(base, "insert into personas (per_legajo, per_apellido, per_nombre, per_numero, per_tarjeta, per_agrupacion1, per_horario, per_categoria, per_idperfil, per_fecha_alta, per_fecha_baja) values ('1', 'Perez', 'Juan', 15, 1234, 1, 1, 1, -1, '" & Today.ToString("yyyyMMdd") & "', '')")
        Preparar(base, General.pAsisChekinXXI)
        Dim f As New formPersonas
        Dialogos(Sub()
                     f.Show()
                     Application.DoEvents()
                     Clic(f, "btnBuscar_Click_1")
                     Elegir(f.lvPersonas, 0)
                     Clic(f, "EditarPersonaToolStripMenuItem_Click")
                     f.txtTarjeta.Text = ""
                     Clic(f, "btnGrabar_Click")
                 End Sub)
        f.Close()
        Assert.Equal(0L, CLng(Ejecutar(base, "select per_tarjeta from personas")))
    End Sub

    ' Six people uploaded to a ZK (TFT) clock from the people screen all reach the clock's file
    ' and the progress bar ends full.
    <Fact>
    Public Sub SubidaDeSeisPersonasAlReloj()
        Dim base As String = NuevaBase("per_subida_reloj")
        Ejecutar(base, "insert into registradores (rel_numero, rel_descripcion, rel_modelo, rel_ip, rel_tcp, rel_tipo_comunicacion, rel_serie, rel_velocidad, rel_clave, rel_eslector, rel_activo) values ('1', 'Entrada', '2', '127.0.0.4', 4370, 1, 'COM1', '115200', '0', false, true);" &
                 "insert into personas (per_legajo, per_apellido, per_nombre, per_nombre_corto, per_clave_reloj, per_numero, per_tarjeta, per_agrupacion1, per_horario, per_categoria, per_idperfil, per_fecha_alta, per_fecha_baja) select g::text, 'Perez', 'Juan', 'JUAN ' || g, '1234', g, 0, -1, -1, -1, -1, '20250101', '' from generate_series(1, 6) g")
        Directory.CreateDirectory(Path.Combine(Carpeta, "relojes"))
        Directory.CreateDirectory(Path.Combine(Carpeta, "LOGS"))
        ' The upload is checked in Carpeta\relojes\127.0.0.4.txt. It is created empty so only this
        ' upload's "usuario|" lines are counted.
        Dim reloj As String = Path.Combine(Carpeta, "relojes", "127.0.0.4.txt")
        File.WriteAllText(reloj, "")
        Preparar(base, General.pAsisChekinXXI)
        Dim f As New formPersonas
        Dialogos(Sub()
                     f.Show()
                     Application.DoEvents()
                     ' All six people are marked before the upload, so each should reach the file.
                     Clic(f, "MarcarTodasToolStripMenuItem_Click")
                     Clic(f, "btnSubirHuellas_Click")
                 End Sub)
        ' The bar's value is read before Close, while the form still holds it.
        Dim progreso As Integer = f.pgProgreso.Value
        f.Close()
        Assert.Equal(6, File.ReadAllLines(reloj).Count(Function(l) l.StartsWith("usuario|")))
        Assert.Equal(100, progreso)
    End Sub

End Class
