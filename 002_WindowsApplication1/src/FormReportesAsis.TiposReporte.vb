' Four click handlers each switch the report form to one report type. Each one sets the title and
' oFiltro.TipoReporte, shows or hides the options that type uses, and refills the grouping, order
' and format combos. It then loads the saved templates for that type from reportesPlantillas
' through pCargarCombo on oCNX and sets a default date range. No handler resets every control:
' properties a handler leaves alone, such as cbOrden items or the page-break caption, keep
' whatever an earlier click set. When sPRODUCTO names certain editions, each handler ends by
' hiding or locking more options.
Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets cbOrden.Text but never refills cbOrden.Items, so the order list keeps the entries the
    ''' last selected report type loaded, or the designer's entries if this is the first click.
    ''' </summary>
    Private Sub btnEntradasSalidas_Click(sender As Object, e As EventArgs) Handles btnEntradasSalidas.Click

        lblTitulo.Text = "Entradas y Salidas"
        oFiltro.TipoReporte = "Entradas y Salidas"
        cbAgrupadoPor.Enabled = True
        cbOrden.Enabled = True
        lblAnormalidad.Visible = False
        lblJustificacion.Visible = False
        cbAnormalidad.Visible = False
        cbJustificacion.Visible = False
        chkExportarArchivo.Visible = False
        chkPantalla.Visible = False
        lblSSJJArchivoDestino.Visible = False
        txtSSJJArchivoDestino.Visible = False
        cbFormatoExpo.Visible = False
        cbDetalleExpo.Visible = False
        lblFormato.Visible = False
        cbFormatoExpo.Visible = False
        lblTipoExpo.Visible = False
        chkLetter.Checked = False
        chkConHorario.Visible = False
        chkFormatoSimple.Visible = False
        chkFormatoAsisPro.Visible = False
        chkFichaInfNoc.Visible = False
        chkFichaInfPausas.Visible = False
        cbFormatoHoras.Visible = False
        chkResHoInfReducido.Visible = False
        chkHelio.Visible = False
        lblFormatoHoras.Visible = False
        chkLetter.Visible = True
        lvJustificaciones.Visible = False
        chkAgruparExpo.Visible = False
        chkDetalladoPorPersona.Visible = False
        chkSaltoPagina.Visible = True
        chkConFichadas.Visible = True
        ' Grouping is limited to date or person for this report, defaulting to date.
        cbAgrupadoPor.Items.Clear()
        cbAgrupadoPor.Items.Add("Fecha")
        cbAgrupadoPor.Items.Add("Persona")
        cbAgrupadoPor.Text = "Fecha"
        cbOrden.Text = "Apellido, nombre"
        cbPlantillas.Text = ""
        cbPlantillas.Items.Clear()
        ' The tiporeporte literal must match oFiltro.TipoReporte exactly, or the combo shows
        ' templates saved under another type. The combo is emptied first so lists from other types
        ' don't pile up.
        pCargarCombo("SELECT plantilla AS descripcion FROM reportesPlantillas WHERE tiporeporte ='Entradas y Salidas' ORDER BY plantilla", cbPlantillas, oCNX)
        cbPlantillas.Enabled = True
        chkPlantilla.Enabled = True
        txtPlantilla.Enabled = True


        chkTotalParcial.Visible = False
        cbEstadoAnormalidad.Visible = False
        lblEstadoAnormalidad.Visible = False


        ' Both ends are set to the current moment, so the default range is today only.
        dtiDesde.Value = Now
        dtiHasta.Value = Now

        ' Only the exact "F22 Net" value matches here, unlike the other handlers, which also
        ' accept "F22net / Chekin XXI". This is also the only handler that hides cbCategoria
        ' itself rather than just its label.
        If sPRODUCTO = "F22 Net" Then
            cbCategoria.Visible = False
            lblCategoria.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Besides toggling visibility, this handler moves the anomaly and justification controls to
    ''' fixed pixel positions. Since Point is a structure, each assignment to Location copies
    ''' mPoint, so reusing the one variable for several controls is harmless.
    ''' </summary>
    Private Sub btnAnormalidades_Click(sender As Object, e As EventArgs) Handles btnAnormalidades.Click

        Dim mPoint As System.Drawing.Point
        mPoint = New System.Drawing.Point
        lblTitulo.Text = "Parte Diario"
        oFiltro.TipoReporte = "Parte Diario"
        cbAgrupadoPor.Enabled = True
        cbOrden.Enabled = True
        lblAnormalidad.Visible = True
        lblAnormalidad.Text = "Anormalidad"
        ' Label positions: anomaly label at (17,23) and justification label at (17,45). The
        ' justification combo sits at (130,40), 163 pixels wide.
        mPoint.X = 17 : mPoint.Y = 23
        lblAnormalidad.Location = mPoint
        cbAnormalidad.Visible = True
        lblJustificacion.Visible = True
        lblJustificacion.Text = "Justificacion"
        mPoint.X = 17 : mPoint.Y = 45
        lblJustificacion.Location = mPoint
        mPoint.X = 130 : mPoint.Y = 40
        cbJustificacion.Location = mPoint
        cbJustificacion.Width = 163
        cbJustificacion.Visible = True
        cbJustificacion.Enabled = True
        chkExportarArchivo.Visible = False
        chkPantalla.Visible = False
        lblSSJJArchivoDestino.Visible = False
        txtSSJJArchivoDestino.Visible = False
        cbFormatoExpo.Visible = False
        cbDetalleExpo.Visible = False
        lblFormato.Visible = False
        lblTipoExpo.Visible = False
        chkConHorario.Visible = True
        chkTotalParcial.Visible = False
        chkLetter.Checked = False
        cbEstadoAnormalidad.Visible = True
        lblEstadoAnormalidad.Visible = True
        chkFormatoSimple.Visible = True
        chkFormatoAsisPro.Visible = True
        chkFichaInfNoc.Visible = False
        chkFichaInfPausas.Visible = False
        cbFormatoHoras.Visible = False
        chkResHoInfReducido.Visible = False
        chkHelio.Visible = False
        lblFormatoHoras.Visible = False
        chkLetter.Visible = True
        lvJustificaciones.Visible = False
        chkAgruparExpo.Visible = False
        chkDetalladoPorPersona.Visible = False
        chkSaltoPagina.Visible = True
        chkConFichadas.Visible = False

        ' Unlike the other handlers, this order list also offers sorting by date ahead of name and
        ' file number.
        cbOrden.Items.Clear()
        cbOrden.Items.Add("Fecha")
        cbOrden.Items.Add("Apellido, nombre")
        cbOrden.Items.Add("Legajo")
        cbOrden.Text = "Apellido, nombre"
        cbAgrupadoPor.Items.Clear()
        cbAgrupadoPor.Items.Add("Fecha")
        cbAgrupadoPor.Items.Add("Persona")
        cbAgrupadoPor.Text = "Fecha"
        cbPlantillas.Text = ""
        cbPlantillas.Items.Clear()
        pCargarCombo("SELECT plantilla AS descripcion FROM reportesPlantillas WHERE tiporeporte ='Parte Diario' ORDER BY plantilla", cbPlantillas, oCNX)
        cbPlantillas.Enabled = True
        chkPlantilla.Enabled = True
        txtPlantilla.Enabled = True

        ' The default range is the previous day at both ends: on the 10th, both pickers show the
        ' 9th.
        dtiDesde.Value = Now.AddDays(-1)
        dtiHasta.Value = Now.AddDays(-1)

        ' In these editions only the caption changes to "Anormalidades". oFiltro.TipoReporte stays
        ' "Parte Diario", so templates and filtering still use that type. Grouping and anomaly
        ' state are emptied and disabled, and the AsisPro format is forced on.
        If sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            lblTitulo.Text = "Anormalidades"
            chkLetter.Visible = False
            chkConHorario.Enabled = False
            chkConHorario.Checked = False
            chkFormatoSimple.Checked = False
            cbAgrupadoPor.Enabled = False
            cbAgrupadoPor.Text = ""
            cbEstadoAnormalidad.Enabled = False
            cbEstadoAnormalidad.Text = ""
            cbJustificacion.Enabled = False
            lblCategoria.Visible = False
            chkFormatoAsisPro.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Hours summary: shows the output format and hours-format controls and builds grouping from
    ''' the system configuration.
    ''' </summary>
    Private Sub btnResumenHoras_Click(sender As Object, e As EventArgs) Handles btnResumenHoras.Click

        oFiltro.TipoReporte = "Resumen de horas a liquidar"
        lblTitulo.Text = "Resumen de horas a liquidar"
        lblAnormalidad.Visible = False
        lblJustificacion.Visible = False
        cbAnormalidad.Visible = False
        cbJustificacion.Visible = False
        chkExportarArchivo.Visible = False
        chkPantalla.Visible = False
        lblSSJJArchivoDestino.Visible = False
        txtSSJJArchivoDestino.Visible = False
        cbFormatoExpo.Visible = True
        cbDetalleExpo.Visible = False
        lblFormato.Visible = True
        lblTipoExpo.Visible = False
        chkConHorario.Visible = False
        cbAgrupadoPor.Enabled = True
        cbOrden.Enabled = True
        chkTotalParcial.Visible = False
        chkLetter.Checked = False
        cbEstadoAnormalidad.Visible = False
        lblEstadoAnormalidad.Visible = False
        chkFormatoSimple.Visible = False
        chkFormatoAsisPro.Visible = False
        chkFichaInfNoc.Visible = False
        chkFichaInfPausas.Visible = False
        cbFormatoHoras.Visible = True
        chkResHoInfReducido.Visible = True
        chkHelio.Visible = True
        lblFormatoHoras.Visible = True
        chkLetter.Visible = True
        lvJustificaciones.Visible = False
        chkAgruparExpo.Visible = False
        chkDetalladoPorPersona.Visible = False
        chkConFichadas.Visible = False
        lblFormato.Text = "Formato reporte"
        ' Only EXCEL and PDF are offered, with PDF preselected.
        cbFormatoExpo.Items.Clear()
        cbFormatoExpo.Items.Add("EXCEL")
        cbFormatoExpo.Items.Add("PDF")
        cbFormatoExpo.Text = "PDF"
        ' The hours format default is reset to hours and minutes on every click of this report.
        cbFormatoHoras.Text = "HH:mm"
        chkResHoInfReducido.Checked = False

        ' The three grouping labels come from oSistemaCFG. ComboBox keeps duplicate items, so
        ' equal configuration values appear twice. "Sin Agrupar" stays first and is the default.
        cbAgrupadoPor.Items.Clear()
        cbAgrupadoPor.Items.Add("Sin Agrupar")
        cbAgrupadoPor.Items.Add(oSistemaCFG.Agrupacion1)
        cbAgrupadoPor.Items.Add(oSistemaCFG.Agrupacion2)
        cbAgrupadoPor.Items.Add(oSistemaCFG.Agrupacion3)
        cbAgrupadoPor.Text = "Sin Agrupar"
        cbOrden.Items.Clear()
        cbOrden.Items.Add("Legajo")
        cbOrden.Items.Add("Apellido, nombre")
        cbOrden.Text = "Apellido, nombre"

        cbPlantillas.Text = ""
        cbPlantillas.Items.Clear()
        pCargarCombo("SELECT plantilla AS descripcion FROM reportesPlantillas WHERE tiporeporte ='Resumen de horas a liquidar' ORDER BY plantilla", cbPlantillas, oCNX)
        cbPlantillas.Enabled = True
        chkPlantilla.Enabled = True
        txtPlantilla.Enabled = True

        ' The default range runs from thirty days before now up to now: on the 31st it starts on
        ' the 1st.
        dtiDesde.Value = Now.AddDays(-30)
        dtiHasta.Value = Now
        chkSaltoPagina.Visible = True
        ' The caption becomes per-group here and per-person in Ficha Individual. The other two
        ' handlers don't set it, so they show whichever caption was set last.
        chkSaltoPagina.Text = "Salto de pagina por grupo"
        ' These editions lock grouping at its "Sin Agrupar" default and turn off page breaks
        ' entirely.
        If sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            cbAgrupadoPor.Enabled = False
            chkLetter.Visible = False
            chkLetter.Checked = False
            lblCategoria.Visible = False
            chkSaltoPagina.Visible = False
            chkSaltoPagina.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Individual record report: grouping is fixed off, and the partial-total and night and pause
    ''' detail options appear.
    ''' </summary>
    Private Sub btnFichaIndividual_Click(sender As Object, e As EventArgs) Handles btnFichaIndividual.Click


        oFiltro.TipoReporte = "Ficha Individual"
        lblTitulo.Text = "Ficha Individual"
        cbAgrupadoPor.Enabled = False
        lblAnormalidad.Visible = False
        lblJustificacion.Visible = False
        cbAnormalidad.Visible = False
        cbJustificacion.Visible = False
        chkExportarArchivo.Visible = False
        chkPantalla.Visible = False
        lblSSJJArchivoDestino.Visible = False
        txtSSJJArchivoDestino.Visible = False
        cbFormatoExpo.Visible = True
        cbDetalleExpo.Visible = False
        lblFormato.Visible = True
        lblTipoExpo.Visible = False
        chkConHorario.Visible = False

        ' Only the text is forced to "Sin Agrupar". Items are left as the previous report type
        ' loaded them, and the disabled combo keeps the user from changing it.
        cbAgrupadoPor.Text = "Sin Agrupar"
        cbAgrupadoPor.Enabled = False
        ' Partial totals are shown, enabled and unchecked on every click, so a previous selection
        ' is not carried over.
        chkTotalParcial.Visible = True
        chkTotalParcial.Enabled = True
        chkTotalParcial.Checked = False
        cbEstadoAnormalidad.Visible = False
        lblEstadoAnormalidad.Visible = False
        chkFormatoSimple.Visible = False
        chkFormatoAsisPro.Visible = False
        chkFichaInfNoc.Visible = True
        chkFichaInfPausas.Visible = True
        cbOrden.Enabled = True
        cbFormatoHoras.Visible = True
        ' The hours format is visible but locked, so it shows whatever value was last set, such as
        ' "HH:mm" after visiting the hours summary.
        cbFormatoHoras.Enabled = False
        chkResHoInfReducido.Visible = False
        chkHelio.Visible = False
        lblFormatoHoras.Visible = True
        chkLetter.Visible = True
        lvJustificaciones.Visible = False
        chkAgruparExpo.Visible = False
        chkDetalladoPorPersona.Visible = False
        chkSaltoPagina.Visible = True
        chkConFichadas.Visible = False

        ' PDF is listed first and preselected. The third export format is offered only for this
        ' report type.
        cbFormatoExpo.Items.Clear()
        cbFormatoExpo.Items.Add("PDF")
        cbFormatoExpo.Items.Add("EXCEL")
        cbFormatoExpo.Items.Add("EXCEL Lorremex")
        cbFormatoExpo.Text = "PDF"

        cbOrden.Items.Clear()
        cbOrden.Items.Add("Legajo")
        cbOrden.Items.Add("Apellido, nombre")
        cbOrden.Text = "Apellido, nombre"

        cbPlantillas.Text = ""
        cbPlantillas.Items.Clear()
        pCargarCombo("SELECT plantilla AS descripcion FROM reportesPlantillas WHERE tiporeporte ='Ficha Individual' ORDER BY plantilla", cbPlantillas, oCNX)
        cbPlantillas.Enabled = True
        chkPlantilla.Enabled = True
        txtPlantilla.Enabled = True

        oFiltro.TipoReporte = "Ficha Individual"

        ' Same thirty-day default window as the hours summary.
        dtiDesde.Value = Now.AddDays(-30)
        dtiHasta.Value = Now

        chkSaltoPagina.Text = "Salto de pagina por persona"
        ' These editions uncheck and hide the partial totals and letter options and hide the night
        ' information checkbox. Pause information stays visible.
        If sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            chkTotalParcial.Checked = False
            chkTotalParcial.Visible = False
            chkLetter.Checked = False
            chkLetter.Visible = False
            lblCategoria.Visible = False
            chkFichaInfNoc.Visible = False
        End If
    End Sub

End Class
