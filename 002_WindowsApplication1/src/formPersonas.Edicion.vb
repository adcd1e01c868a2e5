' Manages the persons form's edit, delete and import actions and switches its controls between
' viewing and editing. The routines share the oPersona record, whose Operacion field holds the
' mode and whose Cambio flag marks unsaved edits, as well as the oCNX connection and the
' lvPersonas list. pInhabilitarControles turns every action control off, and pHabilitarControles
' or pHabilitarControlesEdicion then turn a subset back on according to user permissions and the
' product name. Deleting a person also removes their results, fingerprints and photo, and queues
' card-removal commands for the terminals tied to their profile. Importing inserts persons from a
' semicolon-separated text file.
Imports System.Data.OleDb
Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The context-menu and toolbar edit items both route to pEditarPersona.
    ''' </summary>
    Private Sub EditarPersonaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        pEditarPersona()
    End Sub

    Private Sub EditarPersonaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        pEditarPersona()
    End Sub

    ''' <summary>
    ''' Enters edit mode. Every control is disabled first because the edit routine only switches on
    ''' the save/cancel subset. Cambio is reset after the controls are prepared, so only later edits
    ''' made through the change handlers mark the record as modified.
    ''' </summary>
    Private Sub pEditarPersona()

        oPersona.Operacion = tEDIT

        pInhabilitarControles()
        pHabilitarControlesEdicion()

        oPersona.Cambio = False

    End Sub



    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pBorrarPersona()
    End Sub

    ''' <summary>
    ''' Leaves the form with every action control disabled and the mode set back to tVIEW.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pInhabilitarControles()

        oPersona.Operacion = tVIEW

    End Sub

    ''' <summary>
    ''' Deletes either all checked persons or the person currently loaded in oPersona. Each deletion
    ''' removes the personas row, records an audit entry, and deletes the person's resultados and
    ''' huellas rows and photo file. It then inserts a "Baja tarjeta" command into comandos for
    ''' every terminal linked to the person's profile. If anything was deleted, the list is reloaded
    ''' at the end.
    ''' </summary>
    Private Sub pBorrarPersona()
        Dim cmdBorrar As New OleDbCommand
        Dim cmdRegistradores As New OleDbCommand
        Dim lngContador As Integer
        Dim blnSalir As Boolean
        Dim lngElementoBorrado As Integer
        ' One audit record serves every deletion in this call; only Antes is rewritten for each
        ' person.
        Dim oAuditoria As New cAuditoria
        Dim rdrRegistradores As OleDbDataReader = Nothing
        Dim strComando As String
        Dim strSQL As String = ""
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()
        oAuditoria.Funcion = "Personas"
        oAuditoria.Operacion = "Baja"

        ' A failure to open the connection only shows a message; execution still continues to the
        ' confirmation prompts below.
        Try
            cmdRegistradores.Connection = oCNX
            cmdBorrar.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

        Catch ex As OleDbException
            MessageBox.Show("Error al conectarse a la base de datos. Error: " & ex.Message, "Rutina pBorrarPersona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


        ' Only more than one checked item takes the batch path. With zero or one checked item, the
        ' branch below deletes the person held in oPersona.
        If lvPersonas.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de una persona seleccionada. Realmente desdea eliminarlas a todas?", "Baja de personas", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            lngContador = 0
            lngElementoBorrado = 0
            blnSalir = False
            ' Walks the list by index. A deleted item is removed from the list, so the next item
            ' shifts into the same index and the counter is not advanced. Only unchecked items
            ' move it forward. Example: A(checked), B, C(checked). Index 0 deletes A, so B moves
            ' to 0 and is skipped to index 1. C is deleted there, the count drops to 1, and 1 > 0
            ' ends the loop.
            Do While Not blnSalir
                If lvPersonas.Items.Item(lngContador).Checked Then
                    oPersona.IDPersona = lvPersonas.Items.Item(lngContador).Text
                    ' Reloads the full record so Legajo, names, idPerfil and IDEnroll are
                    ' available for the audit text and the terminal commands.
                    oPersona = fBuscarPersona(oPersona.IDPersona, oCNX)
                    'eliminar la persona
                    Try
                        ' The personas row is deleted first, and the audit entry is written only
                        ' after that statement succeeds.
                        cmdBorrar.CommandText = "delete from personas where idpersona = " & oPersona.IDPersona
                        cmdBorrar.ExecuteNonQuery()
                        lngElementoBorrado += 1
                        ' Removing the item is what makes the next checked item take this index.
                        lvPersonas.Items.Item(lngContador).Remove()
                        oAuditoria.Antes = "Id: " & oPersona.IDPersona & "; Leg: " & oPersona.Legajo & "; AyN: " & oPersona.Apellido & " " & oPersona.Nombre
                        fGrabarAuditoria(oAuditoria, oCNX, "pBorrarPersona")

                        cmdBorrar.CommandText = "delete from resultados where res_idpersona = " & oPersona.IDPersona
                        cmdBorrar.ExecuteNonQuery()

                        'borro sus huellas digitales
                        cmdBorrar.CommandText = "delete from huellas where idpersona = " & oPersona.IDPersona
                        cmdBorrar.ExecuteNonQuery()

                        ' The photo is stored as <IDPersona>.jpg in the database folder. Any error
                        ' deleting it is swallowed so the rest of the deletion proceeds.
                        Try
                            'borrar foto
                            My.Computer.FileSystem.DeleteFile(fRuta(oSistemaCFG.DirBaseDatos) & "\" & oPersona.IDPersona & ".jpg")
                        Catch ex As Exception

                        End Try

                        ' The reader is opened on cmdBorrar, so the inserts use the separate
                        ' cmdRegistradores command while the reader is still open.
                        cmdBorrar.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & oPersona.idPerfil
                        rdrRegistradores = cmdBorrar.ExecuteReader
                        Do While rdrRegistradores.Read
                            oRegistrador = fBuscarRegistrador(rdrRegistradores.Item("idreloj"), oCNX)
                            ' The command text is the terminal number, then "4", then the card
                            ' formatted for that terminal model. Example: Numero 3 with a
                            ' formatted card X gives "34X".
                            strComando = oRegistrador.Numero & "4" & fFormatearTarjetaChekin(oPersona.IDEnroll, oRegistrador.Modelo)
                            cmdRegistradores.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & ",'" & strComando & "','Baja tarjeta')"
                            cmdRegistradores.ExecuteNonQuery()
                        Loop
                        rdrRegistradores.Close()
                    Catch objError As OleDbException
                        MessageBox.Show(objError.Message)
                        blnSalir = True
                    Finally
                        ' Closes the reader if the error occurred while it was open, so the shared
                        ' connection can run the reload query later.
                        If rdrRegistradores IsNot Nothing AndAlso Not rdrRegistradores.IsClosed Then rdrRegistradores.Close()
                    End Try
                Else
                    lngContador += 1
                End If
                ' Ends the walk once the index passes the last remaining item; the count shrinks
                ' as items are removed.
                If lngContador > lvPersonas.Items.Count - 1 Then
                    blnSalir = True
                End If
            Loop


        Else
            ' The single-person path uses oPersona as already loaded on the form. It removes
            ' nothing from the list directly, because the list is reloaded below when the deletion
            ' succeeded.
            If MessageBox.Show("Realmente desea borrar a la persona " & oPersona.Apellido & ", " & _
                   oPersona.Nombre & " (Legajo: " & oPersona.Legajo & ")", "Confirmacion de borrado", _
                   MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                'eliminar la persona
                Try
                    cmdBorrar.CommandText = "delete from personas where idpersona = " & oPersona.IDPersona
                    cmdBorrar.ExecuteNonQuery()
                    lngElementoBorrado += 1
                    oAuditoria.Antes = "Id: " & oPersona.IDPersona & "; Leg: " & oPersona.Legajo & "; AyN: " & oPersona.Apellido & " " & oPersona.Nombre
                    fGrabarAuditoria(oAuditoria, oCNX, "pBorrarPersona")

                    cmdBorrar.CommandText = "delete from resultados where res_idpersona = " & oPersona.IDPersona
                    cmdBorrar.ExecuteNonQuery()

                    'borro sus huellas digitales
                    cmdBorrar.CommandText = "delete from huellas where idpersona = " & oPersona.IDPersona
                    cmdBorrar.ExecuteNonQuery()

                    Try
                        'borrar foto
                        My.Computer.FileSystem.DeleteFile(fRuta(oSistemaCFG.DirBaseDatos) & "\" & oPersona.IDPersona & ".jpg")
                    Catch ex As Exception

                    End Try

                    cmdBorrar.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & oPersona.idPerfil
                    rdrRegistradores = cmdBorrar.ExecuteReader
                    Do While rdrRegistradores.Read
                        oRegistrador = fBuscarRegistrador(rdrRegistradores.Item("idreloj"), oCNX)
                        strComando = oRegistrador.Numero & "4" & fFormatearTarjetaChekin(oPersona.IDEnroll, oRegistrador.Modelo)
                        cmdRegistradores.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & ",'" & strComando & "','Baja tarjeta')"
                        cmdRegistradores.ExecuteNonQuery()
                    Loop
                    rdrRegistradores.Close()
                Catch objError As OleDbException
                    MessageBox.Show(objError.Message)
                Finally
                    If rdrRegistradores IsNot Nothing AndAlso Not rdrRegistradores.IsClosed Then rdrRegistradores.Close()
                End Try
            End If
        End If

        ' lngElementoBorrado counts successful personas deletions. It chooses the message wording,
        ' and zero (cancelled, or failed on the first statement) skips the reload entirely.
        If lngElementoBorrado > 0 Then
            If lngElementoBorrado > 1 Then
                MessageBox.Show("Se han eliminado " & lngElementoBorrado & " personas.", "Baja de personas", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente a la persona", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Both queries load at most 500 persons with their groupings, schedule and category,
            ' ordered by surname, name and short name. They differ only in the row-limit syntax:
            ' LIMIT for PostgreSQL and TOP for the others.
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                strSQL = "SELECT *
                    FROM (((( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                            LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                            LEFT JOIN categorias c ON p.per_categoria = c.idcategoria
                    ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto
                    LIMIT 500"
            Else
                strSQL = "SELECT TOP 500 *
                    FROM (((( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                            LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                            LEFT JOIN categorias c ON p.per_categoria = c.idcategoria
                    ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto"
            End If
            ' After the reload, the first person is selected and shown, or the edit controls are
            ' cleared when the list is now empty.
            CargarListaPersona(strSQL, lvPersonas, False)
            pSeleccionarPersona(True)
            If lvPersonas.Items.Count > 0 Then
                pMostrarPersona()
            Else
                pLimpiarControles()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns off the edit panel and every action button and menu item, including fingerprint,
    ''' webcam and listing controls. The list view itself is left alone; callers that need it
    ''' disabled do so separately.
    ''' </summary>
    Private Sub pInhabilitarControles()

        txtIDPersona.Enabled = False
        panelEdicion.Enabled = False

        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        btnImportar.Enabled = False

        tsmGrabar.Enabled = False
        tsmCancelar.Enabled = False
        tsmNueva.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False

        cmEditar.Enabled = False
        cmGrabar.Enabled = False
        cmBorrar.Enabled = False
        cmCancelar.Enabled = False
        cmNueva.Enabled = False

        'y ahora los botones de la pestaña huellas
        btnHuellas.Enabled = False

        'botones de WebCam
        btnWebCamActivar.Enabled = False
        btnWebCamDesactivar.Enabled = False
        btnWebCamCapturar.Enabled = False

        btnMasOperaciones.Enabled = False
        btnActualizarVencimientos.Enabled = False
        btnListado.Enabled = False
        btnListadoCSV.Enabled = False
    End Sub


    ''' <summary>
    ''' Edit-mode subset. The edit panel and save/cancel controls are enabled only with pABM
    ''' permission on persons, and listing stays off while editing. Without that permission the form
    ''' stays fully disabled after pInhabilitarControles.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()

        If oUsuarioLogueado.PermisoPersonas = pABM Then
            panelEdicion.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True

            tsmGrabar.Enabled = True
            tsmCancelar.Enabled = True

            cmCancelar.Enabled = True
            cmGrabar.Enabled = True

            btnListado.Enabled = False
            btnListadoCSV.Enabled = False
        End If

        If sPRODUCTO = "Opcom XXI" Then btnImportar.Enabled = False

        ' With a webcam configured, only the activate button is enabled here; deactivate and
        ' capture remain off.
        If oSistemaCFG.WebCam Then
            btnWebCamActivar.Enabled = True
            btnWebCamDesactivar.Enabled = False
            btnWebCamCapturar.Enabled = False
        End If


        ' Returns focus to the person list after the mode switch.
        lvPersonas.Select()
    End Sub

    ''' <summary>
    ''' View-mode subset with three independent permission checks. Persons pABM enables
    ''' new/delete/edit/import and the extra operations. Upload pABM enables the fingerprint
    ''' buttons. Listing permission sets the listing buttons explicitly on or off. The product-name
    ''' checks run last, so they override what the permissions enabled.
    ''' </summary>
    Private Sub pHabilitarControles()

        If oUsuarioLogueado.PermisoPersonas = pABM Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            btnImportar.Enabled = True

            tsmNueva.Enabled = True
            tsmBorrar.Enabled = True
            tsmEditar.Enabled = True

            cmEditar.Enabled = True
            cmBorrar.Enabled = True
            cmNueva.Enabled = True
            btnMasOperaciones.Enabled = True
            btnActualizarVencimientos.Enabled = True
        End If

        'y esto otro para que pueda subir huellas
        If oUsuarioLogueado.PermisoUpload = pABM Then
            btnHuellas.Enabled = True
            btnSubirHuellas.Enabled = True  'subir huellas de la bd a lector 
            btnBorrarHuellas.Enabled = True 'borrar huella en el lector
        End If


        If oUsuarioLogueado.PermisoPersonasListados = pABM Then
            btnListado.Enabled = True
            btnListadoCSV.Enabled = True
        Else
            btnListado.Enabled = False
            btnListadoCSV.Enabled = False
        End If

        If sPRODUCTO = "Opcom XXI" Then btnImportar.Enabled = False
        ' The expiration-update button is kept only for the three Chekin product names listed; any
        ' other product turns it off.
        If sPRODUCTO <> "Chekin XXI" And sPRODUCTO <> "Asis / Chekin XXI" And sPRODUCTO <> "F22net / Chekin XXI" Then
            btnActualizarVencimientos.Enabled = False
        End If

        If sPRODUCTO = "Opcom XXI" Or sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            btnMasOperaciones.Enabled = False
        End If

    End Sub


    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        pNuevaPersona()
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        pGrabarPersona()
    End Sub


    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarPersona()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pCancelarPersona()
    End Sub

    ''' <summary>
    ''' Checks every row in the list, which feeds the batch path of pBorrarPersona; the next handler
    ''' unchecks every row.
    ''' </summary>
    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        Dim lngContador As Integer

        For lngContador = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items.Item(lngContador).Checked = True
        Next
    End Sub

    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click
        Dim lngContador As Integer

        For lngContador = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items.Item(lngContador).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' The rotation start date is editable only for a rotating schedule. Otherwise it is disabled
    ''' and cleared, and the change is flagged either way.
    ''' </summary>
    Private Sub cbHorario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHorario.SelectedIndexChanged
        If fEsRotativo(cbHorario.Text, oCNX) Then
            dtiInicioRotacion.Enabled = True
        Else
            dtiInicioRotacion.Enabled = False
            dtiInicioRotacion.Text = ""
        End If
        oPersona.Cambio = True

    End Sub

    ''' <summary>
    ''' Hides the auxiliary panels and restores view-mode controls before closing. Stopping the
    ''' camera source is attempted only when a webcam is configured, and any error from it is
    ''' ignored.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        panelRelojes.Visible = False
        panelMasOperaciones.Visible = False
        panelAdicionales.Visible = False
        pHabilitarControles()
        lvPersonas.Enabled = True

        'detengo la cámara si es que esta activa
        If oSistemaCFG.WebCam Then
            Try
                FUENTE.SignalToStop()
            Catch ex As Exception
            End Try
        End If
        Me.Close()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        panelMasOperaciones.Visible = False
        panelRelojes.Visible = False
        Me.Close()
    End Sub

    Private Sub tsmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCancelar.Click
        pCancelarPersona()
    End Sub

    Private Sub tsmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGrabar.Click
        pGrabarPersona()
    End Sub

    Private Sub tsmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrar.Click
        pBorrarPersona()
    End Sub

    Private Sub SalirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub cmBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrar.Click
        pBorrarPersona()
    End Sub

    Private Sub lvPersonas_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvPersonas.MouseDoubleClick
        ' Double-click editing requires the same pABM permission that gates the edit menu items in
        ' pHabilitarControles.
        If oUsuarioLogueado.PermisoPersonas = pABM Then pEditarPersona()
    End Sub


    ''' <summary>
    ''' Left-pads the legajo with zeros up to DigitosLegajo. Example: DigitosLegajo 6 and "123" loop
    ''' three times to give "000123". Values already that long or longer are left unchanged.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        Dim lngContador As Integer

        If txtLegajo.Text.Length < oAsistenciaCFG.DigitosLegajo Then
            For lngContador = 1 To oAsistenciaCFG.DigitosLegajo - txtLegajo.Text.Length
                txtLegajo.Text = "0" & txtLegajo.Text
            Next
        End If

    End Sub

    ''' <summary>
    ''' Imports persons from a text file, one per line, inserting each line as a personas row.
    ''' Controls are disabled during the import and restored at the end, including when the dialog
    ''' is cancelled.
    ''' </summary>
    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim cmdImportar As New System.Data.OleDb.OleDbCommand
        Dim objStream As System.IO.StreamReader

        Dim matrizPersona As String()

        Dim lngContador As Integer
        Dim strNombre As String
        Dim strApellido As String
        Dim strTarjeta As String
        Dim strCategoria As String
        Dim strAgrupacion1 As String
        Dim strNumero As String
        Dim strHorario As String
        Dim strFechaAlta As String
        Dim strLegajo As String
        Dim strExtras As String
        Dim strSabadoIngles As String
        Dim strPrimeraUltima As String

        pInhabilitarControles()

        OpenFileDialog1.Filter = "Archivos de texto (*.txt)|*.txt| Todos los archivos (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            cmdImportar.Connection = oCNX
            ' Errors opening the connection are swallowed here; a failing insert later is reported
            ' by the per-line handler.
            Try
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
            Catch objError As Exception
            End Try

            objStream = New System.IO.StreamReader(OpenFileDialog1.FileName.ToString)

            lngContador = 0
            While Not objStream.EndOfStream
                Try
                    ' Each line needs 12 semicolon-separated fields in this order: legajo, number,
                    ' surname, category description, grouping-1 code, extras, schedule code, name,
                    ' Saturday flag, hire date, first/last flag, card. A shorter line raises an
                    ' index error that aborts the import.
                    matrizPersona = objStream.ReadLine.Split(";")

                    strLegajo = matrizPersona(0)
                    strNumero = matrizPersona(1)
                    strApellido = matrizPersona(2)
                    ' Category, grouping and schedule are resolved to ids by their text, with
                    ' quotes doubled. The ids are then placed unquoted into the insert.
                    strCategoria = fBuscarID("select idcategoria as id from categorias where cat_descripcion = '" & Replace(matrizPersona(3), "'", "''") & "'", oCNX)
                    strAgrupacion1 = fBuscarID("select idagrupacion1 as id from agrupacion1 where agrup1_codigo = '" & Replace(matrizPersona(4), "'", "''") & "'", oCNX)
                    strExtras = matrizPersona(5)
                    strHorario = fBuscarID("select idhorario as id from horarios  where hor_codigo = '" & Replace(matrizPersona(6), "'", "''") & "'", oCNX)
                    strNombre = matrizPersona(7)

                    ' With an empty name field, the surname field is split on spaces: "APELLIDO
                    ' NOMBRE" gives surname APELLIDO and name NOMBRE. A single word has no second
                    ' element and aborts the import.
                    If strNombre.Length = 0 Then
                        Dim str() As String
                        str = matrizPersona(2).Split(" ")
                        strNombre = str(1)
                        strApellido = str(0)

                    End If


                    strSabadoIngles = matrizPersona(8)
                    ' "False" and "True" become "N" and "S"; any other value is stored as written.
                    If strSabadoIngles = "False" Then
                        strSabadoIngles = "N"
                    ElseIf strSabadoIngles = "True" Then
                        strSabadoIngles = "S"
                    End If

                    ' Rearranges a dd/mm/yyyy date into yyyymmdd by taking characters 7-10, then
                    ' 4-5, then 1-2.
                    strFechaAlta = Mid(matrizPersona(9), 7, 4) & Mid(matrizPersona(9), 4, 2) & Mid(matrizPersona(9), 1, 2)

                    strPrimeraUltima = matrizPersona(10)

                    strTarjeta = matrizPersona(11)
                    ' The card goes into the SQL unquoted, so a non-numeric value is rejected
                    ' before the insert.
                    If Not IsNumeric(strTarjeta) Then Throw New FormatException("Tarjeta invalida: " & strTarjeta)

                    ' per_tipo is always inserted as 0.
                    cmdImportar.CommandText = "insert into personas (per_nombre, per_apellido, per_numero, per_fecha_alta, " & _
                                                    " per_legajo, per_agrupacion1, per_horario, per_categoria, per_extras, " & _
                                                    " per_sabado_ingles, per_primera_ultima, per_tipo, per_tarjeta) " & _
                                                    "values ('" & Replace(strNombre, "'", "''") & "','" & Replace(strApellido, "'", "''") & "','" & Replace(strNumero, "'", "''") & "','" & Replace(strFechaAlta, "'", "''") & "','" & Replace(strLegajo, "'", "''") & "'," & strAgrupacion1 & "," & _
                                                    strHorario & "," & strCategoria & ",'" & Replace(strExtras, "'", "''") & "','" & Replace(strSabadoIngles, "'", "''") & "','" & Replace(strPrimeraUltima, "'", "''") & "',0," & strTarjeta & ")"
                    cmdImportar.ExecuteNonQuery()
                    lngContador += 1

                Catch objError As Exception
                    ' Any error on a line stops the import at that line. Rows inserted from
                    ' earlier lines remain, and the summary message is not shown.
                    MessageBox.Show("Arhivo invalido. Error: " & objError.Message, "Rutina Importar Personas", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    objStream.Close()
                    pHabilitarControles()
                    Exit Sub
                End Try


            End While
            objStream.Close()

            ' The count reflects only lines inserted successfully.
            MessageBox.Show("Se importaron " & lngContador & " registros", "Fin de la importacion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        pHabilitarControles()
    End Sub


    ''' <summary>
    ''' Cancels editing by disabling everything, then re-enabling the view-mode subset and returning
    ''' the mode to tVIEW. It stops the camera if configured, ignoring errors, and finally calls
    ''' pMostrarPersona.
    ''' </summary>
    Private Sub pCancelarPersona()
        pInhabilitarControles()
        pHabilitarControles()
        'esta linea va solo cuando creo la posibilidad de acceso directo al abm de personas

        oPersona.Operacion = tVIEW


        'detengo la cámara si es que esta activa
        If oSistemaCFG.WebCam Then
            Try
                FUENTE.SignalToStop()
            Catch ex As Exception
            End Try
        End If
        pMostrarPersona()
    End Sub

    ''' <summary>
    ''' This handler and the ones below set Cambio on any field edit. pEditarPersona clears the flag
    ''' when editing starts.
    ''' </summary>
    Private Sub txtFechaAlta_TextChanged(sender As Object, e As EventArgs) Handles txtFechaAlta.TextChanged
        oPersona.Cambio = True
    End Sub


    Private Sub txtLegajo_TextChanged(sender As Object, e As EventArgs) Handles txtLegajo.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtApellido_TextChanged(sender As Object, e As EventArgs) Handles txtApellido.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtNombreCorto_TextChanged(sender As Object, e As EventArgs) Handles txtNombreCorto.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtIDEnroll_TextChanged(sender As Object, e As EventArgs) Handles txtIDEnroll.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtTarjeta_TextChanged(sender As Object, e As EventArgs) Handles txtTarjeta.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub cbAgrupacion1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAgrupacion1.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub cbAgrupacion2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAgrupacion2.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub cbAgrupacion3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAgrupacion3.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub dtiInicioRotacion_ValueChanged(sender As Object, e As EventArgs) Handles dtiInicioRotacion.ValueChanged
        oPersona.Cambio = True
    End Sub

    Private Sub cbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCategoria.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub chkExtras_CheckedChanged(sender As Object, e As EventArgs) Handles chkExtras.CheckedChanged
        oPersona.Cambio = True
    End Sub

    Private Sub chkSabadoIngles_CheckedChanged(sender As Object, e As EventArgs) Handles chkSabadoIngles.CheckedChanged
        oPersona.Cambio = True
    End Sub

    Private Sub chkPrimeraUltima_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrimeraUltima.CheckedChanged
        oPersona.Cambio = True
    End Sub

    ''' <summary>
    ''' Opens the terminals/fingerprint panel with every action control and the list disabled, so
    ''' only that panel is usable.
    ''' </summary>
    Private Sub btnHuellas_Click(sender As Object, e As EventArgs) Handles btnHuellas.Click
        panelRelojes.Visible = True
        pInhabilitarControles()
        lvPersonas.Enabled = False

    End Sub

End Class
