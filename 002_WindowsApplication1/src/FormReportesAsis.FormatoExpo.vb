' Builds one export line per concept of one employee for several payroll export formats, either
' semicolon-separated or fixed-width, and keeps the report form's option controls consistent with
' the chosen format and layout. fLineaFormateada does the formatting and reads the format and
' detail level from its fFiltro argument. cbFormatoExpo and cbDetalleExpo store those choices in
' the shared oFiltro. For Sap Moto, justification-based concepts need
' fBuscarFechasJustificacionNovedad to fill their date range before formatting. Several checkbox
' handlers change other controls whose own handlers then run in turn, so the order of assignments
' inside each handler decides the final state.
Imports WindowsApplication1.ReportesAsistencia
Imports System.Data.OleDb
Partial Public Class FormReportesAsis
    Inherits System.Windows.Forms.Form


#Region "Estructura Archivos"


    ''' <summary>
    ''' Returns one export line for a single concept of one employee, or an empty string when
    ''' fFiltro.FormatoExpo matches none of the four handled names. Hour concepts (Tipo "H") hold
    ''' minutes in valor and are written as decimal hours. Other concepts are written as valor
    ''' followed by the separator and "00". Exceptions during formatting are caught and turned into
    ''' text on the line, so the caller always receives a string.
    ''' </summary>
    Function fLineaFormateada(ByVal fLegajo As String, ByVal fConcepto As cConceptoExpo, ByVal fFiltro As cFiltroReporte, ByVal fFecha As String, ByVal fFichadas As List(Of cFichada)) As String
        ' Taken from the current culture because the Double.ToString calls below also use it, so
        ' InStr looks for the same character that ToString produced.
        Dim fSep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim fLine As String
        Dim fLegajoAux As String
        Dim fConceptoAux As String
        Dim fFechaAux As String
        Dim fHorasAux As String
        Dim fMinAux As String
        Dim fTmp As String
        Dim fCant As Integer
        Dim fPos As Integer
        ' Rearranges the eight-character date from year (chars 1-4), month (5-6), day (7-8) order
        ' into day/month/year with slashes. Shorter input gives empty pieces rather than an error.
        fFecha = Mid(fFecha, 7, 2) & "/" & Mid(fFecha, 5, 2) & "/" & Mid(fFecha, 1, 4)

        fLine = ""
        fLegajoAux = ""
        fConceptoAux = ""
        fFechaAux = ""
        fHorasAux = "0"
        fMinAux = "00"


        ' Built before the Try so that it can be added to the line if formatting fails.
        Dim vTrace As String = fLegajo & " " & fConcepto.CodigoExpo & " " & fConcepto.valor & " " & fFecha

        Try
            If fFiltro.FormatoExpo = "AsisXXI" Then
                fLine = fLine & fLegajo & ";"
                If fFiltro.TipoExpo = "Fecha" Then
                    fLine = fLine & fFecha & ";"
                End If
                fLine = fLine & fConcepto.CodigoExpo & ";"
                ' Minutes become decimal hours split at the separator. For 90 minutes, 90/60 is
                ' 1.5, fPos is 2, fHorasAux is "1", and Mid("1.5", 2, 4) is ".5", which is padded
                ' to ".50", giving "1.50". For 100 minutes the minute part ".666" is cut to ".66",
                ' with no rounding.
                If fConcepto.Tipo = "H" Then
                    fTmp = (fConcepto.valor / 60).ToString
                    fPos = InStr(fTmp, fSep)
                    If fPos > 0 Then
                        fHorasAux = Mid(fTmp, 1, fPos - 1)
                        fMinAux = Mid(fTmp, fPos, fPos + 2)

                        If fMinAux.Length < 3 Then
                            fMinAux = fMinAux & "0"
                        End If

                        If fMinAux.Length > 3 Then
                            fMinAux = Mid(fMinAux, 1, 3)
                        End If
                    Else
                        ' A whole number of hours, such as 120 minutes giving "2", has no
                        ' separator, so the separator and two zeros are added.
                        fHorasAux = fTmp
                        fMinAux = fSep & "00"
                    End If
                Else
                    ' valor is written as is, converted implicitly to a string.
                    fHorasAux = fConcepto.valor
                    fMinAux = fSep & "00"
                End If

                ' With Fecha detail the line reads legajo;dd/mm/yyyy;code;hours. Otherwise it
                ' reads legajo;code;hours.
                fLine = fLine & fHorasAux & fMinAux


            ElseIf fFiltro.FormatoExpo = "AsisPRO-10" Or fFiltro.FormatoExpo = "AsisPRO-9" Then
                ' AsisPRO lines have no separators, so fields are placed by width. The employee
                ' number is left-aligned and padded with spaces to 10 characters (AsisPRO-10) or 9
                ' (AsisPRO-9), and cut when longer.
                fLegajoAux = fLegajo
                If fFiltro.FormatoExpo = "AsisPRO-10" Then
                    If fLegajoAux.Length < 10 Then
                        For fCant = fLegajoAux.Length + 1 To 10
                            fLegajoAux = fLegajoAux & " "
                        Next
                    ElseIf fLegajoAux.Length > 10 Then
                        fLegajoAux = Mid(fLegajoAux, 1, 10)
                    End If
                Else
                    If fLegajoAux.Length < 9 Then
                        For fCant = fLegajoAux.Length + 1 To 9
                            fLegajoAux = fLegajoAux & " "
                        Next
                    ElseIf fLegajoAux.Length > 9 Then
                        fLegajoAux = Mid(fLegajoAux, 1, 9)
                    End If
                End If

                ' The concept code is right-aligned to 5 characters. A longer code is kept whole,
                ' which shifts every field after it.
                fConceptoAux = fConcepto.CodigoExpo
                If fConceptoAux.Length < 5 Then
                    For fCant = fConceptoAux.Length + 1 To 5
                        fConceptoAux = " " & fConceptoAux
                    Next
                End If

                If fConcepto.Tipo = "H" Then
                    fTmp = (fConcepto.valor / 60).ToString
                    fPos = InStr(fTmp, fSep)
                    If fPos > 0 Then
                        fHorasAux = Mid(fTmp, 1, fPos - 1)
                        fMinAux = Mid(fTmp, fPos, fPos + 2)

                        If fMinAux.Length < 3 Then
                            fMinAux = fMinAux & "0"
                        End If

                        If fMinAux.Length > 3 Then
                            fMinAux = Mid(fMinAux, 1, 3)
                        End If
                    Else
                        fHorasAux = fTmp
                        fMinAux = fSep & "00"
                    End If
                Else
                    fHorasAux = fConcepto.valor
                    fMinAux = fSep & "00"
                End If

                ' Integer hours are right-aligned to 4 characters, so "1" becomes "   1". Longer
                ' values are not cut.
                If fHorasAux.Length < 4 Then
                    For fCant = fHorasAux.Length + 1 To 4
                        fHorasAux = " " & fHorasAux
                    Next
                End If

                fLine = fLine & fLegajoAux & fConceptoAux

                ' Both date-level details put the dd/mm/yyyy date between the concept and the
                ' hours. Periodo leaves it out.
                If fFiltro.TipoExpo = "Fecha" Or fFiltro.TipoExpo = "Fecha + E/S" Then
                    fLine = fLine & fFecha
                End If

                fLine = fLine & fHorasAux & fMinAux

                ' Each punch time is added as text from Funciones.fHoraIntStr. The filler loop
                ' runs from the punch count up to 3 inclusive. Zero, one or two punches therefore
                ' all end with four time slots: one punch gets three "  :  " fillers. Three or
                ' more punches get no filler.
                If fFiltro.TipoExpo = "Fecha + E/S" Then
                    For fCant = 0 To fFichadas.Count - 1
                        fLine = fLine & Funciones.fHoraIntStr(fFichadas.Item(fCant).Hora)
                    Next
                    If fFichadas.Count < 3 Then
                        For fCant = fFichadas.Count To 3
                            fLine = fLine & "  :  "
                        Next
                    End If
                End If
            ElseIf fFiltro.FormatoExpo = "Sap Moto" Then
                ' Uses the AsisXXI layout and then adds two date fields written as ddmmyyyy with
                ' no slashes.
                fLine = fLine & fLegajo & ";"
                If fFiltro.TipoExpo = "Fecha" Then
                    fLine = fLine & fFecha & ";"
                End If
                fLine = fLine & fConcepto.CodigoExpo & ";"
                If fConcepto.Tipo = "H" Then
                    fTmp = (fConcepto.valor / 60).ToString
                    fPos = InStr(fTmp, fSep)
                    If fPos > 0 Then
                        fHorasAux = Mid(fTmp, 1, fPos - 1)
                        fMinAux = Mid(fTmp, fPos, fPos + 2)

                        If fMinAux.Length < 3 Then
                            fMinAux = fMinAux & "0"
                        End If

                        If fMinAux.Length > 3 Then
                            fMinAux = Mid(fMinAux, 1, 3)
                        End If
                    Else
                        fHorasAux = fTmp
                        fMinAux = fSep & "00"
                    End If
                Else
                    fHorasAux = fConcepto.valor
                    fMinAux = fSep & "00"
                End If
                fLine = fLine & fHorasAux & fMinAux
                ' Justification-based concepts use the range that
                ' fBuscarFechasJustificacionNovedad stored on the concept. If that lookup found no
                ' record, the range is empty and both date fields come out blank. Other concepts
                ' use the filter's own Desde and Hasta.
                If fConcepto.idJustificacion > -1 Then
                    fLine = fLine & ";" & Mid(fConcepto.fecha_desde, 7, 2) & Mid(fConcepto.fecha_desde, 5, 2) & Mid(fConcepto.fecha_desde, 1, 4) & ";" & Mid(fConcepto.fecha_hasta, 7, 2) & Mid(fConcepto.fecha_hasta, 5, 2) & Mid(fConcepto.fecha_hasta, 1, 4)
                Else
                    fLine = fLine & ";" & Mid(fFiltro.Desde, 7, 2) & Mid(fFiltro.Desde, 5, 2) & Mid(fFiltro.Desde, 1, 4) & ";" & Mid(fFiltro.Hasta, 7, 2) & Mid(fFiltro.Hasta, 5, 2) & Mid(fFiltro.Hasta, 1, 4)
                End If

            ElseIf fFiltro.FormatoExpo = "Tango Zenretra" Then
                fLegajoAux = fLegajo
                ' Tango Zenretra right-aligns the employee number to 9 characters, padding on the
                ' left, and cuts it if longer. The concept code is left-aligned to 10 characters.
                If fLegajoAux.Length < 9 Then
                    For fCant = fLegajoAux.Length + 1 To 9
                        fLegajoAux = " " & fLegajoAux
                    Next
                ElseIf fLegajoAux.Length > 9 Then
                    fLegajoAux = Mid(fLegajoAux, 1, 9)
                End If
                fLine = fLegajoAux

                fConceptoAux = fConcepto.CodigoExpo
                ' A concept code longer than 10 characters is not cut.
                If fConceptoAux.Length < 10 Then
                    For fCant = fConceptoAux.Length + 1 To 10
                        fConceptoAux = fConceptoAux & " "
                    Next
                End If
                fLine = fLine & fConceptoAux


                ' The date is always written in this format, whatever TipoExpo holds.
                fLine = fLine & fFecha

                If fConcepto.Tipo = "H" Then
                    fTmp = (fConcepto.valor / 60).ToString
                    fPos = InStr(fTmp, fSep)
                    If fPos > 0 Then
                        fHorasAux = Mid(fTmp, 1, fPos - 1)
                        fMinAux = Mid(fTmp, fPos, fPos + 2)

                        If fMinAux.Length < 3 Then
                            fMinAux = fMinAux & "0"
                        End If

                        If fMinAux.Length > 3 Then
                            fMinAux = Mid(fMinAux, 1, 3)
                        End If
                    Else
                        fHorasAux = fTmp
                        ' This branch writes a literal period instead of fSep, so whole-hour
                        ' values end in ".00" while fractional ones use the culture separator.
                        fMinAux = ".00"
                    End If
                Else
                    fHorasAux = fConcepto.valor
                    fMinAux = ".00"
                End If

                ' Hours are right-aligned to 13 characters. For 90 minutes that gives twelve
                ' spaces, "1", and then ".50".
                If fHorasAux.Length < 13 Then
                    For fCant = fHorasAux.Length + 1 To 13
                        fHorasAux = " " & fHorasAux
                    Next
                End If
                fTmp = fHorasAux & fMinAux


                ' Every Tango Zenretra line ends with 15 spaces and a literal 0 after the hours.
                fLine = fLine & fTmp & "               0"

            End If

        Catch ex As Exception
            ' The error text is added after whatever fields were already built, so a failure shows
            ' up in the exported line instead of stopping the export.
            fLine = fLine & "ERROR: " & ex.Message & " datos: " & vTrace
        End Try


        Return fLine

    End Function
#End Region

#Region "Combo Formato y Orden"
    ''' <summary>
    ''' Stores the chosen format in oFiltro, where fLineaFormateada reads it, then forces the other
    ''' options to fit. Both Excel formats turn off partial totals, reduced summary, night and pause
    ''' details, grouping, page breaks and chkLetter. They differ only in the hours format they set.
    ''' </summary>
    Private Sub cbFormatoExpo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFormatoExpo.SelectedIndexChanged
        oFiltro.FormatoExpo = cbFormatoExpo.Text

        ' Re-enabled first so that only Sap Moto and Tango Zenretra end up with a locked detail
        ' choice.
        cbDetalleExpo.Enabled = True

        If oFiltro.FormatoExpo = "EXCEL" Then
            chkTotalParcial.Enabled = False
            chkResHoInfReducido.Enabled = False
            chkResHoInfReducido.Checked = False

            cbFormatoHoras.Text = "Minutos"

            chkFichaInfNoc.Checked = False
            chkFichaInfNoc.Enabled = False
            chkFichaInfPausas.Checked = False
            chkFichaInfPausas.Enabled = False
            cbAgrupadoPor.Enabled = False
            cbAgrupadoPor.Text = "Sin Agrupar"
            chkSaltoPagina.Checked = False
            chkSaltoPagina.Enabled = False
            chkSaltoPagina.Text = "Salto de pagina por grupo"
            chkLetter.Enabled = False
            chkLetter.Checked = False
        ElseIf oFiltro.FormatoExpo = "EXCEL Lorremex" Then
            chkTotalParcial.Enabled = False
            chkResHoInfReducido.Enabled = False
            chkResHoInfReducido.Checked = False

            cbFormatoHoras.Text = "Decimal"


            chkFichaInfNoc.Checked = False
            chkFichaInfNoc.Enabled = False
            chkFichaInfPausas.Checked = False
            chkFichaInfPausas.Enabled = False
            cbAgrupadoPor.Enabled = False
            cbAgrupadoPor.Text = "Sin Agrupar"
            chkSaltoPagina.Checked = False
            chkSaltoPagina.Enabled = False
            chkSaltoPagina.Text = "Salto de pagina por grupo"
            chkLetter.Enabled = False
            chkLetter.Checked = False
        ElseIf oFiltro.FormatoExpo = "Sap Moto" Then
            cbDetalleExpo.Text = "Periodo"
            cbDetalleExpo.Enabled = False

        ElseIf oFiltro.FormatoExpo = "Tango Zenretra" Then
            cbDetalleExpo.Text = "Fecha"
            cbDetalleExpo.Enabled = False
        Else
            ' Any other format restores the defaults. Grouping is re-enabled only when the report
            ' type is not Ficha Individual.
            chkTotalParcial.Enabled = True
            chkResHoInfReducido.Enabled = True
            chkFichaInfNoc.Enabled = True

            cbFormatoHoras.Text = "HH:mm"

            chkLetter.Enabled = True
            chkSaltoPagina.Enabled = True
            If oFiltro.TipoReporte <> "Ficha Individual" Then
                cbAgrupadoPor.Enabled = True
            End If
        End If

        ' The detail list is rebuilt on every format change. Only the AsisPRO formats offer "Fecha
        ' + E/S", the one detail for which fLineaFormateada adds punch times.
        If oFiltro.FormatoExpo = "AsisPRO-10" Or oFiltro.FormatoExpo = "AsisPRO-9" Then
            cbDetalleExpo.Items.Clear()
            cbDetalleExpo.Items.Add("Periodo")
            cbDetalleExpo.Items.Add("Fecha")
            cbDetalleExpo.Items.Add("Fecha + E/S")
        Else
            cbDetalleExpo.Items.Clear()
            cbDetalleExpo.Items.Add("Periodo")
            cbDetalleExpo.Items.Add("Fecha")
        End If

    End Sub

    Private Sub cbDetalleExpo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDetalleExpo.SelectedIndexChanged
        oFiltro.TipoExpo = cbDetalleExpo.Text

    End Sub

    ''' <summary>
    ''' The order is copied only when the text is one of three known values. Any other text leaves
    ''' oFiltro.Orden unchanged.
    ''' </summary>
    Private Sub cbOrden_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbOrden.SelectedIndexChanged
        If cbOrden.Text = "Fecha" Then oFiltro.Orden = "Fecha"
        If cbOrden.Text = "Apellido, nombre" Then oFiltro.Orden = "Apellido, nombre"
        If cbOrden.Text = "Legajo" Then oFiltro.Orden = "Legajo"

    End Sub
