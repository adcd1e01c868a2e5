' Manages the schedules screen. It copies the edit controls to and from the shared oHorario
' object, and it searches schedules into a list view. It deletes the selected workday (oJornada)
' and writes an audit record for it. It also builds a printable listing by filling a table in
' reportes.mdb and opening a report form. Deleting a workday relies on oHorario and oJornada
' already holding the current schedule and workday. The change handlers only raise
' oHorario.Cambio; they save nothing.
Imports System.Data.OleDb

Partial Public Class formHorarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the edit area back to its blank state. The combos get "Elija", which matches none of
    ''' the texts pAsignarDatosPantalla maps, so saving without picking a value leaves that oHorario
    ''' field as it was. Changing these values also fires the change handlers below, which set
    ''' oHorario.Cambio.
    ''' </summary>
    Private Sub pLimpiarControles()
        ' borra texto de los controles
        Me.txtID.Text = ""
        Me.txtCodigo.Text = ""
        Me.txtDescripcion.Text = ""
        Me.cbCalculo.Text = "Elija"
        Me.cbTipo.Text = "Elija"
        Me.intTolE1.Value = 0
        Me.intTolE2.Value = 0
        Me.intTolS1.Value = 0
        Me.intTolS2.Value = 0
        Me.cbPausaDescontar.Text = "Elija"
        Me.chkPausaPagaExtras.Checked = False
        Me.txtCambioDia.Text = ""
        ' the placeholder mask for an empty hh:mm value
        Me.txtHorasFijas.Text = "__:__"
    End Sub

    ''' <summary>
    ''' Copies the screen into oHorario, mapping combo texts to the single-character codes used by
    ''' the rest of the form. The match is exact, so any text not listed (including "Elija") leaves
    ''' the previous code in place.
    ''' </summary>
    Private Sub pAsignarDatosPantalla()
        oHorario.Codigo = txtCodigo.Text
        oHorario.Descripcion = txtDescripcion.Text

        ' Tipo de Calculo
        If cbCalculo.Text = "Parcial" Then
            oHorario.Calculo = "P"
        End If
        If cbCalculo.Text = "Total" Then
            oHorario.Calculo = "T"
        End If

        ' tipo de horario
        If cbTipo.Text = "F.Partido" Then
            oHorario.Tipo = "1"
        End If
        If cbTipo.Text = "F.Corrido" Then
            oHorario.Tipo = "2"
        End If
        If cbTipo.Text = "F.Flexible" Then
            oHorario.Tipo = "3"
        End If
        If cbTipo.Text = "R.Partido" Then
            oHorario.Tipo = "4"
        End If
        If cbTipo.Text = "R.Corrido" Then
            oHorario.Tipo = "5"
        End If
        If cbTipo.Text = "R.Flexible" Then
            oHorario.Tipo = "6"
        End If
        oHorario.TolE1 = intTolE1.Value
        oHorario.TolE2 = intTolE2.Value
        oHorario.TolS1 = intTolS1.Value
        oHorario.TolS2 = intTolS2.Value
        ' converts the masked hh:mm text to the integer form that fHoraIntStr turns back into text
        ' in the listing
        oHorario.HorasFijas = fHoraStrInt(txtHorasFijas.Text)
        ' Descontar pausa
        If cbPausaDescontar.Text = "Teorica" Then
            oHorario.PausaDdescontar = "T"
        End If
        If cbPausaDescontar.Text = "Real" Then
            oHorario.PausaDdescontar = "R"
        End If
        If cbPausaDescontar.Text = "No descontar" Then
            oHorario.PausaDdescontar = "N"
        End If
        ' pausa paga extras
        If chkPausaPagaExtras.Checked = True Then
            oHorario.PausaPagaExtras = "S"
        Else
            oHorario.PausaPagaExtras = "N"
        End If
    End Sub

    ''' <summary>
    ''' Builds the search SQL from the chosen field and fills lvHorarios through pCargarHorarios.
    ''' Any cbBuscar text other than the three handled lists every schedule, still ordered by
    ''' description.
    ''' </summary>
    Private Sub btnBuscar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim sCmd As String

        sCmd = "select * from horarios"
        If Me.cbBuscar.Text = "Descripcion" Then
            ' single quotes are doubled so text such as O'Brien becomes O''Brien inside the
            ' literal; the % on both sides makes it a contains-match
            sCmd = sCmd & " where hor_descripcion like '%" & Replace(Me.txtDato.Text, "'", "''") & "%'"
        ElseIf Me.cbBuscar.Text = "Codigo" Then
            sCmd = sCmd & " where hor_codigo like '%" & Replace(Me.txtDato.Text, "'", "''") & "%'"
        ElseIf Me.cbBuscar.Text = "ID" Then
            ' Val turns non-numeric text into 0, so "abc" searches idhorario = 0; Str adds a
            ' leading space for positive numbers (" 12"), which SQL ignores
            sCmd = sCmd & " where idhorario = " & Str(Val(Me.txtDato.Text))
        End If
        sCmd = sCmd & " order by hor_descripcion"
        pCargarHorarios(sCmd, Me.lvHorarios)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub btnBorrarJornada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrarJornada.Click
        pBorrarJornada()
    End Sub

    ''' <summary>
    ''' Deletes the current workday after asking for confirmation, then writes an audit "Baja"
    ''' record and reloads the screen through pMostrarHorario. The audit "Antes" text holds the
    ''' schedule code, the workday id and its days, plus the times or concepts that match the
    ''' schedule type; "Despues" stays empty for a deletion.
    ''' </summary>
    Private Sub pBorrarJornada()
        Dim sAux As String
        Dim oAuditoria As New cAuditoria
        Dim CMD As New OleDbCommand
        Dim cCmdDeleTemp As String

        cCmdDeleTemp = ""
        oAuditoria.Fecha = Now()
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Funcion = "Jornadas"
        oAuditoria.Operacion = "Baja"
        oAuditoria.Despues = ""
        ' pregunto al usuario si desea borrar
        If oHorario.Tipo = "1" Or oHorario.Tipo = "2" Or oHorario.Tipo = "3" Then
            sAux = "Esta seguro que desea borrar la jornada para los dias: " & fMsgDias(oJornada.DiasStr) & "?"
            oAuditoria.Antes = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & fMsgDias(oJornada.DiasStr)
        Else
            sAux = "Esta seguro que desea borrar la jornada de " & oJornada.DiaNum & " dias? "
            oAuditoria.Antes = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & oJornada.DiaNum
        End If
        ' nothing is deleted or audited unless the user answers Yes
        If MessageBox.Show(sAux, "Confirmacion de borrado", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The table is chosen by schedule type: 1/4 partidas, 2/5 corridas, 3/6 flexibles. The
            ' audit text gets the fields that matter for that table.
            If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
                cCmdDeleTemp = "delete from jornadas_partidas"
                ' arma sentencia para auditoria
                oAuditoria.Antes &= "E1: " & oJornada.E1 & "; S1: " & oJornada.S1 & "; E2: " & oJornada.E2 & "; S2: " & oJornada.S2
            ElseIf oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
                ' arma sentencia para auditoria
                oAuditoria.Antes &= "E1: " & oJornada.E1 & "; S1: " & oJornada.S1
                cCmdDeleTemp = "delete from jornadas_corridas"
            ElseIf oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
                cCmdDeleTemp = "delete from jornadas_flexibles"
                oAuditoria.Antes &= "Cpto1: " & oJornada.Concepto1 & "Cant1: " & oJornada.Cantidad1 & "Cpto2: " & oJornada.Concepto2 & "Cant2: " & oJornada.Cantidad2 & "Cpto3: " & oJornada.Concepto3 & "Cant3: " & oJornada.Cantidad3
            End If
            ' the delete is always restricted to the current workday's idjornada
            CMD.CommandText = cCmdDeleTemp & " where idjornada = " & oJornada.ID
            Try
                CMD.Connection = oCNX
                ' the shared connection is opened on demand and left open for the rest of the form
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                CMD.ExecuteNonQuery()
                ' The audit record is written only after the delete has succeeded. If the delete
                ' throws, the catch shows the error and no audit record or reload happens.
                fGrabarAuditoria(oAuditoria, oCNX, "pBorrarJornada")
                pMostrarHorario()
            Catch ex As Exception
                MessageBox.Show("No se pudo eliminar la jornada. Error= " & ex.Message, "Eliminar jornada", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Private Sub BorrarHorarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrarH.Click
        pBorrarHorario()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        ' returns to view mode without saving; oHorario keeps whatever pAsignarDatosPantalla last
        ' copied into it
        oHorario.Operacion = tVIEW
        pInhabilitarControles()
    End Sub

    Private Sub tsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        ' both save entry points (menu and button) call pGrabarHorario with True
        pGrabarHorario(True)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        pBorrarJornada()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Me.Close()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        pNuevoHorario()
    End Sub

    Private Sub btnGrabar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        pGrabarHorario(True)
    End Sub

    Private Sub btnCancelar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' unlike the Cancelar menu item, this button also calls pHabilitarControles after
        ' disabling the controls
        oHorario.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub btnBorrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarHorario()
    End Sub

    ''' <summary>
    ''' These handlers only set oHorario.Cambio so that pending edits can be detected; they fire for
    ''' programmatic changes too, such as those in pLimpiarControles.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        oHorario.Cambio = True
    End Sub

    Private Sub cbCalculo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCalculo.SelectedIndexChanged
        oHorario.Cambio = True
    End Sub

    Private Sub intTolE1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolE1.ValueChanged
        oHorario.Cambio = True
    End Sub

    Private Sub intTolS1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolS1.ValueChanged
        oHorario.Cambio = True
    End Sub

    Private Sub intTolE2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolE2.ValueChanged
        oHorario.Cambio = True
    End Sub

    Private Sub cbPausaDescontar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPausaDescontar.SelectedIndexChanged
        oHorario.Cambio = True
    End Sub

    Private Sub intTolS2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles intTolS2.ValueChanged
        oHorario.Cambio = True
    End Sub

    Private Sub chkPausaPagaExtras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPausaPagaExtras.CheckedChanged
        oHorario.Cambio = True
    End Sub

    Private Sub lvJornadas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvJornadas.SelectedIndexChanged

    End Sub

    Private Sub btnListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListado.Click
        pListadoHorarios()
    End Sub

    ''' <summary>
    ''' Rebuilds the schedules report. It clears rptlsthorariosasistencia in reportes.mdb, writes
    ''' one row per workday of every schedule, and then shows FormRptLstHorariosAsistencia as a
    ''' modal dialog. Data is read through the shared oCNX, and rows are written through a separate
    ''' connection, CNX3. Each of the three phases closes CNX3, shows the error and exits on
    ''' failure, so the report is only shown after a full rebuild.
    ''' </summary>
    Public Sub pListadoHorarios()
        Dim CMD As New OleDb.OleDbCommand, CMD2 As New OleDb.OleDbCommand, CMD3 As New OleDb.OleDbCommand
        Dim CNX3 As New OleDb.OleDbConnection
        Dim oHor As New cHorario
        Dim RD As OleDbDataReader
        Dim i As Integer
        Dim sCmd As String
        Dim sDias As String
        Dim sR5 As String

        Try
            CMD.Connection = oCNX
            CMD2.Connection = oCNX

            ' reportes.mdb is expected in the application's own directory and is opened with the
            ' Jet 4.0 provider
            CNX3.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\reportes.mdb;"
            CMD3.Connection = CNX3
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            If CNX3.State = ConnectionState.Closed Then
                CNX3.Open()
            End If
        Catch ex As Exception
            CNX3.Close()
            MessageBox.Show("Error con la conexion de datos: " & ex.Message, "Rutina pListadoHorarios", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' limpia tabla del listado
        Try
            ' the table is emptied first so the report only holds rows from this run
            CMD3.CommandText = "delete from rptlsthorariosasistencia"
            CMD3.ExecuteNonQuery()
        Catch ex As Exception
            CNX3.Close()
            MessageBox.Show("Error limpiando tabla del listado: " & ex.Message & ". CMD: " & CMD3.CommandText, "Rutina pListadoHorarios", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Recorre todos los horarios y graba en tabla de listado
        Try
            ' Schedules are read in description order, so rows are inserted in that order.
            ' fBuscarDatosHorario then loads each full schedule, including its Jornadas list, on
            ' the same oCNX.
            CMD.CommandText = "SELECT * FROM horarios ORDER BY hor_descripcion"
            RD = CMD.ExecuteReader
            While RD.Read
                oHor = fBuscarDatosHorario(RD.Item("idhorario"), oCNX)
                ' barre las jornadas del horario
                For i = 0 To oHor.Jornadas.Count - 1
                    ' records the loop position and workday id so the error message can show where
                    ' the failure happened
                    sR5 = "i: " & i & " - " & oHor.Jornadas(i).ID
                    ' days are shown as a weekday list for types 1-3 and as a day count for types
                    ' 4-6, matching pBorrarJornada
                    If oHor.Tipo = "2" Or oHor.Tipo = "1" Or oHor.Tipo = "3" Then
                        sDias = fMsgDias(oHor.Jornadas(i).DiasStr)
                    Else
                        sDias = oHor.Jornadas(i).DiaNum
                    End If
                    ' Partido and corrido types (1, 2, 4, 5) fill the time columns e1 to
                    ' pausa_Tiempo and send empty strings for the seven trailing columns,
                    ' concepto1 to entrada_tope. Ext1 to Ext3 are concept ids, turned into
                    ' con_codigo text through fBuscarDescripcion.
                    If oHor.Tipo = "2" Or oHor.Tipo = "1" Or oHor.Tipo = "5" Or oHor.Tipo = "4" Then
                        ' si es partido o corrido
                        sCmd = "INSERT INTO rptlsthorariosasistencia " & _
                                "(id, codigo, descripcion, tipo, calculo, TolE1, TolS1, TolE2, TolS2, Pausa_descontar, " & _
                                " idJornada, Dias, e1, s1, e2, s2, exE, exS, ext1, ext2, ext3, pausa_E, pausa_S, pausa_Tiempo, " & _
                                " concepto1, cantidad1, concepto2, cantidad2, concepto3, cantidad3, entrada_tope) " & _
                                " VALUES (" & _
                                oHor.idHorario & ",'" & _
                                Replace(oHor.Codigo, "'", "''") & "','" & _
                                Replace(oHor.Descripcion, "'", "''") & "','" & _
                                fTipoMsgHorario(oHor.Tipo) & "','" & _
                                fTipoMsgCalculo(oHor.Calculo) & "','" & _
                                oHor.TolE1 & "','" & _
                                oHor.TolS1 & "','" & _
                                oHor.TolE2 & "','" & _
                                oHor.TolS2 & "','" & _
                                oHor.PausaDdescontar & "'," & _
                                oHor.Jornadas(i).ID & ",'" & _
                                sDias & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).E1) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).S1) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).E2) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).S2) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).ExE) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).ExS) & "','" & _
                                fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHor.Jornadas(i).Ext1, oCNX) & "','" & _
                                fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHor.Jornadas(i).Ext2, oCNX) & "','" & _
                                fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHor.Jornadas(i).Ext3, oCNX) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).PausaE) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).PausaS) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).PausaTiempo) & "','','','','','','','')"
                    Else
                        ' Every other type, meaning the flexible 3 and 6, leaves the twelve time
                        ' columns e1 to pausa_Tiempo empty. It fills the three concept/quantity
                        ' pairs and entrada_tope; concepts are resolved to con_codigo and
                        ' quantities are formatted as times.
                        sCmd = "INSERT INTO rptlsthorariosasistencia " & _
                                "(id, codigo, descripcion, tipo, calculo, TolE1, TolS1, TolE2, TolS2, Pausa_descontar, " & _
                                " idJornada, Dias, e1, s1, e2, s2, exE, exS, ext1, ext2, ext3, pausa_E, pausa_S, pausa_Tiempo, " & _
                                " concepto1, cantidad1, concepto2, cantidad2, concepto3, cantidad3, entrada_tope) " & _
                                " VALUES (" & _
                                oHor.idHorario & ",'" & _
                                Replace(oHor.Codigo, "'", "''") & "','" & _
                                Replace(oHor.Descripcion, "'", "''") & "','" & _
                                fTipoMsgHorario(oHor.Tipo) & "','" & _
                                fTipoMsgCalculo(oHor.Calculo) & "','" & _
                                oHor.TolE1 & "','" & _
                                oHor.TolS1 & "','" & _
                                oHor.TolE2 & "','" & _
                                oHor.TolS2 & "','" & _
                                oHor.PausaDdescontar & "'," & _
                                oHor.Jornadas(i).ID & ",'" & _
                                sDias & "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                "','" & _
                                fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHor.Jornadas(i).Concepto1, oCNX) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).Cantidad1) & "','" & _
                                fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHor.Jornadas(i).Concepto2, oCNX) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).Cantidad2) & "','" & _
                                fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHor.Jornadas(i).Concepto3, oCNX) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).Cantidad3) & "','" & _
                                fHoraIntStr(oHor.Jornadas(i).EntradaTope) & "')"
                    End If
                    ' one INSERT per workday; only id and idJornada are sent unquoted, every other
                    ' value goes as a text literal
                    CMD3.CommandText = sCmd
                    CMD3.ExecuteNonQuery()
                Next
            End While
            RD.Close()
        Catch ex As Exception
            ' RD is still Nothing if ExecuteReader itself failed, hence the check
            If RD IsNot Nothing Then RD.Close()
            CNX3.Close()
            MessageBox.Show(sR5 & " - Error leyendo datos de horarios o escribiendo en en la tabla del listado: " & ex.Message & ". CMD: " & CMD.CommandText & ". CMD-2: " & CMD2.CommandText, "Rutina pListadoHorarios", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' CNX3 is closed once all rows are written; oCNX stays open
        CNX3.Close()

        ' points the report's first data source at the same reportes.mdb file just filled, then
        ' refreshes the viewer so it reads the new rows before the dialog opens
        FormRptLstHorariosAsistencia.crListadoHorariosAsistencia1.DataSourceConnections(0).SetConnection(My.Application.Info.DirectoryPath & "\reportes.mdb", "", False)
        FormRptLstHorariosAsistencia.CrystalReportViewer1.Refresh()
        FormRptLstHorariosAsistencia.CrystalReportViewer1.RefreshReport()
        FormRptLstHorariosAsistencia.ShowDialog()
    End Sub
    Private Sub lvJornadas_RetrieveVirtualItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles lvJornadas.RetrieveVirtualItem

    End Sub

    Private Sub txtHorasFijas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHorasFijas.TextChanged
        oHorario.Cambio = True
    End Sub

    Private Sub txtHorasFijas_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHorasFijas.LostFocus
        ' Reformats the typed hours with fMascaraHora when the box loses focus. If the text
        ' changes, this fires txtHorasFijas_TextChanged and marks oHorario as changed.
        Me.txtHorasFijas.Text = fMascaraHora(Me.txtHorasFijas.Text)
    End Sub
End Class
