' Fills the result form with one day's attendance result: employee data, schedule settings,
' punches, anomalies, justifications, holiday flags and computed hour totals. Every text
' description is fetched with fBuscarDescripcion over oCNX, using SQL built by appending the id to
' the query text. Time values pass through fHoraIntStr before display. The schedule type code in
' TipoHorario decides which panels and fields show or can be edited, and sPRODUCTO can hide
' further controls. After the display, the result's change flags are cleared even if an error was
' raised.
Imports System.Data.SqlClient
Imports System.Drawing.Graphics
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports r4nd_class
Imports AxSBXPCLib
Imports System.Management

Partial Public Class formMMD
    Inherits Form

    Sub pMostrarResultado(ByVal pResultado As cResultado)
        Try
            ' Employee data comes from the form-level oPersona, not from pResultado, so oPersona
            ' must already hold the same employee before this call.
            lblEmpleado.Text = oPersona.Apellido + ", " + oPersona.Nombre
            lblLegajo.Text = oPersona.Legajo
            lblTarjeta.Text = oPersona.IDEnroll
            ' Each lookup aliases its column as descripcion, the same name used in every call to
            ' fBuscarDescripcion here.
            lblCategoria.Text = fBuscarDescripcion("select cat_descripcion as descripcion from categorias where idcategoria = " & oPersona.Categoria, oCNX)
            lblHorario.Text = fBuscarDescripcion("select hor_descripcion as descripcion from horarios where idhorario = " & pResultado.idHorario, oCNX)
            ' TipoHorario may be empty, and CInt on an empty string would throw, so the combo is
            ' only set when there is a code.
            If pResultado.TipoHorario.Length > 0 Then
                cbTipoHorario.Text = fTipoMsgHorario(CInt(pResultado.TipoHorario))
            End If
            ' Fecha is read as compact text with the year in characters 1-4, the month in 5-6 and
            ' the day in 7-8, then shown as day/month/year followed by the weekday from
            ' fDiaSemana.
            lblFecha.Text = Mid(pResultado.Fecha, 7, 2) + "/" + Mid(pResultado.Fecha, 5, 2) + "/" + Mid(pResultado.Fecha, 1, 4) + " " + fDiaSemana(pResultado.Fecha)
            txtHorasFijas.Text = fHoraIntStr(pResultado.HorasFijas)
            ' This test reads the form-level oResultadoMMD rather than the pResultado parameter.
            ' Types 1, 2, 4 and 5 are labelled as calculating extras, and any other code is
            ' labelled as calculating hours.
            If oResultadoMMD.TipoHorario = "2" Or oResultadoMMD.TipoHorario = "1" Or oResultadoMMD.TipoHorario = "5" Or oResultadoMMD.TipoHorario = "4" Then
                lblCalculo.Text = "Calculo extras"
            Else
                lblCalculo.Text = "Calculo horas"
            End If

            intTolE1.Value = pResultado.tolE1
            intTolE2.Value = pResultado.tolE2
            intTolS1.Value = pResultado.tolS1
            intTolS2.Value = pResultado.tolS2
            ' T maps to theoretical pause and R to real pause. Any other value, including an empty
            ' one, shows no discount.
            If pResultado.PausaDescontar = "T" Then
                cbDescontarPausa.Text = "Teorica"
            ElseIf pResultado.PausaDescontar = "R" Then
                cbDescontarPausa.Text = "Real"
            Else
                cbDescontarPausa.Text = "No descontar"
            End If
            ' Only the exact value S checks a box. Any other value, including an empty one,
            ' unchecks it; the same rule holds for the checkboxes below.
            If pResultado.AutorizacionExtras = "S" Then
                chkExtras.Checked = True
            Else
                chkExtras.Checked = False
            End If
            If pResultado.SabadoIngles = "S" Then
                chkSabadoIngles.Checked = True
            Else
                chkSabadoIngles.Checked = False
            End If
            If pResultado.PrimeraUltima = "S" Then
                chkPrimeraUltima.Checked = True
            Else
                chkPrimeraUltima.Checked = False
            End If

            ' Types 3 and 6 use the flexible panel with concepts, quantities and entry limits. The
            ' fixed-schedule text boxes in the Else branch are not written here, so they keep
            ' whatever they last showed.
            If pResultado.TipoHorario = "3" Or pResultado.TipoHorario = "6" Then
                panelFlexible.Visible = True
                cbConcepto1.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & pResultado.Concepto1, oCNX)
                cbConcepto2.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & pResultado.Concepto2, oCNX)
                cbConcepto3.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & pResultado.Concepto3, oCNX)
                txtCantidad1.Text = fHoraIntStr(pResultado.Cantidad1)
                txtCantidad2.Text = fHoraIntStr(pResultado.Cantidad2)
                txtCantidad3.Text = fHoraIntStr(pResultado.Cantidad3)
                txtEntradaTope.Text = fHoraIntStr(pResultado.EntradaTope)
                txtEntradaMinima.Text = fHoraIntStr(pResultado.EntradaMinima)
            Else
                panelFlexible.Visible = False
                txtE1.Text = fHoraIntStr(pResultado.E1)
                txtE2.Text = fHoraIntStr(pResultado.E2)
                txtS1.Text = fHoraIntStr(pResultado.S1)
                txtS2.Text = fHoraIntStr(pResultado.S2)
                txtExE.Text = fHoraIntStr(pResultado.ExE)
                txtExS.Text = fHoraIntStr(pResultado.ExS)
                txtPauE.Text = fHoraIntStr(pResultado.PauE)
                txtPauS.Text = fHoraIntStr(pResultado.PauS)
                txtPauT.Text = fHoraIntStr(pResultado.PauT)
                cbExtrasA.Text = fBuscarDescripcion("select con_etiqueta as descripcion from conceptos where idconcepto = " & pResultado.Ext1, oCNX)
                cbExtrasI.Text = fBuscarDescripcion("select con_etiqueta as descripcion  from conceptos where idconcepto = " & pResultado.Ext2, oCNX)
                cbExtrasP.Text = fBuscarDescripcion("select con_etiqueta as descripcion  from conceptos where idconcepto = " & pResultado.Ext3, oCNX)
                ' Types 2 and 5 use a pause within one shift instead of a second shift. Their
                ' pause fields are editable, and the second entry and exit are locked; other types
                ' get the reverse.
                If pResultado.TipoHorario = "2" Or pResultado.TipoHorario = "5" Then
                    txtPauE.Enabled = True
                    txtPauS.Enabled = True
                    txtPauT.Enabled = True
                    txtE2.Enabled = False
                    txtS2.Enabled = False
                Else
                    txtPauE.Enabled = False
                    txtPauS.Enabled = False
                    txtPauT.Enabled = False
                    txtE2.Enabled = True
                    txtS2.Enabled = True
                End If
            End If
            ' Actual punches and the day-change time are shown for every schedule type.
            txtFicE1.Text = fHoraIntStr(pResultado.Entrada1)
            txtFicS1.Text = fHoraIntStr(pResultado.Salida1)
            txtFicE2.Text = fHoraIntStr(pResultado.Entrada2)
            txtFicS2.Text = fHoraIntStr(pResultado.Salida2)
            txtCambioDia.Text = fHoraIntStr(pResultado.CambioDia)
            ' Anor is only used as the loop index in the punch loops further down.
            Dim Anor As Integer
            ' Each anomaly code maps to a fixed label, and an unknown or empty code blanks the
            ' label. The four Select blocks share the same mapping.
            Select Case pResultado.AnorE1
                Case "A"
                    lblAnor1.Text = "Ausente"
                Case "T"
                    lblAnor1.Text = "Tarde"
                Case "P"
                    lblAnor1.Text = "Pte.Sin Permiso"
                Case "S"
                    lblAnor1.Text = "Salida Anticipada"
                Case "I"
                    lblAnor1.Text = "Fichadas Impar"
                Case "R"
                    lblAnor1.Text = "Falta registracion"
                Case "H"
                    lblAnor1.Text = "Pausa fuera de horario"
                Case "E"
                    lblAnor1.Text = "Exceso de Pausa"
                Case Else
                    lblAnor1.Text = ""
            End Select

            Select Case pResultado.AnorS1
                Case "A"
                    lblAnor2.Text = "Ausente"
                Case "T"
                    lblAnor2.Text = "Tarde"
                Case "P"
                    lblAnor2.Text = "Pte.Sin Permiso"
                Case "S"
                    lblAnor2.Text = "Salida Anticipada"
                Case "I"
                    lblAnor2.Text = "Fichadas Impar"
                Case "R"
                    lblAnor2.Text = "Falta registracion"
                Case "H"
                    lblAnor2.Text = "Pausa fuera de horario"
                Case "E"
                    lblAnor2.Text = "Exceso de Pausa"
                Case Else
                    lblAnor2.Text = ""
            End Select
            ' The second exit goes to lblAnor4 and the second entry, below, to lblAnor3.
            Select Case pResultado.AnorS2
                Case "A"
                    lblAnor4.Text = "Ausente"
                Case "T"
                    lblAnor4.Text = "Tarde"
                Case "P"
                    lblAnor4.Text = "Pte.Sin Permiso"
                Case "S"
                    lblAnor4.Text = "Salida Anticipada"
                Case "I"
                    lblAnor4.Text = "Fichadas Impar"
                Case "R"
                    lblAnor4.Text = "Falta registracion"
                Case "H"
                    lblAnor4.Text = "Pausa fuera de horario"
                Case "E"
                    lblAnor4.Text = "Exceso de Pausa"
                Case Else
                    lblAnor4.Text = ""
            End Select

            Select Case pResultado.AnorE2
                Case "A"
                    lblAnor3.Text = "Ausente"
                Case "T"
                    lblAnor3.Text = "Tarde"
                Case "P"
                    lblAnor3.Text = "Pte.Sin Permiso"
                Case "S"
                    lblAnor3.Text = "Salida Anticipada"
                Case "I"
                    lblAnor3.Text = "Fichadas Impar"
                Case "R"
                    lblAnor3.Text = "Falta registracion"
                Case "H"
                    lblAnor3.Text = "Pausa fuera de horario"
                Case "E"
                    lblAnor3.Text = "Exceso de Pausa"
                Case Else
                    lblAnor3.Text = ""
            End Select

            ' Up to four justification descriptions are looked up by id, one per combo.
            cbJustificacion1.Text = fBuscarDescripcion("select jus_descripcion as descripcion  from justificaciones where idjustificacion = " & pResultado.justificacion1, oCNX)
            cbJustificacion2.Text = fBuscarDescripcion("select jus_descripcion  as descripcion from justificaciones where idjustificacion = " & pResultado.justificacion2, oCNX)
            cbJustificacion3.Text = fBuscarDescripcion("select jus_descripcion as descripcion  from justificaciones where idjustificacion = " & pResultado.justificacion3, oCNX)
            cbJustificacion4.Text = fBuscarDescripcion("select jus_descripcion as descripcion  from justificaciones where idjustificacion = " & pResultado.justificacion4, oCNX)
            ' Punches dated on a different day than the result have Hora moved onto the result
            ' day's scale, 1440 being one day in minutes. A next-day punch at 90 becomes 1530, and
            ' a previous-day punch at 1380 becomes -60.
            For Anor = 0 To pResultado.Fichadas.Count - 1
                ' The Hora guards stop a value that is already shifted from being shifted again:
                ' negative values are never lowered, and values of 1440 or more are never raised.
                If pResultado.Fecha > pResultado.Fichadas(Anor).Fecha And pResultado.Fichadas(Anor).Hora >= 0 Then
                    pResultado.Fichadas(Anor).Hora -= 1440
                End If
                If pResultado.Fecha < pResultado.Fichadas(Anor).Fecha And pResultado.Fichadas(Anor).Hora < 1440 Then
                    pResultado.Fichadas(Anor).Hora += 1440
                End If
            Next
            pCargarOtrasFichadas(pResultado.Fichadas, lvFichadas)
            ' The same shift runs again after pCargarOtrasFichadas. Thanks to the guards, a punch
            ' already at 1530 stays there, and only values back inside 0-1439 on another date are
            ' moved again.
            For Anor = 0 To pResultado.Fichadas.Count - 1
                If pResultado.Fecha > pResultado.Fichadas(Anor).Fecha And pResultado.Fichadas(Anor).Hora >= 0 Then
                    pResultado.Fichadas(Anor).Hora -= 1440
                End If
                If pResultado.Fecha < pResultado.Fichadas(Anor).Fecha And pResultado.Fichadas(Anor).Hora < 1440 Then
                    pResultado.Fichadas(Anor).Hora += 1440
                End If
            Next
            ' idFeriado above zero names a specific holiday, and zero marks a holiday with a
            ' generic label. A negative value means no holiday: the box is unchecked and the text
            ' is reset to Feriado in navy.
            If pResultado.idFeriado > 0 Then
                chkFeriado.Text = fBuscarDescripcion("select fer_descripcion as descripcion from feriados where idferiado = " & pResultado.idFeriado, oCNX)
                chkFeriado.Checked = True
                chkFeriado.TextColor = Color.Red
            ElseIf pResultado.idFeriado = 0 Then
                chkFeriado.Checked = True
                chkFeriado.Text = "Feriado Novedad o MMD"
                chkFeriado.TextColor = Color.Red
            Else
                chkFeriado.Checked = False
                chkFeriado.Text = "Feriado"
                chkFeriado.TextColor = Color.Navy
            End If
            If pResultado.FeriadoNormales = "S" Then
                chkFeriadoNormales.Checked = True
            Else
                chkFeriadoNormales.Checked = False
            End If
            If pResultado.FeriadoExtras = "S" Then
                chkFeriadoExtras.Checked = True
            Else
                chkFeriadoExtras.Checked = False
            End If
            If pResultado.FeriadoCruzaDia = "S" Then
                chkCruceDia.Checked = True
            Else
                chkCruceDia.Checked = False
            End If
            If pResultado.FeriadoManana = "S" Then
                chkManana.Checked = True
            Else
                chkManana.Checked = False
            End If

            ' Types 6 and 3 show the day-change cut and hide the pause-discount choice. Their
            ' tolerances are always locked.
            If pResultado.TipoHorario = "6" Or pResultado.TipoHorario = "3" Then
                lblCambioDia.Visible = True
                txtCambioDia.Visible = True
                lblDescontarPausa.Visible = False
                cbDescontarPausa.Visible = False
                intTolE1.Enabled = False
                intTolE2.Enabled = False
                intTolS1.Enabled = False
                intTolS2.Enabled = False
            Else
                lblCambioDia.Visible = False
                txtCambioDia.Visible = False
                lblDescontarPausa.Visible = True
                cbDescontarPausa.Visible = True
                ' For other types, the tolerances are editable only when the logged user's
                ' PermisoMMDHorario equals pABM.
                intTolE1.Enabled = (oUsuarioLogueado.PermisoMMDHorario = pABM)
                intTolE2.Enabled = (oUsuarioLogueado.PermisoMMDHorario = pABM)
                intTolS1.Enabled = (oUsuarioLogueado.PermisoMMDHorario = pABM)
                intTolS2.Enabled = (oUsuarioLogueado.PermisoMMDHorario = pABM)
            End If
            ' Any value other than T, including an empty one, is shown as a partial calculation.
            If pResultado.Calculo = "T" Then
                cbCalculo.Text = "Total"
            Else
                cbCalculo.Text = "Parcial"
            End If

            ' The pause-discount choice is editable only for the two types that use a pause within
            ' the shift, matching the field locking above.
            If pResultado.TipoHorario = "2" Or pResultado.TipoHorario = "5" Then
                cbDescontarPausa.Enabled = True
            Else
                cbDescontarPausa.Enabled = False
            End If

            ' The displayed pause is the sum of the regular pause and the Saturday pause.
            txtPausaTiempo.Text = fHoraIntStr(pResultado.hPausa + pResultado.hPausaSabadoIngles)
            txtPausaExceso.Text = fHoraIntStr(pResultado.hPausaExceso)
            txtAusente.Text = fHoraIntStr(pResultado.hAusente)
            txtTarde.Text = fHoraIntStr(pResultado.hTarde)
            txtAnticipado.Text = fHoraIntStr(pResultado.hAnticipado)
            txtPosibles.Text = fHoraIntStr(pResultado.hPosibles)
            txtDescuento.Text = fHoraIntStr(pResultado.hDescuento)
            ' The discount is converted back from its own text, and a negative amount is shown as
            ' zero instead. Only the display changes; pResultado.hDescuento is left as it is.
            If fHoraStrInt(txtDescuento.Text) < 0 Then
                txtDescuento.Text = fHoraIntStr(0)
            End If
            txtNormales.Text = fHoraIntStr(pResultado.hNormales)
            txtExtras1.Text = fHoraIntStr(pResultado.hExtrasId3)
            txtExtras2.Text = fHoraIntStr(pResultado.hExtrasId4)
            txtExtras3.Text = fHoraIntStr(pResultado.hExtrasId5)
            txtFeriado.Text = fHoraIntStr(pResultado.hFeriado)
            txtNocturnasFeriado.Text = fHoraIntStr(pResultado.hFeriadoNocturnas)
            txtNocturnasNormales.Text = fHoraIntStr(pResultado.hNocturnasNormales)
            txtNocturnas.Text = fHoraIntStr(pResultado.hNocturnas)
            txtNocturnasExtras1.Text = fHoraIntStr(pResultado.hNocturnasExtrasId3)
            txtNocturnasExtras2.Text = fHoraIntStr(pResultado.hNocturnasExtrasId4)
            txtNocturnasExtras3.Text = fHoraIntStr(pResultado.hNocturnasExtrasId5)
            ' The premium and observation are shown as stored, without time conversion.
            txtPremio.Text = pResultado.cPremio
            txtObservacion.Text = pResultado.Observacion
            txtReales.Text = fHoraIntStr(pResultado.hReales)
            ' For these two product names, advanced controls are hidden and some remaining fields
            ' take over the freed positions. Nothing in this method makes them visible again or
            ' moves them back.
            If sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then

                chkSabadoIngles.Visible = False
                chkPrimeraUltima.Visible = False
                cbTipoHorario.Enabled = False
                intTolE1.Visible = False
                intTolE2.Visible = False
                intTolS1.Visible = False
                intTolS2.Visible = False
                lblTolE1.Visible = False
                lblTolS1.Visible = False
                lblTolE2.Visible = False
                lblTolS2.Visible = False


                panelJustificaciones.Visible = False
                ' The anomalies panel is widened to Panel6's width to fill the space left by the
                ' hidden justifications panel.
                panelAnormalidades.Width = Panel6.Width

                lblPausa.Visible = False
                txtPausaTiempo.Visible = False
                ' Extras 1 and 2 take the places of the hidden pause fields, and Feriado takes the
                ' place of the hidden premium field below. Repeated calls reassign the same
                ' locations.
                lblExtras1.Location = lblPausa.Location
                txtExtras1.Location = txtPausaTiempo.Location

                lblPausaExceso.Visible = False
                txtPausaExceso.Visible = False
                lblExtras2.Location = lblPausaExceso.Location
                txtExtras2.Location = txtPausaExceso.Location

                lblExtras3.Visible = False
                txtExtras3.Visible = False

                lblNocturnas.Visible = False
                txtNocturnas.Visible = False

                lblNOcturnasNormales.Visible = False
                txtNocturnasNormales.Visible = False


                lblPremio.Visible = False
                txtPremio.Visible = False
                lblFeriado.Location = lblPremio.Location
                txtFeriado.Location = txtPremio.Location

                lblNocturnasExtras1.Visible = False
                txtNocturnasExtras1.Visible = False
                lblNocturnasExtras2.Visible = False
                txtNocturnasExtras2.Visible = False
                lblNocturnasExtras3.Visible = False
                txtNocturnasExtras3.Visible = False
                lblNocturnasFeriado.Visible = False
                txtNocturnasFeriado.Visible = False
                ToolStripLabel8.Visible = False
            End If
        Catch ex As Exception
            ' Any exception stops the remaining steps and shows its message. Controls not reached
            ' by then keep their earlier values.
            MessageBox.Show("Error: " & ex.Message, "Rutina pMostrarResultado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' These flags are cleared after the Try block, so they are reset even when the display
        ' failed partway, marking the result as unchanged right after it is shown.
        pResultado.Cambio = False
        pResultado.CambioFichadas = False
        pResultado.CambioHorario = False
        pResultado.CambioJustificaciones = False
        pResultado.CambioOtros = False
    End Sub

End Class
