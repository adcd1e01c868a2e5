' Deletes people from the lvPersonas list and records manual exits for them, and routes the form's
' menu and button clicks to its record routines. Both the delete and the exit work on the shared
' oPersona object. When two or more rows are checked it is refilled per row through
' fBuscarPersona; otherwise it is used as it stands. All statements run over the shared oCNX
' connection, which is opened first if closed. Each successful delete or exit is logged through
' fGrabarAuditoria with a cAuditoria entry. A delete also queues card-removal commands in the
' comandos table for every reloj tied to the person's profile, and after any delete the list is
' reloaded and a person is reselected.
Imports System.Data.OleDb

Partial Public Class FormAccesosGestionVisitas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the checked people, or the one in oPersona when fewer than two rows are checked. For
    ''' each it removes the results and huellas rows, the per-reloj cards and the photo file, then
    ''' reloads the list. Dependent rows are touched only after the personas delete reports at least
    ''' one affected row, so an id with no personas row leaves everything else in place.
    ''' </summary>
    Private Sub pBorrarPersona()
        Dim oComandoBD As OleDbCommand = New OleDbCommand
        Dim oComandoBD2 As OleDbCommand = New OleDbCommand
        Dim oResultadoBD As OleDbDataReader
        Dim sComandoBD As String
        Dim i As Integer, nBajas As Integer
        Dim terminar As Boolean
        ' One audit object serves every deletion in the call and only Antes changes per person, so
        ' all entries share the Fecha taken here.
        Dim oAuditoria As New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Visitas"
        oAuditoria.Operacion = "Baja"

        ' If the connection cannot be opened the routine ends before any confirmation is asked, so
        ' nothing is deleted.
        Try
            oComandoBD.Connection = oCNX
            oComandoBD2.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
        Catch ex As OleDbException
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' With zero or one checked row this goes to the single path, which deletes whatever
        ' oPersona already holds rather than the checked row.
        If lvPersonas.CheckedIndices.Count > 1 Then
            'borramos de a muchos
            If MessageBox.Show("Hay mas de una persona seleccionada. Realmente desdea eliminarlas a todas?", "Baja de personas", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                ' The loop walks by index over a list that shrinks: a removed row shifts the next
                ' one into slot i, so i advances only when nothing was removed at i. Example with
                ' three rows where rows 0 and 1 are checked: row 0 is deleted and i stays 0; the
                ' former row 1 is deleted and i stays 0; the former row 2 is unchecked, so i
                ' becomes 1, which exceeds Count - 1 = 0 and ends the loop.
                i = 0
                nBajas = 0
                terminar = False
                While terminar = False
                    If lvPersonas.Items(i).Checked Then
                        Dim borrada As Boolean = False
                        ' These list values are replaced at once by the full record from
                        ' fBuscarPersona; only IDPersona is used for the lookup.
                        oPersona.IDPersona = lvPersonas.Items(i).Text
                        oPersona.Legajo = lvPersonas.Items(i).SubItems(1).Text
                        oPersona.Apellido = lvPersonas.Items(i).SubItems(2).Text
                        oPersona.Nombre = lvPersonas.Items(i).SubItems(3).Text
                        ' The card and profile of the checked visitor, for the panels' card removal.
                        oPersona = fBuscarPersona(oPersona.IDPersona, oCNX)

                        Try
                            oComandoBD.CommandText = "delete from personas where idpersona = " & oPersona.IDPersona
                            ' ExecuteNonQuery returns the affected row count. Zero means no
                            ' personas row had this id, so the list row stays and the loop moves
                            ' past it.
                            If oComandoBD.ExecuteNonQuery > 0 Then
                                nBajas = nBajas + 1
                                lvPersonas.Items(i).Remove()
                                borrada = True
                                oAuditoria.Antes = "Id: " & oPersona.IDPersona & "; Leg: " & oPersona.Legajo & _
                                                    "; AyN: " & oPersona.Apellido & " " & oPersona.Nombre
                                fGrabarAuditoria(oAuditoria, oCNX, "pBorrarPersona (gestion de visitas")
                                ' The results and huellas rows are removed after the personas row,
                                ' one statement at a time. An error from here on leaves the person
                                ' deleted but later rows and cards in place, and the Catch below
                                ' shows the message.
                                oComandoBD.CommandText = "delete from resultados where res_idpersona = " & oPersona.IDPersona
                                oComandoBD.ExecuteNonQuery()


                                oComandoBD.CommandText = "delete from huellas where idpersona = " & oPersona.IDPersona
                                oComandoBD.ExecuteNonQuery()
                                'borramos las tarjetas en todos los relojes
                                oComandoBD.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & oPersona.idPerfil
                                oResultadoBD = oComandoBD.ExecuteReader
                                While oResultadoBD.Read
                                    ' oComandoBD is still bound to the open reader, so the inserts
                                    ' go through the second command on the same connection.
                                    oRegistrador = fBuscarRegistrador(oResultadoBD("idreloj"), oCNX)
                                    sComandoBD = oRegistrador.Numero & "4" & fFormatearTarjetaChekin(oPersona.IDEnroll.ToString, oRegistrador.Modelo)
                                    oComandoBD2.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & ",?,'Baja tarjeta')"
                                    ' The command object is reused for every reloj, so its single
                                    ' ? parameter is cleared before the new value is added;
                                    ' otherwise parameters would pile up across rows.
                                    oComandoBD2.Parameters.Clear()
                                    oComandoBD2.Parameters.AddWithValue("@comando", sComandoBD)
                                    oComandoBD2.ExecuteNonQuery()
                                End While
                                ' The reader must be closed before this command runs the next
                                ' person's ExecuteReader.
                                oResultadoBD.Close()
                                Try
                                    My.Computer.FileSystem.DeleteFile(fRuta(oSistemaCFG.DirBaseDatos) & "\" & oPersona.IDPersona & ".jpg")
                                Catch ex As Exception
                                    'no hacemos nada, porque a lo mejor no existe...
                                End Try
                            End If
                        Catch ex As OleDbException
                            ' Closing a reader left open by an error lets the loop go on to the
                            ' next checked row. After a failed personas delete borrada is still
                            ' False, so i advances past that row.
                            If oResultadoBD IsNot Nothing AndAlso Not oResultadoBD.IsClosed Then oResultadoBD.Close()
                            MessageBox.Show(ex.Message)
                        End Try
                        If Not borrada Then i = i + 1
                    Else
                        i = i + 1
                    End If
                    If i > lvPersonas.Items.Count - 1 Then terminar = True
                End While

            End If
        Else
            ' In the single path the prompt and every statement use the current oPersona, with no
            ' fBuscarPersona lookup.
            If MessageBox.Show("Realmente desea borrar a la persona " & oPersona.Apellido & ", " & oPersona.Nombre & _
           " (Legajo: " & oPersona.Legajo & ")", "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) _
            = Windows.Forms.DialogResult.OK Then
                Try
                    oComandoBD.CommandText = "delete from personas where idpersona = " & oPersona.IDPersona
                    If oComandoBD.ExecuteNonQuery > 0 Then
                        nBajas = nBajas + 1
                        oAuditoria.Antes = "Id: " & oPersona.IDPersona & "; Leg: " & oPersona.Legajo & _
                                            "; AyN: " & oPersona.Apellido & " " & oPersona.Nombre
                        fGrabarAuditoria(oAuditoria, oCNX, "pBorrarPersona (gestion de visitas)")
                        oComandoBD.CommandText = "delete from resultados where res_idpersona = " & oPersona.IDPersona
                        oComandoBD.ExecuteNonQuery()
                        ' This delete binds the id as a parameter. Clearing the parameters
                        ' afterwards keeps the old value from going along with the select below,
                        ' which has no placeholder.
                        oComandoBD.CommandText = "delete from huellas where idpersona = ?"
                        oComandoBD.Parameters.AddWithValue("@idpersona", oPersona.IDPersona)
                        oComandoBD.ExecuteNonQuery()
                        oComandoBD.Parameters.Clear()


                        'borramos las tarjetas en todos los relojes
                        oComandoBD.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & oPersona.idPerfil
                        oResultadoBD = oComandoBD.ExecuteReader
                        While oResultadoBD.Read
                            oRegistrador = fBuscarRegistrador(oResultadoBD("idreloj"), oCNX)
                            sComandoBD = oRegistrador.Numero & "4" & fFormatearTarjetaChekin(oPersona.IDEnroll.ToString, oRegistrador.Modelo)
                            oComandoBD2.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & ",?,'Baja tarjeta')"
                            oComandoBD2.Parameters.Clear()
                            oComandoBD2.Parameters.AddWithValue("@comando", sComandoBD)
                            oComandoBD2.ExecuteNonQuery()
                        End While
                        oResultadoBD.Close()
                        Try
                            My.Computer.FileSystem.DeleteFile(fRuta(oSistemaCFG.DirBaseDatos) & "\" & oPersona.IDPersona & ".jpg")
                        Catch ex As Exception
                            'no hacemos nada, porque a lo mejor no existe...
                        End Try
                    End If
                Catch ex As OleDbException
                    If oResultadoBD IsNot Nothing AndAlso Not oResultadoBD.IsClosed Then oResultadoBD.Close()
                    MessageBox.Show(ex.Message)
                End Try

            End If
        End If

        ' The list is rebuilt only when something was deleted. The query keeps only
        ' per_tipo_persona 2, sorts by surname, name and short name, and caps the result at 500
        ' rows; PostgreSQL takes LIMIT while the other database type takes TOP.
        If nBajas > 0 Then
            If nBajas > 1 Then
                MessageBox.Show("Se han eliminado " & nBajas & " personas.", "Baja de personas", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente a la persona", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            'Seleccionar a la ultima persona de al lista.
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                sComandoBD = "SELECT *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3 
                    WHERE per_tipo_persona = " & 2 & " ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto
                    LIMIT 500"
            Else
                sComandoBD = "SELECT TOP 500 *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3
                    WHERE per_tipo_persona = " & 2 & " ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto"
            End If
            ' After the reload pSeleccionarpersona picks a row, and the detail panel is then
            ' filled from it, or cleared when the list came back empty.
            CargarListaPersona(sComandoBD, lvPersonas, True)

            pSeleccionarpersona(True)

            If lvPersonas.Items.Count > 0 Then
                pMostrarPersona()
            Else
                pLimpiarControles()
            End If
        End If
    End Sub

    Private Sub tsmEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        pEditarPersona()
    End Sub

    Private Sub txtLegajo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLegajo.TextChanged
        ' Each edit in the detail controls flags oPersona as changed. The flag is set for any new
        ' value, including text set from code, since TextChanged fires for those too.
        oPersona.Cambio = True
    End Sub

    Private Sub txtApellido_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApellido.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtIDEnroll_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDEnroll.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub cbAgrupacion1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAgrupacion1.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub cbPerfilesAccesos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPerfilesAccesos.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        ' Checks every row in lvPersonas, the same as cmTodas_Click.
        For i = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = True
        Next
    End Sub

    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        ' Unchecks every row, the same as cmNinguna_Click.
        For i = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = False
        Next
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub cmNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNueva.Click
        pNuevaPersona()
    End Sub

    Private Sub cmEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        pEditarPersona()
    End Sub

    Private Sub cmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrar.Click
        pBorrarPersona()
    End Sub

    Private Sub cmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmGrabar.Click
        pGrabarPersona()
    End Sub

    Private Sub cmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCancelar.Click
        pCancelarPersona()
    End Sub

    Private Sub cmEntradaManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEntradaManual.Click

    End Sub

    Private Sub cmTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmTodas.Click
        Dim i As Integer
        ' Checking all rows sends the delete and manual-exit routines into their multi-person path
        ' whenever the list has at least two rows.
        For i = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = True
        Next
    End Sub

    Private Sub cmNinguna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNinguna.Click
        Dim i As Integer
        For i = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = False
        Next
    End Sub

    Private Sub tsmNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNueva.Click
        pNuevaPersona()
    End Sub

    Private Sub tsmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrar.Click
        pBorrarPersona()
    End Sub

    Private Sub tsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        pGrabarPersona()
    End Sub

    Private Sub tsmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelar.Click
        pCancelarPersona()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub pbCamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCamara.Click
        Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        openFileDialog1.Filter = "Archivos de imagen bmp (*.bmp)|*.bmp| Archivos de imagen jpeg (*.jpg)|*.jpg| Todos los archivos (*.*)|*.*"
        ' FilterIndex is one-based, so 2 preselects the jpeg entry.
        openFileDialog1.FilterIndex = 2

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Only the path is stored here; the picture box loads the image from that location.
            pbCamara.ImageLocation = openFileDialog1.FileName
        End If
        oPersona.CambioFoto = True
    End Sub

    ''' <summary>
    ''' Writes a fichadas row with event code 43 for each checked person, or for the current
    ''' oPersona when fewer than two are checked, and audits each insert that succeeds. Date and
    ''' time are cut by position from the string form of Now. If it renders as dd/MM/yyyy hh:mm...,
    ''' Mid(Now,7,4), Mid(Now,4,2) and Mid(Now,1,2) give yyyyMMdd, and Mid(Now,12,5) gives hh:mm,
    ''' which fHoraStrInt converts.
    ''' </summary>
    Private Sub btnSalidaM_Click(sender As System.Object, e As System.EventArgs) Handles btnSalidaM.Click
        Dim scomando As String
        Dim ocomandoBD As New OleDb.OleDbCommand
        Dim oAuditoria As New cAuditoria
        scomando = ""
        Dim i As Integer
        Dim conteoSalidas As Integer = 0
        ' Usuario and Fecha are fixed once, so every exit in a batch is audited with the same
        ' timestamp. Each fichada, though, takes its own reading of Now.
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now

        oAuditoria.Funcion = "Visitas"
        oAuditoria.Operacion = "Salida Manual"
        oAuditoria.Antes = ""

        ' Nothing is removed from the list here, so a plain index loop over CheckedItems visits
        ' each checked row once.
        If lvPersonas.CheckedItems.Count > 1 Then
            If MessageBox.Show("Ha seleccionado varias personas. Seguro que desea generar salida manual a todas?", "Confirmacion Salida Manual", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                For i = 0 To lvPersonas.CheckedItems.Count - 1
                    oPersona.IDPersona = lvPersonas.CheckedItems(i).Text
                    oPersona.Legajo = lvPersonas.CheckedItems(i).SubItems(1).Text
                    oPersona.Apellido = lvPersonas.CheckedItems(i).SubItems(2).Text
                    oPersona.Nombre = lvPersonas.CheckedItems(i).SubItems(3).Text
                    ' The card of the checked visitor, for its exit record.
                    oPersona = fBuscarPersona(oPersona.IDPersona, oCNX)
                    Try
                        ' The row fixes fichada_registrador at '0', fichada_estado at 'N',
                        ' fichada_idresultado at -1 and fichada_idreloj at -2. The card number
                        ' from IDEnroll goes into fichada_numero.
                        scomando = "INSERT into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idresultado,  fichada_idreloj) " &
                    "values ('" & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "','" &
                     fHoraStrInt(Mid(Now, 12, 5)) & "','" & oPersona.IDEnroll & "','0','43','N'," & oPersona.IDPersona & ",-1,-2)"

                        Try
                            ocomandoBD.Connection = oCNX
                            ' The connection is checked per person, so one that closes in the
                            ' middle of a batch is reopened for the next insert.
                            If oCNX.State = ConnectionState.Closed Then
                                oCNX.Open()
                            End If
                            ocomandoBD.CommandText = scomando
                            ocomandoBD.ExecuteNonQuery()
                            conteoSalidas = conteoSalidas + 1
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "error al insertar salida manual")
                            Continue For
                        End Try
                        ' The inner Catch takes every exception and moves on to the next person, so
                        ' this audit line is written only when the insert worked.
                        oAuditoria.Despues = "Fec: " & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "; Hor: " & Mid(Now, 12, 5) & "; Evto: 43" &
                            "; IdPer: " & oPersona.IDPersona & "; ApyNom: " & oPersona.Apellido & " " & oPersona.Nombre
                        fGrabarAuditoria(oAuditoria, oCNX, "bntSalidaManual (gestion de visitas)")
                    Catch ex As OleDbException
                        MessageBox.Show(ex.Message)
                    End Try
                Next
                ' The total counts inserts that worked, not the rows that were checked.
                MessageBox.Show("Se insertaron " & conteoSalidas & " salidas manuales ", "Salida manual", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            ' In the single path no lookup is made, so the insert uses whatever card and id
            ' oPersona already holds.
            scomando = "INSERT into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona, fichada_idresultado,  fichada_idreloj) " &
                    "values ('" & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "','" &
                     fHoraStrInt(Mid(Now, 12, 5)) & "','" & oPersona.IDEnroll & "','0','43','N'," & oPersona.IDPersona & ",-1,-2)"

            Try
                ocomandoBD.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                ocomandoBD.CommandText = scomando
                ocomandoBD.ExecuteNonQuery()
                MessageBox.Show("Se inserto con exito la salida manuál  ", "Salida manual", MessageBoxButtons.OK, MessageBoxIcon.Information)
                oAuditoria.Despues = "Fec: " & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "; Hor: " & Mid(Now, 12, 5) & "; Evto: 43" &
                            "; IdPer: " & oPersona.IDPersona & "; ApyNom: " & oPersona.Apellido & " " & oPersona.Nombre
                ' The audit entry comes after the success message and sits in the same Try, so any
                ' error in the insert skips it.
                fGrabarAuditoria(oAuditoria, oCNX, "btnSalidaManual (gestion de visitas)")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "error al inserta salida manual")
            End Try


        End If


    End Sub

    Public Sub pSalidaManual()

    End Sub
End Class