#End Region

#Region "Config Adicionales"
    ''' <summary>
    ''' chkFormatoSimple and chkFormatoAsisPro exclude each other. Clearing the other box first runs
    ''' its handler, whose unchecked branch re-enables and refills controls. The lines that follow
    ''' then overwrite those changes, so this order must be kept.
    ''' </summary>
    Private Sub chkFormatoSimple_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFormatoSimple.CheckedChanged
        If chkFormatoSimple.Checked = True Then
            chkFormatoAsisPro.Checked = False
            chkLetter.Checked = False
            chkLetter.Enabled = False
            cbAgrupadoPor.Text = "Fecha"
            cbAgrupadoPor.Enabled = False
            ' The simple format offers no ordering by date and only the Falta Justificar state.
            cbOrden.Items.Clear()
            cbOrden.Items.Add("Apellido, nombre")
            cbOrden.Items.Add("Legajo")
            cbOrden.Text = "Legajo"

            cbEstadoAnormalidad.Items.Clear()
            cbEstadoAnormalidad.Items.Add("Falta Justificar")
            cbEstadoAnormalidad.Text = ""
        Else
            chkLetter.Enabled = True
            cbAgrupadoPor.Enabled = True
            cbOrden.Items.Clear()
            cbOrden.Items.Add("Fecha")
            cbOrden.Items.Add("Apellido, nombre")
            cbOrden.Text = "Fecha"

            cbEstadoAnormalidad.Items.Clear()
            cbEstadoAnormalidad.Items.Add("Falta Justificar")
            cbEstadoAnormalidad.Items.Add("Con Anormalidad")
            cbEstadoAnormalidad.Items.Add("Sin Anormalidad")
            cbEstadoAnormalidad.Items.Add("Con/Sin Anormalidad")
            cbEstadoAnormalidad.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Mirrors chkFormatoSimple_CheckedChanged. The simple box is cleared first so that its
    ''' unchecked branch runs before this branch's settings are applied.
    ''' </summary>
    Private Sub chkFormatoAsisPro_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFormatoAsisPro.CheckedChanged
        If chkFormatoAsisPro.Checked = True Then
            chkFormatoSimple.Checked = False
            cbAgrupadoPor.Enabled = False
            cbAgrupadoPor.Text = ""
            chkSaltoPagina.Enabled = False
            chkSaltoPagina.Checked = False
            chkLetter.Checked = False
            chkLetter.Enabled = False
            cbOrden.Items.Clear()
            cbOrden.Items.Add("Fecha")
            cbOrden.Items.Add("Apellido, nombre")
            cbOrden.Items.Add("Legajo")
            cbOrden.Text = "Fecha"

            cbEstadoAnormalidad.Items.Clear()
            cbEstadoAnormalidad.Items.Add("Falta Justificar")
            cbEstadoAnormalidad.Text = ""
        Else
            cbAgrupadoPor.Enabled = True
            cbAgrupadoPor.Text = "Fecha"
            chkSaltoPagina.Enabled = True
            chkLetter.Enabled = True
            cbOrden.Items.Clear()
            cbOrden.Items.Add("Legajo")
            cbOrden.Items.Add("Apellido, nombre")
            cbOrden.Text = "Apellido, nombre"

            cbEstadoAnormalidad.Items.Clear()
            cbEstadoAnormalidad.Items.Add("Falta Justificar")
            cbEstadoAnormalidad.Items.Add("Con Anormalidad")
            cbEstadoAnormalidad.Items.Add("Sin Anormalidad")
            cbEstadoAnormalidad.Items.Add("Con/Sin Anormalidad")
            cbEstadoAnormalidad.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Night detail forces PDF output and excludes letter size, partial totals and pauses. Setting
    ''' cbFormatoExpo.Text may in turn run cbFormatoExpo_SelectedIndexChanged.
    ''' </summary>
    Private Sub chkFichaInfNoc_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFichaInfNoc.CheckedChanged
        If chkFichaInfNoc.Checked = True Then
            chkLetter.Enabled = False
            chkLetter.Checked = False
            chkTotalParcial.Enabled = False
            chkFichaInfPausas.Enabled = False
            chkTotalParcial.Checked = False
            cbFormatoExpo.Text = "PDF"
        Else
            chkLetter.Enabled = True
            chkTotalParcial.Enabled = True
            chkFichaInfPausas.Enabled = True
        End If
    End Sub

    Private Sub chkTotalParcial_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTotalParcial.CheckedChanged
        If chkTotalParcial.Checked = True Then
            chkFichaInfNoc.Checked = False
            chkFichaInfNoc.Enabled = False
        Else
            chkFichaInfNoc.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Letter size excludes both night and pause details. Unchecking re-enables both boxes but does
    ''' not restore their earlier checked state.
    ''' </summary>
    Private Sub chkLetter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLetter.CheckedChanged
        If chkLetter.Checked = True Then
            chkFichaInfNoc.Checked = False
            chkFichaInfNoc.Enabled = False
            chkFichaInfPausas.Checked = False
            chkFichaInfPausas.Enabled = False
        Else
            chkFichaInfNoc.Enabled = True
            chkFichaInfPausas.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The reduced summary locks the format to PDF with decimal hours and no grouping, letter size
    ''' or page break. The hours format is set after the format text, so Decimal still wins if the
    ''' format change sets HH:mm through cbFormatoExpo_SelectedIndexChanged.
    ''' </summary>
    Private Sub chkResHoInfReducido_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkResHoInfReducido.CheckedChanged
        If chkResHoInfReducido.Checked = True Then
            cbFormatoExpo.Enabled = False
            cbFormatoExpo.Text = "PDF"
            cbFormatoHoras.Text = "Decimal"
            cbAgrupadoPor.Enabled = False
            cbAgrupadoPor.Text = "Sin Agrupar"
            chkLetter.Enabled = False
            chkLetter.Checked = False
            chkSaltoPagina.Enabled = False
            chkSaltoPagina.Checked = False
            chkSaltoPagina.Text = "Salto de pagina"
        Else
            ' Unchecking restores HH:mm and re-enables the controls but leaves the format on PDF.
            cbFormatoHoras.Text = "HH:mm"
            cbAgrupadoPor.Enabled = True
            chkLetter.Enabled = True
            chkSaltoPagina.Enabled = True
            cbFormatoExpo.Enabled = True
        End If
    End Sub
