' Shows, searches and edits a schedule's shifts (jornadas) in this part of the form.
' pCargarJornadas builds the lvJornadas columns for the schedule's Tipo and fills one row per
' shift, turning stored integer times into text and concept IDs into concept codes through
' database lookups. pSeleccionarJornada does the reverse for the focused row: it parses the times
' and resolves the codes back to IDs into the shared oJornada, so the column order written by the
' loader must match the SubItems indices read by the selector. Adding or editing a shift sets
' oJornada.Operacion, opens formJornada modally, refreshes through pMostrarHorario and then resets
' Operacion to tVIEW. The enable and disable routines gate the buttons, toolbar items and
' context-menu items on the logged-in user's schedule permission.
Partial Public Class formHorarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Schedule types come in pairs that share one column layout. Types 1 and 4 have two entry/exit
    ''' pairs, types 2 and 5 have one pair plus a pause, and types 3 and 6 have quantities with
    ''' concepts. The list is cleared and rebuilt on every call. For any other Tipo only the ID
    ''' column is created, although each row still gets its ID and DiaNum.
    ''' </summary>
    Private Sub pCargarJornadas(ByVal oHorario As cHorario, ByRef lvLista As ListView)
        'configuro la lista de las jornadas de acuerdo al tipo de horario
        lvLista.Columns.Clear()
        lvLista.Items.Clear()
        ' At 5 pixels wide the ID column is practically invisible, but its text is the identity
        ' that pSeleccionarJornada copies into oJornada.ID.
        lvLista.Columns.Add("ID", 5, HorizontalAlignment.Left)
        If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
            lvLista.Columns.Add("Dias", 80, HorizontalAlignment.Left)
            lvLista.Columns.Add("E1", 40, HorizontalAlignment.Left)
            lvLista.Columns.Add("S1", 40, HorizontalAlignment.Left)
            lvLista.Columns.Add("E2", 40, HorizontalAlignment.Left)
            lvLista.Columns.Add("S2", 40, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExE", 50, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExS", 50, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExAnt", 50, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExInt", 50, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExPos", 50, HorizontalAlignment.Left)
        ElseIf oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
            lvLista.Columns.Add("Dias", 80, HorizontalAlignment.Left)
            lvLista.Columns.Add("E1", 35, HorizontalAlignment.Left)
            lvLista.Columns.Add("S1", 35, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExE", 45, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExS", 45, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExAnt", 48, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExInt", 48, HorizontalAlignment.Left)
            lvLista.Columns.Add("ExPos", 48, HorizontalAlignment.Left)
            lvLista.Columns.Add("PauE", 45, HorizontalAlignment.Left)
            lvLista.Columns.Add("PauS", 45, HorizontalAlignment.Left)
            lvLista.Columns.Add("PauTiempo", 75, HorizontalAlignment.Left)
        ElseIf oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
            lvLista.Columns.Add("Dias", 80, HorizontalAlignment.Left)
            lvLista.Columns.Add("Cantidad1", 65, HorizontalAlignment.Center)
            lvLista.Columns.Add("Cpto1", 55, HorizontalAlignment.Center)
            lvLista.Columns.Add("Cantidad2", 65, HorizontalAlignment.Center)
            lvLista.Columns.Add("Cpto2", 55, HorizontalAlignment.Center)
            lvLista.Columns.Add("Cantidad3", 65, HorizontalAlignment.Center)
            lvLista.Columns.Add("Cpto3", 55, HorizontalAlignment.Center)
            lvLista.Columns.Add("E-Tope", 55, HorizontalAlignment.Center)
            lvLista.Columns.Add("E-Min", 55, HorizontalAlignment.Center)
            lvLista.Columns.Add("Cbio.Dia", 60, HorizontalAlignment.Center)
        End If
        lvLista.Refresh()
        '-----------------------------------------------------------------------------
        Try
            For i As Integer = 0 To oHorario.Jornadas.Count - 1
                Dim oitem As New ListViewItem
                oitem.Text = oHorario.Jornadas(i).ID
                ' Types 1, 2 and 3 show the day set formatted by fMsgDias from DiasStr. Every
                ' other Tipo, including 4, 5 and 6, shows the raw DiaNum.
                If oHorario.Tipo = "2" Or oHorario.Tipo = "1" Or oHorario.Tipo = "3" Then
                    oitem.SubItems.Add(fMsgDias(oHorario.Jornadas(i).DiasStr))
                Else
                    oitem.SubItems.Add(oHorario.Jornadas(i).DiaNum)
                End If
                ' The order of SubItems.Add calls must follow the headers added above. For type 2,
                ' for example, the sub-items are Dias, E1, S1, ExE, ExS, ExAnt, ExInt, ExPos,
                ' PauE, PauS and PauTiempo at indices 1 to 11, which are the indices
                ' pSeleccionarJornada reads back.
                If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Or oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).E1))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).S1))
                End If
                ' The second entry/exit pair exists only in types 1 and 4. This is why their
                ' layout places the extra-time columns at index 6 onward, while types 2 and 5
                ' place them at index 4.
                If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).E2))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).S2))
                End If
                If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Or oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).ExE))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).ExS))
                    ' Ext1, Ext2 and Ext3 fill the ExAnt, ExInt and ExPos columns. Each stored
                    ' concept ID is shown as its con_codigo, and each lookup runs one query, so
                    ' every row costs three database round trips here.
                    oitem.SubItems.Add(fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHorario.Jornadas(i).Ext1, oCNX))
                    oitem.SubItems.Add(fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHorario.Jornadas(i).Ext2, oCNX))
                    oitem.SubItems.Add(fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHorario.Jornadas(i).Ext3, oCNX))
                End If
                If oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
                    ' The pause columns come last in types 2 and 5, at indices 9 to 11.
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).PausaE))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).PausaS))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).PausaTiempo))
                End If
                If oHorario.Tipo = "3" Or oHorario.Tipo = "6" Then
                    ' Cantidad values are formatted with the same fHoraIntStr as clock times, so
                    ' each quantity appears in hour text form next to its concept code.
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).Cantidad1))
                    oitem.SubItems.Add(fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHorario.Jornadas(i).Concepto1, oCNX))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).Cantidad2))
                    oitem.SubItems.Add(fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHorario.Jornadas(i).Concepto2, oCNX))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).Cantidad3))
                    oitem.SubItems.Add(fBuscarDescripcion("select con_codigo as descripcion from conceptos where idconcepto = " & oHorario.Jornadas(i).Concepto3, oCNX))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).EntradaTope))
                    oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).EntradaMinima))
                    ' A null CambioDia is shown as "00:00" instead of being passed to fHoraIntStr.
                    If Not IsDBNull(oHorario.Jornadas(i).CambioDia) Then
                        oitem.SubItems.Add(fHoraIntStr(oHorario.Jornadas(i).CambioDia))
                    Else
                        oitem.SubItems.Add("00:00")
                    End If

                End If
                lvLista.Items.Add(oitem)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Rutina Cargar lista de jornadas", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the horarios query from the criterion chosen in cbBuscar. Description and code
    ''' searches are substring LIKE matches with single quotes doubled, so O'Brien becomes
    ''' '%O''Brien%'. The results are ordered by the searched column and loaded through
    ''' pCargarHorarios.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strSQL As String = "select * from horarios"
        If cbBuscar.Text = "Descripcion" Then
            strSQL &= " where hor_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%' order by hor_descripcion"
        ElseIf cbBuscar.Text = "Codigo" Then
            strSQL &= " where hor_codigo like '%" & txtDato.Text.Replace("'", "''") & "%' order by hor_codigo"
        ElseIf cbBuscar.Text = "ID" Then
            ' The ID criterion is inserted without quotes, so the text must pass IsNumeric first.
            ' Otherwise a message is shown and no query runs.
            If Not IsNumeric(txtDato.Text) Then
                MessageBox.Show("La expresion " & txtDato.Text & " no es un numero valido para id de horario", "Error en el criterio de busqueda", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            strSQL &= " where idhorario = " & txtDato.Text
        Else
            ' An unrecognised criterion resets the combo to "Descripcion" and returns without
            ' searching, so the user has to run the search again.
            cbBuscar.Text = "Descripcion"
            Exit Sub
        End If
        pCargarHorarios(strSQL, lvHorarios)
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        For i As Integer = 0 To lvHorarios.Items.Count - 1
            lvHorarios.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every schedule in lvHorarios, the same as NingunoToolStripMenuItem.
    ''' </summary>
    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click
        For i As Integer = 0 To lvHorarios.Items.Count - 1
            lvHorarios.Items(i).Checked = False
        Next
    End Sub
    Private Sub btnAgregarJornada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarJornada.Click
        pNuevaJornada()
    End Sub
    ''' <summary>
    ''' A single click copies the focused row into oJornada, so oJornada follows the selection even
    ''' before any edit.
    ''' </summary>
    Private Sub lvJornadas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lvJornadas.Click
        pSeleccionarJornada()
    End Sub

    Private Sub lvJornadas_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvJornadas.DoubleClick
        pEditarJornada()
    End Sub

    Private Sub lvJornadas_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvJornadas.MouseClick

    End Sub

    ''' <summary>
    ''' Rebuilds oJornada from the focused lvJornadas row. It depends on the list having been loaded
    ''' by pCargarJornadas for the same oHorario.Tipo, because every branch reads fixed sub-item
    ''' indices. With an empty list oJornada is left exactly as it was.
    ''' </summary>
    Private Sub pSeleccionarJornada()
        If lvJornadas.Items.Count > 0 Then
            Dim i As Integer
            ' When no item has focus, FocusedItem is Nothing and reading Index throws. The catch
            ' then falls back to the first row.
            Try
                i = lvJornadas.FocusedItem.Index
            Catch ex As NullReferenceException
                i = 0
            End Try
            oJornada.ID = lvJornadas.Items(i).Text
            ' In type 1, indices 2 to 5 are E1, S1, E2 and S2, and indices 8 to 10 hold the
            ' concept codes. Each code is turned back into an idconcepto with fBuscarID, with
            ' quotes doubled inside the literal.
            If oHorario.Tipo = "1" Then
                oJornada.DiasStr = fStrDias(lvJornadas.Items(i).SubItems(1).Text)
                oJornada.E1 = fHoraStrInt(lvJornadas.Items(i).SubItems(2).Text)
                oJornada.S1 = fHoraStrInt(lvJornadas.Items(i).SubItems(3).Text)
                oJornada.E2 = fHoraStrInt(lvJornadas.Items(i).SubItems(4).Text)
                oJornada.S2 = fHoraStrInt(lvJornadas.Items(i).SubItems(5).Text)
                oJornada.ExE = fHoraStrInt(lvJornadas.Items(i).SubItems(6).Text)
                oJornada.ExS = fHoraStrInt(lvJornadas.Items(i).SubItems(7).Text)
                oJornada.Ext1 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(8).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext2 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(9).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext3 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(10).Text.Replace("'", "''") & "'", oCNX)
            ElseIf oHorario.Tipo = "2" Then
                oJornada.DiasStr = fStrDias(lvJornadas.Items(i).SubItems(1).Text)
                oJornada.E1 = fHoraStrInt(lvJornadas.Items(i).SubItems(2).Text)
                oJornada.S1 = fHoraStrInt(lvJornadas.Items(i).SubItems(3).Text)
                oJornada.ExE = fHoraStrInt(lvJornadas.Items(i).SubItems(4).Text)
                oJornada.ExS = fHoraStrInt(lvJornadas.Items(i).SubItems(5).Text)
                oJornada.Ext1 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(6).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext2 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(7).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext3 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(8).Text.Replace("'", "''") & "'", oCNX)
                oJornada.PausaE = fHoraStrInt(lvJornadas.Items(i).SubItems(9).Text)
                oJornada.PausaS = fHoraStrInt(lvJornadas.Items(i).SubItems(10).Text)
                oJornada.PausaTiempo = fHoraStrInt(lvJornadas.Items(i).SubItems(11).Text)
            ElseIf oHorario.Tipo = "3" Then
                oJornada.DiasStr = fStrDias(lvJornadas.Items(i).SubItems(1).Text)
                oJornada.Cantidad1 = fHoraStrInt(lvJornadas.Items(i).SubItems(2).Text)
                oJornada.Concepto1 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(3).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Cantidad2 = fHoraStrInt(lvJornadas.Items(i).SubItems(4).Text)
                oJornada.Concepto2 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(5).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Cantidad3 = fHoraStrInt(lvJornadas.Items(i).SubItems(6).Text)
                oJornada.Concepto3 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(7).Text.Replace("'", "''") & "'", oCNX)
                oJornada.EntradaTope = fHoraStrInt(lvJornadas.Items(i).SubItems(8).Text)
                oJornada.EntradaMinima = fHoraStrInt(lvJornadas.Items(i).SubItems(9).Text)
                ' A null CambioDia was displayed as "00:00", so here it comes back as the parse of
                ' that text rather than as a null.
                oJornada.CambioDia = fHoraStrInt(lvJornadas.Items(i).SubItems(10).Text)
            ElseIf oHorario.Tipo = "4" Then
                oJornada.DiaNum = lvJornadas.Items(i).SubItems(1).Text
                oJornada.E1 = fHoraStrInt(lvJornadas.Items(i).SubItems(2).Text)
                oJornada.S1 = fHoraStrInt(lvJornadas.Items(i).SubItems(3).Text)
                oJornada.E2 = fHoraStrInt(lvJornadas.Items(i).SubItems(4).Text)
                oJornada.S2 = fHoraStrInt(lvJornadas.Items(i).SubItems(5).Text)
                oJornada.ExE = fHoraStrInt(lvJornadas.Items(i).SubItems(6).Text)
                oJornada.ExS = fHoraStrInt(lvJornadas.Items(i).SubItems(7).Text)
                oJornada.Ext1 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(8).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext2 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(9).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext3 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(10).Text.Replace("'", "''") & "'", oCNX)
            ElseIf oHorario.Tipo = "5" Then
                oJornada.DiaNum = lvJornadas.Items(i).SubItems(1).Text
                oJornada.E1 = fHoraStrInt(lvJornadas.Items(i).SubItems(2).Text)
                oJornada.S1 = fHoraStrInt(lvJornadas.Items(i).SubItems(3).Text)
                oJornada.ExE = fHoraStrInt(lvJornadas.Items(i).SubItems(4).Text)
                oJornada.ExS = fHoraStrInt(lvJornadas.Items(i).SubItems(5).Text)
                oJornada.Ext1 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(6).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext2 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(7).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Ext3 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(8).Text.Replace("'", "''") & "'", oCNX)
                oJornada.PausaE = fHoraStrInt(lvJornadas.Items(i).SubItems(9).Text)
                oJornada.PausaS = fHoraStrInt(lvJornadas.Items(i).SubItems(10).Text)
                oJornada.PausaTiempo = fHoraStrInt(lvJornadas.Items(i).SubItems(11).Text)
            ElseIf oHorario.Tipo = "6" Then
                oJornada.DiaNum = lvJornadas.Items(i).SubItems(1).Text
                oJornada.Cantidad1 = fHoraStrInt(lvJornadas.Items(i).SubItems(2).Text)
                oJornada.Concepto1 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(3).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Cantidad2 = fHoraStrInt(lvJornadas.Items(i).SubItems(4).Text)
                oJornada.Concepto2 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(5).Text.Replace("'", "''") & "'", oCNX)
                oJornada.Cantidad3 = fHoraStrInt(lvJornadas.Items(i).SubItems(6).Text)
                oJornada.Concepto3 = fBuscarID("select idconcepto as ID from conceptos where con_codigo = '" & lvJornadas.Items(i).SubItems(7).Text.Replace("'", "''") & "'", oCNX)
                oJornada.EntradaTope = fHoraStrInt(lvJornadas.Items(i).SubItems(8).Text)
                oJornada.EntradaMinima = fHoraStrInt(lvJornadas.Items(i).SubItems(9).Text)
                oJornada.CambioDia = fHoraStrInt(lvJornadas.Items(i).SubItems(10).Text)
            End If
        End If

    End Sub
    ''' <summary>
    ''' The focused row is copied into oJornada before the dialog opens, so formJornada starts from
    ''' the current selection. Operacion holds tEDIT only while the modal dialog is open. Afterwards
    ''' the schedule is redisplayed and Operacion returns to tVIEW.
    ''' </summary>
    Private Sub pEditarJornada()
        pSeleccionarJornada()
        oJornada.Operacion = tEDIT
        formJornada.ShowDialog()
        pMostrarHorario()
        oJornada.Operacion = tVIEW
    End Sub
    ''' <summary>
    ''' Puts the form into a state where every schedule and shift action is off: buttons, toolbar
    ''' items, the shift menu and both context menus. pHabilitarControles and
    ''' pHabilitarControlesEdicion turn parts of these back on.
    ''' </summary>
    Private Sub pInhabilitarControles()
        txtID.Enabled = False
        panelHorario.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False

        'ToolStrip1
        tsmNuevoH.Enabled = False
        tsmBorrarH.Enabled = False
        tsmEditarH.Enabled = False
        tsmCancelar.Enabled = False
        tsmAgregar.Enabled = False
        tsmEditarJ.Enabled = False
        tsmEliminar.Enabled = False

        'mniJornadas
        tsmAgregar.Enabled = False
        tsmEditarJ.Enabled = False
        tsmEliminar.Enabled = False

        'cmListadoH
        cmNuevoH.Enabled = False
        cmEditarH.Enabled = False
        cmBorrarH.Enabled = False

        'cmListadoJ
        cmAgregar.Enabled = False
        cmEditarJ.Enabled = False
    End Sub

    Private Sub pHabilitarControles()
        ' Only users whose PermisoHorarios equals pABM get the create, delete and edit-schedule
        ' actions back. Other users stay read-only. The schedule list gets focus in both cases.
        If oUsuarioLogueado.PermisoHorarios = pABM Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            tsmNuevoH.Enabled = True
            tsmBorrarH.Enabled = True
            tsmEditarH.Enabled = True
            cmNuevoH.Enabled = True
            cmEditarH.Enabled = True
            cmBorrarH.Enabled = True
        End If
        lvHorarios.Select()
    End Sub
    ''' <summary>
    ''' Enables the editing panel, save and cancel, and the shift add, edit and delete actions,
    ''' again only with pABM permission. It leaves the new and delete schedule actions as they are.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoHorarios = pABM Then
            panelHorario.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
            tsmCancelar.Enabled = True
            tsmAgregar.Enabled = True
            tsmEditarJ.Enabled = True
            tsmEliminar.Enabled = True
            cmAgregar.Enabled = True
            cmEditarJ.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' The toolbar and the context menu both route to pEditarHorario, so editing behaves the same
    ''' from either place.
    ''' </summary>
    Private Sub EditarHorarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditarH.Click
        pEditarHorario()
    End Sub
    Private Sub EditarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditarH.Click
        pEditarHorario()
    End Sub


    ''' <summary>
    ''' Creating and deleting a schedule from the context menu goes through the same routines the
    ''' other controls use.
    ''' </summary>
    Private Sub NuenoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNuevoH.Click
        pNuevoHorario()
    End Sub

    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrarH.Click
        pBorrarHorario()
    End Sub

    ''' <summary>
    ''' Menu version of check-all, looping over every item in lvHorarios.
    ''' </summary>
    Private Sub TodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosToolStripMenuItem.Click
        For i As Integer = 0 To lvHorarios.Items.Count - 1
            lvHorarios.Items(i).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Menu version of uncheck-all.
    ''' </summary>
    Private Sub NingunoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NingunoToolStripMenuItem.Click
        For i As Integer = 0 To lvHorarios.Items.Count - 1
            lvHorarios.Items(i).Checked = False
        Next
    End Sub
    ''' <summary>
    ''' Opens the focused shift for editing.
    ''' </summary>
    Private Sub btnEditarJornada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarJornada.Click
        pEditarJornada()
    End Sub
    ''' <summary>
    ''' The schedule is saved first so that its shifts have a stored parent. A shift is added only
    ''' when oHorario.idHorario is not -1 after that save. The schedule is then put into edit mode,
    ''' and formJornada opens with Operacion set to tNEW. After the dialog closes, the schedule is
    ''' redisplayed and Operacion returns to tVIEW.
    ''' </summary>
    Private Sub pNuevaJornada()
        pGrabarHorario(False)
        If oHorario.idHorario <> -1 Then
            pEditarHorario()
            oJornada.Operacion = tNEW
            formJornada.ShowDialog()
            pMostrarHorario()
            oJornada.Operacion = tVIEW
        End If

    End Sub
    ''' <summary>
    ''' The toolbar entry runs the same edit path as a double-click on a shift.
    ''' </summary>
    Private Sub EditarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditarJ.Click
        pEditarJornada()
    End Sub

    ''' <summary>
    ''' The toolbar add entry shares pNuevaJornada, so it also saves the schedule first.
    ''' </summary>
    Private Sub AgregarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAgregar.Click
        pNuevaJornada()
    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

    End Sub

    ''' <summary>
    ''' Context-menu add, which behaves the same as the button and the toolbar entry.
    ''' </summary>
    Private Sub NuevaJornadaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmAgregar.Click
        pNuevaJornada()
    End Sub

    ''' <summary>
    ''' Context-menu edit, which goes through pEditarJornada and therefore reselects the focused row
    ''' first.
    ''' </summary>
    Private Sub EditarJornadaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmEditarJ.Click
        pEditarJornada()
    End Sub

End Class
