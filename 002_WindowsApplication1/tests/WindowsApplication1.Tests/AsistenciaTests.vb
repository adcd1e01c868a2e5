Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The time-and-attendance screens and processing, opened directly behind the licence check, each
' on a database of its own. Run under xvfb-run.
Public Class AsistenciaTests

    ''' <summary>The program's state after its start and the login, in the attendance edition.</summary>
    Private Shared Sub Preparar(base As String)
        Ingresar(base)
        ' sPRODUCTO is assigned after Ingresar, so the attendance edition is the one in force for
        ' every test, whatever value the login left there.
        General.sPRODUCTO = "Asis XXI"
    End Sub

    Private Shared Function Dia(d As Date) As String
        ' Dates are written as eight digits, year first, which is the text form the tables' day
        ' columns are compared with, such as res_fecha, fichada_fecha and fer_fechastr. For
        ' example, 2 March 2026 gives "20260302". Because the digits run from year to day, sorting
        ' these strings as text also sorts them by date.
        Return d.ToString("yyyyMMdd")
    End Function

    ''' <summary>Focuses and selects a row of a list, as a click on it does.</summary>
    Private Shared Sub Elegir(lv As ListView, i As Integer)
        lv.Focus()
        ' Clearing the selection first leaves row i as the only selected row, so a handler that
        ' reads the first selected item gets this row and not one chosen earlier.
        lv.SelectedItems.Clear()
        lv.Items(i).Focused = True
        lv.Items(i).Selected = True
    End Sub

    ''' <summary>
    ''' Runs the action; the window of type T that it opens modally is filled by hacer and closed.
    ''' Gives back "caption: text" of each message box meanwhile, answered with respuesta.
    ''' </summary>
    Private Shared Function EnVentana(Of T As Form)(accion As Action, hacer As Action(Of T), Optional respuesta As DialogResult = DialogResult.OK) As List(Of String)
        ' A Windows Forms timer ticks on the UI thread. The message loop of a modal dialog keeps
        ' running, so Tick still fires while the action below is blocked inside the dialog that it
        ' opened. Every 150 ms the handler looks for that window.
        Dim reloj As New Timer With {.Interval = 150}
        AddHandler reloj.Tick,
            Sub()
                ' The type test is an exact match, so subclasses of T are not found. With T =
                ' Form, only an undecorated Form such as the input box matches. The Visible test
                ' skips forms that exist but are not shown yet.
                Dim ventana = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType() Is GetType(T) AndAlso f.Visible)
                If ventana Is Nothing Then Return
                ' The timer is stopped before hacer runs, so a later tick cannot act on the same
                ' window again while hacer is still pumping messages or showing a message box.
                reloj.Stop()
                hacer(DirectCast(ventana, T))
                ' A modal form closed while its DialogResult is None returns Cancel. Setting OK
                ' here makes the caller see an accepted dialog. This is skipped if hacer, or a
                ' button it clicked, already set a result.
                If ventana.DialogResult = DialogResult.None Then ventana.DialogResult = DialogResult.OK
                ventana.Close()
            End Sub
        ' The timer must be running before the action starts, because the action does not return
        ' until the modal window is closed.
        reloj.Start()
        Try
            Return Dialogos(accion, respuesta)
        Finally
            ' If the window never appears, for example when the action refuses the input before it
            ' opens the window, the timer is stopped here. Otherwise it would keep polling and
            ' could catch a window opened by a later test.
            reloj.Stop()
        End Try
    End Function

    ''' <summary>Answers the input box (a plain Form) that the action opens with the text.</summary>
    Private Shared Function Responder(accion As Action, texto As String) As List(Of String)
        ' The first TextBox of the window gets the text. The window is then closed with OK by
        ' EnVentana, since this lambda sets no result.
        Return EnVentana(Of Form)(accion, Sub(f) f.Controls.OfType(Of TextBox).First().Text = texto)
    End Function

    ' The attendance parameters panel of frmPrincipal: saved by pGrabarAsistenciaCFG and shown again
    ' by pLeerCFG; an extras limit that is no time is masked to empty when the field is left.
    <Fact>
    Public Sub ParametrosDeAsistencia()
        Preparar(NuevaBase("asis_cfg"))
        Using principal As New frmPrincipal
            ' The panel is loaded from the stored configuration before anything is typed. Fields
            ' the test leaves alone, such as txtAutomaticoDesde and txtAutomaticoHasta, keep their
            ' loaded values, which the second read shows as 08:00 and 18:00.
            principal.pLeerCFG(General.oCNX, False, False, True, False, False, True)
            principal.txtBusqueda.Text = "90"
            principal.txtDigitosLegajo.Text = "6"
            principal.chkNocturnas.Checked = True
            principal.txtNocturnasDesde.Text = "21:00"
            ' The plus sign marks a time on the following day. The value is stored and read back
            ' exactly as typed.
            principal.txtNocturnasHasta.Text = "05+00"
            principal.txtExtrasMaximo.Text = "abc"
            ' Setting Text does not raise LostFocus on a form that is not shown, so the private
            ' handler is called through reflection. The arguments match its sender and EventArgs
            ' signature. The handler masks the invalid "abc" to "__:__", as the second read shows.
            principal.GetType().GetMethod("txtExtrasMaximo_LostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(principal, {principal, EventArgs.Empty})
            principal.txtExtrasMinimo.Text = "00:30"
            principal.cbSabadoInglesConcepto.Text = "Hs Extras 1"
            principal.txtSabadoInglesInicio.Text = "13:00"
            principal.chkProcesoAutomatico.Checked = True
            principal.txtAutomaticoFrecuenciaCantidad.Text = "15"
            ' Exactly one message box is expected during the save, and it reports success.
            Assert.Equal({"Grabacion parametros de asistencia: Grabacion de parametros de asistencia exitosa."},
                         Dialogos(Sub() principal.pGrabarAsistenciaCFG(True, True)))
        End Using
        ' A fresh cAsistenciaCFG drops the values held in memory, so the second pLeerCFG must take
        ' them from the database.
        General.oAsistenciaCFG = New cAsistenciaCFG
        Using principal As New frmPrincipal
            principal.pLeerCFG(General.oCNX, False, False, True, False, False, True)
            ' The Boolean values render as "True". txtExtrasMaximo comes back as the empty mask,
            ' because the mask was what got saved.
            Assert.Equal("90 6 True 21:00 05+00 __:__ 00:30 Hs Extras 1 13:00 True 08:00 18:00 15",
                String.Join(" ", principal.txtBusqueda.Text, principal.txtDigitosLegajo.Text, principal.chkNocturnas.Checked,
                    principal.txtNocturnasDesde.Text, principal.txtNocturnasHasta.Text, principal.txtExtrasMaximo.Text,
                    principal.txtExtrasMinimo.Text, principal.cbSabadoInglesConcepto.Text, principal.txtSabadoInglesInicio.Text,
                    principal.chkProcesoAutomatico.Checked, principal.txtAutomaticoDesde.Text, principal.txtAutomaticoHasta.Text,
                    principal.txtAutomaticoFrecuenciaCantidad.Text))
        End Using
    End Sub

    ''' <summary>
    ''' Monday of last week, and a database where Ana works 08:00-17:00 (tolerance 5, extras after
    ''' 17:00 until 20:00 as Hs Extras 1, in units of 30 minutes) and Juan 22:00-06:00 (extras until
    ''' 08:00 as Hs Extras 2), both monday to friday, night hours from 22:00 to 06:00. Ana: monday on
    ''' time, tuesday 20 minutes late, absent wednesday, thursday 130 minutes over, friday on time.
    ''' Juan: monday on time, tuesday 10 minutes late, wednesday two hours over, absent thursday,
    ''' friday on time.
    ''' </summary>
    Private Shared Function Semana(base As String) As Date
        ' DayOfWeek counts Sunday as 0 through Saturday as 6, so (d + 6) Mod 7 is the number of
        ' days since Monday. Subtracting seven more days gives the previous week's Monday. For a
        ' Wednesday (3), (3 + 6) Mod 7 = 2, and 2 + 7 gives the Monday nine days back. For a
        ' Sunday (0), 0 + 6 = 6, and 6 + 7 goes back thirteen days.
        Dim lunes As Date = Today.AddDays(-((Today.DayOfWeek + 6) Mod 7) - 7)
        Dim fichadas As New List(Of String)
        ' Each entry holds the person id, the day offset from Monday and the time of the punch.
        ' Juan's morning punch, for example "2 1 06:00", is dated on the day after his 22:00
        ' entry.
        For Each f In {"1 0 07:58", "1 0 17:00", "1 1 08:20", "1 1 17:00", "1 3 07:55", "1 3 19:10", "1 4 08:00", "1 4 17:00",
                       "2 0 22:00", "2 1 06:00", "2 1 22:10", "2 2 06:00", "2 2 21:55", "2 3 08:00", "2 4 22:00", "2 5 06:00"}
            Dim p = f.Split(" "c)
            ' This builds one values tuple in the column order of the fichadas insert below. The
            ' person id serves as both the clock number and fichada_idpersona. Every punch is on
            ' register 1 with event '0' and state 'N'. Times become minutes since midnight, so
            ' 07:58 becomes 478, as the flexible-schedule check later reads back.
            fichadas.Add("('" & Dia(lunes.AddDays(CInt(p(1)))) & "', " & Funciones.fHoraStrInt(p(2)) & ", '" & p(0) & "', '1', '0', 'N', " & p(0) & ", 1)")
        Next
        ' Times are in minutes, and values past 1440 fall on the next day. The night band is 1320
        ' to 1800, that is 22:00 to 06:00. Ana's day is 480 to 1020 with extras up to 1200 in
        ' concept 3, which gets a 30-minute unit. Juan's day is 1320 to 1800 with extras up to
        ' 1920 in concept 4. '1111100' marks Monday to Friday. Both people start on lunes.
        Ejecutar(base, "update cfgasistencia set asis_nocturnas = 'S', asis_nocturnas_desde = 1320, asis_nocturnas_hasta = 1800, asis_extension_busqueda = 120;" &
            "update conceptos set con_ul = 30 where idconcepto = 3;" &
            "insert into categorias (idcategoria, cat_descripcion, cat_ausencia, cat_tarde, cat_anticipada, cat_psp, cat_pausa, cat_feriado, cat_franco, cat_pausa_horario) values (1, 'Operarios', 'S', 'S', 'S', 'N', 'N', 'S', 'N', 'N');" &
            "insert into registradores (idreloj, rel_descripcion, rel_numero, rel_controlasistencia) values (1, 'Entrada', '1', true);" &
            "insert into justificaciones (idjustificacion, jus_codigo, jus_descripcion, jus_exportacion_horas, jus_exportacion_veces, jus_pagahoras, jus_premio) values (1, 'TRA', 'Tramite', '', '', 'N', 0);" &
            "insert into horarios (idhorario, hor_codigo, hor_descripcion, hor_calculo, hor_tipo, hor_tole1, hor_tole2, hor_tols1, hor_tols2, hor_pausa_descontar, hor_pausa_paga_extra, hor_horasfijas) values " &
            "(1, 'DIA', 'Diurno', 'T', '2', 5, 0, 0, 0, 'N', 'N', -9999), (2, 'NOCHE', 'Nocturno', 'T', '2', 5, 0, 0, 0, 'N', 'N', -9999);" &
            "insert into jornadas_corridas (jor_idhorario, jor_diasstr, jor_diasnum, jor_e1, jor_s1, jor_exe, jor_exs, jor_ext1, jor_ext2, jor_ext3, jor_pausa_e, jor_pausa_s, jor_pausa_tiempo) values " &
            "(1, '1111100', 0, 480, 1020, -9999, 1200, -1, -1, 3, -9999, -9999, 0), (2, '1111100', 0, 1320, 1800, -9999, 1920, -1, -1, 4, -9999, -9999, 0);" &
            "insert into personas (idpersona, per_legajo, per_apellido, per_nombre, per_numero, per_fecha_alta, per_horario, per_categoria, per_extras, per_sabado_ingles, per_primera_ultima, per_inicio_rotacion, per_agrupacion1, per_agrupacion2, per_agrupacion3) values " &
            "(1, '1', 'Gomez', 'Ana', 1, '" & Dia(lunes) & "', 1, 1, 'S', 'N', 'N', '', 0, 0, 0), (2, '2', 'Perez', 'Juan', 2, '" & Dia(lunes) & "', 2, 1, 'S', 'N', 'N', '', 0, 0, 0);" &
            "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values " & String.Join(", ", fichadas))
        ' The login runs only after the rows are in place, on the database just filled.
        Preparar(base)
        Return lunes
    End Function

    ''' <summary>
    ''' Each stored day of the person in the week, its hours as MMD and the reports work them out
    ''' from it: "anomaly justification/normal late absent extras(concept 3,4) night holiday".
    ''' </summary>
    Private Shared Function Horas(base As String, persona As Integer, lunes As Date) As String()
        Dim dias As New List(Of String)
        For d = 0 To 6
            ' There is one result per person and date. The scalar that comes back is converted
            ' with CLng on the next line.
            Dim id = Ejecutar(base, "select idresultado from resultados where res_idpersona = " & persona & " and res_fecha = '" & Dia(lunes.AddDays(d)) & "'")
            Dim r = modProsesamiento.fBuscarResultado(CLng(id), General.oCNX)
            Dim p = General.fBuscarPersona(persona, General.oCNX)
            ' The anomaly and concept fields are worked out again from the stored result, in that
            ' order. The strings therefore show what the calculation gives now, not totals saved
            ' at processing time, which is why a changed justification shows without reprocessing.
            r = modProsesamiento.fCalcularAnormalidades(r, p, modProsesamiento.fBuscarCategoria(p.Categoria, General.oCNX), General.oCNX)
            r = modProsesamiento.fCalcularConceptos(r, General.oCNX)
            ' The format puts the first anomaly mark straight before the first justification id.
            ' Ana's Tuesday gives "T-1/520 20 0 0,0 0 0": 08:20 to 17:00 is 540 minus 20 minutes,
            ' so 520 normal minutes and 20 late.
            dias.Add(String.Format("{0}{1}/{2} {3} {4} {5},{6} {7} {8}", r.AnorE1, r.justificacion1, r.hNormales, r.hTarde, r.hAusente, r.hExtrasId3, r.hExtrasId4, r.hNocturnas, r.hFeriado))
        Next
        Return dias.ToArray()
    End Function

    ' Processing (pProcesar) from the clock records and schedules: a result for each person and
    ' day, with the punches of the day (Juan's night shift with the morning punch of the next day)
    ' and the worked, late, absent, extra and night hours that the schedules imply. A punch read
    ' after its day was processed goes to that day's result on the next run.
    <Fact>
    Public Sub ProcesarUnaSemana()
        Dim base As String = NuevaBase("asis_proceso")
        Dim lunes As Date = Semana(base)
        ' Processing is expected to finish without raising a single message box.
        Assert.Empty(Dialogos(Sub() modProsesamiento.pProcesar()))
        ' Ana's Thursday runs 07:55 to 19:10, which is 130 minutes past 17:00. In 30-minute units
        ' that counts as 120 minutes of concept 3. Her absent Wednesday shows her full 540.
        Assert.Equal({"-1/540 0 0 0,0 0 0", "T-1/520 20 0 0,0 0 0", "A-1/0 0 540 0,0 0 0", "-1/540 0 0 120,0 0 0", "-1/540 0 0 0,0 0 0", "-1/0 0 0 0,0 0 0", "-1/0 0 0 0,0 0 0"}, Horas(base, 1, lunes))
        ' Juan's shift, 22:00 to 06:00, lies entirely in the night band, so each worked minute is
        ' also a night minute. On Tuesday 22:10 gives 470 normal, 10 late and 470 night. His
        ' Wednesday exit at 08:00 adds 120 minutes to concept 4, which has no 30-minute rounding.
        Assert.Equal({"-1/480 0 0 0,0 480 0", "T-1/470 10 0 0,0 470 0", "-1/480 0 0 0,120 480 0", "A-1/0 0 480 0,0 0 0", "-1/480 0 0 0,0 480 0", "-1/0 0 0 0,0 0 0", "-1/0 0 0 0,0 0 0"}, Horas(base, 2, lunes))
        ' A result is made for every day from lunes through today, inclusive, for each of the two
        ' people. On a Wednesday that is 10 days times 2, which gives 20.
        Assert.Equal(CLng(Today.Subtract(lunes).TotalDays + 1) * 2, Ejecutar(base, "select count(*) from resultados"))
        ' Processing moves every punch out of state 'N', so none is left waiting.
        Assert.Equal(CLng(0), Ejecutar(base, "select count(*) from fichadas where fichada_estado = 'N'"))

        ' A 22:00 punch for Juan is added today, after today was already processed.
        Ejecutar(base, "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values ('" & Dia(Today) & "', 1320, '2', '1', '0', 'N', 2, 1)")
        Assert.Empty(Dialogos(Sub() modProsesamiento.pProcesar()))
        ' The second run attaches that punch to the result already stored for today.
        Assert.Equal(Dia(Today) & "@1320", Ejecutar(base, "select string_agg(fichada_res_fecha || '@' || fichada_res_hora, ' ') from fichadasresultado f join resultados r on f.idresultado = r.idresultado where res_idpersona = 2 and res_fecha = '" & Dia(Today) & "'"))
    End Sub

    ' Reprocessing (pReprocesar) of the processed week after a justification novelty for Juan's
    ' absence and a holiday on friday were added: the absence is justified, and friday's hours
    ' worked (Juan's until midnight) are holiday hours.
    <Fact>
    Public Sub ReprocesarUnaSemana()
        Dim base As String = NuevaBase("asis_reproceso")
        Dim lunes As Date = Semana(base)
        ' The week is processed first, so there are results to reprocess.
        Dialogos(Sub() modProsesamiento.pProcesar())
        ' The novelty is expected to get id 1 on this fresh database, which is the id that
        ' rel_novedad_persona links to Juan (person 2). The justification covers only Thursday.
        ' The holiday on Friday stores its date both as dd/MM/yyyy and as eight digits, and it
        ' pays normal and holiday hours without day crossing.
        Ejecutar(base, "insert into novedades (nov_descripcion, nov_desde, nov_hasta, nov_desdestr, nov_hastastr, nov_tipo, nov_afecta, nov_horario, nov_justificacion, nov_fer_paga_normales, nov_fer_paga_extras, nov_fer_cruce_dia, nov_dias) values ('Tramite', '', '', '" & Dia(lunes.AddDays(3)) & "', '" & Dia(lunes.AddDays(3)) & "', 'J', 'P', -1, 1, 'N', 'N', 'N', '1111111');" &
                 "insert into rel_novedad_persona values (1, 2);" &
                 "insert into feriados (fer_fecha, fer_fechastr, fer_descripcion, fer_paganormales, fer_pagaferiado, fer_cruce_dia) values ('" & lunes.AddDays(4).ToString("dd/MM/yyyy") & "', '" & Dia(lunes.AddDays(4)) & "', 'Feriado', 'S', 'S', 'N')")
        Dim reproceso As New cReproceso
        reproceso.Inicializar()
        reproceso.Desde = lunes
        ' The reprocess window runs from Monday to Sunday of the seeded week.
        reproceso.Hasta = lunes.AddDays(6)
        Assert.Empty(Dialogos(Sub() modProsesamiento.pReprocesar(reproceso)))
        ' Ana's Friday hours, 540, now count as holiday hours as well.
        Assert.Equal("-1/540 0 0 0,0 0 540", Horas(base, 1, lunes)(4))
        ' Juan's Thursday becomes "A1": still absent, but with justification 1. On Friday only the
        ' part of his shift before midnight is holiday time, 22:00 to 24:00, which gives 120
        ' minutes.
        Assert.Equal({"A1/0 0 480 0,0 0 0", "-1/480 0 0 0,0 480 120"}, Horas(base, 2, lunes).Skip(3).Take(2))

        ' A justification that pays hours gives Juan's absent night shift its night hours too.
        Ejecutar(base, "update justificaciones set jus_pagahoras = 'S' where idjustificacion = 1")
        ' Nothing is reprocessed between the update and this check. Horas works the day out again,
        ' and the paying justification now turns Thursday's 480 absent minutes into normal and
        ' night minutes.
        Assert.Equal("A1/480 0 0 0,0 480 0", Horas(base, 2, lunes)(3))

        ' Ana on a flexible schedule whose day changes at 00:00 keeps each day's punches.
        Ejecutar(base, "insert into horarios (idhorario, hor_codigo, hor_descripcion, hor_calculo, hor_tipo, hor_tole1, hor_tole2, hor_tols1, hor_tols2, hor_pausa_descontar, hor_pausa_paga_extra, hor_horasfijas) values (3, 'FLEX', 'Flexible', 'T', '3', 0, 0, 0, 0, 'N', 'N', -9999);" &
                 "insert into jornadas_flexibles (jor_idhorario, jor_diasstr, jor_diasnum, jor_concepto1, jor_concepto2, jor_concepto3, jor_cantidad1, jor_cantidad2, jor_cantidad3, jor_entrada_tope, jor_cambio_dia, jor_entradaminima) values (3, '1111100', 0, 1, -1, -1, 540, 0, 0, -9999, 0, -9999);" &
                 "update personas set per_horario = 3 where idpersona = 1")
        Assert.Empty(Dialogos(Sub() modProsesamiento.pReprocesar(reproceso)))
        ' Ana's Monday result keeps both of its punches, 478 (07:58) and 1020 (17:00).
        Assert.Equal("478 1020", Ejecutar(base, "select string_agg(fichada_res_hora::text, ' ' order by fichada_res_hora) from fichadasresultado f join resultados r on f.idresultado = r.idresultado where res_idpersona = 1 and res_fecha = '" & Dia(lunes) & "'"))
    End Sub

    ' A saturday with no scheduled hours, only an extras window 08:00-20:00 and a theoretical
    ' pause of 60: the pause is taken once from the extras, 08:00-14:00 giving 300.
    <Fact>
    Public Sub ExtrasSinJornadaConPausaTeorica()
        Dim base As String = NuevaBase("asis_extras_pausa")
        Dim lunes As Date = Semana(base)
        Dim sabado As String = Dia(lunes.AddDays(5))
        ' This adds a Saturday row ('0000010') to schedule 1 with no entry or exit, only an extras
        ' window from 480 to 1200 in concept 3, and a theoretical pause of 60. Ana's punches on
        ' that Saturday are 480 and 840.
        Ejecutar(base, "update horarios set hor_pausa_descontar = 'T' where idhorario = 1;" &
                 "insert into jornadas_corridas (jor_idhorario, jor_diasstr, jor_diasnum, jor_e1, jor_s1, jor_exe, jor_exs, jor_ext1, jor_ext2, jor_ext3, jor_pausa_e, jor_pausa_s, jor_pausa_tiempo) values (1, '0000010', 0, -9999, -9999, 480, 1200, 3, 3, 3, -9999, -9999, 60);" &
                 "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idreloj) values ('" & sabado & "', 480, '1', '1', '0', 'N', 1, 1), ('" & sabado & "', 840, '1', '1', '0', 'N', 1, 1)")
        Assert.Empty(Dialogos(Sub() modProsesamiento.pProcesar()))
        ' 08:00 to 14:00 is 360 minutes, and the 60-minute pause taken once leaves 300. That is a
        ' multiple of the 30-minute unit, so rounding leaves it unchanged. Index 5 is the
        ' Saturday.
        Assert.Equal("-1/0 0 0 300,0 0 0", Horas(base, 1, lunes)(5))
    End Sub

    ' MMD: a day's punches, schedule and justification changed on the screen and saved, which
    ' works the day out again; a punch that is no time stops the save.
    <Fact>
    Public Sub Mmd()
        Dim base As String = NuevaBase("asis_mmd")
        Dim lunes As Date = Semana(base)
        Dialogos(Sub() modProsesamiento.pProcesar())
        Dim m As New formMMD
        ' The form is shown without being modal, so its controls are live and the test can drive
        ' them between calls.
        m.Show()
        m.dtpDesde.Value = lunes
        m.dtpHasta.Value = lunes.AddDays(6)
        m.btnBuscar.PerformClick()
        ' This finds the list index of a person's day. Column 1 holds the date as dd/MM/yyyy and
        ' column 2 starts with the surname.
        Dim fila = Function(persona As Integer, d As Integer) m.lvResultados.Items.Cast(Of ListViewItem).First(Function(x) x.SubItems(1).Text = lunes.AddDays(d).ToString("dd/MM/yyyy") AndAlso x.SubItems(2).Text.StartsWith(If(persona = 1, "Gomez", "Perez"))).Index

        ' Ana's Wednesday, the day she was absent, gets the two punches typed below.
        Elegir(m.lvResultados, fila(1, 2))
        ' The time is typed without a colon. The input box is answered through Responder.
        Responder(Sub() m.btnAgregar.PerformClick(), "0800")
        Responder(Sub() m.btnAgregar.PerformClick(), "1700")
        Assert.Empty(Dialogos(Sub() m.btnGrabar.PerformClick()))
        ' The screen shows minutes as hh:mm. 540 normal minutes appears as 09:00, and the absence
        ' is gone.
        Assert.Equal("09:00 00:00", m.txtNormales.Text & " " & m.txtAusente.Text)
        Elegir(m.lvResultados, fila(1, 3))
        ' Ana's Thursday exit is moved to 19:00, 1140 minutes. After the save her Thursday reads
        ' 660 normal minutes.
        m.txtS1.Text = "19:00"
        m.btnGrabar.PerformClick()
        Elegir(m.lvResultados, fila(2, 1))
        ' Choosing the justification turns Juan's late Tuesday from "T-1" into "T1". The hours
        ' stay the same.
        m.cbJustificacion1.SelectedItem = "Tramite"
        m.btnGrabar.PerformClick()
        Assert.Equal({"-1/540 0 0 0,0 0 0", "-1/660 0 0 0,0 0 0"}, Horas(base, 1, lunes).Skip(2).Take(2))
        Assert.Equal("T1/470 10 0 0,0 470 0", Horas(base, 2, lunes)(1))
        ' Wednesday now holds Ana's original 17:00 punch along with the two added ones, and
        ' Thursday stores 1140 as its exit.
        Assert.Equal("480 1020 1140", Ejecutar(base, "select string_agg(fichada_res_hora::text, ' ' order by fichada_res_hora) from fichadasresultado f join resultados r on f.idresultado = r.idresultado where res_idpersona = 1 and res_fecha = '" & Dia(lunes.AddDays(2)) & "'") & " " &
                     Ejecutar(base, "select res_s1 from resultados where res_idpersona = 1 and res_fecha = '" & Dia(lunes.AddDays(3)) & "'"))

        ' "xx" is accepted into the list as a punch, and the save that follows is the step that
        ' refuses it.
        Responder(Sub() m.btnAgregar.PerformClick(), "xx")
        Assert.Equal({"Grabar MMD: No se puede grabar debido a un error en las fichadas"}, Dialogos(Sub() m.btnGrabar.PerformClick()))
        m.Close()
    End Sub

    ' A save of a day (pActualizarResultado) whose second punch cannot be stored shows the error
    ' and leaves the stored day and its punches as they were.
    <Fact>
    Public Sub GrabarResultadoFallidoNoPierdeFichadas()
        Dim base As String = NuevaBase("t46_resultado")
        Dim lunes As Date = Semana(base)
        Dialogos(Sub() modProsesamiento.pProcesar())
        Dim id As Long = CLng(Ejecutar(base, "select idresultado from resultados where res_idpersona = 1 and res_fecha = '" & Dia(lunes) & "'"))
        Dim r = modProsesamiento.fBuscarResultado(id, General.oCNX)
        r.S1 = 1000
        r.Fichadas(0).Hora = 470
        ' The second punch's date gets two extra characters, so storing that punch fails after the
        ' exit and the first punch have been changed.
        r.Fichadas(1).Fecha = Dia(lunes) & "00"
        ' Exactly one message box reports the failure.
        Assert.Single(Dialogos(Sub() modProsesamiento.pActualizarResultado(r, General.oCNX, False)))
        ' The stored exit is still 1020 and the punches are still 478 and 1020. Neither the new
        ' exit of 1000 nor the first punch's 470 was kept.
        Assert.Equal("1020 478 1020", Ejecutar(base, "select res_s1 || ' ' || (select string_agg(fichada_res_hora::text, ' ' order by fichada_res_hora) from fichadasresultado where idresultado = " & id & ") from resultados where idresultado = " & id))
    End Sub

    ' Concepts: labels, codes, rounding and export codes saved from the screen; a unit of 0 is
    ' saved as 1.
    <Fact>
    Public Sub Conceptos()
        Dim base As String = NuevaBase("asis_conceptos")
        Preparar(base)
        Dim c As New formConceptos
        c.Show()
        Assert.Equal("Hs Normales", c.txtEtiquetaNormales.Text)
        c.txtEtiquetaNormales.Text = "Normales"
        ' A unit of 0 is stored as 1, and the control then shows 1, as checked below.
        c.iiULNormales.Value = 0
        c.iiTOLNormales.Value = 10
        c.txtExpoNormales.Text = "NOR"
        c.txtCodigoExtrasId3.Text = "EX50"
        c.iiULExtrasId3.Value = 30
        Assert.Empty(Dialogos(Sub() c.btnGrabar.PerformClick()))
        ' Concept 1 keeps its code hNor. Concept 3 keeps its label and gets tolerance 0. Its
        ' export code is empty, which leaves the trailing bar.
        Assert.Equal("1|Normales|hNor|1|10|NOR; 3|Hs Extras 1|EX50|30|0|",
                     Ejecutar(base, "select string_agg(idconcepto || '|' || con_etiqueta || '|' || con_codigo || '|' || con_ul || '|' || con_tolerancia || '|' || con_exportacion, '; ' order by idconcepto) from conceptos where idconcepto in (1, 3)"))
        Assert.Equal(1, c.iiULNormales.Value)
        c.Close()
    End Sub

    ' Schedules and their working days: a continuous and a split schedule added with their days,
    ' one edited with its day, one deleted with its days; a code already in use and a day that
    ' ends before it starts are refused.
    <Fact>
    Public Sub Horarios()
        Dim base As String = NuevaBase("asis_horarios")
        Preparar(base)
        Dim h As New formHorarios
        h.Show()
        ' alta fills in a schedule header, opens the day window and lets jornada set its times.
        ' The day is then saved in that window, which EnVentana closes. Monday and Tuesday are
        ' always ticked. The one message expected is the day's own. The horarios query below still
        ' finds both schedules.
        Dim alta = Sub(codigo As String, descripcion As String, tipo As String, jornada As Action(Of formJornada))
                       Assert.Equal({"Alta de jornada: Se ha insertado con exito la jornada"},
                           EnVentana(Of formJornada)(Sub()
                                                         h.btnNuevo.PerformClick()
                                                         h.txtCodigo.Text = codigo
                                                         h.txtDescripcion.Text = descripcion
                                                         h.cbTipo.Text = tipo
                                                         h.cbCalculo.Text = "Total"
                                                         h.cbPausaDescontar.Text = "No descontar"
                                                         h.intTolE1.Value = 5
                                                         h.btnAgregarJornada.PerformClick()
                                                     End Sub,
                                                     Sub(j)
                                                         j.chkLunes.Checked = True
                                                         j.chkMartes.Checked = True
                                                         jornada(j)
                                                         j.btnGrabar.PerformClick()
                                                     End Sub))
                   End Sub
        ' 08:00 to 17:00 with extras until 20:00 in "Hs Extras 1" is stored as 480, 1020 and 1200
        ' with concept 3. The exit is later edited to 960.
        alta("DIA", "Diurno", "F.Corrido", Sub(j)
                                                j.txtJCE1.Text = "08:00" : j.txtJCS1.Text = "17:00" : j.txtJCExtS.Text = "20:00" : j.cbJCExtP.Text = "Hs Extras 1"
                                            End Sub)
        alta("PART", "Partido", "F.Partido", Sub(j)
                                                  j.txtJPE1.Text = "08:00" : j.txtJPS1.Text = "12:00" : j.txtJPE2.Text = "13:00" : j.txtJPS2.Text = "17:00"
                                              End Sub)
        ' A split day that ends at 08:00 after starting at 09:00 is refused. No second split day
        ' is stored, so jornadas_partidas keeps one row.
        Assert.Equal({"Verifique: Verifique los horarios ingresados, la salida no puede ser menor que la entrada, tenga en cuenta los signos + y - para referirse a horarios del dia posterior o anterior respectivamente."},
                     EnVentana(Of formJornada)(Sub() h.btnAgregarJornada.PerformClick(),
                                               Sub(j)
                                                   j.chkSabado.Checked = True
                                                   j.txtJPE1.Text = "09:00" : j.txtJPS1.Text = "08:00"
                                                   j.btnGrabar.PerformClick()
                                               End Sub))
        ' A second schedule with the code DIA is refused. Cancel then leaves the screen out of its
        ' new-schedule state.
        Assert.Equal({"pGrabarHorario - validacion codigo: El codigo ya esta asignado a otro horario. Reingrese"},
                     Dialogos(Sub()
                                  h.btnNuevo.PerformClick()
                                  h.txtCodigo.Text = "DIA"
                                  h.txtDescripcion.Text = "Otro"
                                  h.cbTipo.Text = "F.Corrido"
                                  h.btnGrabar.PerformClick()
                                  h.btnCancelar.PerformClick()
                              End Sub))

        ' Row 0 is DIA. Its description is edited, and the message of that save is not checked.
        Elegir(h.lvHorarios, 0)
        Dialogos(Sub()
                     h.tsmEditarH.PerformClick()
                     h.txtDescripcion.Text = "Turno diurno"
                     h.btnGrabar.PerformClick()
                 End Sub)
        Elegir(h.lvJornadas, 0)
        ' The first day of DIA gets its exit moved to 16:00, stored as 960.
        EnVentana(Of formJornada)(Sub() h.btnEditarJornada.PerformClick(), Sub(j)
                                                                              j.txtJCS1.Text = "16:00"
                                                                              j.btnGrabar.PerformClick()
                                                                          End Sub)
        ' "F.Corrido" is stored as type 2 and "F.Partido" as type 1. "Total" is stored as T, and
        ' "No descontar" as N.
        Assert.Equal("1|DIA|Turno diurno|2|T|5|N; 2|PART|Partido|1|T|5|N",
                     Ejecutar(base, "select string_agg(idhorario || '|' || hor_codigo || '|' || hor_descripcion || '|' || hor_tipo || '|' || hor_calculo || '|' || hor_tole1 || '|' || hor_pausa_descontar, '; ' order by idhorario) from horarios"))
        Assert.Equal("1|1100000|480|960|1200|3", Ejecutar(base, "select string_agg(jor_idhorario || '|' || jor_diasstr || '|' || jor_e1 || '|' || jor_s1 || '|' || jor_exs || '|' || jor_ext3, '; ') from jornadas_corridas"))
        Assert.Equal("2|1100000|480|720|780|1020", Ejecutar(base, "select string_agg(jor_idhorario || '|' || jor_diasstr || '|' || jor_e1 || '|' || jor_s1 || '|' || jor_e2 || '|' || jor_s2, '; ') from jornadas_partidas"))

        Elegir(h.lvHorarios, 0)
        ' The confirmation is answered with Yes. After the rename, the row at index 0 is PART: its
        ' schedule and its split days are removed and DIA remains.
        Dialogos(Sub() h.btnBorrar.PerformClick(), DialogResult.Yes)
        Assert.Equal("DIA", Ejecutar(base, "select string_agg(hor_codigo, ' ') from horarios"))
        Assert.Equal(CLng(0), Ejecutar(base, "select count(*) from jornadas_partidas"))
        h.Close()
    End Sub

    ' Justifications: added, edited and deleted; a code with a space is refused.
    <Fact>
    Public Sub Justificaciones()
        Dim base As String = NuevaBase("asis_justificaciones")
        Preparar(base)
        Dim j As New formJustificaciones
        j.Show()
        For Each d In {"ENF Enfermedad", "VAC Vacaciones", "LIC Licencia"}
            ' Each new justification gets an hours export code made of "E" followed by its code.
            Assert.Equal({"Alta de justificacion: Se ha realizado el alta exitosamente"},
                         Dialogos(Sub()
                                      j.btnNueva.PerformClick()
                                      j.txtCodigo.Text = d.Split(" "c)(0)
                                      j.txtDescripcion.Text = d.Split(" "c)(1)
                                      j.txtExpoHoras.Text = "E" & d.Split(" "c)(0)
                                      j.btnGrabar.PerformClick()
                                  End Sub))
        Next
        ' A code with a space is refused. Cancel then leaves the new-record state.
        Assert.Equal({"Verifique: Verifique el campo CODIGO. No se permiten espacios, guion del medio o punto en los nombre de agrupaciones. Solo Letras, numeros y guion bajo."},
                     Dialogos(Sub()
                                  j.btnNueva.PerformClick()
                                  j.txtCodigo.Text = "EN F"
                                  j.txtDescripcion.Text = "Otra"
                                  j.btnGrabar.PerformClick()
                                  j.btnCancelar.PerformClick()
                              End Sub))
        Elegir(j.lvJustificaciones, 0)
        Dialogos(Sub()
                     j.tsmEditar.PerformClick()
                     j.txtDescripcion.Text = "Enfermedad larga"
                     j.btnGrabar.PerformClick()
                 End Sub)
        Elegir(j.lvJustificaciones, 2)
        ' The row at index 2 at this point is VAC, since the query shows ENF and LIC remaining.
        Dialogos(Sub() j.btnBorrar.PerformClick())
        Assert.Equal("ENF|Enfermedad larga|EENF; LIC|Licencia|ELIC",
                     Ejecutar(base, "select string_agg(jus_codigo || '|' || jus_descripcion || '|' || jus_exportacion_horas, '; ' order by idjustificacion) from justificaciones"))
        j.Close()
    End Sub

    ' A second shift missed whole (both its marks "R") with one paid justification in both slots:
    ' the bonus and the export times count once a slot, the hours once, and the shift is paid.
    <Fact>
    Public Sub JustificacionRepetidaEnLaSegundaJornada()
        Dim base As String = NuevaBase("asis_jus_repetida")
        Preparar(base)
        Ejecutar(base, "insert into justificaciones (idjustificacion, jus_codigo, jus_descripcion, jus_exportacion_horas, jus_exportacion_veces, jus_pagahoras, jus_premio) values (1, 'ENF', 'Enfermedad', 'EH', 'EV', 'S', 5)")
        ' The result has two export lines for justification 1, one of type "H" and one of type
        ' "V". They are set in the initializer, before Inicializar runs.
        Dim r As New cResultado With {.lConceptosExpo = New List(Of cConceptoExpo) From {New cConceptoExpo With {.idJustificacion = 1, .Tipo = "H"}, New cConceptoExpo With {.idJustificacion = 1, .Tipo = "V"}}}
        r.Inicializar()
        ' The second shift's entry and exit are both marked "R", and the same justification fills
        ' slots 3 and 4. The shift runs from 780 to 1020, that is 13:00 to 17:00, or 240 minutes.
        r.AnorE2 = "R" : r.AnorS2 = "R" : r.justificacion3 = 1 : r.justificacion4 = 1 : r.E2 = 780 : r.S2 = 1020 : r.hAnormalidad3 = 240
        r = modProsesamiento.fCalcularConceptosJustificaciones(r, General.oCNX)
        ' The bonus of 5 counts once per slot, so 10. The hours export is 240, counted once. The
        ' times export is 2, one per slot. Since the justification pays hours, the 240 minutes
        ' count as normal minutes.
        Assert.Equal("10 240 2 240", r.cPremio & " " & r.lConceptosExpo(0).valor & " " & r.lConceptosExpo(1).valor & " " & r.hNormales)
    End Sub

    ' Holidays: added, edited and deleted; a date that already is a holiday is refused. A new
    ' holiday is shown once saved, and doesn't take the day crossing of the one before.
    <Fact>
    Public Sub Feriados()
        Dim base As String = NuevaBase("asis_feriados")
        Preparar(base)
        Dim f As New formFeriados
        f.Show()
        For Each d In {"25/12/2026 Navidad", "01/01/2027 Anio", "09/07/2027 Independencia"}
            ' The success message has an empty caption, so it begins with ": ".
            Assert.Equal({": Alta exitosa"}, Dialogos(Sub()
                                                          f.btnNuevo.PerformClick()
                                                          f.dtpFecha.Value = CDate(d.Split(" "c)(0))
                                                          f.txtDescripcion.Text = d.Split(" "c)(1)
                                                          f.chkHsFeriado.Checked = True
                                                          ' Only Navidad has day crossing. The next holiday
                                                          ' must not inherit it, and Anio is stored with N.
                                                          If d.EndsWith("Navidad") Then f.chkCruceDia.Checked = True
                                                          f.btnGrabar.PerformClick()
                                                      End Sub))
        Next
        ' After a save the screen shows the holiday just saved.
        Assert.Equal("Independencia", f.txtDescripcion.Text)
        Assert.Equal({"Reingrese: La fecha que intenta ingresar ya existe."},
                     Dialogos(Sub()
                                  f.btnNuevo.PerformClick()
                                  f.dtpFecha.Value = CDate("25/12/2026")
                                  f.txtDescripcion.Text = "Otra"
                                  f.btnGrabar.PerformClick()
                                  f.btnCancelar.PerformClick()
                              End Sub))
        ' Row 0 is 25/12/2026. It is renamed, and normal hours are turned on for it.
        Elegir(f.lvFeriados, 0)
        Dialogos(Sub()
                     f.tsmEditar.PerformClick()
                     f.txtDescripcion.Text = "Nochebuena"
                     f.chkHsNormales.Checked = True
                     f.btnGrabar.PerformClick()
                 End Sub)
        Elegir(f.lvFeriados, 2)
        ' The row at index 2 is Independencia, which the query no longer shows.
        Dialogos(Sub() f.btnBorrar.PerformClick())
        Assert.Equal("25/12/2026|20261225|Nochebuena|S|S|S; 01/01/2027|20270101|Anio|S|N|N",
                     Ejecutar(base, "select string_agg(fer_fecha || '|' || fer_fechastr || '|' || fer_descripcion || '|' || fer_pagaferiado || '|' || fer_paganormales || '|' || fer_cruce_dia, '; ' order by idferiado) from feriados"))
        f.Close()
    End Sub

    ' Categories: added, edited and deleted; a description already in use is refused. A new
    ' category is shown once saved, and doesn't take the pause-schedule check of the one before.
    <Fact>
    Public Sub Categorias()
        Dim base As String = NuevaBase("asis_categorias")
        Preparar(base)
        Dim c As New formCategoria
        c.Show()
        For Each d In {"Operarios", "Administrativos", "Gerentes"}
            Assert.Equal({"Alta de categoria: Se realizo el alta con exito"},
                         Dialogos(Sub()
                                      c.btnNueva.PerformClick()
                                      c.txtDescripcion.Text = d
                                      c.chkAusencia.Checked = True
                                      c.chkTarde.Checked = True
                                      ' Only Operarios has the pause-schedule check. Gerentes,
                                      ' saved after it, is stored with N.
                                      If d = "Operarios" Then c.chkPausaHorario.Checked = True
                                      c.btnGrabar.PerformClick()
                                  End Sub))
        Next
        Assert.Equal("Gerentes", c.txtDescripcion.Text)
        Assert.Equal({"Alta de categoria: No se puede realizar el alta por que la descripcion ingresada ya existe"},
                     Dialogos(Sub()
                                  c.btnNueva.PerformClick()
                                  c.txtDescripcion.Text = "Operarios"
                                  c.btnGrabar.PerformClick()
                                  c.btnCancelar.PerformClick()
                              End Sub))
        ' Row 0 is Operarios. It becomes Administracion with lateness turned off.
        Elegir(c.lvCategorias, 0)
        Dialogos(Sub()
                     c.tsmEditar.PerformClick()
                     c.txtDescripcion.Text = "Administracion"
                     c.chkTarde.Checked = False
                     c.btnGrabar.PerformClick()
                 End Sub)
        Elegir(c.lvCategorias, 2)
        ' The deletion is confirmed with Yes. The query shows that Administrativos is the category
        ' removed.
        Dialogos(Sub() c.btnBorrar.PerformClick(), DialogResult.Yes)
        Assert.Equal("Administracion|S|N|N; Gerentes|S|S|N",
                     Ejecutar(base, "select string_agg(cat_descripcion || '|' || cat_ausencia || '|' || cat_tarde || '|' || cat_pausa_horario, '; ' order by idcategoria) from categorias"))
        c.Close()
    End Sub

    ' A category chosen in the list after another one is saved with its own day-off (franco) flag.
    <Fact>
    Public Sub CategoriaConservaSuFranco()
        Dim base As String = NuevaBase("t46_cat_franco")
        ' The categories are inserted straight into the database before the login. Serenos is the
        ' only one with franco set.
        Ejecutar(base, "insert into categorias (cat_descripcion, cat_ausencia, cat_tarde, cat_anticipada, cat_psp, cat_pausa, cat_feriado, cat_franco, cat_pausa_horario) values ('Operarios', 'S', 'S', 'S', 'N', 'N', 'S', 'N', 'N'), ('Serenos', 'S', 'S', 'S', 'N', 'N', 'S', 'S', 'N')")
        Preparar(base)
        Dim c As New formCategoria
        c.Show()
        ' Row 1 is Serenos. After the rename, its franco value S is kept and Operarios keeps N.
        Elegir(c.lvCategorias, 1)
        Dialogos(Sub()
                     c.tsmEditar.PerformClick()
                     c.txtDescripcion.Text = "Vigilancia"
                     c.btnGrabar.PerformClick()
                 End Sub)
        Assert.Equal("Operarios|N; Vigilancia|S",
                     Ejecutar(base, "select string_agg(cat_descripcion || '|' || cat_franco, '; ' order by idcategoria) from categorias"))
        c.Close()
    End Sub

    ' Novelties: a justification for a chosen person, a schedule change and an overtime
    ' authorization for the whole company added, one edited and one deleted; a period that ends
    ' before it starts is refused.
    <Fact>
    Public Sub Novedades()
        Dim base As String = NuevaBase("asis_novedades")
        ' No ids are given, so the new schedule, justification and persons take the ids the
        ' database assigns. The persons are given ids 1 and 2 explicitly.
        Ejecutar(base, "insert into horarios (hor_codigo, hor_descripcion, hor_calculo, hor_tipo, hor_tole1, hor_tole2, hor_tols1, hor_tols2, hor_pausa_descontar, hor_pausa_paga_extra, hor_horasfijas) values ('DIA', 'Diurno', 'T', '2', 0, 0, 0, 0, 'N', 'N', -9999);" &
                 "insert into justificaciones (jus_codigo, jus_descripcion, jus_exportacion_horas, jus_exportacion_veces, jus_pagahoras, jus_premio) values ('ENF', 'Enfermedad', '', '', 'N', 0);" &
                 "insert into personas (idpersona, per_legajo, per_apellido, per_nombre, per_tipo_persona) values (1, '1', 'Gomez', 'Ana', 0), (2, '2', 'Perez', 'Juan', 0)")
        Preparar(base)
        ' The persons' dialog fills the list of the default instance, the one the program opens.
        Dim formularios = GetType(General).Assembly.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' The property returns the project's default instance of formNovedades, which is the
        ' instance that formNovedadPersonas fills. A new instance would not receive the chosen
        ' persons.
        Dim n = DirectCast(formularios.GetType().GetProperty("formNovedades").GetValue(formularios), formNovedades)
        n.Show()
        ' When persona is True, the persons window opens and item 1, Juan, is ticked and accepted.
        ' For company-wide novelties no such window appears, and EnVentana's timer is stopped when
        ' the action returns.
        Dim alta = Sub(tipo As String, dato As String, descripcion As String, desde As Date, hasta As Date, persona As Boolean)
                       EnVentana(Of formNovedadPersonas)(Sub()
                                                             n.btnNueva.PerformClick()
                                                             n.cbTipo.Text = tipo
                                                             n.cbJustificacion.Text = If(tipo = "Justificacion", dato, "")
                                                             n.cbHorario.Text = If(tipo = "Cambio de horario", dato, "")
                                                             n.txtDescripcion.Text = descripcion
                                                             n.dtpDesde.Value = desde
                                                             n.dtpHasta.Value = hasta
                                                             n.optPersonas.Checked = persona
                                                             n.optEmpresa.Checked = Not persona
                                                             If persona Then n.btnBuscarPersonas.PerformClick()
                                                             n.btnGrabar.PerformClick()
                                                         End Sub,
                                                         Sub(p)
                                                             p.lvPersonas.Items(1).Checked = True
                                                             p.btnAceptar.PerformClick()
                                                         End Sub)
                   End Sub
        ' Enfermedad is justified for Juan from 1 to 3 December 2026.
        alta("Justificacion", "Enfermedad", "", New Date(2026, 12, 1), New Date(2026, 12, 3), True)
        alta("Cambio de horario", "Diurno", "Turno de verano", New Date(2027, 1, 1), New Date(2027, 2, 28), False)
        alta("Autorizacion", "", "Extras diciembre", New Date(2026, 12, 1), New Date(2026, 12, 31), False)
        ' A period that ends before it starts is refused. Cancel then leaves the new-record state.
        Assert.Equal({"Verifique: Error en la vigencia. La fecha desde debe ser menor a la fecha hasta"},
                     Dialogos(Sub()
                                  n.btnNueva.PerformClick()
                                  n.cbTipo.Text = "Autorizacion"
                                  n.dtpDesde.Value = New Date(2026, 12, 10)
                                  n.dtpHasta.Value = New Date(2026, 12, 1)
                                  n.btnGrabar.PerformClick()
                                  n.btnCancelar.PerformClick()
                              End Sub))
        Elegir(n.lvNovedades, 0)
        Dialogos(Sub()
                     n.tsmEditar.PerformClick()
                     n.txtDescripcion.Text = "Enfermedad Juan"
                     n.btnGrabar.PerformClick()
                 End Sub)
        Elegir(n.lvNovedades, 1)
        ' The row at index 1 is the authorization, since the query shows the other two remaining.
        Dialogos(Sub() n.btnBorrar.PerformClick())
        ' The justification is stored as type J affecting P with justification 1. The schedule
        ' change is stored as H affecting E with -1. nov_desde holds the date as dd/MM/yyyy.
        Assert.Equal("Enfermedad Juan|01/12/2026|20261201|20261203|J|P|1; Turno de verano|01/01/2027|20270101|20270228|H|E|-1",
                     Ejecutar(base, "select string_agg(nov_descripcion || '|' || nov_desde || '|' || nov_desdestr || '|' || nov_hastastr || '|' || nov_tipo || '|' || nov_afecta || '|' || nov_justificacion, '; ' order by idnovedad) from novedades"))
        ' Only the justification is linked to a person: novelty 1 to Juan (2).
        Assert.Equal("1>2", Ejecutar(base, "select string_agg(idnovedad || '>' || idpersona, '; ') from rel_novedad_persona"))
        n.Close()
    End Sub

    ' F22 parameters: the payroll export file and four hour concepts saved; a unit below 1 is
    ' saved as 1.
    <Fact>
    Public Sub ParametrosF22()
        Dim base As String = NuevaBase("asis_f22")
        Preparar(base)
        Dim f As New FormParametrosF22
        f.Show()
        Assert.Equal("Hs Normales Hs Extras 2", f.txtEtiquetaNormales.Text & " " & f.txtEtiquetaExtrasId4.Text)
        f.txtArchivoSSJJ.Text = "/tmp/ssjj.txt"
        f.txtExpoNormales.Text = "NOR"
        ' A unit below 1 is stored as 1, and the control then shows 1.
        f.iiULExtrasId4.Value = -3
        f.iiTOLExtrasId4.Value = 5
        f.txtExpoExtrasId4.Text = "X4"
        Assert.Empty(Dialogos(Sub() f.btnGrabar.PerformClick()))
        ' Concept 1 keeps unit 1 and tolerance 0. Concept 4 is stored with unit 1, tolerance 5 and
        ' export X4. The export file path goes to cfgasistencia.
        Assert.Equal("1|1|0|NOR; 4|1|5|X4 /tmp/ssjj.txt",
                     Ejecutar(base, "select string_agg(idconcepto || '|' || con_ul || '|' || con_tolerancia || '|' || con_exportacion, '; ' order by idconcepto) from conceptos where idconcepto in (1, 4)") & " " &
                     Ejecutar(base, "select asis_archivo_ssjj from cfgasistencia"))
        Assert.Equal(1, f.iiULExtrasId4.Value)
        f.Close()
    End Sub

    ' The URU fingerprint screen says that no reader is connected, and closes.
    <Fact>
    Public Sub Uru()
        Preparar(NuevaBase("asis_uru"))
        ' The shared current person is set, with id -1, before the form is built.
        General.oPersona = General.fBuscarPersona(-1, General.oCNX)
        Dim u As New FormURU
        ' Showing the form raises the message box.
        Assert.Equal({"Verifique: No esta conectado el dispositivo URU."}, Dialogos(Sub() u.Show()))
        ' The form has already been disposed by the time Show returns.
        Assert.True(u.IsDisposed)
    End Sub

    ' A bonus typed into a justification's box is saved as typed.
    <Fact>
    Public Sub PremioTecleado()
        Dim base As String = NuevaBase("asis_premio_tecleado")
        Preparar(base)
        Dim j As New formJustificaciones
        j.Show()
        Dialogos(Sub()
                     j.btnNueva.PerformClick()
                     j.txtCodigo.Text = "ENF"
                     j.txtDescripcion.Text = "Enfermedad"
                     ' The digit is typed into the inner TextBox of iiPremio instead of being set
                     ' through Value. The save must therefore take the typed text.
                     j.iiPremio.Controls.OfType(Of TextBox).First().Text = "7"
                     j.btnGrabar.PerformClick()
                 End Sub)
        ' The stored bonus is 7, as it was typed.
        Assert.Equal(7, Ejecutar(base, "select jus_premio from justificaciones"))
        j.Close()
    End Sub

End Class
