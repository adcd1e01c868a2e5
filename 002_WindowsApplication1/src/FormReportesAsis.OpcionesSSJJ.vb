' Two form event handlers that write report options into the shared General.oFiltro object. The
' first turns the chosen anomaly state into a one-letter code. The second sets the form up for the
' SSJJ export: it hides the controls of other reports and shows the export ones, picks a
' destination file, fills the format and detail lists, and loads saved templates from the
' database. It then sets a default date range and finally narrows the options when the product is
' "F22 Net".
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports System.Data.OleDb

Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    Private Sub cbEstadoAnormalidad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEstadoAnormalidad.SelectedIndexChanged
        ' Any text outside these four cases leaves FaltaJustificar as it was.
        Select Case cbEstadoAnormalidad.Text
            Case "Falta Justificar"
                General.oFiltro.FaltaJustificar = "F"
            Case "Sin Anormalidad"
                General.oFiltro.FaltaJustificar = "S"
            Case "Con Anormalidad"
                General.oFiltro.FaltaJustificar = "C"
            Case "Con/Sin Anormalidad"
                General.oFiltro.FaltaJustificar = "T"
        End Select
    End Sub

    Private Sub btnSSJJ_Click(sender As Object, e As EventArgs) Handles btnSSJJ.Click
        lblTitulo.Text = "Exportacion a SSJJ"
        General.oFiltro.TipoReporte = "Exportacion a SSJJ"
        lblAnormalidad.Visible = False
        lblJustificacion.Visible = False
        cbAnormalidad.Visible = False
        cbJustificacion.Visible = False
        chkExportarArchivo.Visible = True
        chkPantalla.Visible = True
        lblSSJJArchivoDestino.Visible = True
        txtSSJJArchivoDestino.Visible = True
        cbFormatoExpo.Visible = True
        cbDetalleExpo.Visible = True
        lblFormato.Visible = True
        lblTipoExpo.Visible = True
        chkConHorario.Visible = False
        chkFichaInfNoc.Visible = False
        chkFichaInfPausas.Visible = False
        chkHelio.Visible = False

        ' A configured SSJJ file path takes priority; otherwise a time-stamped file name is built
        ' in the application folder.
        If General.oAsistenciaCFG.ArchivoSSJJ.Length > 0 Then
            txtSSJJArchivoDestino.Text = General.oAsistenciaCFG.ArchivoSSJJ
        Else
            ' The Mid positions assume the date-time string is laid out as dd/MM/yyyy HH:mm,
            ' giving a yyyyMMddHHmm stamp such as expoSSJJyyyyMMddHHmm.txt.
            Dim sAhora As String = CStr(Now)
            txtSSJJArchivoDestino.Text = System.Windows.Forms.Application.StartupPath + "\expoSSJJ" + Mid(sAhora, 7, 4) + Mid(sAhora, 4, 2) + Mid(sAhora, 1, 2) + Mid(sAhora, 12, 2) + Mid(sAhora, 15, 2) + ".txt"
        End If

        chkLetter.Visible = True
        ' Set after the default is chosen, so the filter starts with the same path the text box
        ' shows.
        General.oFiltro.ArchivoExpo = txtSSJJArchivoDestino.Text
        chkTotalParcial.Visible = False
        cbEstadoAnormalidad.Visible = False
        lblEstadoAnormalidad.Visible = False
        lblFormatoHoras.Visible = False
        cbFormatoHoras.Visible = False
        lblFormato.Text = "Formato"
        chkResHoInfReducido.Visible = False
        lvJustificaciones.Visible = False
        chkDetalladoPorPersona.Visible = False
        chkFormatoAsisPro.Visible = False
        chkFormatoSimple.Visible = False
        chkConFichadas.Visible = False
        ' Restores the output choices already stored in the filter, so switching reports keeps
        ' them.
        If General.oFiltro.ExpoArchivo Then
            chkExportarArchivo.Checked = True
        Else
            chkExportarArchivo.Checked = False
        End If
        If General.oFiltro.ExpoPantalla Then
            chkPantalla.Checked = True
        Else
            chkPantalla.Checked = False
        End If
        ' The list is cleared before filling, so repeated clicks do not add duplicate formats.
        cbFormatoExpo.Items.Clear()
        cbFormatoExpo.Items.Add("AsisPRO-10")
        cbFormatoExpo.Items.Add("AsisPRO-9")
        cbFormatoExpo.Items.Add("AsisXXI")
        cbFormatoExpo.Items.Add("Sap Moto")
        cbFormatoExpo.Items.Add("Tango Maro")
        cbFormatoExpo.Text = "AsisXXI"
        cbAgrupadoPor.Enabled = False
        cbAgrupadoPor.Text = ""
        chkSaltoPagina.Text = "Salto de pagina por persona"
        cbDetalleExpo.Items.Clear()
        cbDetalleExpo.Items.Add("Periodo")
        cbDetalleExpo.Items.Add("Fecha")
        cbDetalleExpo.Text = "Periodo"
        cbPlantillas.Text = ""
        ' Clearing first keeps only this report type's templates, which are loaded sorted by name.
        cbPlantillas.Items.Clear()
        General.pCargarCombo("SELECT plantilla AS descripcion FROM reportesPlantillas WHERE tiporeporte ='Exportacion a SSJJ' ORDER BY plantilla", cbPlantillas, General.oCNX)
        cbPlantillas.Enabled = True
        chkPlantilla.Enabled = True
        txtPlantilla.Enabled = True
        ' The default range covers the last 30 days up to now.
        dtiDesde.Value = Now.AddDays(-30)
        dtiHasta.Value = Now
        ' Runs last so it overrides the general setup: screen output, letter size and page breaks
        ' are turned off and hidden, and only the two F22 formats are offered.
        If General.sPRODUCTO = "F22 Net" Then
            chkPantalla.Checked = False
            chkPantalla.Visible = False
            cbFormatoExpo.Items.Clear()
            cbFormatoExpo.Items.Add("F22Win")
            cbFormatoExpo.Items.Add("F22Net")
            cbFormatoExpo.Text = "F22Net"
            chkLetter.Checked = False
            chkLetter.Visible = False
            chkSaltoPagina.Checked = False
            chkSaltoPagina.Visible = False
            lblCategoria.Visible = False
        End If
        chkAgruparExpo.Visible = True

    End Sub
End Class