#End Region

#Region "Horas entre fichadas"
    ''' <summary>
    ''' Checks each concept of fResultado that comes from a justification (idConcepto -1 and
    ''' idJustificacion above -1). For each one it stores the date range of the person's novelty
    ''' with that justification that overlaps the filter period. The same fResultado object is
    ''' updated and returned. On error a message box is shown, and the concepts already processed
    ''' keep their new values.
    ''' </summary>
    Function fBuscarFechasJustificacionNovedad(fResultado As cResultado, fFiltro As cFiltroReporte, oCNX As OleDbConnection) As cResultado
        Dim rs As OleDbDataReader = Nothing
        Dim cm As New OleDbCommand
        Dim fFechaDesde, fFechaHasta As String

        Dim fResultadoAux As New cResultado
        Try
            ' The connection is opened if needed and left open for the caller.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            cm.Connection = oCNX

            For fConcepto As Integer = 0 To fResultado.lConceptosExpo.Count - 1
                'Buscamos si hay justificacion y se traen todas las novedades con esa justificacion donde las fechas esten dentro del rango seleccionado
                If fResultado.lConceptosExpo(fConcepto).idConcepto = -1 And fResultado.lConceptosExpo(fConcepto).idJustificacion > -1 Then
                    ' Cleared first so that a concept with no matching novelty ends with an empty
                    ' range rather than an earlier one.
                    fResultado.lConceptosExpo(fConcepto).fecha_desde = ""
                    fResultado.lConceptosExpo(fConcepto).fecha_hasta = ""

                    ' OleDb binds ? placeholders by position, so the four parameters must be added
                    ' in this order; their names play no part. A novelty matches when it starts on
                    ' or before the filter end and ends on or after the filter start, which means
                    ' it overlaps the period. Both tests compare the stored date strings.
                    cm.CommandText = "SELECT * FROM novedades WHERE idnovedad in (SELECT idnovedad FROM rel_novedad_persona  WHERE idpersona = ? )  AND nov_justificacion = ? AND nov_desdestr <= ? AND nov_hastastr >= ? ORDER BY idnovedad asc"
                    cm.Parameters.Clear()
                    cm.Parameters.AddWithValue("@idpersona", fResultado.idPersona)
                    cm.Parameters.AddWithValue("@justificacion", fResultado.lConceptosExpo(fConcepto).idJustificacion)
                    cm.Parameters.AddWithValue("@hasta", fFiltro.Hasta)
                    cm.Parameters.AddWithValue("@desde", fFiltro.Desde)
                    rs = cm.ExecuteReader
                    ' Every row overwrites the range, so when several novelties overlap, the one
                    ' with the highest idnovedad is kept.
                    Do While rs.Read()
                        fFechaDesde = rs.Item("nov_desdestr")
                        ' Clips the range to General.oFiltro's period by string comparison. A
                        ' novelty that starts before the period start is reported from the period
                        ' start.
                        If fFechaDesde < General.oFiltro.Desde Then fFechaDesde = General.oFiltro.Desde

                        fFechaHasta = rs.Item("nov_hastastr")
                        If fFechaHasta > General.oFiltro.Hasta Then fFechaHasta = General.oFiltro.Hasta

                        fResultado.lConceptosExpo(fConcepto).fecha_desde = fFechaDesde
                        fResultado.lConceptosExpo(fConcepto).fecha_hasta = fFechaHasta

                    Loop
                    ' Closed inside the loop because a new reader is opened on the same connection
                    ' for the next concept.
                    rs.Close()

                End If

            Next


        Catch ex As Exception
            ' Closes a reader that a failure left open partway through the loop.
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
            MessageBox.Show("Error en rutina fBuscarFechasJustificacionNovedad. Error: " & ex.Message)
        End Try

        Return fResultado

    End Function


    ''' <summary>
    ''' Switches the form to the Horas entre fichadas report. It records the type in oFiltro and
    ''' hides the export, anomaly, justification and layout options. It also disables ordering,
    ''' grouping and templates, and presets the range to the 30 days ending now.
    ''' </summary>
    Private Sub btnHorasEntreFichadas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHorasEntreFichadas.Click
        lblTitulo.Text = "Horas entre fichadas"
        oFiltro.TipoReporte = "Horas entre fichadas"

        cbAgrupadoPor.Enabled = False
        cbAgrupadoPor.Items.Clear()
        cbAgrupadoPor.Text = ""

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
        lblTipoExpo.Visible = False
        chkConHorario.Visible = False
        chkFichaInfNoc.Visible = False
        chkFichaInfPausas.Visible = False
        chkHelio.Visible = False
        txtSSJJArchivoDestino.Visible = False
        chkTotalParcial.Visible = False
        cbEstadoAnormalidad.Visible = False
        lblEstadoAnormalidad.Visible = False

        lblFormatoHoras.Visible = False
        cbFormatoHoras.Visible = False
        lblFormato.Text = "Formato"
        chkResHoInfReducido.Visible = False
        chkSaltoPagina.Text = "Salto de pagina por persona"

        cbOrden.Text = ""
        cbOrden.Enabled = False


        chkLetter.Visible = False


        lvJustificaciones.Visible = False
        chkAgruparExpo.Visible = False
        chkDetalladoPorPersona.Visible = False

        chkFormatoAsisPro.Visible = False
        chkFormatoSimple.Visible = False
        chkConFichadas.Visible = False

        cbPlantillas.Items.Clear()
        cbPlantillas.Text = ""
        cbPlantillas.Enabled = False
        chkPlantilla.Checked = False
        chkPlantilla.Enabled = False
        txtPlantilla.Enabled = False

        dtiDesde.Value = Now.AddDays(-30)
        dtiHasta.Value = Now
    End Sub
#End Region
End Class
