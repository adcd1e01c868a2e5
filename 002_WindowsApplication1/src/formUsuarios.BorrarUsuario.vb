' Deletes users from the users table through the shared OleDb connection oCNX, either every user
' checked in lvUsuarios or the single current user held in oUsuario. Each successful delete writes
' an audit record with fGrabarAuditoria. When at least one row was removed, the list is reloaded,
' a user is reselected and the detail controls are refreshed. The context-menu handler then
' reloads and reselects once more.
Imports System.Data.OleDb


Partial Public Class formUsuarios
    Inherits System.Windows.Forms.Form

    Private Sub pBorrarUsuario()

        Dim oConsulta As New OleDb.OleDbCommand
        Dim nCantidadRegistros As Integer
        Dim i As Integer
        ' One audit object serves every deletion in this call, so Usuario, Fecha, Funcion and
        ' Operacion are set once and only Antes changes per deleted user.
        Dim oAuditoria As New cAuditoria
        Dim nRegistrosEliminados As Integer

        Dim sSQL As String = ""

        'Inicializo el objeto de auditoria
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Usuarios"
        oAuditoria.Operacion = "Baja"

        Try
            oConsulta.Connection = oCNX

            ' The connection is opened only when closed, so an already open connection is reused;
            ' if opening fails, the routine exits before any delete.
            If oCNX.State = ConnectionState.Closed Then

                oCNX.Open()

            End If


        Catch ex As OleDbException
            MessageBox.Show("Error: " & ex.Message, "Rutina pBorrarUsuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End Try

        ' Only two or more checked rows take the batch path; with zero or one checked row the
        ' single path deletes oUsuario, not the checked item.
        If lvUsuarios.CheckedIndices.Count > 1 Then


            If MessageBox.Show("Hay mas de un usuario seleccionado. Realmente desea eliminarlos a todos?", "Baja de usuarios.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                Exit Sub

            Else

                nRegistrosEliminados = 0
                ' The loop runs backwards because deleted rows are removed from CheckedItems; with
                ' three checked rows it visits 2, 1, 0, so a removal never shifts a row it has yet
                ' to visit.
                For i = lvUsuarios.CheckedItems.Count - 1 To 0 Step -1

                    ' Finding the logged-in user skips that row only; the other checked users
                    ' are still processed, and the summary and reload run afterwards.
                    If oUsuarioLogueado.id = lvUsuarios.CheckedItems(i).Text Then
                        MessageBox.Show("No se puede eliminar al usuario " & oUsuarioLogueado.Login & " por que es el usuario logueado", "Baja de usuarios", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Continue For

                    End If

                    ' oUsuario is overwritten with each row's id (item text), Nombre (subitem 1)
                    ' and Apellido (subitem 2), so after the loop it holds the last row processed.
                    oUsuario.id = lvUsuarios.CheckedItems(i).Text
                    oUsuario.Nombre = lvUsuarios.CheckedItems(i).SubItems(1).Text
                    oUsuario.Apellido = lvUsuarios.CheckedItems(i).SubItems(2).Text

                    Try

                        oConsulta.CommandText = "delete from usuarios where usuario_id = " & oUsuario.id

                        nCantidadRegistros = oConsulta.ExecuteNonQuery
                        ' Zero affected rows leaves the item in the list, writes no audit and adds
                        ' nothing to the count.
                        If nCantidadRegistros > 0 Then
                            nRegistrosEliminados = nRegistrosEliminados + 1
                            lvUsuarios.CheckedItems(i).Remove()

                            'Grabo el objeto de auditoria
                            oAuditoria.Antes = "Id: " & oUsuario.id & "; Usu: " & oUsuario.Apellido & " " & oUsuario.Nombre
                            fGrabarAuditoria(oAuditoria, oCNX, "pBorrarUsuario")

                        End If

                    Catch ex As OleDbException
                        ' A failed delete reports the error and the loop moves on to the next
                        ' checked row.
                        MessageBox.Show("Error: " & ex.Message & " - " & sSQL, "Rutina pBorrarUsuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    End Try

                Next
            End If

        Else

            ' In this path the logged-in user check runs only after the user confirms, and that
            ' refusal exits without the summary or reload.
            If MessageBox.Show("Realmente desea borrar al usuario" & oUsuario.Apellido & ", " & oUsuario.Nombre & " (login: " & oUsuario.Login & ").", "Baja de registrador", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then

                'No puedo borrar al usuario que esta en uso

                If oUsuarioLogueado.id = oUsuario.id Then

                    MessageBox.Show("No puede borrar el usuario que esta usando el sistema actualmente", "Eliminacion de usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub

                End If
                Try
                    oConsulta.CommandText = "delete from usuarios where usuario_id = " & oUsuario.id
                    nCantidadRegistros = oConsulta.ExecuteNonQuery
                    If nCantidadRegistros > 0 Then
                        nRegistrosEliminados = nRegistrosEliminados + 1

                        'Grabo el objeto de auditoria
                        oAuditoria.Antes = "Id: " & oUsuario.id & "; Usu: " & oUsuario.Apellido & " " & oUsuario.Nombre
                        fGrabarAuditoria(oAuditoria, oCNX, "pBorrarUsuario")
                    End If
                Catch ex As OleDbException
                    MessageBox.Show("Error: " & ex.Message & " - " & sSQL, "Rutina pBorrarUsuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            End If

        End If


        'Si ha borrado algun registro entonces cargo la lista y refresco los datos
        If nRegistrosEliminados > 0 Then
            ' A count above one gives the plural summary; in the single path the count can only
            ' reach one.
            If nRegistrosEliminados > 1 Then
                MessageBox.Show("Se han eliminado " & nRegistrosEliminados & " usuarios.", "Baja de usuarios", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                MessageBox.Show("Se ha borrado correctamente el usuario", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            ' Reloading in surname, then name order replaces the list after the per-row removals.
            General.pCargarListaUsuarios("select * from usuarios  order by usuario_apellido, usuario_nombre", lvUsuarios)
            pSeleccionarUsuario(True)

            ' An empty list after reloading clears the controls instead of showing a user.
            If lvUsuarios.Items.Count > 0 Then
                'Muestro al primero
                pMostrarUsuario()

            Else
                pLimpiarControles()
            End If


        End If


    End Sub

    Private Sub BajaDeUsuarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmBaja.Click

        pBorrar()

    End Sub

    ''' <summary>
    ''' The handler reloads in login order and reselects even when nothing was deleted or the user
    ''' cancelled, so this order replaces the one set in pBorrarUsuario.
    ''' </summary>
    Private Sub BorrarUsuarioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles cmBaja.Click

        'Borro el usuario
        pBorrarUsuario()

        'Vuelvo a cargar la lista de usuarios
        General.pCargarListaUsuarios("select * from usuarios order by usuario_login", lvUsuarios)

        'Marco al usuario borrado como seleccionado
        pSeleccionarUsuario(True)

        'Muestro el usuario
        pMostrarUsuario()

    End Sub

End Class
