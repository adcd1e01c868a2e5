' Sets up the manual data modification screen, lists processed results in lvResultados and shows
' the details of the selected one. On load, and whenever the list is re-sorted or the selection
' changes, the same chain runs: pSeleccionarResultado fills the form-level oResultadoMMD, oPersona
' and oCategoria from the focused row, then fCalcularAnormalidades and fCalcularConceptos update
' oResultadoMMD, and pMostrarResultado copies it into the controls. The chain must keep that
' order, because each step reads what the previous one set. All queries go through the shared
' connection oCNX, and rows are keyed by the idresultado text held in the first listview column.
Imports velrara.dlProsesamiento
Imports zenledor.Windows.Forms
Imports zenledor.Shared
Imports zenledor.Shared.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Partial Public Class formMMD
    Inherits System.Windows.Forms.Form

    Private Sub formMMD_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        lblAgrup1.Text = General.oSistemaCFG.Agrupacion1
        lblAgrup2.Text = General.oSistemaCFG.Agrupacion2
        lblAgrup3.Text = General.oSistemaCFG.Agrupacion3

        Dim sFecha As String

        ' Today's date is built as an eight-digit yyyymmdd string, the same form res_fecha is
        ' stored in, so the first listing shows only today's results.
        sFecha = Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00")
        dtpDesde.Value = Now
        dtpHasta.Value = Now

        pCargarComboTS("select agrup1_descripcion as descripcion from agrupacion1 order by agrup1_descripcion", cbAgrup1, oCNX)
        pCargarComboTS("select agrup2_descripcion as descripcion from agrupacion2 order by agrup2_descripcion", cbAgrup2, oCNX)
        pCargarComboTS("select agrup3_descripcion as descripcion from agrupacion3 order by agrup3_descripcion", cbAgrup3, oCNX)

        Dim sComando As String = "SELECT r.res_fecha, r.idresultado, r.res_idpersona, p.per_nombre, p.per_apellido, p.per_legajo FROM resultados AS r INNER JOIN personas AS p ON r.res_idpersona=p.idpersona WHERE r.res_fecha = '" & sFecha & "' ORDER BY r.res_fecha desc, p.per_apellido, p.per_nombre"
        ' For the two product names tested here, the initial list is further limited to results
        ' whose res_tipo_horario is '3' or '6'.
        If sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            sComando = "SELECT r.res_fecha, r.idresultado, r.res_idpersona, p.per_nombre, p.per_apellido, p.per_legajo FROM resultados AS r INNER JOIN personas AS p ON r.res_idpersona=p.idpersona WHERE r.res_fecha = '" & sFecha & "' AND res_tipo_horario in ('3','6') ORDER BY r.res_fecha desc, p.per_apellido, p.per_nombre"
        End If
        pCargarResultados(sComando, lvResultados, oCNX)

        ' Justification combos and the night and holiday extra-hour labels are loaded only when
        ' sPRODUCTO is neither of those two names; otherwise they keep their designer values.
        If Not (sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI") Then
            pCargarCombo("select jus_descripcion  as descripcion from justificaciones order by jus_descripcion", cbJustificacion1, oCNX)
            pCargarCombo("select jus_descripcion as descripcion from justificaciones order by jus_descripcion", cbJustificacion2, oCNX)
            pCargarCombo("select jus_descripcion as descripcion from justificaciones order by jus_descripcion", cbJustificacion3, oCNX)
            pCargarCombo("select jus_descripcion as descripcion from justificaciones order by jus_descripcion", cbJustificacion4, oCNX)

            lblExtras3.Text = fBuscarDescripcion("select con_etiqueta as descripcion  from conceptos where idconcepto = 5", oCNX)

            lblNocturnasExtras1.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = 7 ", oCNX)
            lblNocturnasExtras2.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = 8 ", oCNX)
            lblNocturnasExtras3.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = 9 ", oCNX)
            lblNocturnasFeriado.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = 25 ", oCNX)

        End If
        ' All six combos below get the same list: labels of concepts with con_tipo 'H' that are
        ' marked selectable, in alphabetical order.
        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbExtrasA, oCNX)
        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbExtrasI, oCNX)
        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbExtrasP, oCNX)

        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbConcepto1, oCNX)
        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbConcepto2, oCNX)
        pCargarCombo("select con_etiqueta as descripcion from conceptos where con_tipo = 'H' and con_seleccionable = 'S' order by con_etiqueta", cbConcepto3, oCNX)

        lblExtras1.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = 3", oCNX)
        lblExtras2.Text = fBuscarDescripcion("select con_etiqueta as descripcion  from conceptos where idconcepto = 4", oCNX)

        cbDescontarPausa.Items.Clear()
        cbDescontarPausa.Items.Add("Teorica")
        cbDescontarPausa.Items.Add("Real")
        cbDescontarPausa.Items.Add("No descontar")

        cbCalculo.Items.Clear()
        cbCalculo.Items.Add("Total")
        cbCalculo.Items.Add("Parcial")

        cbEstadoAnormalidad.Items.Clear()
        cbEstadoAnormalidad.Items.Add("Con Anormalidad")
        cbEstadoAnormalidad.Items.Add("Sin Anormalidad")
        cbEstadoAnormalidad.Items.Add("Con/Sin Anormalidad")

        cbTipoHorario.Items.Clear()
        ' The four split and continuous schedule options are added unless sPRODUCTO is exactly the
        ' first name tested; the two flexible options after the If are added in every case.
        If sPRODUCTO <> "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            cbTipoHorario.Items.Add("F.Partido")
            cbTipoHorario.Items.Add("F.Corrido")
            cbTipoHorario.Items.Add("R.Partido")
            cbTipoHorario.Items.Add("R.Corrido")
        End If
        cbTipoHorario.Items.Add("F.Flexible")
        cbTipoHorario.Items.Add("R.Flexible")

        ' The details are shown only after the list is filled, because pSeleccionarResultado reads
        ' the focused row of lvResultados, or the first row when none has focus.
        lvResultados.Select()
        pLimpiarControlesPantalla()
        pSeleccionarResultado()                         ' cargo oResultado con el resultado que este seleccionado en el listview lvresultados
        oResultadoMMD = fCalcularAnormalidades(oResultadoMMD, oPersona, oCategoria, oCNX)
        oResultadoMMD = fCalcularConceptos(oResultadoMMD, oCNX)
        pMostrarResultado(oResultadoMMD)                ' Cargo los controles con los datos del resultado
        pInhabilitarHabilitarControles()

        Dim oComando As New System.Data.OleDb.OleDbCommand
        Dim oReader As OleDb.OleDbDataReader
        Dim sFechaMaxima As String = ""
        Dim sFechaMinima As String = ""

        ' The title bar shows the span of processed dates. MIN and MAX over an empty resultados
        ' table return NULL, so both strings stay empty and the "Sin Procesos" branch is taken.
        If oCNX.State = ConnectionState.Closed Then oCNX.Open()

        oComando.Connection = oCNX
        oComando.CommandText = "Select max (res_fecha) as ultimo from resultados"
        oReader = oComando.ExecuteReader

        While oReader.Read
            If Not IsDBNull(oReader("ultimo")) Then
                ' res_fecha is read as yyyymmdd and rebuilt as dd/mm/yyyy: characters 7-8 give the
                ' day, 5-6 the month and 1-4 the year.
                sFechaMaxima = Mid(oReader("ultimo"), 7, 2) & "/" & Mid(oReader("ultimo"), 5, 2) & "/" & Mid(oReader("ultimo"), 1, 4)
            End If
        End While

        oReader.Close()

        oComando.CommandText = "Select min (res_fecha) as primer from resultados"
        oReader = oComando.ExecuteReader

        While oReader.Read
            If Not IsDBNull(oReader("primer")) Then
                sFechaMinima = Mid(oReader("primer"), 7, 2) & "/" & Mid(oReader("primer"), 5, 2) & "/" & Mid(oReader("primer"), 1, 4)
            End If
        End While

        oReader.Close()
        Me.Text = "MMD (Modificacion Manual de Datos)"
        If sFechaMinima <> "" Then
            Me.Text = Me.Text & "   -- Procesos del " & sFechaMinima & " al " & sFechaMaxima & " --"
        Else
            Me.Text = Me.Text & "   -- Sin Procesos"
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds lvResultados from any query that returns res_fecha, idresultado, per_apellido,
    ''' per_nombre and per_legajo. Load and the column-click handler both call it, and the items it
    ''' creates are what pSeleccionarResultado later reads. Only OleDbException is caught and
    ''' reported in a message box; any other error reaches the caller.
    ''' </summary>
    Public Sub pCargarResultados(sComando As String, oLista As ListView, cnx As OleDb.OleDbConnection)
        Try
            If cnx.State = ConnectionState.Closed Then oCNX.Open()

            ' Columns and items are both cleared, so each call replaces the whole list, including
            ' its column widths.
            oLista.Columns.Clear()
            oLista.Clear()

            ' The first column holds idresultado, which pSeleccionarResultado uses to fetch the
            ' record. At 5 pixels wide it is barely visible.
            oLista.Columns.Add("ID", 5, HorizontalAlignment.Left)
            oLista.Columns.Add("Fecha", 60, HorizontalAlignment.Left)
            oLista.Columns.Add("Persona", 120, HorizontalAlignment.Left)
            oLista.Columns.Add("Legajo", 50, HorizontalAlignment.Left)

            oLista.View = View.Details

            Dim oComando As New OleDb.OleDbCommand(sComando, cnx)
            Using oReader As OleDb.OleDbDataReader = oComando.ExecuteReader
            Dim sFecha, sApellido, sNombre, sLegajo As String
            Dim i As Integer = 0

            While oReader.Read

                ' The date is reformatted from yyyymmdd to dd/mm/yyyy in the same way as in the
                ' form's title.
                sFecha = Mid(oReader("res_fecha"), 7, 2) & "/" & Mid(oReader("res_fecha"), 5, 2) & "/" & Mid(oReader("res_fecha"), 1, 4)
                sApellido = oReader("per_apellido")
                sNombre = oReader("per_nombre")
                sLegajo = oReader("per_legajo")
                Dim lvi As New ListViewItem

                lvi.Text = oReader("Idresultado")
                If Not IsDBNull(oReader("res_fecha")) Then
                    lvi.SubItems.Add(sFecha)
                Else
                    lvi.SubItems.Add("")
                End If
                lvi.SubItems.Add(sApellido & ", " & sNombre)
                lvi.SubItems.Add(sLegajo)

                ' i counts rows from zero, so the rows for which fEsImpar(i) is true get a light
                ' gray background for alternating shading.
                If fEsImpar(i) Then
                    lvi.BackColor = Color.LightGray
                    lvi.SubItems(1).BackColor = Color.LightGray
                    lvi.SubItems(2).BackColor = Color.LightGray
                    lvi.SubItems(3).BackColor = Color.LightGray
                End If

                oLista.Items.Add(lvi)
                i += 1

            End While

            oReader.Close()
            End Using

        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a header re-runs the search with every filter on the screen and sorts by the
    ''' clicked column, so a click also applies any filter changed since the last search.
    ''' </summary>
    Private Sub lvResultados_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvResultados.ColumnClick
        Dim sFechaD As String
        Dim sFechaH As String
        Dim sComando As String
        Dim lAgr1 As Long
        Dim lAgr2 As Long
        Dim lAgr3 As Long

        ' Create logic to sort based upon the column clicked


        sFechaD = Format(dtpDesde.Value.Year, "0000") & Format(dtpDesde.Value.Month, "00") & Format(dtpDesde.Value.Day, "00")
        ' Both range ends are yyyymmdd strings. Because they have a fixed width, the string
        ' comparisons below give chronological order, and both ends are inclusive.
        sFechaH = Format(dtpHasta.Value.Year, "0000") & Format(dtpHasta.Value.Month, "00") & Format(dtpHasta.Value.Day, "00")

        sComando = "Select r.res_fecha, r.idresultado, r.res_idpersona, p.per_nombre, p.per_apellido, p.per_legajo"
        sComando = sComando & " FROM resultados As r INNER JOIN personas As p On r.res_idpersona=p.idpersona"
        sComando = sComando & " where r.res_fecha >= '" & sFechaD & "' and r.res_fecha <= '" & sFechaH & "'"

        ' Each grouping combo holds a description. It is turned into its id with fBuscarID, with
        ' quotes doubled, and then used to keep only people in that group. Combos left empty add
        ' no filter.
        If cbAgrup1.Text <> "" Then
            lAgr1 = fBuscarID("select idagrupacion1 as id from agrupacion1 where agrup1_descripcion = '" & Replace(cbAgrup1.Text, "'", "''") & "'", oCNX)
            sComando = sComando & " and res_idpersona in(select idpersona from personas where per_agrupacion1 = " & lAgr1 & ")"
        End If

        If cbAgrup2.Text <> "" Then
            lAgr2 = fBuscarID("select idagrupacion2 as id from agrupacion2 where agrup2_descripcion = '" & Replace(cbAgrup2.Text, "'", "''") & "'", oCNX)
            sComando = sComando & " and res_idpersona in(select idpersona from personas where per_agrupacion2 = " & lAgr2 & ")"
        End If

        If cbAgrup3.Text <> "" Then
            lAgr3 = fBuscarID("select idagrupacion3 as id from agrupacion3 where agrup3_descripcion = '" & Replace(cbAgrup3.Text, "'", "''") & "'", oCNX)
            sComando = sComando & " and res_idpersona in(select idpersona from personas where per_agrupacion3 = " & lAgr3 & ")"
        End If

        If txtApellido.Text <> "" Then
            ' The surname filter is a substring match: the text is wrapped in % on both sides.
            sComando = sComando & " and res_idpersona in (select idpersona from personas where per_apellido like '%" & Replace(txtApellido.Text, "'", "''") & "%')"
        End If

        ' "Con Anormalidad" keeps results where any of the four entry or exit anomaly fields is
        ' non-empty, and "Sin Anormalidad" keeps those where all four are empty. "Con/Sin
        ' Anormalidad" adds no condition.
        If cbEstadoAnormalidad.Text = "Con Anormalidad" Then
            sComando = sComando & " and  ( not  res_anorE1 = ''" & " or not res_anorS1 = ''" & " or not res_anorE2 = ''" & " or not res_anorS2 = '')"
        ElseIf cbEstadoAnormalidad.Text = "Sin Anormalidad" Then
            sComando = sComando & " and res_anorE1 = ''" & " and res_anorS1 = ''" & " and res_anorE2 = ''" & " and res_anorS2 = ''"   '   No hay mas anormalidades
        End If

        ' Clicking column 0 (the ID column) adds no ORDER BY, so the rows come back in whatever
        ' order the database returns them.
        If e.Column = 1 Then
            sComando = sComando & " order by r.res_fecha, p.per_apellido, p.per_nombre"
        ElseIf e.Column = 2 Then
            sComando = sComando & " order by p.per_apellido, p.per_nombre, r.res_fecha"
        ElseIf e.Column = 3 Then
            sComando = sComando & " order by p.per_legajo, r.res_fecha"
        End If
        pCargarResultados(sComando, lvResultados, oCNX)

        ' Rebuilding the list resets column widths, so the Persona column width is set again from
        ' whichever of the cmPersona and cmLegajo menu items is checked.
        If cmPersona.Checked Then
            lvResultados.Columns(2).Width = 120
        End If

        If cmLegajo.Checked Then
            lvResultados.Columns(2).Width = 60
        End If

        ' The details are reloaded only when the new list has rows. With an empty result, the
        ' controls keep showing the previous record.
        If lvResultados.Items.Count > 0 Then
            pSeleccionarResultado()                 ' cargo oResultado con el resultado que este seleccionado en el listview lvresultados
            oResultadoMMD = fCalcularAnormalidades(oResultadoMMD, oPersona, oCategoria, oCNX)
            oResultadoMMD = fCalcularConceptos(oResultadoMMD, oCNX)
            pMostrarResultado(oResultadoMMD)        ' Cargo los controles con los datos del resultado
        End If


    End Sub

    Private Sub lvResultados_ColumnReordered(sender As Object, e As System.Windows.Forms.ColumnReorderedEventArgs) Handles lvResultados.ColumnReordered
    End Sub

    ''' <summary>
    ''' ItemSelectionChanged fires both for the item losing selection and for the one gaining it, so
    ''' this chain can run more than once per click. Each run reloads from the focused row.
    ''' </summary>
    Private Sub lvResultados_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvResultados.ItemSelectionChanged
        pSeleccionarResultado()                 ' cargo oResultado con el resultado que este seleccionado en el listview lvresultados
        oResultadoMMD = fCalcularAnormalidades(oResultadoMMD, oPersona, oCategoria, oCNX)
        oResultadoMMD = fCalcularConceptos(oResultadoMMD, oCNX)

        pMostrarResultado(oResultadoMMD)        ' Cargo los controles con los datos del resultado
    End Sub

    ''' <summary>
    ''' Loads the focused row's result, its person and that person's category into the shared form
    ''' fields that the calculation and display steps use.
    ''' </summary>
    Public Sub pSeleccionarResultado() ' carga el resultado seleccionado en el listview lvResultados
        Dim iSelectedIndex As Integer
        Try
            ' FocusedItem is Nothing when no row has focus. The exception that follows is caught
            ' and the first row is used instead.
            iSelectedIndex = lvResultados.FocusedItem.Index
        Catch ex As Exception
            iSelectedIndex = 0
        End Try

        If lvResultados.Items.Count > 0 Then

            oResultadoMMD = fBuscarResultado(lvResultados.Items(iSelectedIndex).Text, oCNX)
            oPersona = fBuscarPersona(oResultadoMMD.idPersona, oCNX)
            oCategoria = fBuscarCategoria(oPersona.Categoria, oCNX)


        Else
            ' With an empty list only oResultadoMMD is reset; oPersona and oCategoria keep
            ' whatever they held before.
            oResultadoMMD.Inicializar()
        End If

        ' All change flags are cleared so the record just loaded counts as unmodified, whether it
        ' came from the database or was reset.
        oResultadoMMD.Cambio = False
        oResultadoMMD.CambioFichadas = False
        oResultadoMMD.CambioHorario = False
        oResultadoMMD.CambioOtros = False
        oResultadoMMD.CambioJustificaciones = False

    End Sub

End Class
