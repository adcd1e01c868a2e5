' Sets up the attendance-report form for two statistics reports and loads saved report templates
' into its filter controls. Each report button does the same things: it records the report type in
' oFiltro.TipoReporte, sets the title, and hides the controls that report does not use. It also
' reuses lblAnormalidad and cbJustificacion with new captions and positions, resets the date range
' and disables the template controls. The checkbox handlers keep related options consistent with
' each other. Template loading replaces oFiltro and then writes its fields into the controls, and
' those writes fire the same checkbox handlers, so the order of the assignments decides the final
' state.
Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The justification combo sits at (15,25) under its label at (15,8), with width 150. That
    ''' leaves room for lblJustificacion at x=173, because 15 + 150 = 165.
    ''' </summary>
    Private Sub btnEstadisticaAusentismo_Click(sender As Object, e As EventArgs) Handles btnEstadisticaAusentismo.Click
        Dim oPto As New Point
        chkDetalladoPorPersona.Visible = True

        lblTitulo.Text = "Estadistica de Ausentismo"
        oFiltro.TipoReporte = "Estadistica de Ausentismo"
        cbAgrupadoPor.Enabled = False
        cbAgrupadoPor.Items.Clear()
        cbAgrupadoPor.Text = ""

        lblAnormalidad.Visible = True
        lblAnormalidad.Text = "Excluir vacaciones (elija)"
        oPto.X = 15
        oPto.Y = 8
        lblAnormalidad.Location = oPto
        cbJustificacion.Visible = True

        oPto.X = 15
        oPto.Y = 25
        cbJustificacion.Location = oPto
        cbJustificacion.Width = 150
        ' This repeats the CheckedChanged logic because that handler only runs when the check
        ' state changes. Without it, the combo could keep an enabled state left over from a
        ' previous report.
        If chkDetalladoPorPersona.Checked = True Then
            cbJustificacion.Enabled = True
        Else
            cbJustificacion.Enabled = False
            cbJustificacion.Text = ""
        End If

        lblJustificacion.Visible = True
        lblJustificacion.Text = "Justificaciones"
        oPto.X = 173
        oPto.Y = 8
        lblJustificacion.Location = oPto

        cbAnormalidad.Visible = False
        chkExportarArchivo.Visible = False
        chkPantalla.Visible = False
        lblSSJJArchivoDestino.Visible = False
        txtSSJJArchivoDestino.Visible = False
        cbFormatoExpo.Visible = False
        cbDetalleExpo.Visible = False
        lblFormato.Visible = False
        lblTipoExpo.Visible = False
        chkConHorario.Visible = False
        chkFichaInfNoc.Visible = False
        chkFichaInfPausas.Visible = False
        txtSSJJArchivoDestino.Visible = False
        chkTotalParcial.Visible = False
        cbEstadoAnormalidad.Visible = False
        lblEstadoAnormalidad.Visible = False
        lblFormatoHoras.Visible = False
        cbFormatoHoras.Visible = False
        lblFormato.Text = "Formato"
        chkResHoInfReducido.Visible = False
        chkHelio.Visible = False
        chkSaltoPagina.Visible = False
        cbOrden.Text = ""
        cbOrden.Enabled = False
        chkLetter.Visible = False
        lvJustificaciones.Visible = True
        chkAgruparExpo.Visible = False
        chkFormatoAsisPro.Visible = False
        chkConFichadas.Visible = False

        ' Templates are not offered for this report, so the list is emptied and the template
        ' checkbox is forced off and locked.
        cbPlantillas.Items.Clear()
        cbPlantillas.Text = ""
        cbPlantillas.Enabled = False
        chkPlantilla.Checked = False
        chkPlantilla.Enabled = False
        txtPlantilla.Enabled = False

        ' The default range is the last 30 days, measured from the current moment. Now carries the
        ' time of day, so Desde falls at the same clock time 30 days earlier.
        Me.dtiDesde.Value = Now.AddDays(-30)
        Me.dtiHasta.Value = Now
    End Sub

    ''' <summary>
    ''' The justification filter is only usable in per-person detail. Clearing the text when
    ''' unchecked stops a hidden selection from being read later as a filter.
    ''' </summary>
    Private Sub chkDetalladoPorPersona_CheckedChanged(sender As Object, e As EventArgs) Handles chkDetalladoPorPersona.CheckedChanged
        If chkDetalladoPorPersona.Checked = True Then
            cbJustificacion.Enabled = True
        Else
            cbJustificacion.Enabled = False
            cbJustificacion.Text = ""
        End If
    End Sub

    Private Sub chkFichaInfPausas_CheckedChanged(sender As Object, e As EventArgs) Handles chkFichaInfPausas.CheckedChanged
        If chkFichaInfPausas.Checked = True Then
            ' Unchecked first: its handler enables Letter and partial totals again.
            chkFichaInfNoc.Checked = False
            ' While pause details are on, Letter size and partial totals are switched off and
            ' locked, and the export format is forced to PDF.
            chkLetter.Enabled = False
            chkLetter.Checked = False
            chkTotalParcial.Enabled = False
            chkFichaInfNoc.Enabled = False
            chkTotalParcial.Checked = False
            cbFormatoExpo.Text = "PDF"
        Else
            chkLetter.Enabled = True
            chkTotalParcial.Enabled = True
            chkFichaInfNoc.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Helio output forces EXCEL with decimal hours, locks the format combo and turns off the
    ''' reduced report. Unchecking sets hours to Minutos instead of the earlier value.
    ''' </summary>
    Private Sub chkHelio_CheckedChanged(sender As Object, e As EventArgs) Handles chkHelio.CheckedChanged
        If chkHelio.Checked = True Then
            chkResHoInfReducido.Checked = False
            chkResHoInfReducido.Enabled = False
            cbFormatoExpo.Text = "EXCEL"
            cbFormatoHoras.Text = "Decimal"
            cbFormatoExpo.Enabled = False
        Else
            chkResHoInfReducido.Enabled = True
            cbFormatoHoras.Text = "Minutos"
            cbFormatoExpo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Presentism has no detail-per-person option. For that reason the justification combo is
    ''' always enabled, and it is widened to 210 because lblJustificacion is hidden next to it.
    ''' </summary>
    Private Sub btnPresentismo_Click(sender As Object, e As EventArgs) Handles btnPresentismo.Click

        oFiltro.TipoReporte = "Estadistica de presentismo"

        lblTitulo.Text = "Estadistica de presentismo"
        cbOrden.Text = ""
        cbOrden.Enabled = False

        cbAgrupadoPor.Text = ""
        cbAgrupadoPor.Enabled = False
        cbFormatoExpo.Visible = False
        cbDetalleExpo.Visible = False
        cbAnormalidad.Visible = False
        cbEstadoAnormalidad.Visible = False
        cbFormatoHoras.Visible = False
        chkExportarArchivo.Visible = False
        chkDetalladoPorPersona.Visible = False
        chkPantalla.Visible = False
        chkConHorario.Visible = False
        chkFichaInfNoc.Visible = False
        chkFichaInfPausas.Visible = False
        chkTotalParcial.Visible = False
        chkResHoInfReducido.Visible = False
        chkSaltoPagina.Visible = False
        cbOrden.Text = ""
        cbOrden.Enabled = False
        chkLetter.Visible = False
        chkAgruparExpo.Visible = False
        chkFormatoAsisPro.Visible = False
        chkHelio.Visible = False
        chkFormatoSimple.Visible = False
        chkConFichadas.Visible = False
        lblFormato.Visible = False
        lblTipoExpo.Visible = False
        lblSSJJArchivoDestino.Visible = False
        lblEstadoAnormalidad.Visible = False
        lblFormatoHoras.Visible = False
        lblFormato.Text = "Formato"
        lblJustificacion.Visible = False
        lvJustificaciones.Visible = False
        txtSSJJArchivoDestino.Visible = False
        txtSSJJArchivoDestino.Visible = False

        Me.dtiDesde.Value = Now.AddDays(-30)
        Me.dtiHasta.Value = Now

        lblAnormalidad.Visible = True
        lblAnormalidad.Text = "Justificacion de vacaciones (elija)"
        Dim oPto As New Point
        oPto.X = 15
        oPto.Y = 8
        lblAnormalidad.Location = oPto
        cbJustificacion.Visible = True
        cbJustificacion.Enabled = True
        ' A width of 210 would overlap x=173, which is why lblJustificacion is hidden above.
        cbJustificacion.Width = 210
        oPto.X = 15
        oPto.Y = 25
        cbJustificacion.Location = oPto

        cbPlantillas.Items.Clear()
        cbPlantillas.Text = ""
        cbPlantillas.Enabled = False
        chkPlantilla.Checked = False
        chkPlantilla.Enabled = False
        txtPlantilla.Enabled = False

    End Sub

    ''' <summary>
    ''' Choosing a template name resolves its id, loads the stored filter into oFiltro, and copies
    ''' every field back into the matching control.
    ''' </summary>
    Private Sub cbPlantillas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPlantillas.SelectedIndexChanged
        Dim lIDPlantilla As Long = -1

        If cbPlantillas.Text.Length > 0 And cbPlantillas.Text <> "" Then

            ' Single quotes in the name are doubled so it stays one SQL string literal, for
            ' example a'b becomes a''b.
            lIDPlantilla = General.fBuscarid("select idplantilla as id from reportesPlantillas where plantilla = '" & Replace(cbPlantillas.Text, "'", "''") & "'", oCNX)


            ' Only a positive id loads a template; otherwise the controls keep their current
            ' values.
            If lIDPlantilla > 0 Then

                oFiltro.Inicializar()
                oFiltro = fBuscarPlantilla(lIDPlantilla, oCNX)

                ' An empty first name clears the person box. Otherwise it shows "surname, name",
                ' for example apellido "Diaz" and Nombre "Ana" give "Diaz, Ana".
                If oFiltro.Nombre.Length > 0 Then
                    cbPersonas.Text = oFiltro.apellido & ", " & oFiltro.Nombre
                Else
                    cbPersonas.Text = ""
                End If

                cbCategoria.Text = oFiltro.Categoria
                cbAgrupacion1.Text = oFiltro.Agrupacion1
                cbAgrupacion2.Text = oFiltro.Agrupacion2
                cbAgrupacion3.Text = oFiltro.Agrupacion3
                cbAgrupadoPor.Text = oFiltro.AgrupadoPor
                cbOrden.Text = oFiltro.Orden
                chkLetter.Checked = oFiltro.HojaLetter
                chkSaltoPagina.Checked = oFiltro.SaltoPagina
                chkConFichadas.Checked = oFiltro.personasConFichadas
                cbAnormalidad.Text = oFiltro.Anormalidad

                ' The template stores the justification key. The combo shows the description found
                ' for that key and also keeps it in oJustificacion.
                oJustificacion = fBuscarJustificacion(oFiltro.Justificacion, "", oCNX)

                cbJustificacion.Text = oJustificacion.Descripcion
                ' The codes map to status text: F is Falta Justificar, S is Sin Anormalidad and C
                ' is Con Anormalidad. T and any other value both show Con/Sin Anormalidad.
                Select Case oFiltro.FaltaJustificar
                    Case "F"
                        cbEstadoAnormalidad.Text = "Falta Justificar"
                    Case "S"
                        cbEstadoAnormalidad.Text = "Sin Anormalidad"
                    Case "C"
                        cbEstadoAnormalidad.Text = "Con Anormalidad"
                    Case "T"
                        cbEstadoAnormalidad.Text = "Con/Sin Anormalidad"
                    Case Else
                        cbEstadoAnormalidad.Text = "Con/Sin Anormalidad"
                End Select

                chkConHorario.Checked = oFiltro.personasConHorario
                chkFormatoSimple.Checked = oFiltro.FormatoSimple
                chkFormatoAsisPro.Checked = oFiltro.FormatoAsisPro
                chkResHoInfReducido.Checked = oFiltro.ResHoInfReducido
                ' If this changes chkHelio, its handler sets the export format and hours format.
                ' The two lines that follow overwrite both values, but cbFormatoExpo.Enabled stays
                ' as the handler left it.
                chkHelio.Checked = oFiltro.ResHoInfHelio
                cbFormatoExpo.Text = oFiltro.FormatoExpo
                cbFormatoHoras.Text = oFiltro.FormatoHoras
                chkTotalParcial.Checked = oFiltro.TotalParcial
                chkFichaInfNoc.Checked = oFiltro.FichaInfNoc
                ' If this turns pause details on, the handler unchecks FichaInfNoc, Letter and
                ' TotalParcial and sets the format to PDF. That overrides the template values
                ' assigned just above. If the state does not change, no handler runs.
                chkFichaInfPausas.Checked = oFiltro.FichaInfPausas
                chkAgruparExpo.Checked = oFiltro.AgruparExpo
                cbDetalleExpo.Text = oFiltro.TipoExpo
                chkExportarArchivo.Checked = oFiltro.ExpoArchivo
                chkPantalla.Checked = oFiltro.ExpoPantalla

            End If

        End If

    End Sub

End Class
