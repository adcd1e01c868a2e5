' Drives a form for reviewing and editing one worker's daily attendance result, where punches are
' listed as alternating "Entra"/"Sale" rows. btnBuscar_Click queries stored results into
' lvResultados, and the selected result is recalculated and shown. Edits to the punch list and
' time boxes set the Cambio flags on General.oResultadoMMD. Calculating or saving first rebuilds a
' cResultado from the screen with fCapturarDatosPantallaMMD. It then runs anomalies, concepts and
' justification removal in that order; saving also persists the result. A punch whose time cannot
' be parsed sets ErrorFichada, which blocks both calculating and saving.
Imports System.Data.SqlClient
Partial Public Class formMMD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills oLista with one row per punch and labels rows by position, not by the punch itself.
    ''' Even indexes are "Entra" and odd indexes are "Sale", so three punches give Entra, Sale,
    ''' Entra. The columns are cleared and recreated on each call, so repeated calls never stack
    ''' columns or rows.
    ''' </summary>
    Sub pCargarOtrasFichadas(ByVal oFichadas As List(Of cFichada), ByVal oLista As ListView)
        Dim strFecha As String
        Dim strHora As String
        oLista.Columns.Clear()
        oLista.Clear()
        oLista.Columns.Add("", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("", 50, HorizontalAlignment.Left)
        oLista.View = View.Details
        For i = 0 To oFichadas.Count - 1
            strFecha = Mid(oFichadas(i).Fecha, 7, 2) & "/" & Mid(oFichadas(i).Fecha, 5, 2) & "/" & Mid(oFichadas(i).Fecha, 1, 4)
            strHora = Funciones.fHoraIntStr(oFichadas(i).Hora)
            Dim oItem As New ListViewItem
            ' Exit rows get a light gray background on both the label and the hour cell, so
            ' entry/exit pairs read as bands.
            If i Mod 2 > 0 Then
                oItem.Text = "Sale"
                oItem.SubItems.Add(strHora)
                oItem.BackColor = Color.LightGray
                oItem.SubItems(1).BackColor = Color.LightGray
            Else
                oItem.Text = "Entra"
                oItem.SubItems.Add(strHora)
            End If
            oLista.Items.Add(oItem)
        Next
    End Sub
    ''' <summary>
    ''' Builds the result search SQL from the filter controls, loads the matching rows, then
    ''' recalculates and shows whichever result pSeleccionarResultado picks.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim strSQL As String
        With dtpDesde.Value
            ' The zero-padded yyyymmdd text sorts the same way as the dates it encodes. That lets
            ' res_fecha be compared as a string, and a 1 to 15 day range stays ordered.
            Dim strDesde As String = Format(.Year, "0000") & Format(.Month, "00") & Format(.Day, "00")
            With dtpHasta.Value
                Dim strHasta As String = Format(.Year, "0000") & Format(.Month, "00") & Format(.Day, "00")
                strSQL = "SELECT r.res_fecha, r.idresultado, r.res_idpersona, p.per_nombre, p.per_apellido, p.per_legajo"
                strSQL &= " FROM resultados AS r INNER JOIN personas AS p ON r.res_idpersona=p.idpersona"
                strSQL = strSQL & " WHERE r.res_fecha >= '" & strDesde & "' AND r.res_fecha <= '" & strHasta & "'"

                ' For these two product names, only results whose schedule type is 3 or 6 are
                ' searched.
                If General.sPRODUCTO = "F22 Net" Or General.sPRODUCTO = "F22net / Chekin XXI" Then
                    strSQL &= " AND r.res_tipo_horario in ('3','6') "
                End If

                ' Each grouping combo holds a description, not an id, so the id is looked up
                ' first. Embedded quotes are doubled so the lookup string stays valid SQL.
                If cbAgrup1.Text <> "" Then
                    Dim lngAgrup As Long = General.fBuscarID("select idagrupacion1 as id from agrupacion1 where agrup1_descripcion = '" & Replace(cbAgrup1.Text, "'", "''") & "'", General.oCNX)
                    strSQL = strSQL & " AND res_idpersona in(SELECT idpersona FROM personas WHERE per_agrupacion1 = " & lngAgrup & ")"
                End If
                If cbAgrup2.Text <> "" Then
                    Dim lngAgrup As Long = General.fBuscarID("select idagrupacion2 as id from agrupacion2 where agrup2_descripcion = '" & Replace(cbAgrup2.Text, "'", "''") & "'", General.oCNX)
                    strSQL = strSQL & " AND res_idpersona in(SELECT idpersona FROM personas WHERE per_agrupacion2 = " & lngAgrup & ")"
                End If
                If cbAgrup3.Text <> "" Then
                    Dim lngAgrup As Long = General.fBuscarID("select idagrupacion3 as id from agrupacion3 where agrup3_descripcion = '" & Replace(cbAgrup3.Text, "'", "''") & "'", General.oCNX)
                    strSQL = strSQL & " and res_idpersona in(select idpersona from personas where per_agrupacion3 = " & lngAgrup & ")"
                End If

                ' Surname and first-name filters are substring matches, because the text is
                ' wrapped in % on both sides.
                If txtApellido.Text <> "" Then
                    strSQL = strSQL & " and res_idpersona in (select idpersona from personas where per_apellido like '%" & Replace(txtApellido.Text, "'", "''") & "%')"
                End If
                If txtNombre.Text <> "" Then
                    strSQL = strSQL & " and res_idpersona in (select idpersona from personas where per_nombre like '%" & Replace(txtNombre.Text, "'", "''") & "%')"
                End If
                ' "Con Anormalidad" keeps results with at least one non-empty anomaly field, and
                ' "Sin Anormalidad" keeps those with all four empty. Any other text adds no
                ' anomaly filter.
                If cbEstadoAnormalidad.Text = "Con Anormalidad" Then
                    strSQL = strSQL & " and  ( res_anorE1 <> '' or res_anorS1 <> '' or res_anorE2 <> '' or res_anorS2 <> '')"
                ElseIf cbEstadoAnormalidad.Text = "Sin Anormalidad" Then
                    strSQL = strSQL & " and res_anorE1 = '' and res_anorS1 = '' and res_anorE2 = '' and res_anorS2 = ''"
                End If
                strSQL = strSQL & " order by r.res_fecha, p.per_apellido, p.per_nombre"

                pCargarResultados(strSQL, lvResultados, General.oCNX)

                ' Column 2 is widened for the person display mode and narrowed for the file number
                ' mode. When both are checked, the later line wins and the width is 60.
                If cmPersona.Checked Then lvResultados.Columns(2).Width = 120
                If cmLegajo.Checked Then lvResultados.Columns(2).Width = 60

                ' With no rows, nothing is selected or recalculated, so the detail panel keeps
                ' whatever it showed before.
                If lvResultados.Items.Count > 0 Then
                    pSeleccionarResultado()
                    ' Anomalies are computed before concepts; every calculation path in this form
                    ' uses that order.
                    General.oResultadoMMD = fCalcularAnormalidades(General.oResultadoMMD, General.oPersona, General.oCategoria, General.oCNX)
                    General.oResultadoMMD = fCalcularConceptos(General.oResultadoMMD, General.oCNX)
                    pMostrarResultado(General.oResultadoMMD)
                End If
            End With
        End With
    End Sub
    ''' <summary>
    ''' Resets the detail panel. Time boxes get the "__:__" placeholder, and each text change also
    ''' fires the change handlers such as txtE1_TextChanged.
    ''' </summary>
    Sub pLimpiarControlesPantalla()
        lblEmpleado.Text = ""
        lblTarjeta.Text = ""
        lblCategoria.Text = ""
        lblLegajo.Text = ""
        lblFecha.Text = ""
        lblDia.Text = ""
        intTolE1.Value = 0
        intTolE2.Value = 0
        intTolS1.Value = 0
        intTolS2.Value = 0
        cbDescontarPausa.Text = ""
        txtE1.Text = "__:__"
        txtE2.Text = "__:__"
        txtS1.Text = "__:__"
        txtS2.Text = "__:__"
        txtExE.Text = "__:__"
        txtExS.Text = "__:__"
        txtPauE.Text = "__:__"
        txtPauS.Text = "__:__"
        txtPauT.Text = "__:__"
        txtE1.Text = "__:__"
        txtE2.Text = "__:__"
        txtS1.Text = "__:__"
        txtS2.Text = "__:__"
        lblAnor1.Text = ""
        lblAnor2.Text = ""
        lblAnor3.Text = ""
        lblAnor4.Text = ""

        cbJustificacion1.Text = ""
        cbJustificacion2.Text = ""
        cbJustificacion3.Text = ""
        cbJustificacion4.Text = ""
        txtFicE1.Text = "__:__"
        txtFicS1.Text = "__:__"
        txtFicE2.Text = "__:__"
        txtFicS2.Text = "__:__"
        chkFeriado.Checked = False
        chkFeriadoNormales.Checked = False
        chkFeriadoExtras.Checked = False
    End Sub
    ''' <summary>
    ''' Expands shorthand times before masking. "8" becomes "08:00", "08" becomes "08:00", "081"
    ''' becomes "08:10" and "0830" becomes "08:30". Text whose third character is ":", "+" or "-" is
    ''' left for fMascaraHora alone.
    ''' </summary>
    Private Sub txtE1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE1.LostFocus
        If txtE1.Text.Length = 3 And (Mid(txtE1.Text, 3, 1) <> ":" And Mid(txtE1.Text, 3, 1) <> "+" And Mid(txtE1.Text, 3, 1) <> "-") Then
            txtE1.Text = Mid(txtE1.Text, 1, 2) & ":" & Mid(txtE1.Text, 3, 1) & "0"
        ElseIf txtE1.Text.Length = 2 Then
            txtE1.Text = Mid(txtE1.Text, 1, 2) & ":00"
        ElseIf txtE1.Text.Length = 1 Then
            txtE1.Text = "0" & Mid(txtE1.Text, 1, 1) & ":00"
        ElseIf txtE1.Text.Length = 4 And (Mid(txtE1.Text, 3, 1) <> ":" And Mid(txtE1.Text, 3, 1) <> "+" And Mid(txtE1.Text, 3, 1) <> "-") Then
            txtE1.Text = Mid(txtE1.Text, 1, 2) & ":" & Mid(txtE1.Text, 3, 2)
        End If
        ' Rewriting Text here raises txtE1_TextChanged, so leaving the box marks the result as
        ' changed even when nothing was edited.
        txtE1.Text = fMascaraHora(txtE1.Text)
    End Sub
    Private Sub lvFichadas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFichadas.Click
        ' Starts a move drag carrying the clicked row's label ("Entra" or "Sale"), not its hour.
        Me.lvFichadas.DoDragDrop(Me.lvFichadas.FocusedItem.Text, DragDropEffects.Move)
    End Sub
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    Private Sub BorrarFichadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrar.Click
        pBorrarFichadaMMD()
    End Sub
    ''' <summary>
    ''' Removes the focused punch, then relabels every remaining row so labels keep alternating by
    ''' position. Deleting the second of four rows turns the old third row into "Sale".
    ''' </summary>
    Private Sub pBorrarFichadaMMD()
        Try
            Dim intIndex As Integer = Me.lvFichadas.FocusedItem.Index
            Me.lvFichadas.FocusedItem.Remove()
            ' Both flags are set so later steps know that the punches, and thus the result, were
            ' edited.
            General.oResultadoMMD.CambioFichadas = True
            General.oResultadoMMD.Cambio = True
            For i = 0 To Me.lvFichadas.Items.Count - 1
                If fEsImpar(i) Then
                    Me.lvFichadas.Items(i).Text = "Sale"
                Else
                    Me.lvFichadas.Items(i).Text = "Entra"
                End If
            Next
        Catch ex As System.NullReferenceException
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub brnCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brnCalcular.Click
        pCalcularResultados()
        lvResultados.Select()
    End Sub
    ''' <summary>
    ''' Recalculates from the screen without saving. Entries and exits are reassigned from the
    ''' punches before anomalies and concepts, so edited punches are reflected in the result.
    ''' </summary>
    Private Sub pCalcularResultados()
        Dim oResultado As New cResultado
        oResultado = fCapturarDatosPantallaMMD()
        ' The error flag is set by fCapturarDatosPantallaMMD while rebuilding the punch list, so
        ' it must be checked right after capture.
        If General.oResultadoMMD.ErrorFichada Then
            MessageBox.Show("No se puede calcular debido a un error en las fichadas", "Calculo MMD", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        oResultado = fAsignarEntradasSalidas(oResultado, General.oPersona)
        oResultado = fCalcularAnormalidades(oResultado, General.oPersona, General.oCategoria, General.oCNX)
        oResultado = fCalcularConceptos(oResultado, General.oCNX)
        ' Justification removal runs after concepts, matching the save path in btnGrabar_Click.
        oResultado = fQuitarJustificaciones(oResultado)
        pMostrarResultado(oResultado)
    End Sub
    ''' <summary>
    ''' Starts from General.oResultadoMMD and overwrites its fields with the current screen values.
    ''' Fields this method does not touch keep their loaded values.
    ''' </summary>
    Private Function fCapturarDatosPantallaMMD() As cResultado
        Dim oResultado As New cResultado

        oResultado = General.oResultadoMMD
        oResultado.tolE1 = intTolE1.Value
        oResultado.tolE2 = intTolE2.Value
        oResultado.tolS1 = intTolS1.Value
        oResultado.tolS2 = intTolS2.Value
        ' This Calculo assignment is replaced by the block below. Net effect: "Parcial" gives "P"
        ' and any other text, including empty, gives "T".
        If cbCalculo.Text = "Total" Then
            oResultado.Calculo = "T"
        Else
            oResultado.Calculo = "P"
        End If
        oResultado.TipoHorario = fMsgTipoHorario(cbTipoHorario.Text)
        ' Only these three texts change PausaDescontar; any other text keeps the previously loaded
        ' value.
        If cbDescontarPausa.Text = "Teorica" Then
            oResultado.PausaDescontar = "T"
        End If
        If cbDescontarPausa.Text = "Real" Then
            oResultado.PausaDescontar = "R"
        End If
        If cbDescontarPausa.Text = "No descontar" Then
            oResultado.PausaDescontar = "N"
        End If
        If (cbCalculo.Text = "Parcial") Then
            oResultado.Calculo = "P"

        Else
            oResultado.Calculo = "T"
        End If

        ' Unchecked holiday means idFeriado -1 and all holiday options "N". Checked raises a
        ' negative id to 0, keeping any existing non-negative id, and maps each box to "S"/"N".
        If chkFeriado.Checked Then
            If oResultado.idFeriado < 0 Then
                oResultado.idFeriado = 0
            End If


            If chkFeriadoExtras.Checked Then
                oResultado.FeriadoExtras = "S"
            Else
                oResultado.FeriadoExtras = "N"
            End If

            If chkFeriadoNormales.Checked Then
                oResultado.FeriadoNormales = "S"
            Else
                oResultado.FeriadoNormales = "N"
            End If

            If chkCruceDia.Checked Then
                oResultado.FeriadoCruzaDia = "S"
            Else
                oResultado.FeriadoCruzaDia = "N"
            End If

            If chkManana.Checked Then
                oResultado.FeriadoManana = "S"
            Else
                oResultado.FeriadoManana = "N"
            End If


        Else
            oResultado.idFeriado = -1
            oResultado.FeriadoManana = "N"
            oResultado.FeriadoCruzaDia = "N"
            oResultado.FeriadoExtras = "N"
            oResultado.FeriadoNormales = "N"
        End If
        If chkExtras.Checked Then
            oResultado.AutorizacionExtras = "S"
        Else
            oResultado.AutorizacionExtras = "N"
        End If
        If chkSabadoIngles.Checked Then
            oResultado.SabadoIngles = "S"
        Else
            oResultado.SabadoIngles = "N"
        End If
        If chkPrimeraUltima.Checked Then
            oResultado.PrimeraUltima = "S"
        Else
            oResultado.PrimeraUltima = "N"
        End If

        ' Time boxes are converted to integer times with fHoraStrInt. Concept and justification
        ' combos are converted to ids by looking up their visible labels.
        oResultado.HorasFijas = fHoraStrInt(txtHorasFijas.Text)
        oResultado.Cantidad1 = fHoraStrInt(txtCantidad1.Text)
        oResultado.Cantidad2 = fHoraStrInt(txtCantidad2.Text)
        oResultado.Cantidad3 = fHoraStrInt(txtCantidad3.Text)

        oResultado.Concepto1 = General.fBuscarID("select idconcepto as id from conceptos where con_etiqueta = '" & Replace(cbConcepto1.Text, "'", "''") & "'", General.oCNX)
        oResultado.Concepto2 = General.fBuscarID("select idconcepto as id from conceptos where con_etiqueta = '" & Replace(cbConcepto2.Text, "'", "''") & "'", General.oCNX)
        oResultado.Concepto3 = General.fBuscarID("select idconcepto as id from conceptos where con_etiqueta = '" & Replace(cbConcepto3.Text, "'", "''") & "'", General.oCNX)
        oResultado.EntradaTope = fHoraStrInt(txtEntradaTope.Text)
        oResultado.EntradaMinima = fHoraStrInt(txtEntradaMinima.Text)
        ' The punch list is rebuilt from the ListView rows, so punches added, deleted or reordered
        ' on screen replace the stored ones.
        oResultado.ErrorFichada = False
        oResultado.Fichadas.Clear()
        For i = 0 To Me.lvFichadas.Items.Count - 1
            Dim oFichada As New cFichada
            oFichada.Fecha = oResultado.Fecha
            oFichada.Hora = fHoraStrInt(Me.lvFichadas.Items(i).SubItems(1).Text)
            ' An hour that fHoraStrInt returns as -9999 is left out of the list and marks the
            ' whole result as erroneous. Callers then refuse to calculate or save.
            If oFichada.Hora <> -9999 Then
                oResultado.Fichadas.Add(oFichada)
            End If
            If oFichada.Hora = -9999 Then
                oResultado.ErrorFichada = True
            End If
        Next
        oResultado.AnorE1 = lblAnor1.Text
        oResultado.AnorS1 = lblAnor2.Text
        oResultado.AnorE2 = lblAnor3.Text
        oResultado.AnorS2 = lblAnor4.Text

        oResultado.justificacion1 = General.fBuscarID("select idjustificacion as id from justificaciones where jus_descripcion = '" & Replace(Me.cbJustificacion1.Text, "'", "''") & "'", General.oCNX)
        oResultado.justificacion2 = General.fBuscarID("select idjustificacion as id from justificaciones where jus_descripcion = '" & Replace(Me.cbJustificacion2.Text, "'", "''") & "'", General.oCNX)
        oResultado.justificacion3 = General.fBuscarID("select idjustificacion as id from justificaciones where jus_descripcion = '" & Replace(Me.cbJustificacion3.Text, "'", "''") & "'", General.oCNX)
        oResultado.justificacion4 = General.fBuscarID("select idjustificacion as id from justificaciones where jus_descripcion = '" & Replace(Me.cbJustificacion4.Text, "'", "''") & "'", General.oCNX)


        oResultado.E1 = fHoraStrInt(txtE1.Text)
        oResultado.S1 = fHoraStrInt(txtS1.Text)
        oResultado.E2 = fHoraStrInt(txtE2.Text)
        oResultado.S2 = fHoraStrInt(txtS2.Text)
        oResultado.ExE = fHoraStrInt(txtExE.Text)
        oResultado.ExS = fHoraStrInt(txtExS.Text)
        oResultado.PauE = fHoraStrInt(txtPauE.Text)
        oResultado.PauS = fHoraStrInt(txtPauS.Text)
        oResultado.PauT = fHoraStrInt(txtPauT.Text)
        oResultado.Ext1 = General.fBuscarID("select idconcepto as id from conceptos where con_etiqueta = '" & Replace(cbExtrasA.Text, "'", "''") & "'", General.oCNX)
        oResultado.Ext2 = General.fBuscarID("select idconcepto as id from conceptos where con_etiqueta = '" & Replace(cbExtrasI.Text, "'", "''") & "'", General.oCNX)
        oResultado.Ext3 = General.fBuscarID("select idconcepto as id from conceptos where con_etiqueta = '" & Replace(cbExtrasP.Text, "'", "''") & "'", General.oCNX)
        oResultado.Observacion = txtObservacion.Text
        Return oResultado
    End Function
    Private Sub cmEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        pEditarFichada()
    End Sub
    ''' <summary>
    ''' Captures the screen into the shared result and recalculates it in the same order as
    ''' pCalcularResultados, then persists it. Unlike calculation, no entry/exit reassignment runs
    ''' here, so the typed E1/S1/E2/S2 values are kept.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        General.oResultadoMMD = fCapturarDatosPantallaMMD()
        If General.oResultadoMMD.ErrorFichada Then
            MessageBox.Show("No se puede grabar debido a un error en las fichadas", "Grabar MMD", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        General.oResultadoMMD = fCalcularAnormalidades(General.oResultadoMMD, General.oPersona, General.oCategoria, General.oCNX)
        General.oResultadoMMD = fCalcularConceptos(General.oResultadoMMD, General.oCNX)
        General.oResultadoMMD = fQuitarJustificaciones(General.oResultadoMMD)
        ' Saving happens before display, so the panel shows the values just written.
        pActualizarResultado(General.oResultadoMMD, General.oCNX, True)
        pMostrarResultado(General.oResultadoMMD)
        lvResultados.Select()
    End Sub
    Private Sub AgregarFichadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAgregar.Click
        pAgregarFichada()
    End Sub
    ''' <summary>
    ''' Asks for a time, appends it and re-sorts the list by hour. Cancelling the InputBox returns
    ''' an empty string, so nothing is added, but the sort still runs.
    ''' </summary>
    Private Sub pAgregarFichada()
        Dim j As Integer
        Dim k As Integer
        Dim strHora As String
        strHora = InputBox("Formato de hora hh:mm", "Ingrese el horario deseado", "  :  ")
        If strHora <> "" Then
            strHora = fMascaraHora(strHora)
            Dim oItem As New ListViewItem
            ' The new row's label comes from the current count's parity. With two rows present the
            ' new one is "Entra", keeping the alternation.
            If fEsImpar(Me.lvFichadas.Items.Count) Then
                oItem.Text = "Sale"
            Else
                oItem.Text = "Entra"
            End If
            oItem.SubItems.Add(strHora)
            Me.lvFichadas.Items.Add(oItem)
            General.oResultadoMMD.CambioFichadas = True
            General.oResultadoMMD.Cambio = True
        End If
        ' Exchange sort on the hour cells only; the labels stay where they are, so alternation
        ' survives. With 08:00 Entra and 17:00 Sale, adding 12:30 gives 08:00 Entra, 12:30 Sale,
        ' 17:00 Entra.
        For j = 0 To Me.lvFichadas.Items.Count - 2
            For k = j + 1 To Me.lvFichadas.Items.Count - 1
                If fHoraStrInt(Me.lvFichadas.Items(j).SubItems(1).Text) > fHoraStrInt(Me.lvFichadas.Items(k).SubItems(1).Text) Then
                    strHora = Me.lvFichadas.Items(k).SubItems(1).Text
                    Me.lvFichadas.Items(k).SubItems(1).Text = Me.lvFichadas.Items(j).SubItems(1).Text
                    Me.lvFichadas.Items(j).SubItems(1).Text = strHora
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Any change to the first entry time, including programmatic rewrites from masking or
    ''' clearing, flags the result and its schedule as changed.
    ''' </summary>
    Private Sub txtE1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE1.TextChanged
        General.oResultadoMMD.Cambio = True
        General.oResultadoMMD.CambioHorario = True
    End Sub
    ''' <summary>
    ''' Same shorthand expansion as txtE1_LostFocus: one or two digits get ":00", three digits get a
    ''' trailing 0, and four digits get a colon inserted.
    ''' </summary>
    Private Sub txtS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtS1.LostFocus
        If txtS1.Text.Length = 3 And (Mid(txtS1.Text, 3, 1) <> ":" And Mid(txtS1.Text, 3, 1) <> "+" And Mid(txtS1.Text, 3, 1) <> "-") Then
            txtS1.Text = Mid(txtS1.Text, 1, 2) & ":" & Mid(txtS1.Text, 3, 1) & "0"
        ElseIf txtS1.Text.Length = 2 Then
            txtS1.Text = Mid(txtS1.Text, 1, 2) & ":00"
        ElseIf txtS1.Text.Length = 1 Then
            txtS1.Text = "0" & Mid(txtS1.Text, 1, 1) & ":00"
        ElseIf txtS1.Text.Length = 4 And (Mid(txtS1.Text, 3, 1) <> ":" And Mid(txtS1.Text, 3, 1) <> "+" And Mid(txtS1.Text, 3, 1) <> "-") Then
            txtS1.Text = Mid(txtS1.Text, 1, 2) & ":" & Mid(txtS1.Text, 3, 2)
        End If
        txtS1.Text = fMascaraHora(txtS1.Text)
    End Sub
    ''' <summary>
    ''' Same expansion rules for the second entry time. It runs before fMascaraHora, so the mask
    ''' always receives a colon-formatted value for short digit input.
    ''' </summary>
    Private Sub txtE2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE2.LostFocus
        If txtE2.Text.Length = 3 And (Mid(txtE2.Text, 3, 1) <> ":" And Mid(txtE2.Text, 3, 1) <> "+" And Mid(txtE2.Text, 3, 1) <> "-") Then
            txtE2.Text = Mid(txtE2.Text, 1, 2) & ":" & Mid(txtE2.Text, 3, 1) & "0"
        ElseIf txtE2.Text.Length = 2 Then
            txtE2.Text = Mid(txtE2.Text, 1, 2) & ":00"
        ElseIf txtE2.Text.Length = 1 Then
            txtE2.Text = "0" & Mid(txtE2.Text, 1, 1) & ":00"
        ElseIf txtE2.Text.Length = 4 And (Mid(txtE2.Text, 3, 1) <> ":" And Mid(txtE2.Text, 3, 1) <> "+" And Mid(txtE2.Text, 3, 1) <> "-") Then
            txtE2.Text = Mid(txtE2.Text, 1, 2) & ":" & Mid(txtE2.Text, 3, 2)
        End If
        txtE2.Text = fMascaraHora(txtE2.Text)
    End Sub
End Class
