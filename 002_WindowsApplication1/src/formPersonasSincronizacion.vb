' Edits the person-synchronization settings held in the shared oCfgSincro object and the legajo
' digit count in oAsistenciaCFG, shows the last and next sync times, and can start a sync right
' away. Load clears oCfgSincro.cambio and then fills the controls from the stored settings; each
' edit handler sets cambio again, and btnGrabar only validates and writes when it is set. A save
' updates cfgSincroPersonas and cfgasistencia, may left-pad existing legajos with zeros, and
' writes an audit entry with before and after text. btnSincronizar copies the controls into
' oCfgSincro without saving, calls pSincronizarPersonas, then refreshes the info labels and the
' log link.
Imports System.IO
Imports System.Data.OleDb
Public Class formPersonasSincronizacion

    Private Sub btnSalir_Click(sender As System.Object, e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the last sync time and, if automatic sync is on, the next one, computed as the last
    ''' sync plus the configured frequency.
    ''' </summary>
    Sub pSincroInfo()
        Dim wFechaUltimaSincro As String
        Dim wProximaSincro As DateTime

        ' sUltimaSincroFecha holds year, month and day in characters 1-4, 5-6 and 7-8. It is
        ' rebuilt day first for display, and the date below is built from those parts directly.
        wFechaUltimaSincro = Mid(oCfgSincro.sUltimaSincroFecha, 7, 2) & "/" & Mid(oCfgSincro.sUltimaSincroFecha, 5, 2) & "/" & Mid(oCfgSincro.sUltimaSincroFecha, 1, 4)
        lblUltimaSincro.Text = "Ultima sincronizacion: " & wFechaUltimaSincro & " " & fHoraIntStr(oCfgSincro.iUltimaSincroHora)

        ' The time of day comes from passing fHoraIntStr's text through CDate. For example, a last
        ' sync at 08:30 with frecuenciaTipo tHORA and frecuenciaCantidad 2 gives 10:30 on the same
        ' day.
        wProximaSincro = New DateTime(CInt(Mid(oCfgSincro.sUltimaSincroFecha, 1, 4)), CInt(Mid(oCfgSincro.sUltimaSincroFecha, 5, 2)), CInt(Mid(oCfgSincro.sUltimaSincroFecha, 7, 2))).Add(CDate(fHoraIntStr(oCfgSincro.iUltimaSincroHora)).TimeOfDay)
        ' There is no Case Else, so a frecuenciaTipo outside the three constants leaves the next
        ' sync equal to the last one.
        Select Case oCfgSincro.frecuenciaTipo
            Case tMIN
                wProximaSincro = wProximaSincro.AddMinutes(oCfgSincro.frecuenciaCantidad)
            Case tHORA
                wProximaSincro = wProximaSincro.AddHours(oCfgSincro.frecuenciaCantidad)
            Case tDIA
                wProximaSincro = wProximaSincro.AddDays(oCfgSincro.frecuenciaCantidad)
        End Select
        ' Only an exact "N" hides the next time. The value is computed either way.
        If oCfgSincro.sAutomaticoActivo = "N" Then
            lblProximaSincro.Text = "No esta activa la sincronizacion automatica"
        Else
            lblProximaSincro.Text = "Proxima sincronizacion: " & wProximaSincro.ToString
        End If
    End Sub

    ''' <summary>
    ''' Fills both combos first so that the stored station and frequency type can be shown through
    ''' their Text. It then loads the stored values, refreshes the sync labels and applies the
    ''' user's permissions.
    ''' </summary>
    Private Sub formPersonasSincronizacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        oCfgSincro.cambio = False

        'combo estaciones
        cbEstacion.Items.Clear()
        ' The station combo holds descriptions only. Saving maps the chosen description back to an
        ' id with fBuscarID, so two stations with the same description can't be told apart.
        Call pCargarCombo("select est_descripcion as descripcion from estaciones order by est_descripcion", Me.cbEstacion, oCNX)

        'combo tipos de intervalos en minutos-horas-dias
        Me.cbFrecuenciaTipo.Items.Clear()
        ' Items hold the texts from fMsgFrecuenciaTipo. Saving converts the selected text back to
        ' a constant with fTipoFrecuenciaTipo, so both functions must stay in step.
        Me.cbFrecuenciaTipo.Items.Add(fMsgFrecuenciaTipo(tDIA))
        Me.cbFrecuenciaTipo.Items.Add(fMsgFrecuenciaTipo(tHORA))
        Me.cbFrecuenciaTipo.Items.Add(fMsgFrecuenciaTipo(tMIN))

        'parametros grabados, en los campos que btnGrabar y btnSincronizar leen
        chkAutomatico.Checked = oCfgSincro.sAutomaticoActivo = "S"
        cbEstacion.Text = fBuscarDescripcion("select est_descripcion as descripcion from estaciones where idEstacion = " & oCfgSincro.idEstacion, oCNX)
        txtArchivo.Text = oCfgSincro.sArchivo
        txtDesde.Text = fHoraIntStr(oCfgSincro.iDesde)
        txtHasta.Text = fHoraIntStr(oCfgSincro.iHasta)
        txtFrecuenciaCantidad.Text = oCfgSincro.frecuenciaCantidad
        cbFrecuenciaTipo.Text = fMsgFrecuenciaTipo(oCfgSincro.frecuenciaTipo)
        chkAsistencia.Checked = oCfgSincro.defaultAsistencia = "S"
        chkAccesos.Checked = oCfgSincro.defaultAccesos = "S"

        'digitos de legajo
        txtSincroDigitosLegajo.Text = oAsistenciaCFG.DigitosLegajo

        Call pSincroInfo()

        ' View-only users can look at the settings but can't save them or run a sync.
        If oUsuarioLogueado.PermisoSincro = pVIEW Then
            Me.btnGrabar.Enabled = False
            Me.btnSincronizar.Enabled = False
        End If

        ' The link to the last log is shown only if that file already exists under the
        ' application's logs folder.
        If File.Exists(My.Application.Info.DirectoryPath & "\logs\sincro-ultima.log") Then
            lblLog.Visible = True

        Else

            lblLog.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Does nothing unless oCfgSincro.cambio is set. Otherwise it validates the fields, copies them
    ''' into oCfgSincro, runs the updates and writes the audit entry.
    ''' </summary>
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        Dim oAuditoria As New cAuditoria
        Dim wRegistro As Integer
        Dim wEstacion As String
        Dim oCmd As New OleDbCommand
        Dim wDigLegajoCambio As Boolean = False
        ' Kept so that a failed database write can put the old digit count back in memory and on
        ' the main form.
        Dim wDigLegajoAntes As Integer = oAsistenciaCFG.DigitosLegajo

        If oCfgSincro.cambio Then
            'aud
            oAuditoria.Funcion = "Sincro Personas"
            oAuditoria.Operacion = "Edicion"
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Fecha = Now()
            ' The before text is built from oCfgSincro before any field is copied, so it records
            ' the values currently held. The station description is looked up again from the
            ' stored id.
            wEstacion = fBuscarDescripcion("select est_descripcion as descripcion from estaciones where idEstacion = " & oCfgSincro.idEstacion, oCNX)
            oAuditoria.Antes = "SinAuto: " & oCfgSincro.sAutomaticoActivo & " . Est: " & wEstacion & " . Arch: " & oCfgSincro.sArchivo & _
                                " . hDes: " & fHoraIntStr(oCfgSincro.iDesde) & " . hHas: " & fHoraIntStr(oCfgSincro.iHasta) & " . fCant: " & oCfgSincro.frecuenciaCantidad & _
                                " . fTipo: " & fMsgFrecuenciaTipo(oCfgSincro.frecuenciaTipo) & ". defAsis: " & oCfgSincro.defaultAsistencia & ". defAcc: " & oCfgSincro.defaultAccesos & _
                                ". DigLeg: " & oAsistenciaCFG.DigitosLegajo


            ' Only the length is checked, as in "08:30". The LostFocus handlers have already
            ' passed the text through fMascaraHora.
            If txtDesde.Text.Length <> 5 Then
                MessageBox.Show("Formato de hora desde erroneo. Verifique")
                txtDesde.Select()
                txtDesde.SelectAll()
                Exit Sub
            End If

            If txtHasta.Text.Length <> 5 Then
                MessageBox.Show("Formato de hora hasta erroneo. Verifique")
                txtHasta.Select()
                txtHasta.SelectAll()
                Exit Sub
            End If

            ' Every check runs before anything is copied, so an early exit leaves oCfgSincro
            ' untouched and cambio still set.
            If Not IsNumeric(txtSincroDigitosLegajo.Text) Then
                MessageBox.Show("Digitos de legajo erroneo. Verifique")
                txtSincroDigitosLegajo.Select()
                txtSincroDigitosLegajo.SelectAll()
                Exit Sub
            End If

            If Not IsNumeric(txtFrecuenciaCantidad.Text) Then
                MessageBox.Show("Cantidad de frecuencia erronea. Verifique")
                txtFrecuenciaCantidad.Select()
                txtFrecuenciaCantidad.SelectAll()
                Exit Sub
            End If

            ' This is only a warning and the save continues.
            If cbFrecuenciaTipo.Text = fMsgFrecuenciaTipo(tDIA) AndAlso Val(txtFrecuenciaCantidad.Text) > 1 Then
                MessageBox.Show("Atencion !!! por el tipo y canitdad de frecuencia elegidos habran dias que no se ejecute la sincronizacion", _
                                "Sincro Personas", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If


            ' From here on oCfgSincro holds the form values. If the database write fails, only the
            ' digit count is restored; these values stay as entered.
            If chkAutomatico.Checked Then
                oCfgSincro.sAutomaticoActivo = "S"
            Else
                oCfgSincro.sAutomaticoActivo = "N"
            End If
            oCfgSincro.frecuenciaCantidad = txtFrecuenciaCantidad.Text

            oCfgSincro.frecuenciaTipo = fTipoFrecuenciaTipo(cbFrecuenciaTipo.Text)

            oCfgSincro.iDesde = fHoraStrInt(txtDesde.Text)
            oCfgSincro.iHasta = fHoraStrInt(txtHasta.Text)

            oCfgSincro.sArchivo = txtArchivo.Text


            If chkAccesos.Checked Then
                oCfgSincro.defaultAccesos = "S"
            Else
                oCfgSincro.defaultAccesos = "N"
            End If

            If chkAsistencia.Checked Then
                oCfgSincro.defaultAsistencia = "S"
            Else
                oCfgSincro.defaultAsistencia = "N"
            End If

            ' Apostrophes in the description are doubled so the text stays a valid SQL string
            ' literal.
            oCfgSincro.idEstacion = fBuscarID("select idestacion as ID from estaciones where est_descripcion = '" & Replace(cbEstacion.Text, "'", "''") & "'", oCNX)

            ' The old and new counts are compared before the count is overwritten. The result
            ' decides whether existing legajos are padded.
            If oAsistenciaCFG.DigitosLegajo <> CDbl(txtSincroDigitosLegajo.Text) Then
                wDigLegajoCambio = True
            End If
            oAsistenciaCFG.DigitosLegajo = CInt(txtSincroDigitosLegajo.Text)
            ' Keeps the digit count shown on the main form in step with the new value.
            frmPrincipal.txtDigitosLegajo.Text = txtSincroDigitosLegajo.Text

            ' The after text takes the station from the combo text rather than from a new lookup
            ' by id.
            oAuditoria.Despues = "SinAuto: " & oCfgSincro.sAutomaticoActivo & " . Est: " & cbEstacion.Text & " . Arch: " & oCfgSincro.sArchivo & _
                                    " . hDes: " & fHoraIntStr(oCfgSincro.iDesde) & " . hHas: " & fHoraIntStr(oCfgSincro.iHasta) & " , fCant: " & oCfgSincro.frecuenciaCantidad & _
                                " . fTipo: " & fMsgFrecuenciaTipo(oCfgSincro.frecuenciaTipo) & ", defAsis: " & oCfgSincro.defaultAsistencia & ". defAcc: " & oCfgSincro.defaultAccesos & _
                                ". DigLeg: " & oAsistenciaCFG.DigitosLegajo
            Try

                oCmd.Connection = oCNX
                ' The shared connection is opened only when it is closed, and is left open
                ' afterwards.
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                ' This statement has no WHERE clause, so it updates every row of
                ' cfgSincroPersonas. Only archivo goes in as a parameter. OleDb binds the ?
                ' placeholder by position, so the name "@archivo" plays no part.
                oCmd.CommandText = "UPDATE cfgSincroPersonas SET sincro_automatica = '" & oCfgSincro.sAutomaticoActivo & "',
                                                                 frecuenciaCantidad = " & oCfgSincro.frecuenciaCantidad & ",
                                                                 frecuenciaTipo = " & oCfgSincro.frecuenciaTipo & ",
                                                                 desde = " & oCfgSincro.iDesde & ", hasta = " & oCfgSincro.iHasta & ",
                                                                 archivo = ?, 
                                                                 defaultAsistencia = '" & oCfgSincro.defaultAsistencia & "', 
                                                                 defaultAccesos = '" & oCfgSincro.defaultAccesos & "',
                                                                 idEstacion = " & oCfgSincro.idEstacion
                oCmd.Parameters.AddWithValue("@archivo", oCfgSincro.sArchivo)
                oCmd.ExecuteNonQuery()
                ' Clears the parameters because the statements that follow have no placeholders
                ' and reuse the same command.
                oCmd.Parameters.Clear()
                oCmd.CommandText = "UPDATE cfgasistencia SET asis_digitos_legajo = " & oAsistenciaCFG.DigitosLegajo
                oCmd.ExecuteNonQuery()

                If wDigLegajoCambio Then
                    MessageBox.Show("Cambio el valor de digitos de legajo. Se ajustaran a las personas cargadas segun el nuevo valor", "Parametros Asistencia. Informacion !", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Each pass adds one leading zero to every legajo shorter than wRegistro. With
                    ' 4 digits, "7" becomes "07", then "007", then "0007", while "123" gets a zero
                    ' only on the last pass and becomes "0123". Longer legajos are never cut, and
                    ' a count of 1 or less runs no pass.
                    For wRegistro = 2 To oAsistenciaCFG.DigitosLegajo

                        ' The concatenation operator and the length function depend on the
                        ' database type. Any type other than SQL-Server or Access uses || and
                        ' char_length.
                        If oSistemaCFG.tipoBD = "SQL-Server" Then
                            oCmd.CommandText = "UPDATE personas SET  per_legajo = '0' + per_legajo WHERE len(per_legajo) < " & wRegistro
                        ElseIf oSistemaCFG.tipoBD = "Access" Then
                            oCmd.CommandText = "UPDATE personas SET  per_legajo = '0' & per_legajo WHERE len(per_legajo) < " & wRegistro
                        Else
                            oCmd.CommandText = "UPDATE personas SET  per_legajo = '0' || per_legajo WHERE char_length(per_legajo) < " & wRegistro
                        End If

                        oCmd.ExecuteNonQuery()
                    Next

                End If

                ' The audit entry is written only after both configuration updates succeed.
                fGrabarAuditoria(oAuditoria, oCNX, "Sincronizacion personas")

                MessageBox.Show("Se grabaron los datos de sincronizacion con exito", "sincronizacion de personas", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' The message includes the text of the failing command. No transaction is used, so
                ' statements that already ran stay applied.
                MessageBox.Show("Error al actualizar la tabla cfgSincroPersonas. Error: " & ex.Message & ". cmd: " & oCmd.CommandText, "Sincronizacion de personas", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                oAsistenciaCFG.DigitosLegajo = wDigLegajoAntes
                frmPrincipal.txtDigitosLegajo.Text = wDigLegajoAntes
                Exit Sub
            End Try
            ' This reset runs only after a successful save; a failed save leaves the flag set so
            ' Grabar can be run again.
            oCfgSincro.cambio = False

        End If

    End Sub
    ''' <summary>
    ''' This and the other change handlers only mark the settings as edited so that btnGrabar will
    ''' save them. Setting the controls in Load and reformatting in LostFocus also raise them.
    ''' </summary>
    Private Sub chkAutomatico_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutomatico.CheckedChanged
        oCfgSincro.cambio = True
    End Sub
    Private Sub cbEstacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEstacion.SelectedIndexChanged
        oCfgSincro.cambio = True
    End Sub
    Private Sub txtArchivo_TextChanged(sender As Object, e As EventArgs) Handles txtArchivo.TextChanged
        oCfgSincro.cambio = True
    End Sub
    Private Sub txtDesde_TextChanged(sender As Object, e As EventArgs) Handles txtDesde.TextChanged
        oCfgSincro.cambio = True
    End Sub
    Private Sub txtHasta_TextChanged(sender As Object, e As EventArgs) Handles txtHasta.TextChanged
        oCfgSincro.cambio = True
    End Sub
    Private Sub txtFrecuenciaCantidad_TextChanged(sender As Object, e As EventArgs) Handles txtFrecuenciaCantidad.TextChanged
        oCfgSincro.cambio = True
    End Sub
    Private Sub cbFrecuenciaTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFrecuenciaTipo.SelectedIndexChanged
        oCfgSincro.cambio = True
    End Sub


    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog

        openFileDialog1.Filter = "Archivos ASCII  (*.txt)|*.txt| Todos los archivos (*.*)|*.*"
        openFileDialog1.FilterIndex = 1

        ' The dialog is given the current path so it opens at the file already configured.
        openFileDialog1.FileName = txtArchivo.Text

        If openFileDialog1.ShowDialog <> Windows.Forms.DialogResult.None Then
            txtArchivo.Text = openFileDialog1.FileName
        End If

    End Sub
    ''' <summary>
    ''' fMascaraHora reformats the typed time. The check in btnGrabar relies on this, since it only
    ''' tests for a length of 5.
    ''' </summary>
    Private Sub txtDesde_LostFocus(sender As Object, e As EventArgs) Handles txtDesde.LostFocus
        txtDesde.Text = fMascaraHora(Me.txtDesde.Text)
    End Sub
    Private Sub txtHasta_LostFocus(sender As Object, e As EventArgs) Handles txtHasta.LostFocus
        txtHasta.Text = fMascaraHora(Me.txtHasta.Text)
    End Sub
    ''' <summary>
    ''' Copies the form values into oCfgSincro for this run only, without saving them to the
    ''' database or checking them; a frequency count that is not a number keeps the previous one.
    ''' </summary>
    Private Sub btnSincronizar_Click(sender As Object, e As EventArgs) Handles btnSincronizar.Click
        If chkAutomatico.Checked Then
            oCfgSincro.sAutomaticoActivo = "S"
        Else
            oCfgSincro.sAutomaticoActivo = "N"
        End If
        If IsNumeric(txtFrecuenciaCantidad.Text) Then oCfgSincro.frecuenciaCantidad = txtFrecuenciaCantidad.Text

        oCfgSincro.frecuenciaTipo = fTipoFrecuenciaTipo(cbFrecuenciaTipo.Text)

        oCfgSincro.iDesde = fHoraStrInt(txtDesde.Text)
        oCfgSincro.iHasta = fHoraStrInt(txtHasta.Text)

        oCfgSincro.sArchivo = txtArchivo.Text


        If chkAccesos.Checked Then
            oCfgSincro.defaultAccesos = "S"
        Else
            oCfgSincro.defaultAccesos = "N"
        End If

        If chkAsistencia.Checked Then
            oCfgSincro.defaultAsistencia = "S"
        Else
            oCfgSincro.defaultAsistencia = "N"
        End If


        oCfgSincro.idEstacion = fBuscarID("select idestacion as ID from estaciones where est_descripcion = '" & Replace(cbEstacion.Text, "'", "''") & "'", oCNX)

        ' The result message depends on oCfgSincro.huboDescartes as it stands after this call.
        Call pSincronizarPersonas()

        If oCfgSincro.huboDescartes = False Then
            MessageBox.Show("Fin de la sincronizacion", "Resultado Sincronizar", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Fin de la sincronizacion. Hay registros descartados. Revise el log.", "Resultado Sincronizar", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Refreshes the labels, since the last sync time may have changed during the run.
        Call pSincroInfo()

        ' The link is made visible without checking for the file, but the click handler checks
        ' that the file exists before opening it.
        If lblLog.Visible = False Then
            lblLog.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Process.Start opens the log with whatever program the system associates with .log files.
    ''' </summary>
    Private Sub lblLog_Click(sender As Object, e As EventArgs) Handles lblLog.Click
        If File.Exists(My.Application.Info.DirectoryPath & "\logs\sincro-ultima.log") Then
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\logs\sincro-ultima.log")
        End If

    End Sub

    Private Sub txtSincroDigitosLegajo_TextChanged(sender As Object, e As EventArgs) Handles txtSincroDigitosLegajo.TextChanged
        oCfgSincro.cambio = True
    End Sub

    ''' <summary>
    ''' Opens the last error log the same way. This label is never hidden, so a click does nothing
    ''' when the file is missing.
    ''' </summary>
    Private Sub LabelX3_Click(sender As Object, e As EventArgs) Handles LabelX3.Click
        If File.Exists(My.Application.Info.DirectoryPath & "\logs\sincro-ultima-error.log") Then
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\logs\sincro-ultima-error.log")
        End If

    End Sub
End Class
