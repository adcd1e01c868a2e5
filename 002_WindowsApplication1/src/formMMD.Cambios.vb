' Runs the form's save command, applies the logged-in user's permission flags to groups of
' controls, and records edits in the shared result object oResultadoMMD. Saving captures the
' screen, stops if the clock-ins are flagged as wrong, then passes the result through anomaly,
' concept and justification steps before storing and redisplaying it. Each step takes the object
' returned by the step before it. Every edit handler sets the general Cambio flag together with
' one category flag: CambioHorario, CambioJustificaciones or CambioOtros. Two time text boxes pad
' short entries into an hh:mm shape when they lose focus.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.[Shared]

Partial Public Class formMMD
    Inherits System.Windows.Forms.Form

#Region " Controles formulario"
    ''' <summary>
    ''' Save pipeline. The order matters because each function receives the result produced by the
    ''' previous one, so concepts are computed from a result that already carries its anomalies.
    ''' </summary>
    Private Sub GrabarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmGrabar.Click
        oResultadoMMD = fCapturarDatosPantallaMMD()
        ' Stops before any calculation or database write when the captured clock-ins carry an
        ' error, so nothing is stored from a bad capture.
        If oResultadoMMD.ErrorFichada Then
            MessageBox.Show("No se puede grabar debido a un error en las fichadas", "Grabar MMD", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Anomalies depend on the person, their category and the connection. This step must come
        ' before concept calculation, which works on its output.
        oResultadoMMD = fCalcularAnormalidades(oResultadoMMD, oPersona, oCategoria, oCNX)
        oResultadoMMD = fCalcularConceptos(oResultadoMMD, oCNX)
        ' Justifications are removed only after anomalies and concepts exist, and before the
        ' result is written and shown.
        oResultadoMMD = fQuitarJustificaciones(oResultadoMMD)
        ' Persists the processed result through the shared connection, then refreshes the display
        ' from the same object so the screen matches what was stored.
        pActualizarResultado(oResultadoMMD, oCNX, True)
        pMostrarResultado(oResultadoMMD)

        ' Returns keyboard focus to the results list after saving, as the add and delete buttons
        ' also do.
        lvResultados.Select()
    End Sub
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
#End Region

#Region " Funciones"
    ''' <summary>
    ''' Applies the four permission groups of the logged-in user: clock-ins, schedule,
    ''' justifications and other flags. Only pABM enables a group, and any
    ''' other value disables it. Each control is set explicitly in both branches, so calling this
    ''' again after a permission change fully resets the state.
    ''' </summary>
    Private Sub pInhabilitarHabilitarControles()
        If oUsuarioLogueado.PermisoMMDFichadas <> pABM Then
            panelFichadas.Enabled = False
            btnAgregar.Enabled = False
            btnBorrar.Enabled = False
            cmAgregar.Enabled = False
            cmBorrar.Enabled = False
            cmEditar.Enabled = False
        Else
            panelFichadas.Enabled = True
            btnAgregar.Enabled = True
            btnBorrar.Enabled = True
            cmAgregar.Enabled = True
            cmBorrar.Enabled = True
            cmEditar.Enabled = True
        End If

        ' The schedule permission also governs the four tolerance inputs and the calculation and
        ' pause combos. Their change handlers set CambioOtros, not CambioHorario.
        If oUsuarioLogueado.PermisoMMDHorario <> pABM Then
            panelFlexible.Enabled = False
            panelPartidoCorrido.Enabled = False
            cbCalculo.Enabled = False
            cbDescontarPausa.Enabled = False
            intTolE1.Enabled = False
            intTolS1.Enabled = False
            intTolE2.Enabled = False
            intTolS2.Enabled = False
        Else
            panelFlexible.Enabled = True
            panelPartidoCorrido.Enabled = True
            cbCalculo.Enabled = True
            cbDescontarPausa.Enabled = True
            intTolE1.Enabled = True
            intTolS1.Enabled = True
            intTolE2.Enabled = True
            intTolS2.Enabled = True
        End If

        If oUsuarioLogueado.PermisoMMDJustificaciones <> pABM Then
            panelJustificaciones.Enabled = False
        Else
            panelJustificaciones.Enabled = True
        End If

        ' The other-flags permission covers only the holiday and extras checkboxes listed here.
        If oUsuarioLogueado.PermisoMMDotros <> pABM Then
            chkFeriado.Enabled = False
            chkFeriadoNormales.Enabled = False
            chkFeriadoExtras.Enabled = False
            chkExtras.Enabled = False
        Else
            chkFeriado.Enabled = True
            chkFeriadoNormales.Enabled = True
            chkFeriadoExtras.Enabled = True
            chkExtras.Enabled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Adds a clock-in, then moves focus back to the results list.
    ''' </summary>
    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        pAgregarFichada()
        lvResultados.Select()
    End Sub

    ''' <summary>
    ''' Deletes a clock-in, then moves focus back to the results list.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarFichadaMMD()
        lvResultados.Select()
    End Sub

    ''' <summary>
    ''' Every handler of this kind sets Cambio plus exactly one category flag. None of them clears a
    ''' flag. Tolerance inputs, holiday and extras checkboxes, calculation and pause combos,
    ''' day-change text, observation, fixed hours, schedule type and the two day-option checkboxes
    ''' all count as CambioOtros.
    ''' </summary>
    Private Sub intTolE1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolE1.ValueChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    ''' <summary>
    ''' Any of the four justification combos marks the justification category as changed.
    ''' </summary>
    Private Sub cbJustificacion2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbJustificacion2.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioJustificaciones = True
    End Sub

    Private Sub cbJustificacion3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbJustificacion3.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioJustificaciones = True
    End Sub

    Private Sub cbJustificacion4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbJustificacion4.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioJustificaciones = True
    End Sub

    ''' <summary>
    ''' Quantity boxes, concept combos, time boxes, pause boxes, extras combos and the entry limits
    ''' all count as schedule changes (CambioHorario).
    ''' </summary>
    Private Sub txtCantidad1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad1.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub txtCantidad2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad2.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub
    Private Sub txtCantidad3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad3.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub cbConcepto3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbConcepto3.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub cbConcepto2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbConcepto2.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub cbConcepto1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbConcepto1.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub txtEntradaTope_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntradaTope.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    ''' <summary>
    ''' The holiday-related checkboxes and the extras checkbox count as other changes.
    ''' </summary>
    Private Sub chkFeriadoExtras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeriadoExtras.CheckedChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub chkFeriadoNormales_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeriadoNormales.CheckedChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub chkFeriado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFeriado.CheckedChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub chkExtras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExtras.CheckedChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub cbCalculo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCalculo.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub intTolS2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolS2.ValueChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub intTolE2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolE2.ValueChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub intTolS1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolS1.ValueChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub
    Private Sub cbDescontarPausa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDescontarPausa.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub txtCambioDia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCambioDia.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub cbJustificacion1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbJustificacion1.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioJustificaciones = True
    End Sub

    Private Sub txtS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS1.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub cbExtrasI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbExtrasI.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub cbExtrasA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbExtrasA.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub txtPauT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPauT.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    ''' <summary>
    ''' Assigns the same two flags in reverse order, which has the same effect as the other
    ''' handlers.
    ''' </summary>
    Private Sub txtPauS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPauS.TextChanged
        oResultadoMMD.CambioHorario = True
        oResultadoMMD.Cambio = True
    End Sub

    Private Sub txtPauE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPauE.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub txtExS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExS.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub txtExE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExE.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub txtS2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS2.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub txtE2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtE2.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    Private Sub cbExtrasP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbExtrasP.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub

    ''' <summary>
    ''' Widens column 2 to 120 for person display. The two menu checks are kept mutually exclusive,
    ''' so exactly one view is checked after either click.
    ''' </summary>
    Private Sub cmPersona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmPersona.Click
        lvResultados.Columns(2).Width = 120
        cmPersona.Checked = True
        cmLegajo.Checked = False
    End Sub

    ''' <summary>
    ''' Narrows column 2 to 50 for legajo display and moves the check mark to cmLegajo.
    ''' </summary>
    Private Sub cmLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmLegajo.Click
        lvResultados.Columns(2).Width = 50
        cmPersona.Checked = False
        cmLegajo.Checked = True
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub txtObservacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservacion.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub chkSabadoIngles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSabadoIngles.CheckedChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub chkPrimeraUltima_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrimeraUltima.CheckedChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub


    ''' <summary>
    ''' Normalizes a short entry into hh:mm when the box loses focus. The text assignment fires
    ''' TextChanged, which marks the record changed (CambioOtros). Only the first matching rule
    ''' applies because each one exits. Empty text and five-character text are left untouched.
    ''' </summary>
    Private Sub txtHorasFijas_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHorasFijas.LostFocus
        ' Three characters with no ':', '+' or '-' in position 3 split after two digits and pad
        ' with zero. For example, "123" becomes "12:30".
        If txtHorasFijas.Text.Length = 3 And Not (Mid(txtHorasFijas.Text, 3, 1) = ":" Or Mid(txtHorasFijas.Text, 3, 1) = "+" Or Mid(txtHorasFijas.Text, 3, 1) = "-") Then
            txtHorasFijas.Text = Mid(txtHorasFijas.Text, 1, 2) & ":" & Mid(txtHorasFijas.Text, 3, 1) & "0"
            Exit Sub
        End If
        ' Two characters get ":00" appended, so "08" becomes "08:00". This length is not checked
        ' for signs, so "+1" becomes "+1:00".
        If txtHorasFijas.Text.Length = 2 Then
            txtHorasFijas.Text = Mid(txtHorasFijas.Text, 1, 2) & ":00"
            Exit Sub
        End If
        ' A single digit is left-padded, so "7" becomes "07:00".
        If txtHorasFijas.Text.Length = 1 Then
            txtHorasFijas.Text = "0" & Mid(txtHorasFijas.Text, 1, 1) & ":00"
            Exit Sub
        End If
        ' Four characters with no separator or sign in position 3 split into two pairs, so "0830"
        ' becomes "08:30". A value like "12:3" is left as it is.
        If txtHorasFijas.Text.Length = 4 And Not (Mid(txtHorasFijas.Text, 3, 1) = ":" Or Mid(txtHorasFijas.Text, 3, 1) = "+" Or Mid(txtHorasFijas.Text, 3, 1) = "-") Then
            txtHorasFijas.Text = Mid(txtHorasFijas.Text, 1, 2) & ":" & Mid(txtHorasFijas.Text, 3, 2)
            Exit Sub
        End If
    End Sub

    Private Sub txtHorasFijas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHorasFijas.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub cbTipoHorario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipoHorario.SelectedIndexChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioOtros = True
    End Sub

    Private Sub lvResultados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvResultados.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Choosing a start date sets the end date to the same day, so after every start change the
    ''' range covers a single day until the end date is moved.
    ''' </summary>
    Private Sub dtpDesde_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDesde.ValueChanged
        dtpHasta.Value = dtpDesde.Value
    End Sub

    Private Sub txtEntradaMinima_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntradaMinima.TextChanged
        oResultadoMMD.Cambio = True
        oResultadoMMD.CambioHorario = True
    End Sub


    ''' <summary>
    ''' Applies the same padding rules as the fixed-hours box, such as "0830" to "08:30" and "7" to
    ''' "07:00", but as an ElseIf chain instead of early exits. Each text rewrite fires TextChanged,
    ''' which sets CambioHorario.
    ''' </summary>
    Private Sub txtEntradaMinima_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntradaMinima.LostFocus
        If txtEntradaMinima.Text.Length = 3 And Not (Mid(txtEntradaMinima.Text, 3, 1) = ":" Or Mid(txtEntradaMinima.Text, 3, 1) = "+" Or Mid(txtEntradaMinima.Text, 3, 1) = "-") Then
            txtEntradaMinima.Text = Mid(txtEntradaMinima.Text, 1, 2) & ":" & Mid(txtEntradaMinima.Text, 3, 1) & "0"
        ElseIf txtEntradaMinima.Text.Length = 2 Then
            txtEntradaMinima.Text = Mid(txtEntradaMinima.Text, 1, 2) & ":00"
        ElseIf txtEntradaMinima.Text.Length = 1 Then
            txtEntradaMinima.Text = "0" & Mid(txtEntradaMinima.Text, 1, 1) & ":00"
        ElseIf txtEntradaMinima.Text.Length = 4 And Not (Mid(txtEntradaMinima.Text, 3, 1) = ":" Or Mid(txtEntradaMinima.Text, 3, 1) = "+" Or Mid(txtEntradaMinima.Text, 3, 1) = "-") Then
            txtEntradaMinima.Text = Mid(txtEntradaMinima.Text, 1, 2) & ":" & Mid(txtEntradaMinima.Text, 3, 2)
        End If
        ' The mask is applied after padding on every focus loss, including when no padding rule
        ' matched.
        txtEntradaMinima.Text = fMascaraHora(txtEntradaMinima.Text)
    End Sub


    ''' <summary>
    ''' Shows a hand cursor while the pointer is over the save button. The matching MouseLeave
    ''' handler restores the default cursor.
    ''' </summary>
    Private Sub btnGrabar_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.MouseHover
        Cursor = Cursors.Hand
    End Sub
    Private Sub btnGrabar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks anomaly slots 1 to 4 in order and focuses the first justification combo whose anomaly
    ''' label has text but whose combo is still empty. Only that first slot gets focus. The message
    ''' appears both when there are no anomalies and when every shown anomaly already has a
    ''' justification.
    ''' </summary>
    Private Sub JustifcaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JustifcaToolStripMenuItem.Click
        If lblAnor1.Text.Length > 0 And cbJustificacion1.Text.Length = 0 Then
            cbJustificacion1.Focus()
        ElseIf lblAnor2.Text.Length > 0 And cbJustificacion2.Text.Length = 0 Then
            cbJustificacion2.Focus()
        ElseIf lblAnor3.Text.Length > 0 And cbJustificacion3.Text.Length = 0 Then
            cbJustificacion3.Focus()
        ElseIf lblAnor4.Text.Length > 0 And cbJustificacion4.Text.Length = 0 Then
            cbJustificacion4.Focus()
        Else
            MessageBox.Show("No hay anormalidades para justificar")
        End If
    End Sub
End Class
