' Prepares the attendance report filter form when it opens. It calls oFiltro.Inicializar, shows
' the filter's report type as the title, raises the entries-and-exits button click, and fills
' combos from database queries and fixed lists. Several combos take their initial selection from
' the same oFiltro. Users whose report permission equals pVIEW see the form with its toolbar,
' report button and panels disabled, and loading stops before the filter combos are filled. Some
' options are hidden depending on the product name in sPRODUCTO.
Imports DevComponents.DotNetBar
Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form

    Private Sub FormReportesAsis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' sYap is spliced between surname and first name in the person query so each entry reads
        ' "Apellido, Nombre". The plus operator is the default, and PostgreSQL gets its ||
        ' concatenation operator instead.
        Dim sYap As String = " + ', ' + " 'concatenador de cadenas + 23/05/2016
        If General.oSistemaCFG.tipoBD = "PostgreSQL" Then sYap = " || ', ' || "

        lblProcesando.Visible = False
        imgProcesando.Visible = False

        ' Inicializar runs before the title, order, grouping and other selections below read
        ' oFiltro, so they see its values after initialization.
        oFiltro.Inicializar()
        lblTitulo.Text = oFiltro.TipoReporte
        ' PerformClick raises btnEntradasSalidas.Click as if the user pressed it, and this happens
        ' before any combo below is loaded.
        btnEntradasSalidas.PerformClick()

        '-----------------------------------------------
        If sPRODUCTO = "F22 Net" Then
            cbCategoria.Visible = False
            lblCategoria.Visible = False
            btnPresentismo.Visible = False
        End If

        '-------------------------------------------------------------
        ' Limpia y carga combos 13/09/2016
        cbPersonas.Items.Clear()
        ' The person combo loads before the permission check, so view-only users still get it
        ' filled. Every query in this method aliases its column as descripcion.
        pCargarCombo("select  per_apellido" & sYap & "per_nombre as descripcion from personas order by per_apellido, per_nombre", cbPersonas, oCNX)
        lblAgrupacion1.Text = General.oSistemaCFG.Agrupacion1
        lblAgrupacion2.Text = General.oSistemaCFG.Agrupacion2
        lblAgrupacion3.Text = General.oSistemaCFG.Agrupacion3

        '-------------------------------------------------------------
        If General.oUsuarioLogueado.PermisoAsistenciaReportes = pVIEW Then
            ToolStrip1.Enabled = False
            btnReporte.Enabled = False
            panelComun.Enabled = False
            panelAvanzados.Enabled = False
            Exit Sub
        Else
            'Limpia y carga combos
            cbAgrupacion1.Items.Clear()
            pCargarCombo("select agrup1_descripcion as descripcion from agrupacion1 order by agrup1_descripcion", cbAgrupacion1, oCNX)

            cbAgrupacion2.Items.Clear()
            pCargarCombo("select agrup2_descripcion as descripcion from agrupacion2 order by agrup2_descripcion", cbAgrupacion2, oCNX)

            cbAgrupacion3.Items.Clear()
            pCargarCombo("select agrup3_descripcion as descripcion from agrupacion3 order by agrup3_descripcion", cbAgrupacion3, oCNX)

            cbCategoria.Items.Clear()
            pCargarCombo("select cat_descripcion as descripcion from categorias order by cat_descripcion", cbCategoria, oCNX)

            cbOrden.Items.Clear()
            cbOrden.Items.Add("Legajo")
            cbOrden.Items.Add("Apellido, nombre")
            cbOrden.Text = oFiltro.Orden
            cbOrden.Enabled = True

            cbAgrupadoPor.Items.Clear()
            cbAgrupadoPor.Items.Add("Fecha")
            cbAgrupadoPor.Items.Add("Persona")
            cbAgrupadoPor.Text = oFiltro.AgrupadoPor

            cbAnormalidad.Items.Clear()
            cbAnormalidad.Items.Add("Ausente")
            cbAnormalidad.Items.Add("Llegada tarde")
            cbAnormalidad.Items.Add("Salida anticipada")
            cbAnormalidad.Items.Add("Fichadas impar")
            cbAnormalidad.Items.Add("Falta registracion")

            ' The three pause and permission anomaly types are offered only when the product is
            ' neither of the two named ones.
            If Not (sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI") Then
                cbAnormalidad.Items.Add("Exceso de pausa")
                cbAnormalidad.Items.Add("Pausa fuera de horario")
                cbAnormalidad.Items.Add("Presente sin permiso")
            End If

            cbEstadoAnormalidad.Items.Clear()
            cbEstadoAnormalidad.Items.Add("Falta Justificar")
            cbEstadoAnormalidad.Items.Add("Con Anormalidad")
            cbEstadoAnormalidad.Items.Add("Sin Anormalidad")
            cbEstadoAnormalidad.Items.Add("Con/Sin Anormalidad")

            ' This maps the filter's one-letter code to a combo label; for example "C" selects
            ' "Con Anormalidad". Any other code leaves the combo text as it was.
            Select Case oFiltro.FaltaJustificar
                Case "F"
                    cbEstadoAnormalidad.Text = "Falta Justificar"
                Case "S"
                    cbEstadoAnormalidad.Text = "Sin Anormalidad"
                Case "C"
                    cbEstadoAnormalidad.Text = "Con Anormalidad"
                Case "T"
                    cbEstadoAnormalidad.Text = "Con/Sin Anormalidad"
            End Select

            cbJustificacion.Items.Clear()
            pCargarCombo("select jus_descripcion as descripcion from justificaciones order by jus_descripcion", cbJustificacion, oCNX)

            cbFormatoHoras.Items.Clear()
            cbFormatoHoras.Items.Add("HH:mm")
            cbFormatoHoras.Items.Add("Decimal")
            cbFormatoHoras.Items.Add("Minutos")
            cbFormatoHoras.Text = "HH:mm"

            'Carga combo plantillas si existieran 
            cbPlantillas.Items.Clear()
            ' Only templates saved for the 'Entradas y Salidas' report type are listed, and the
            ' template controls start empty and unchecked on every load.
            pCargarCombo("SELECT plantilla AS descripcion FROM reportesPlantillas WHERE tiporeporte ='Entradas y Salidas' ORDER BY plantilla", cbPlantillas, oCNX)
            cbPlantillas.Text = ""
            chkPlantilla.Checked = False
            txtPlantilla.Text = ""
            cbPlantillas.Enabled = True
            chkPlantilla.Enabled = True
            txtPlantilla.Enabled = True

            chkTotalParcial.Checked = oFiltro.TotalParcial
            cbFormatoExpo.Text = oFiltro.FormatoExpo
            cbDetalleExpo.Text = oFiltro.TipoExpo

            ' The list view receives only justifications whose jus_exportacion_horas is neither
            ' empty nor null.
            pCargarListView("SELECT jus_descripcion AS descripcion FROM justificaciones WHERE not (jus_exportacion_horas = '' or jus_exportacion_horas is null ) ORDER BY jus_descripcion", lvJustificaciones, oCNX)
        End If

        '-----------------------------------------------
        If sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            btnAnormalidades.Text = "Anormalidades"
            lblCategoria.Visible = False
            chkLetter.Visible = False
            chkFichaInfNoc.Visible = False
            btnEstadisticaAusentismo.Visible = False
            btnHorasEntreFichadas.Visible = False
            ToolStripSeparator7.Visible = False
        End If
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Close()
    End Sub

End Class
