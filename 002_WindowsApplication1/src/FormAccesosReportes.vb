' Builds an access-events report from a form of filters. On load the form enables its inputs by
' the user's permission and fills its combo boxes from lookup tables. On the report button it
' copies the chosen values into the shared oFiltro, turns them into a SELECT over fichadas joined
' to people, groupings and categories, and passes that SQL to pRptAccesosEventos. That routine
' empties rptacceventos in reportes.mdb, then writes a report row and/or an export line for each
' fichada and may append technical alarm rows. When screen output is on, the click handler then
' points the Crystal report at reportes.mdb, sets its header formulas and shows it modally.
Imports System.Data.OleDb
Imports System.IO

Public Class FormAccesosReportes

    ''' <summary>
    ''' Runs when the form opens. The permission check gates the toolbar, the report button and both
    ''' filter panels, so a user whose PermisoAccesosReportes is not pABM sees the form but cannot
    ''' run a report from it.
    ''' </summary>
    Private Sub FormAccesosReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If oUsuarioLogueado.PermisoAccesosReportes = pABM Then
            ToolStrip1.Enabled = True
            btnReporte.Enabled = True
            panelComun.Enabled = True
            panelAvanzados.Enabled = True

        Else
            ToolStrip1.Enabled = False
            btnReporte.Enabled = False
            panelComun.Enabled = False
            panelAvanzados.Enabled = False
        End If

        ' Joins surname and first name into one column. The default uses + for string
        ' concatenation and PostgreSQL needs || instead. Either way each item reads as "Surname,
        ' Name", which btnReporte_Click later splits on the comma to look up the person's id.
        Dim sJoin As String = "+ ', ' +"
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            sJoin = "|| ', ' ||"
        End If

        ' The busy indicator stays hidden until btnReporte_Click shows it for the length of a run.
        lblProcesando.Visible = False
        imgProcesando.Visible = False


        ' The default range runs from one day back to now. Only the date part matters, because
        ' btnReporte_Click formats both pickers as yyyyMMdd.
        dtiDesde.Value = Now.AddDays(-1)
        dtihasta.Value = Now

        ' The shared filter is initialised here and again at the start of each run.
        ' btnReporte_Click assigns several fields only when their combo has text, so it depends on
        ' that call for the values the Length and > 0 tests later treat as "no condition".
        oFiltro.Inicializar()

        lblTitulo.Text = "Listado de eventos"
        ' PerformClick raises the btnEventos Click handler during load, as if the user had pressed
        ' it.
        btnEventos.PerformClick()
        cbPersonas.Items.Clear()
        ' The list built with sJoin produces "Surname, Name" items, the shape btnReporte_Click
        ' expects when it splits on the comma.
        pCargarCombo("select  per_apellido " & sJoin & " per_nombre as descripcion from personas order by per_apellido, per_nombre", cbPersonas, oCNX)

        lblAgrupacion1.Text = oSistemaCFG.Agrupacion1
        cbAgrupacion1.Items.Clear()
        pCargarCombo("select agrup1_descripcion as descripcion from agrupacion1 order by agrup1_descripcion", cbAgrupacion1, oCNX)

        lblAgrupacion2.Text = oSistemaCFG.Agrupacion2
        cbAgrupacion2.Items.Clear()
        pCargarCombo("select agrup2_descripcion as descripcion from agrupacion2 order by agrup2_descripcion", cbAgrupacion2, oCNX)

        ' The third grouping is optional. An empty Agrupacion3 name in the configuration hides its
        ' label and combo, so cbAgrupacion3.Text stays empty and adds no condition.
        If oSistemaCFG.Agrupacion3.Length > 0 Then
            lblAgrupacion3.Text = oSistemaCFG.Agrupacion3
            cbAgrupacion3.Items.Clear()
            pCargarCombo("select agrup3_descripcion as descripcion from agrupacion3 order by agrup3_descripcion", cbAgrupacion3, oCNX)
        Else
            cbAgrupacion3.Visible = False
            lblAgrupacion3.Visible = False
        End If
        ' For these product names the category label and combo are hidden and the combo is not
        ' filled. Its text stays empty, so no category condition is added.
        If sPRODUCTO = "F22 Net" Or sPRODUCTO = "Chekin XXI" Or sPRODUCTO = "Visitas XXI" Then
            cbCategoria.Visible = False
            lblCategoria.Visible = False
        Else
            cbCategoria.Items.Clear()
            pCargarCombo("select cat_descripcion as descripcion from categorias order by cat_descripcion", cbCategoria, oCNX)
        End If

        ' The chosen text is passed to fMsgTipoPersona, whose result is inlined unquoted into a
        ' per_tipo_persona condition.
        cbTipoPersona.Items.Clear()
        cbTipoPersona.Items.Add("Empleado")
        cbTipoPersona.Items.Add("Permanente")
        cbTipoPersona.Items.Add("Visita")
        cbTipoPersona.Text = ""

        ' btnReporte_Click maps each entry to an ORDER BY by exact text, so renaming an entry here
        ' without changing it there leaves the query unsorted. "Fecha" is the default.
        cbOrden.Items.Clear()
        cbOrden.Items.Add("Fecha")
        cbOrden.Items.Add("Apellido, nombre")
        cbOrden.Items.Add("Visitado")
        cbOrden.Items.Add("Empresa visita")
        cbOrden.Items.Add("Registrador")
        cbOrden.Items.Add("idFichada")
        cbOrden.Text = "Fecha"
        cbOrden.Enabled = True

        ' Starts empty and disabled, so the user cannot pick a grouping here. The empty text is
        ' still copied into oFiltro.AgrupadoPor.
        cbAgrupadoPor.Items.Clear()
        cbAgrupadoPor.Items.Add("Fecha")
        cbAgrupadoPor.Items.Add("Persona")
        cbAgrupadoPor.Text = ""
        cbAgrupadoPor.Enabled = False

        ' The chosen text goes to oFiltro.TipoEvento. The alarm group and the three AT- entries
        ' also let pRptAccesosEventos append technical alarms; any other choice prevents them.
        cbEventos.Items.Clear()
        cbEventos.Items.Add("E-Habilitada")
        cbEventos.Items.Add("E-Inhabilitada")
        cbEventos.Items.Add("S-Habilitada")
        cbEventos.Items.Add("S-Inhabilitada")
        cbEventos.Items.Add("E-Manual")
        cbEventos.Items.Add("P-Sin Uso")
        cbEventos.Items.Add("P-Abierta")
        cbEventos.Items.Add("P-Forzada")
        cbEventos.Items.Add("AT-Sin Comunicacion")
        cbEventos.Items.Add("AT-F.Hora")
        cbEventos.Items.Add("AT-Reg. Erroneos")
        cbEventos.Items.Add("Entrada ZK")
        cbEventos.Items.Add("Salida ZK")
        cbEventos.Items.Add("Sin evento ZK")
        cbEventos.Items.Add("E-Optum")
        cbEventos.Items.Add("S-Optum")
        cbEventos.Items.Add("Eventos de Personas")
        cbEventos.Items.Add("Eventos de Alarmas")
        cbEventos.Text = ""

        cbRegistrador.Items.Clear()
        ' A registrar description picked here is matched back to its idreloj by exact description
        ' in btnReporte_Click.
        pCargarCombo("Select rel_descripcion as descripcion from registradores order by rel_descripcion", cbRegistrador, oCNX)

        cbDestinoVisitas.Items.Clear()
        ' Only people of the employee type are offered as visited persons. ePersonaTipo.Empleado
        ' is concatenated as its numeric value, so the condition is a number and not a quoted
        ' string.
        pCargarCombo("select per_apellido " & sJoin & " per_nombre as descripcion from personas where per_tipo_persona = " & ePersonaTipo.Empleado & " order by per_apellido, per_nombre", cbDestinoVisitas, oCNX)

        txtEmpresaVisitas.Text = ""

        ' Export starts off, and chkPantalla stays disabled and unchecked until
        ' chkExportar_CheckedChanged enables it.
        chkExportar.Checked = False
        chkPantalla.Enabled = False
        chkPantalla.Checked = False

    End Sub

    ''' <summary>
    ''' Copies the filters into oFiltro, builds the fichadas query and calls pRptAccesosEventos,
    ''' then shows the report if screen output is on. Panel1 and btnSalir are disabled for the whole
    ''' run and re-enabled at the end.
    ''' </summary>
    Private Sub btnReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim Desde As String
        Dim Hasta As String
        Dim sSQL As String = ""
        Dim sOrden As String = ""
        ' This first split is overwritten before any use: each lookup below splits its own combo
        ' text again.
        Dim sPersona() As String = cbPersonas.Text.Split(",")

        lblProcesando.Visible = True
        imgProcesando.Visible = True

        Panel1.Enabled = False
        btnSalir.Enabled = False

        oFiltro.Inicializar()

        ' Only year, month and day are kept, as eight-digit text. Such strings sort in the same
        ' order as the dates, so the text comparisons against fichada_fecha form a range that
        ' includes both end days whole.
        Desde = Format(dtiDesde.Value, "yyyyMMdd")
        Hasta = Format(dtihasta.Value, "yyyyMMdd")

        oFiltro.Desde = Desde
        oFiltro.Hasta = Hasta
        ' An empty combo leaves the field at its initialised value, which the query builder below
        ' skips.
        If cbAgrupacion1.Text.Length > 0 Then
            oFiltro.Agrupacion1 = cbAgrupacion1.Text
        End If

        If cbAgrupacion2.Text.Length > 0 Then
            oFiltro.Agrupacion2 = cbAgrupacion2.Text
        End If

        If cbAgrupacion3.Text.Length > 0 Then
            oFiltro.Agrupacion3 = cbAgrupacion3.Text
        End If

        If cbPersonas.Text.Contains(",") Then
            sPersona = cbPersonas.Text.Split(",")
            ' The selected text must hold a comma. The part before it is matched to per_apellido
            ' and the trimmed part after it to per_nombre; text with no comma sets no person.
            oFiltro.Persona = fBuscarID("select idpersona as id from personas where per_apellido = '" & Replace(sPersona(0), "'", "''") & "' and per_nombre = '" & Replace(Trim(sPersona(1)), "'", "''") & "'", oCNX)
        End If

        If cbCategoria.Text.Length > 0 Then
            oFiltro.Categoria = cbCategoria.Text
        End If

        oFiltro.AgrupadoPor = cbAgrupadoPor.Text
        oFiltro.TipoPersona = cbTipoPersona.Text

        ' Same split as for cbPersonas. For example, "Surname, Name" gives per_apellido "Surname"
        ' and per_nombre "Name" once Trim drops the space after the comma.
        If cbDestinoVisitas.Text.Contains(",") Then
            sPersona = cbDestinoVisitas.Text.Split(",")
            oFiltro.Visitado = fBuscarID("select idpersona as id from personas where per_apellido = '" & Replace(sPersona(0), "'", "''") & "' and per_nombre = '" & Replace(Trim(sPersona(1)), "'", "''") & "'", oCNX)
        End If

        If cbRegistrador.Text.Length > 0 Then
            ' A description with no match leaves the result to fBuscarID. The query adds a
            ' registrar condition only when the id is above zero.
            oFiltro.Registrador = fBuscarID("select idreloj as id from registradores where rel_descripcion = '" & Replace(cbRegistrador.Text, "'", "''") & "'", oCNX)
        End If

        oFiltro.TipoEvento = cbEventos.Text

        oFiltro.EmpresaVisita = txtEmpresaVisitas.Text

        oFiltro.Orden = cbOrden.Text

        oFiltro.ExpoArchivo = chkExportar.Checked

        ' The screen flag is the inverse of chkPantalla. With export off, chkPantalla is forced
        ' unchecked, so output goes to the screen only. Turning export on also checks chkPantalla,
        ' giving file only, and unchecking it gives both.
        oFiltro.ExpoPantalla = Not chkPantalla.Checked ' Logico invertido

        ' The left joins keep fichadas whose person, grouping or category row is missing, with
        ' nulls in those columns. The nested parentheses are the form Jet/Access needs for several
        ' joins. The date bounds come from the formatted pickers, not from typed text.
        sSQL = "SELECT *" & vbCrLf &
                "                FROM ((((fichadas f " & vbCrLf &
                "                     LEFT JOIN personas p ON f.fichada_idpersona = p.idpersona )" & vbCrLf &
                "                     LEFT JOIN agrupacion1 a1 on p.per_agrupacion1 = a1.idagrupacion1)" & vbCrLf &
                "                     LEFT JOIN agrupacion2 a2 on p.per_agrupacion2 = a2.idagrupacion2)" & vbCrLf &
                "                     LEFT JOIN agrupacion3 a3 on p.per_agrupacion3 = a3.idagrupacion3)" & vbCrLf &
                "                     LEFT JOIN categorias c on p.per_categoria = c.idcategoria" & vbCrLf &
                "                WHERE f.fichada_fecha >= '" & Desde & "' and f.fichada_fecha <= '" & Hasta & "'"

        'SELECCION DE CRITERIOS
        'idpersona
        If oFiltro.Persona > 0 Then
            ' Each criterion below appends another AND condition. Ids are inlined as numbers, and
            ' text values have single quotes doubled before they are wrapped in quotes.
            sSQL &= " and fichada_idpersona = " & oFiltro.Persona
        End If
        'Categoria
        If oFiltro.Categoria.Length > 0 Then
            ' Category, grouping and visiting-company filters restrict fichada_idpersona through
            ' an IN subquery on personas, not through the joined columns.
            sSQL &= "  and fichada_idpersona in ( select idpersona from personas where cat_descripcion  = '" & Replace(oFiltro.Categoria, "'", "''") & "')"
        End If
        'Agrupacion 1
        If oFiltro.Agrupacion1.Length > 0 Then
            sSQL &= " and fichada_idpersona in (select idpersona from personas where agrup1_descripcion = '" & Replace(oFiltro.Agrupacion1, "'", "''") & "')"
        End If
        'Agrupacion 2
        If oFiltro.Agrupacion2.Length > 0 Then
            sSQL &= " and fichada_idpersona in (select idpersona from personas where agrup2_descripcion = '" & Replace(oFiltro.Agrupacion2, "'", "''") & "')"
        End If
        'Agrupacion 3
        If oFiltro.Agrupacion3.Length > 0 Then
            sSQL &= " and fichada_idpersona in (select idpersona from personas where agrup3_descripcion = '" & Replace(oFiltro.Agrupacion3, "'", "''") & "')"
        End If

        'Registrador
        If oFiltro.Registrador > 0 Then
            ' Filters on the registrar id stored in the fichada itself.
            sSQL &= " and fichada_idreloj = " & oFiltro.Registrador
        End If

        'Persona Visitada
        If oFiltro.Visitado > 0 Then
            ' fichada_visitado holds the visited person's id, compared directly with the id found
            ' from cbDestinoVisitas.
            sSQL &= " and fichada_visitado = " & oFiltro.Visitado
        End If

        'Empresa Visita
        If oFiltro.EmpresaVisita.Length > 0 Then
            sSQL &= " and fichada_idpersona in (select idpersona from personas where per_empresa_visita = '" & Replace(oFiltro.EmpresaVisita, "'", "''") & "')"
        End If

        'TIPO DE EVENTO ESPECIAL
        If oFiltro.TipoEvento.Length > 0 Then
            ' The two group entries expand to fixed lists of fichada_evento codes, compared as
            ' quoted text. Any other entry is converted to a single code by fMsgTipoEvento.
            Select Case oFiltro.TipoEvento
                Case "Eventos de Personas"
                    sSQL = sSQL & " and (fichada_evento  = '11' or fichada_evento  = '12' or fichada_evento  = '21' or fichada_evento  = '22' or fichada_evento  = '42' or fichada_evento  = '43' or fichada_evento  = '0' or fichada_evento  = '1' or fichada_evento  = '20')"
                Case "Eventos de Alarmas"
                    sSQL = sSQL & " and (fichada_evento  = '30' or fichada_evento  = '31' or fichada_evento  = '32' or fichada_evento  = '13' or fichada_evento  = '15' or fichada_evento  = '14')"
                Case Else
                    'TIPO DE EVENTO SIMPLE
                    sSQL = sSQL & " and fichada_evento  = '" & fMsgTipoEvento(oFiltro.TipoEvento) & "'"
            End Select
        End If

        'Tipo de personas
        If oFiltro.TipoPersona.Length > 0 Then
            ' fMsgTipoPersona's result is inlined without quotes, so per_tipo_persona is compared
            ' as a number.
            sSQL = sSQL & " and fichada_idpersona in (select idpersona from personas where per_tipo_persona = " & fMsgTipoPersona(oFiltro.TipoPersona) & ")"
        End If

        ' Every choice sorts by its key and then by date and time. A text that matches no branch
        ' leaves sOrden empty, and rows come back in whatever order the database returns.
        If oFiltro.Orden = "Apellido, nombre" Then
            sOrden = " ORDER BY per_apellido, per_nombre, fichada_fecha, fichada_hora"
        ElseIf oFiltro.Orden = "Fecha" Then
            sOrden = " ORDER BY fichada_fecha, fichada_hora, per_apellido, per_nombre"
        ElseIf oFiltro.Orden = "Visitado" Then
            sOrden = " ORDER BY fichada_visitado, fichada_fecha, fichada_hora"
        ElseIf oFiltro.Orden = "Empresa visita" Then
            sOrden = " ORDER BY per_empresa_visita, fichada_fecha, fichada_hora, per_apellido, per_nombre"
        ElseIf oFiltro.Orden = "idFichada" Then
            sOrden = " ORDER BY fichada_numero, fichada_fecha, fichada_hora"
        ElseIf oFiltro.Orden = "Legajo" Then
            sOrden = " ORDER BY per_legajo, fichada_fecha, fichada_hora"
        ElseIf oFiltro.Orden = "Registrador" Then
            sOrden = " ORDER BY fichada_idreloj, fichada_fecha, fichada_hora"
        End If

        ' Fills rptacceventos and/or the export file. The routine reads the output flags and the
        ' alarm conditions from the shared oFiltro set above.
        pRptAccesosEventos(sSQL & sOrden, oFiltro, oCNX)

        If oFiltro.ExpoPantalla Then

            ' The viewer reads the rows just written to rptacceventos, so its data source is
            ' pointed at the same reportes.mdb in the application folder.
            FormRptAccesosEventos.crAccesosEventos1.DataSourceConnections(0).SetConnection(My.Application.Info.DirectoryPath & "\reportes.mdb", "", False)

            ' Formula fields are set by position, so these indexes must follow the formula order
            ' in the report definition. Each value is wrapped in single quotes to make a
            ' string-literal formula. Mid(...,1,10) keeps the first ten characters of the date's
            ' default string form.
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(0).Text = "'" & Mid(dtiDesde.Value, 1, 10) & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(1).Text = "'" & Mid(dtihasta.Value, 1, 10) & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(2).Text = "' " & cbAgrupacion1.Text & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(3).Text = "'" & cbAgrupacion2.Text & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(4).Text = "'" & cbAgrupacion3.Text & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(5).Text = "'" & cbCategoria.Text & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(6).Text = "'" & cbOrden.Text & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(7).Text = "'" & cbPersonas.Text & " '"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(8).Text = "'Cstegoria'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(9).Text = "'" & cbRegistrador.Text & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(10).Text = "'" & cbEventos.Text & "'"
            ' The configured names of the three groupings are passed as captions, separate from
            ' the values chosen in the combos.
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(11).Text = "'" & oSistemaCFG.Agrupacion1 & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(12).Text = "'" & oSistemaCFG.Agrupacion2 & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(13).Text = "'" & oSistemaCFG.Agrupacion3 & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(14).Text = "'" & oSistemaCFG.Empresa & "'"
            FormRptAccesosEventos.crAccesosEventos1.DataDefinition.FormulaFields(15).Text = "'" & oSistemaCFG.CUIT & "'"

            Try
            Catch ex As Exception

            End Try
            ' Keeps rows whose idpersona is zero or more. This drops the -1 row that
            ' pRptAccesosEventos always inserts but keeps technical alarms, which are written with
            ' idpersona 0.
            FormRptAccesosEventos.CrystalReportViewer1.SelectionFormula = " {rptacceventos.idpersona} >= 0"
            FormRptAccesosEventos.CrystalReportViewer1.RefreshReport()
            ' ShowDialog blocks until the report window closes, so the controls below are
            ' re-enabled only after that.
            FormRptAccesosEventos.ShowDialog()
        End If

        ' Reached straight after pRptAccesosEventos when the report is not shown on screen.
        lblProcesando.Visible = False
        imgProcesando.Visible = False

        Panel1.Enabled = True
        btnSalir.Enabled = True

    End Sub
    ''' <summary>
    ''' Rebuilds the report table from sComando. It deletes every row in rptacceventos, reads each
    ''' fichada through CNX and looks up the person, visited person and registrar names. For each
    ''' fichada it inserts a report row if ExpoPantalla is set and writes an export line if
    ''' ExpoArchivo is set. It then inserts a -1 marker row and, if the filter allows, one row per
    ''' technical alarm in the date range.
    ''' </summary>
    Private Sub pRptAccesosEventos(ByVal sComando As String, ByVal pFiltro As cFiltroReporte, ByVal CNX As OleDbConnection)
        Dim cmd As New OleDbCommand
        Dim cmdRPT As New OleDbCommand
        Dim cnxRPT As New OleDbConnection
        Dim dr As OleDbDataReader
        ' One cFichada is reused for every row, with its fields overwritten each time. It feeds
        ' the export line and the registrar lookup.
        Dim oFichada As New cFichada

        Dim lPersonaID As Long
        Dim sPersona As String
        Dim Fecha As String
        Dim sAgrupacion1 As String
        Dim sAgrupacion2 As String
        Dim sAgrupacion3 As String
        Dim sCategoria As String
        Dim sMsgEvento As String
        Dim sMsgHora As String
        Dim sEmpresaVisita As String
        Dim sNumero As String
        Dim sVisitado As String
        Dim sRegistrador As String
        Dim dFecha As Date
        Dim bEsTecnico As Boolean

        Dim archivo As StreamWriter = Nothing

        ' The export file is created before any row is read, even when export is off. Format "3"
        ' names it RELOJ_ plus the current timestamp; any other format uses ExpoFichadas.txt. An
        ' existing file is overwritten.
        Try
            If oComunicacionCFG.FormatoSalida = "3" Then 'tipo SSJJ
                archivo = New StreamWriter(My.Application.Info.DirectoryPath & "\" & "RELOJ_" & Format(Now, "yyyyMMdHHmm") & ".txt")
            Else
                archivo = New StreamWriter(My.Application.Info.DirectoryPath & "\ExpoFichadas.txt")
            End If

        Catch ex As Exception
            ' A failure here leaves archivo as Nothing and the method goes on. With export on, the
            ' first WriteLine then throws inside the main Try and ends the run there.
            MessageBox.Show(ex.Message, "Rutina pRptAccesosEventos", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' reportes.mdb in the application folder is opened through the Jet 4.0 OLE DB provider. It
        ' is the same file the viewer is pointed at afterwards.
        cnxRPT.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;"

        cmdRPT.Connection = cnxRPT
        cmd.Connection = CNX


        Try

            ' Each connection is opened only if closed. cnxRPT is closed at the end of the method;
            ' CNX is left open for the rest of the application.
            If cnxRPT.State = ConnectionState.Closed Then
                cnxRPT.Open()
            End If

            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If
            ' Clearing first means the table holds only this run's rows, which is all the viewer
            ' then shows.
            cmdRPT.CommandText = "delete from rptacceventos"

            cmdRPT.ExecuteNonQuery()

            cmd.CommandText = sComando

            dr = cmd.ExecuteReader

            While dr.Read()
                ' DoEvents keeps the window painting during long reads. The caller disabled Panel1
                ' and btnSalir beforehand, so those controls cannot start anything meanwhile.
                Application.DoEvents()

                ' Null columns get placeholder values so cFichada always has something to format.
                ' The report row reads date, event, hour and number from dr again, so these
                ' placeholders reach only the export line and the registrar lookup.
                If Not IsDBNull(dr.Item("fichada_fecha")) Then
                    oFichada.Fecha = dr.Item("fichada_fecha")
                Else
                    oFichada.Fecha = "ErFecha"
                End If
                If Not IsDBNull(dr.Item("fichada_evento")) Then
                    oFichada.Evento = dr.Item("fichada_evento")
                Else
                    oFichada.Evento = "20"
                End If
                If Not IsDBNull(dr.Item("fichada_hora")) Then
                    oFichada.Hora = dr.Item("fichada_hora")
                Else
                    oFichada.Hora = -9999
                End If
                oFichada.HoraSTR = fHoraIntStr(oFichada.Hora)
                If Not IsDBNull(dr.Item("fichada_numero")) Then
                    oFichada.Numero = dr.Item("fichada_numero")
                Else
                    oFichada.Numero = -1
                End If

                If Not IsDBNull(dr.Item("fichada_idreloj")) Then
                    oFichada.idReloj = dr.Item("fichada_idreloj")
                Else
                    oFichada.idReloj = -1
                End If


                If Not IsDBNull(dr.Item("fichada_registrador")) Then
                    oFichada.Registrador = dr.Item("fichada_registrador")
                Else
                    oFichada.Registrador = ""
                End If

                ' A stored -1 is turned into 0 before the lookup and the insert. No fichada row
                ' can then carry -1 and be dropped along with the marker row.
                lPersonaID = dr.Item("fichada_idpersona")
                If lPersonaID = -1 Then
                    lPersonaID = 0
                End If
                ' oPersona is not a local. It is replaced again further down for the visited
                ' person, which is why the visiting company is read from it before that second
                ' lookup.
                oPersona = fBuscarPersona(lPersonaID, CNX)

                Fecha = dr.Item("fichada_fecha")
                ' Rearranges yyyyMMdd into dd/MM/yyyy and appends the hour string before
                ' converting to Date. Characters 7-8 give the day, 5-6 the month and 1-4 the year.
                dFecha = Mid(Fecha, 7, 2) & "/" & Mid(Fecha, 5, 2) & "/" & Mid(Fecha, 1, 4) & " " & fHoraIntStr(oFichada.Hora)

                'nombre y Apellido
                sPersona = oPersona.Apellido & ", " & oPersona.Nombre
                ' Names longer than 25 characters are cut to the first 25. The visited-person and
                ' registrar texts below get the same limit.
                If sPersona.Length > 25 Then
                    sPersona = Mid(sPersona, 1, 25)
                End If

                'Agrupaciones y categorias
                sAgrupacion1 = ""
                ' Reset on every row so that a null join column does not carry over the previous
                ' row's text.
                sAgrupacion2 = ""
                sAgrupacion3 = ""
                sCategoria = ""
                If Not IsDBNull(dr.Item("agrup1_descripcion")) Then
                    sAgrupacion1 = dr.Item("agrup1_descripcion")
                End If

                If Not IsDBNull(dr.Item("agrup2_descripcion")) Then
                    sAgrupacion2 = dr.Item("agrup2_descripcion")
                End If

                If Not IsDBNull(dr.Item("agrup3_descripcion")) Then
                    sAgrupacion3 = dr.Item("agrup3_descripcion")
                End If

                If Not IsDBNull(dr.Item("cat_descripcion")) Then
                    sCategoria = dr.Item("cat_descripcion")
                End If

                sMsgEvento = fTipoMsgEvento(dr.Item("fichada_evento"))
                sMsgHora = fHoraIntStr(dr.Item("fichada_hora"))

                ' Must be read here, before oPersona is overwritten by the visited-person lookup.
                sEmpresaVisita = oPersona.EmpresaVisita

                sVisitado = ""
                If Not IsDBNull(dr.Item("fichada_visitado")) Then
                    oPersona = fBuscarPersona(dr.Item("fichada_visitado"), CNX)
                    sVisitado = oPersona.Apellido & ", " & oPersona.Nombre
                    If sVisitado.Length > 25 Then
                        sVisitado = Mid(sVisitado, 1, 25)
                    End If
                End If

                ' Uses oFichada.idReloj, which is -1 when the fichada has no registrar. The lookup
                ' result is whatever fBuscarDescripcion returns for that id.
                sRegistrador = fBuscarDescripcion("SELECT rel_descripcion as descripcion from registradores where idreloj = " & oFichada.idReloj, CNX)
                If sRegistrador.Length > 25 Then
                    sRegistrador = Mid(sRegistrador, 1, 25)
                End If

                If Not IsDBNull(dr.Item("fichada_numero")) Then
                    sNumero = dr.Item("fichada_numero")
                Else
                    sNumero = ""
                End If
                ' Pads the number to eight digits, so 123 becomes "00000123". A null number stays
                ' an empty string.
                If sNumero.Length > 0 Then sNumero = Format(CLng(sNumero), "00000000")

                ' The report row is written only when the report will be shown. With file-only
                ' export the table stays empty apart from the marker and alarm rows.
                If oFiltro.ExpoPantalla Then
                    cmdRPT.CommandText = "INSERT into rptacceventos " &
                    " (idpersona, apynom, agrupacion1, agrupacion2, agrupacion3, categoria, fecha, fechadate, evento, hora, empresavisita, visitado, registrador, idFichada) " &
                    "values (" & lPersonaID & ",'" & Replace(sPersona, "'", "''") & "','" & Replace(sAgrupacion1, "'", "''") & "','" & Replace(sAgrupacion2, "'", "''") & "','" & Replace(sAgrupacion3, "'", "''") & "','" & Replace(sCategoria, "'", "''") & "','" & Fecha & "','" & dFecha & "','" & sMsgEvento & "','" & sMsgHora & "','" & Replace(sEmpresaVisita, "'", "''") & "','" & Replace(sVisitado, "'", "''") & "','" & Replace(sRegistrador, "'", "''") & "','" & sNumero & "')"
                    cmdRPT.ExecuteNonQuery()
                End If

                If oFiltro.ExpoArchivo Then
                    ' fFormatearFichadaSalida shapes each line from the reused cFichada according
                    ' to the configured output format.
                    archivo.WriteLine(fFormatearFichadaSalida(oFichada, oComunicacionCFG.FormatoSalida))
                End If
            End While

            ' The reader must be closed before cmd runs the alarm query. The file is closed here
            ' whether or not anything was written to it.
            dr.Close()
            If archivo IsNot Nothing Then archivo.Close()

            If oFiltro.ExpoArchivo Then
                MessageBox.Show("Se ha exportado con exito el archivo " & My.Application.Info.DirectoryPath & "\ExpoFichadas.txt", "Exportacion fichadas", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


            'INCLUSION DE EVENTO DE ALARMAS DE SISTEMA
            cmdRPT.CommandText = "insert into rptacceventos  (idpersona) values (-1)"
            ' Inserted on every run, after the fichadas and before any alarms. The viewer's
            ' selection formula excludes it.
            cmdRPT.ExecuteNonQuery()

            bEsTecnico = False
            ' Technical alarms have no person attached, so they are added only when no person,
            ' grouping, category, visited, visiting-company or person-type filter is set. Any event
            ' filter must also be empty or an alarm type.
            If oFiltro.Persona <= 0 And oFiltro.Agrupacion1.Length <= 0 And oFiltro.Agrupacion2.Length <= 0 And oFiltro.Agrupacion3.Length <= 0 And oFiltro.Categoria.Length <= 0 And oFiltro.Visitado <= 0 And oFiltro.EmpresaVisita.Length <= 0 And oFiltro.TipoPersona.Length <= 0 Then
                ' The registrar and date filters never block alarms; both are applied to the alarm
                ' query instead.
                If oFiltro.TipoEvento.Length = 0 Or (oFiltro.TipoEvento.Length > 0 _
                                         And (oFiltro.TipoEvento = "Eventos de Alarmas" _
                                             Or oFiltro.TipoEvento = "AT-Sin Comunicacion" _
                                             Or oFiltro.TipoEvento = "AT-F.Hora" _
                                             Or oFiltro.TipoEvento = "AT-Reg. Erroneos")) Then
                    bEsTecnico = True
                End If
            End If

            ' Alarm rows carry no person data: blank texts and idpersona 0, which passes the
            ' viewer's >= 0 selection.
            If bEsTecnico Then
                'EVENTOS TECNICOS
                lPersonaID = 0
                sPersona = ""
                sAgrupacion1 = ""
                sAgrupacion2 = ""
                sAgrupacion3 = ""
                sCategoria = ""
                sEmpresaVisita = ""
                sVisitado = ""

                'SELECCION DE ALARMAS TECNICAS
                sComando = "select * from alertastecnicos where alr_fecha >= '" & oFiltro.Desde & "' and alr_fecha <= '" & oFiltro.Hasta & "'"
                ' The registrar filter carries over to alarms through alr_idreloj.
                If oFiltro.Registrador > 0 Then
                    sComando &= " and alr_idreloj = " & oFiltro.Registrador
                End If

                cmd.CommandText = sComando
                ' cmd can be reused because the fichadas reader was closed above.
                dr = cmd.ExecuteReader

                While dr.Read()
                    Application.DoEvents()

                    Fecha = dr.Item("alr_fecha")
                    ' Alarms get a date only in fechadate, with no hour appended as it is for
                    ' fichadas.
                    dFecha = Mid(Fecha, 7, 2) & "/" & Mid(Fecha, 5, 2) & "/" & Mid(Fecha, 1, 4)
                    sMsgEvento = fTipoMsgEvento(dr.Item("alr_descripcion"))
                    ' Keeps the first five characters of alr_hora as the hour text.
                    sMsgHora = Mid(dr.Item("alr_hora"), 1, 5)

                    sRegistrador = fBuscarDescripcion("SELECT rel_descripcion as descripcion from registradores where idreloj = " & dr.Item("alr_idreloj"), CNX)
                    ' Alarms have no fichada number, so idFichada is stored as "0".
                    sNumero = 0

                    ' Alarm rows are inserted whether or not screen output is on, and they never
                    ' go to the export file.
                    cmdRPT.CommandText = "INSERT into rptacceventos " &
                        " (idpersona, apynom, agrupacion1, agrupacion2, agrupacion3, categoria, fecha, fechadate, evento, hora, empresavisita, visitado, registrador, idFichada) " &
                        "values (" & lPersonaID & ",'" & sPersona & "','" & sAgrupacion1 & "','" & sAgrupacion2 & "','" & sAgrupacion3 & "','" & sCategoria & "','" & Fecha & "','" & dFecha & "','" & sMsgEvento & "','" & sMsgHora & "','" & sEmpresaVisita & "','" & sVisitado & "','" & Replace(sRegistrador, "'", "''") & "','" & sNumero & "')"
                    cmdRPT.ExecuteNonQuery()

                End While
                dr.Close()
            End If

        Catch ex As Exception

            ' On any failure the file is closed and both command texts are shown, so the message
            ' tells which of the two queries was running.
            If archivo IsNot Nothing Then archivo.Close()
            MessageBox.Show(ex.Message & "oCMD: " & cmd.CommandText & " cmdRPT: " & cmdRPT.CommandText, "Rutina pRptAccesosEventos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
        ' Runs after success or after a caught failure, so reportes.mdb is released before the
        ' viewer opens it.
        cnxRPT.Close()


    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Keeps chkPantalla usable only while export is on, and re-checks it each time export is
    ''' turned on, so file-only is the default export mode.
    ''' </summary>
    Private Sub chkExportar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExportar.CheckedChanged
        If chkExportar.Checked Then
            chkPantalla.Enabled = True
            chkPantalla.Checked = True
        Else
            chkPantalla.Enabled = False
            chkPantalla.Checked = False
        End If

    End Sub

    Private Sub imgProcesando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgProcesando.Click

    End Sub

End Class
