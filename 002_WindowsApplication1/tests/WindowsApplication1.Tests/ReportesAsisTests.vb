Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

' The attendance reports screen (FormReportesAsis), opened directly behind the licence check: each
' report type chosen on it and generated (btnReporte) fills its table of reportes.mdb beside the
' program from the results of a database of two people, and opens its report form. Run under
' xvfb-run.
Public Class ReportesAsisTests

    ' Ana (Planta) works monday 08:00-17:00 and comes 20 minutes late on tuesday; Juan (Oficina)
    ' takes a pause monday and is absent with a sick note on tuesday. Both have the 08:00-17:00
    ' schedule.
    Private Shared Function Pantalla(nombre As String) As FormReportesAsis
        Dim base As String = NuevaBase("rpt_asis_" & nombre)
        Dim resultado = "'2', 'R', 0, 0, 0, 0, 'N', 480, 1020, -1, -1, -1"
        Ejecutar(base, "update cfggeneral set empresa = 'Empresa', agrupacion1 = 'Sector';" &
            "insert into agrupacion1 (idagrupacion1, agrup1_descripcion) values (1, 'Planta'), (2, 'Oficina');" &
            "insert into categorias (idcategoria, cat_descripcion, cat_ausencia, cat_tarde, cat_anticipada, cat_psp, cat_pausa, cat_feriado, cat_franco, cat_pausa_horario) values (1, 'Operarios', 'S', 'S', 'S', 'N', 'N', 'S', 'N', 'N');" &
            "insert into justificaciones (idjustificacion, jus_codigo, jus_descripcion, jus_exportacion_horas, jus_exportacion_veces, jus_pagahoras, jus_premio) values (1, 'ENF', 'Enfermedad', 'E01', '', 'N', 0), (2, 'VAC', 'Vacaciones', '', '', 'N', 0);" &
            "update conceptos set con_exportacion = 'NOR' where idconcepto = 1;" &
            "insert into personas (idpersona, per_legajo, per_apellido, per_nombre, per_agrupacion1, per_agrupacion2, per_agrupacion3, per_categoria, per_horario) values (1, '10', 'Gomez', 'Ana', 1, 0, 0, 1, 1), (2, '20', 'Perez', 'Juan', 2, 0, 0, 1, 1);" &
            "insert into resultados (idresultado, res_fecha, res_idpersona, res_anore1, res_justificacion1, res_tipo_horario, res_calculo, res_tole1, res_tole2, res_tols1, res_tols2, res_pausa_descontar, res_e1, res_s1, res_justificacion2, res_justificacion3, res_justificacion4) values " &
            "(1, '20250310', 1, '', -1, " & resultado & "), (2, '20250311', 1, 'T', -1, " & resultado & "), (3, '20250310', 2, '', -1, " & resultado & "), (4, '20250311', 2, 'A', 1, " & resultado & ");" &
            "insert into fichadasresultado values (1, '20250310', 480), (1, '20250310', 1020), (2, '20250311', 500), (2, '20250311', 1020), (3, '20250310', 480), (3, '20250310', 720), (3, '20250310', 780), (3, '20250310', 1020)")

        Ingresar(base)
        Dim f As New FormReportesAsis
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Chooses the report type by its button and the two days of the data.
    Private Shared Sub Elegir(f As FormReportesAsis, boton As ToolStripButton)
        boton.PerformClick()
        f.dtiDesde.Value = New Date(2025, 3, 10)
        f.dtiHasta.Value = New Date(2025, 3, 11)
    End Sub

    ''' <summary>
    ''' Clicks Generar and closes each window that it opens, giving back the name of each report
    ''' form and the caption and text of each message box, in order.
    ''' </summary>
    Private Shared Function Generar(f As FormReportesAsis) As List(Of String)
        Dim vistos As New List(Of String)
        Dim abiertos As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form).Where(Function(otro) otro.Visible))
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                For Each otro As Form In Application.OpenForms
                    If otro.Visible AndAlso Not abiertos.Contains(otro) Then
                        Dim texto = otro.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        vistos.Add(If(texto Is Nothing, otro.Name, otro.Text & ": " & CStr(texto?.GetValue(otro))))
                        abiertos.Add(otro)
                        otro.Close()
                        Exit For
                    End If
                Next
            End Sub
        reloj.Start()
        f.btnReporte.PerformClick()
        reloj.Stop()
        reloj.Dispose()
        Return vistos
    End Function

    ''' <summary>The rows of a select on reportes.mdb, each with its values joined by "|".</summary>
    Private Shared Function Filas(sql As String) As List(Of String)
        Dim tipo As Type = GetType(General).GetField("oCNX").FieldType
        Dim cnx As Object = Activator.CreateInstance(tipo, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & WindowsApplication1.My.MyProject.Application.Info.DirectoryPath & "\reportes.mdb;")
        Dim tabla As New DataTable
        Activator.CreateInstance(tipo.Assembly.GetType("System.Data.OleDb.OleDbDataAdapter"), sql, cnx).Fill(tabla)
        Return tabla.Rows.Cast(Of DataRow).Select(Function(fila) String.Join("|", fila.ItemArray)).ToList()
    End Function

    <Fact>
    Public Sub EntradasYSalidasPorPersonaYPorFecha()
        Dim f = Pantalla("entsa")
        Elegir(f, f.btnEntradasSalidas)
        f.cbAgrupadoPor.Text = "Persona"
        Assert.Equal({"formRptEntSaInfPersona"}, Generar(f))
        Assert.Equal({"10|Gomez, Ana|Planta|20250310|08:00-17:00|08:00 17:00|", "10|Gomez, Ana|Planta|20250311|08:00-17:00|08:20 17:00|Llegada tarde",
                      "20|Perez, Juan|Oficina|20250310|08:00-17:00|08:00 12:00 13:00 17:00|", "20|Perez, Juan|Oficina|20250311|08:00-17:00||Ausente"},
                     Filas("select legajo, apynom, agrupacion1, fecha, horario, fichadas, anormalidades from rptentsainf"))

        f.cbAgrupadoPor.Text = "Fecha"
        f.chkLetter.Checked = True
        f.cbPersonas.Text = "Perez, Juan"
        Assert.Equal({"FormRptEntSaInfFechaLetter"}, Generar(f))
        Assert.Equal({"20250310", "20250311"}, Filas("select fecha from rptentsainf where apynom = 'Perez, Juan'"))
        Assert.Empty(Filas("select fecha from rptentsainf where apynom <> 'Perez, Juan'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ParteDiarioDeAnormalidades()
        Dim f = Pantalla("anorm")
        Elegir(f, f.btnAnormalidades)
        Assert.Equal({"FormRptAnormInfFecha"}, Generar(f))
        Assert.Equal({"20250311|Gomez, Ana|08:20 (00:20)|08:00|Llegada tarde|", "20250311|Perez, Juan||08:00|Ausente|Enfermedad; ", "20250311|||||"},
                     Filas("select fecha, apynom, fichadas, horario, anormalidades, justificaciones from rptanorminf"))

        f.cbAgrupadoPor.Text = "Persona"
        f.cbAnormalidad.Text = "Ausente"
        Assert.Equal({"FormRptAnormInf"}, Generar(f))
        Assert.Equal({"Perez, Juan|Ausente", "|"}, Filas("select apynom, anormalidades from rptanorminf"))

        f.chkFormatoAsisPro.Checked = True
        Assert.Equal({"formRptAnormInfSinAgruparF22"}, Generar(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub ResumenDeHorasSinAgruparAgrupadoYReducido()
        Dim f = Pantalla("resho")
        Elegir(f, f.btnResumenHoras)
        Assert.Equal({"formRptResHoInf"}, Generar(f))
        Assert.Equal({"10|Gomez, Ana||2|0|1060|20|0", "20|Perez, Juan||1|1|540|0|540"},
                     Filas("select legajo, apynom, grupo, dtrabajados, dausente, hnormales, htarde, hausente from rptreshoinf order by legajo"))

        f.cbAgrupadoPor.Text = "Sector"
        Assert.Equal({"FormRptResHoInfAgr"}, Generar(f))
        Assert.Equal({"Planta", "Oficina"}, Filas("select grupo from rptreshoinf order by legajo"))

        f.chkResHoInfReducido.Checked = True
        Assert.Equal({"formRptResHoInfReducido"}, Generar(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub FichaIndividualSemanalNocturnaYDePausas()
        Dim f = Pantalla("ficha")
        Elegir(f, f.btnFichaIndividual)
        f.cbPersonas.Text = "Gomez, Ana"
        Assert.Equal({"FormRptFichaInf"}, Generar(f))
        Assert.Equal({"20250310|20250310|540|540|0", "20250311|20250310|520|520|20"},
                     Filas("select fecha, semana, hreales, hnormales, htarde from rptfichainf"))

        f.chkTotalParcial.Checked = True
        Assert.Equal({"FormRptFichaInfWeek"}, Generar(f))
        f.chkFichaInfNoc.Checked = True
        Assert.Equal({"FormRptFichaInfNoc"}, Generar(f))
        f.chkFichaInfNoc.Checked = False
        f.chkFichaInfPausas.Checked = True
        Assert.Equal({"FormRptFichaInfPausa"}, Generar(f))
        Assert.Equal(2, Filas("select fecha from rptfichainf").Count)
        f.Close()
    End Sub

    ' The export to payroll of the period writes one line per person and concept with an export
    ' code (normal hours, the sick note's hours) and shows the same in its report.
    <Fact>
    Public Sub ExportacionASSJJ()
        Dim f = Pantalla("ssjj")
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "expoSSJJ_" & Guid.NewGuid().ToString("N") & ".txt")
        Elegir(f, f.btnSSJJ)
        f.chkExportarArchivo.Checked = True
        f.chkPantalla.Checked = True
        f.txtSSJJArchivoDestino.Text = archivo
        Assert.Equal({"Exportacion Exitosa: Fin de exportacion. Se genero con exito el archivo " & archivo, "FormExpoSSJJ"}, Generar(f))
        Assert.Equal({"10;NOR;17,66", "20;NOR;9,00", "20;E01;9,00"}, IO.File.ReadAllLines(archivo))
        Assert.Equal({"10|NOR|1060", "10|E01|0", "20|NOR|540", "20|E01|540"}, Filas("select legajo, concepto_expo, concepto_valor from expossjj where idpersona > 0"))
        f.Close()
    End Sub

    ' Juan without a category, whose rows come after Ana's of a category that controls absences:
    ' the payroll export, the anomalies report and the detailed absenteeism take no controls of
    ' Ana's for him, so none marks his absence.
    <Fact>
    Public Sub PersonaSinCategoria()
        Dim f = Pantalla("sin_categoria")
        Ejecutar("rpt_asis_sin_categoria", "update personas set per_categoria = 0 where idpersona = 2")
        Elegir(f, f.btnSSJJ)
        f.chkPantalla.Checked = True
        Generar(f)
        Elegir(f, f.btnAnormalidades)
        Generar(f)
        Elegir(f, f.btnEstadisticaAusentismo)
        f.chkDetalladoPorPersona.Checked = True
        Generar(f)
        Assert.Equal({"20|NOR|540", "20|E01|0", "Perez, Juan|009:00|000:00|100|0|000:00"},
                     Filas("select legajo, concepto_expo, concepto_valor from expossjj where idpersona = 2").Concat(
                     Filas("select fecha, anormalidades from rptanorminf where apynom = 'Perez, Juan'")).Concat(
                     Filas("select * from rptEstadisticaDetallada where persona = 'Perez, Juan'")))
        f.Close()
    End Sub

    <Fact>
    Public Sub HorasEntreFichadas()
        Dim f = Pantalla("hsef")
        Elegir(f, f.btnHorasEntreFichadas)
        f.cbPersonas.Text = "Perez, Juan"
        Assert.Equal({"FormRptHsEntFic"}, Generar(f))
        Assert.Equal({"10/03/2025|08:00|202503100800|00:00|00:00", "10/03/2025|12:00|202503101200|04:00|04:00",
                      "10/03/2025|13:00|202503101300|01:00|05:00", "10/03/2025|17:00|202503101700|04:00|09:00"},
                     Filas("select fecha, hora, fechahora, difant, difpu from rpthsentfic"))
        f.Close()
    End Sub

    ' Absenteeism over all hours, with the sick notes apart (a justification chosen before for
    ' presence is not kept); then per person, to an Excel book; then presence with the sick notes
    ' left out of the absences.
    <Fact>
    Public Sub EstadisticasDeAusentismoYPresentismo()
        Dim f = Pantalla("est")
        Elegir(f, f.btnPresentismo)
        f.cbJustificacion.Text = "Enfermedad"
        Elegir(f, f.btnEstadisticaAusentismo)
        f.lvJustificaciones.Items(0).Selected = True
        Assert.Equal({"formRptEstadistica"}, Generar(f))
        Assert.Equal({"Horas normales|1600|75|N", "Ausentismo|540|25|N", "Enfermedad|540|25|S", "Otras|0|0|S"},
                     Filas("select concepto, valor, porcentaje, justificacion from rptestadistica"))

        ' A third person, outside the absence control, has no punches and so no hours nor shares.
        Ejecutar("rpt_asis_est", "insert into categorias (idcategoria, cat_descripcion, cat_ausencia, cat_tarde, cat_anticipada, cat_psp, cat_pausa, cat_feriado, cat_franco, cat_pausa_horario) values (2, 'Libres', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N');" &
            "insert into personas (idpersona, per_legajo, per_apellido, per_nombre, per_agrupacion1, per_agrupacion2, per_agrupacion3, per_categoria, per_horario) values (3, '30', 'Sosa', 'Luis', 2, 0, 0, 2, 1);" &
            "insert into resultados (idresultado, res_fecha, res_idpersona, res_anore1, res_justificacion1, res_tipo_horario, res_calculo, res_tole1, res_tole2, res_tols1, res_tols2, res_pausa_descontar, res_e1, res_s1, res_justificacion2, res_justificacion3, res_justificacion4) values (5, '20250310', 3, '', -1, '2', 'R', 0, 0, 0, 0, 'N', 480, 1020, -1, -1, -1)")
        f.chkDetalladoPorPersona.Checked = True
        Dim libro As String = WindowsApplication1.My.MyProject.Application.Info.DirectoryPath & "\EstadisticaDetallada.xls"
        Assert.Equal({"Estadistica de Ausentismo: Se genero el archivo " & libro}, Generar(f))
        Assert.Equal({"Gomez, Ana|017:40|000:00|100|0|000:00|000:00", "Perez, Juan|009:00|009:00|50|50|009:00|000:00", "Sosa, Luis|000:00|000:00|0|0|000:00|000:00", "zz||||||"},
                     Filas("select * from rptEstadisticaDetallada"))
        Assert.Equal("persona" & vbTab & "hsNormales", String.Join(vbTab, IO.File.ReadAllLines(libro.Replace("\", "/"))(0).Split(vbTab).Take(2)))

        Elegir(f, f.btnPresentismo)
        f.cbJustificacion.Text = "Enfermedad"
        Assert.Equal({"formRptEstadistica"}, Generar(f))
        Assert.Equal({"Horas normales|1600|100|N", "Ausentismo|0|0|N", "Otras|0|0|S"},
                     Filas("select concepto, valor, porcentaje, justificacion from rptestadistica"))
        f.Close()
    End Sub

End Class
