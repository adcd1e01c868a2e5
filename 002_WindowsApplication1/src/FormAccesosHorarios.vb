' Maintains access schedules from the AccesosHorarios table: a list view of rows, an edit panel
' with code, description, from and to hours and seven weekday checkboxes, and new, edit, delete,
' save and cancel commands. Each command can be reached from a button, a tsm item and a cm item,
' and all three call the same procedures. General.oHorarioAccesos is the shared record: a list
' selection copies a row into it, pMostrarHorarioAccesos copies it to the controls, and saving
' copies the controls back and passes it to General's add or edit functions. Its Operacion value
' picks insert or update, and its Cambio flag, raised by every change handler, decides whether a
' save is audited. Editing is enabled only when the logged user's PermisoAccesosHorarios equals
' pABM.
Imports DevComponents.DotNetBar


Public Class FormAccesosHorarios

    Private Sub FormAccesosHorarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)


        ' Disabling everything and then re-enabling by permission is the standard view-mode reset,
        ' repeated after cancel, list clicks and saves.
        pInhabilitarControles()
        pHabilitarControles()
        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Codigo")
        cbBuscarPor.Items.Add("Descripcion")
        ' The list is loaded ordered by description, and the same query is reused after a delete
        ' or save so the order stays consistent.
        General.pCargarListaHorariosAccesos("select * from AccesosHorarios order by horacc_descripcion", Me.lvHorarios)
        Me.lvHorarios.Select()
        ' With no focused item the selection falls back to row 0, so opening the form loads the
        ' first row by description. With an empty list the shared record keeps what it already
        ' held.
        pSeleccionarHorarioAccesos(True)
        pMostrarHorarioAccesos()

    End Sub
    ''' <summary>
    ''' Hours are stored as integers and converted to text for display. Assigning Text and Checked
    ''' raises the change handlers wherever a value differs, so this also sets Cambio to True;
    ''' pEditarHorarioAccesos resets it afterwards.
    ''' </summary>
    Private Sub pMostrarHorarioAccesos()

        Me.txtIDHorario.Text = General.oHorarioAccesos.idHorario
        Me.txtCodigo.Text = General.oHorarioAccesos.Codigo
        Me.txtDescripcion.Text = General.oHorarioAccesos.Descripcion
        Me.txtDesde.Text = Funciones.fHoraIntStr(CInt(General.oHorarioAccesos.HoraDesde))
        Me.txtHasta.Text = Funciones.fHoraIntStr(CInt(General.oHorarioAccesos.HoraHasta))
        Me.chkLunes.Checked = General.oHorarioAccesos.Lunes
        Me.chkMartes.Checked = General.oHorarioAccesos.Martes
        Me.chkMiercoles.Checked = General.oHorarioAccesos.Miercoles
        Me.chkJueves.Checked = General.oHorarioAccesos.Jueves
        Me.chkViernes.Checked = General.oHorarioAccesos.Viernes
        Me.chkSabado.Checked = General.oHorarioAccesos.Sabado
        Me.chkDomingo.Checked = General.oHorarioAccesos.Domingo

    End Sub

    ''' <summary>
    ''' Disables the edit panel and every command in the button, tsm and cm sets. Callers follow it
    ''' with one of the enabling procedures. txtIDHorario is never re-enabled, so the id cannot be
    ''' edited.
    ''' </summary>
    Private Sub pInhabilitarControles()

        Me.txtIDHorario.Enabled = False
        Me.panelEdicion.Enabled = False
        Me.btnGrabar.Enabled = False
        Me.btnCancelar.Enabled = False
        Me.btnNuevo.Enabled = False
        Me.btnBorrar.Enabled = False
        Me.tsmGrabar.Enabled = False
        Me.tsmCancelar.Enabled = False
        Me.tsmNuevo.Enabled = False
        Me.tsmBorrar.Enabled = False
        Me.tsmEditar.Enabled = False

        Me.cmEditar.Enabled = False
        Me.cmGrabar.Enabled = False
        Me.cmBorrar.Enabled = False
        Me.cmCancelar.Enabled = False
        Me.cmNuevo.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables the edit state: the panel plus save and cancel in all three sets, and only with pABM
    ''' permission. Without it nothing is enabled, so a double-click edit leaves the form read-only.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If General.oUsuarioLogueado.PermisoAccesosHorarios = pABM Then
            Me.panelEdicion.Enabled = True
            Me.btnGrabar.Enabled = True
            Me.btnCancelar.Enabled = True
            Me.tsmGrabar.Enabled = True
            Me.tsmCancelar.Enabled = True
            Me.cmCancelar.Enabled = True
            Me.cmGrabar.Enabled = True
        End If

        ' Runs whatever the permission. pNuevoHorarioAccesos selects txtCodigo after this call, so
        ' the new-record path ends with focus on the code field.
        Me.lvHorarios.Select()
    End Sub

    ''' <summary>
    ''' Enables the view state with pABM permission: btnNuevo, btnBorrar, tsmBorrar, tsmEditar,
    ''' cmEditar, cmBorrar and cmNuevo. Save and cancel stay disabled because pInhabilitarControles
    ''' always runs first.
    ''' </summary>
    Private Sub pHabilitarControles()

        If General.oUsuarioLogueado.PermisoAccesosHorarios = pABM Then
            Me.btnNuevo.Enabled = True
            Me.btnBorrar.Enabled = True
            Me.tsmBorrar.Enabled = True
            Me.tsmEditar.Enabled = True

            Me.cmEditar.Enabled = True
            Me.cmBorrar.Enabled = True
            Me.cmNuevo.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Copies one list row into General.oHorarioAccesos. When bItmFocused is True the focused row
    ''' is used; when it is False the row whose id matches the record already held is used. Nothing
    ''' happens when the list is empty.
    ''' </summary>
    Private Sub pSeleccionarHorarioAccesos(ByVal bItmFocused As Boolean)
        Dim pos As Integer

        If Me.lvHorarios.Items.Count > 0 Then
            If bItmFocused Then
                Try
                    ' FocusedItem is Nothing when no row has focus, and the NullReferenceException
                    ' falls back to row 0.
                    pos = Me.lvHorarios.FocusedItem.Index
                Catch ex As NullReferenceException
                    pos = 0
                End Try
            Else
                ' Used after a save, when the list has been reloaded and row positions have
                ' changed. If more than one row matches, the last one wins. If none matches, pos
                ' keeps its default of 0, so the first row is taken.
                For f As Integer = 0 To Me.lvHorarios.Items.Count - 1
                    If CDbl(Me.lvHorarios.Items(f).Text) = General.oHorarioAccesos.idHorario Then
                        pos = Me.lvHorarios.Items(f).Index
                    End If
                Next
            End If

            ' Column layout: the item text is the id, subitem 1 the code, 2 the description, 3 and
            ' 4 the from and to hours, and 5 to 11 Monday to Sunday. A day is on only when its
            ' text is exactly "S"; any other text, including empty, gives False.
            General.oHorarioAccesos.idHorario = CLng(Me.lvHorarios.Items(pos).Text)
            General.oHorarioAccesos.Codigo = Me.lvHorarios.Items(pos).SubItems(1).Text
            General.oHorarioAccesos.Descripcion = Me.lvHorarios.Items(pos).SubItems(2).Text
            General.oHorarioAccesos.HoraDesde = Funciones.fHoraStrInt(Me.lvHorarios.Items(pos).SubItems(3).Text)
            General.oHorarioAccesos.HoraHasta = Funciones.fHoraStrInt(Me.lvHorarios.Items(pos).SubItems(4).Text)

            If Me.lvHorarios.Items(pos).SubItems(5).Text = "S" Then
                General.oHorarioAccesos.Lunes = True
            Else
                General.oHorarioAccesos.Lunes = False
            End If

            If Me.lvHorarios.Items(pos).SubItems(6).Text = "S" Then
                General.oHorarioAccesos.Martes = True
            Else
                General.oHorarioAccesos.Martes = False
            End If

            If Me.lvHorarios.Items(pos).SubItems(7).Text = "S" Then
                General.oHorarioAccesos.Miercoles = True
            Else
                General.oHorarioAccesos.Miercoles = False
            End If

            If Me.lvHorarios.Items(pos).SubItems(8).Text = "S" Then
                General.oHorarioAccesos.Jueves = True
            Else
                General.oHorarioAccesos.Jueves = False
            End If

            If Me.lvHorarios.Items(pos).SubItems(9).Text = "S" Then
                General.oHorarioAccesos.Viernes = True
            Else
                General.oHorarioAccesos.Viernes = False
            End If
            If Me.lvHorarios.Items(pos).SubItems(10).Text = "S" Then
                General.oHorarioAccesos.Sabado = True
            Else
                General.oHorarioAccesos.Sabado = False
            End If
            If Me.lvHorarios.Items(pos).SubItems(11).Text = "S" Then
                General.oHorarioAccesos.Domingo = True
            Else
                General.oHorarioAccesos.Domingo = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Switches to the edit state, blanks the controls and marks the record as new. Blanking raises
    ''' the change handlers for each control whose value actually changes.
    ''' </summary>
    Private Sub pNuevoHorarioAccesos()

        pInhabilitarControles()
        pHabilitarControlesEdicion()
        pInicializarControles()
        oHorarioAccesos.Operacion = tNEW
        Me.txtCodigo.Select()

    End Sub

    Private Sub pInicializarControles()
        Me.txtCodigo.Text = ""
        Me.txtDescripcion.Text = ""
        ' "__:__" is the empty shape shown in the hour fields.
        Me.txtDesde.Text = "__:__"
        Me.txtHasta.Text = "__:__"
        Me.chkLunes.Checked = False
        Me.chkMartes.Checked = False
        Me.chkMiercoles.Checked = False
        Me.chkJueves.Checked = False
        Me.chkViernes.Checked = False
        Me.chkSabado.Checked = False
        Me.chkDomingo.Checked = False
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click

        pNuevoHorarioAccesos()

    End Sub

    ''' <summary>
    ''' Cambio is also set directly because CheckedChanged fires only for boxes whose state changes.
    ''' If all seven were already checked, the click still counts as a change.
    ''' </summary>
    Private Sub lblTodos_Click(sender As Object, e As EventArgs) Handles lblTodos.Click

        Me.chkLunes.Checked = True
        Me.chkMartes.Checked = True
        Me.chkMiercoles.Checked = True
        Me.chkJueves.Checked = True
        Me.chkViernes.Checked = True
        Me.chkSabado.Checked = True
        Me.chkDomingo.Checked = True
        General.oHorarioAccesos.Cambio = True


    End Sub

    ''' <summary>
    ''' Same as lblTodos_Click, but clears all seven days.
    ''' </summary>
    Private Sub lblNinguno_Click(sender As Object, e As EventArgs) Handles lblNinguno.Click

        Me.chkLunes.Checked = False
        Me.chkMartes.Checked = False
        Me.chkMiercoles.Checked = False
        Me.chkJueves.Checked = False
        Me.chkViernes.Checked = False
        Me.chkSabado.Checked = False
        Me.chkDomingo.Checked = False
        General.oHorarioAccesos.Cambio = True


    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarHorarioAccesos()
    End Sub

    ''' <summary>
    ''' Discards unsaved edits: the focused row is reloaded into the shared record and the controls,
    ''' then the record returns to tVIEW. For a cancelled new record, the row shown is whichever was
    ''' focused before.
    ''' </summary>
    Private Sub pCancelarHorarioAccesos()
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarHorarioAccesos(True)
        pMostrarHorarioAccesos()
        General.oHorarioAccesos.Operacion = tVIEW

    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarHorarioAccesos()
    End Sub

    ''' <summary>
    ''' Keeps the record already loaded by the last list click. Cambio is reset after the buttons
    ''' are switched, so only edits made from here on cause a save to be audited.
    ''' </summary>
    Private Sub pEditarHorarioAccesos()

        General.oHorarioAccesos.Operacion = tEDIT
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        General.oHorarioAccesos.Cambio = False

    End Sub

    Private Sub pBorrarHorarioAccesos()
        'Aqui vamos a borrar el horario, vamos a checkear en primer lugar si hay horarios chekeadas,
        'porque de ser asi vamos a borrar todos los chequeados y sino vamos a borrar el horario en 
        'el que esta parado el cursor.
        Dim oCmd As New OleDb.OleDbCommand
        Dim i As Integer
        Dim eliminados As Integer
        Dim finList As Boolean
        ' One audit object is reused for every deleted row. User, date, function and operation are
        ' set once, and Antes is rewritten for each row.
        Dim oAuditoria As New cAuditoria
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Horarios Acceso"
        oAuditoria.Operacion = "Baja"
        Try
            ' The shared oCNX is opened only when it is closed and is left open. An open failure
            ' shows the message and aborts before any confirmation.
            oCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()

            End If
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
            ' Bulk deletion runs only when more than one row is checked. With one or no checked
            ' rows, the else branch deletes the record currently held in General.oHorarioAccesos,
            ' which is the last row clicked, not the checked row.
            If Me.lvHorarios.CheckedIndices.Count > 1 Then
                Dim r As DialogResult
                r = MessageBox.Show("Hay mas de un horario seleccionada. Realmente desdea eliminarlos a todos?", "Baja de horario", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If r = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                i = 0
                eliminados = 0
                finList = False
                ' Walks the list by index while rows are removed. Example: A (checked), B, C
                ' (checked). i=0 deletes A, leaving B, C; i stays 0, B is unchecked, so i=1. C is
                ' deleted, leaving B, and i=1 is past the last index 0, so the loop ends with
                ' eliminados=2.
                Do Until finList = True
                    If Me.lvHorarios.Items.Item(i).Checked Then
                        ' Each checked row is copied into the shared record so the delete uses its
                        ' id and the audit text describes it.
                        oHorarioAccesos.idHorario = CLng(Me.lvHorarios.Items.Item(i).Text)
                        oHorarioAccesos.Codigo = Me.lvHorarios.Items.Item(i).SubItems.Item(1).Text
                        oHorarioAccesos.Descripcion = Me.lvHorarios.Items.Item(i).SubItems.Item(2).Text
                        oHorarioAccesos.Lunes = (Me.lvHorarios.Items.Item(i).SubItems.Item(5).Text = "S")
                        oHorarioAccesos.Martes = (Me.lvHorarios.Items.Item(i).SubItems.Item(6).Text = "S")
                        oHorarioAccesos.Miercoles = (Me.lvHorarios.Items.Item(i).SubItems.Item(7).Text = "S")
                        oHorarioAccesos.Jueves = (Me.lvHorarios.Items.Item(i).SubItems.Item(8).Text = "S")
                        oHorarioAccesos.Viernes = (Me.lvHorarios.Items.Item(i).SubItems.Item(9).Text = "S")
                        oHorarioAccesos.Sabado = (Me.lvHorarios.Items.Item(i).SubItems.Item(10).Text = "S")
                        oHorarioAccesos.Domingo = (Me.lvHorarios.Items.Item(i).SubItems.Item(11).Text = "S")
                        Try
                            oCmd.CommandText = "delete from accesoshorarios  where idhorario  = " & General.oHorarioAccesos.idHorario
                            oCmd.ExecuteNonQuery()
                            eliminados = eliminados + 1

                            ' Remove shifts the following rows down by one, so i is not advanced
                            ' after a success; the next row now sits at the same index.
                            Me.lvHorarios.Items(i).Remove()
                            oAuditoria.Antes = "id: " & oHorarioAccesos.idHorario & ", Cod: " & oHorarioAccesos.Codigo & ", Des: " & oHorarioAccesos.Descripcion & ", Lu: " & oHorarioAccesos.Lunes & ", Ma: " & oHorarioAccesos.Martes & ", Mi: " & oHorarioAccesos.Miercoles & ", Ju: " & oHorarioAccesos.Jueves & ", Vi: " & oHorarioAccesos.Viernes & ", Sa: " & oHorarioAccesos.Sabado & ", Do: " & oHorarioAccesos.Domingo
                            fGrabarAuditoria(oAuditoria, oCNX, "pBorrarHorarioAcceso")

                        Catch ex As OleDb.OleDbException
                            MessageBox.Show(ex.Message)
                            ' A failed delete advances i so the same row is not retried forever.
                            ' Its row stays in the list.
                            i = i + 1
                        End Try
                    Else
                        i = i + 1
                    End If

                    ' Count is re-read on every pass because rows are being removed. If all rows
                    ' are removed, Count - 1 is -1 and any i ends the loop.
                    If i > Me.lvHorarios.Items.Count - 1 Then
                        finList = True
                    End If
                Loop
            Else
            Dim r As DialogResult
            ' The confirmation names the description of the held record, which is the one the else
            ' branch deletes.
            r = MessageBox.Show("Realmente desea borrar el horario " & oHorarioAccesos.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If r = Windows.Forms.DialogResult.OK Then
                Try
                    oCmd.CommandText = "delete from AccesosHorarios  where idhorario  = " & General.oHorarioAccesos.idHorario
                    oCmd.ExecuteNonQuery()
                    eliminados = eliminados + 1
                    oAuditoria.Antes = "id: " & oHorarioAccesos.idHorario & ", Cod: " & oHorarioAccesos.Codigo & ", Des: " & oHorarioAccesos.Descripcion & ", Lu: " & oHorarioAccesos.Lunes & ", Ma: " & oHorarioAccesos.Martes & ", Mi: " & oHorarioAccesos.Miercoles & ", Ju: " & oHorarioAccesos.Jueves & ", Vi: " & oHorarioAccesos.Viernes & ", Sa: " & oHorarioAccesos.Sabado & ", Do: " & oHorarioAccesos.Domingo
                    fGrabarAuditoria(oAuditoria, oCNX, "pBorrarHorarioAcceso")
                Catch ex As OleDb.OleDbException
                    MessageBox.Show(ex.Message)
                End Try

            End If
        End If
        ' The list is reloaded only when at least one delete succeeded. With no successes, rows
        ' already removed in the bulk branch stay off the display until the next reload.
        If eliminados > 0 Then
            If eliminados > 1 Then
                MessageBox.Show("Se han eliminado " & eliminados & " horarios de los seleccionados.", "Baja de horario", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente el horario", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            General.oHorarioAccesos.Operacion = tVIEW

            General.pCargarListaHorariosAccesos("select * from accesoshorarios order by horacc_descripcion", Me.lvHorarios)


            ' When no row is focused after the reload, the selection falls back to the first row.
            pSeleccionarHorarioAccesos(True)
            ' An empty list leaves the shared record holding the deleted record, so it is not
            ' displayed.
            If Me.lvHorarios.Items.Count > 0 Then
                pMostrarHorarioAccesos()
            End If

        End If

    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarHorarioAccesos()
    End Sub

    ''' <summary>
    ''' Validates the controls, copies them into the shared record, then inserts or updates
    ''' according to Operacion. It audits when Cambio is set, generates the profiles command, and
    ''' reloads the list with the saved record reselected.
    ''' </summary>
    Private Sub pGrabarHorarioAccesos()
        Dim rta As Integer
        Dim oAuditoria As New cAuditoria
        Dim oCmd As New OleDb.OleDbCommand
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Horarios Acceso"
        ' Taken before the controls are copied, so Antes describes the record as it was loaded.
        ' The Alta branch clears it.
        oAuditoria.Antes = "Des: " & oHorarioAccesos.Descripcion & ", Cod: " & oHorarioAccesos.Codigo & ", De: " & Funciones.fHoraIntStr(oHorarioAccesos.HoraDesde) & ", A: " & Funciones.fHoraIntStr(oHorarioAccesos.HoraHasta) & ", Lu: " & oHorarioAccesos.Lunes & ", Ma: " & oHorarioAccesos.Martes & ", Mi: " & oHorarioAccesos.Miercoles & ", Ju: " & oHorarioAccesos.Jueves & ", VI: " & oHorarioAccesos.Viernes & ", Sa: " & oHorarioAccesos.Sabado & ", Do: " & oHorarioAccesos.Domingo

        'Controles del codigo
        If Me.txtDescripcion.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el campo Descripcion.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtDescripcion.Select()
            Exit Sub
        End If
        ' Descriptions are limited to 30 characters, and the field keeps focus when the limit is
        ' exceeded.
        If Me.txtDescripcion.Text.Length > 30 Then
            MessageBox.Show("El campo Descripcion solo admite 30 caracteres. Reingrese.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtDescripcion.Select()
            Exit Sub
        End If
        If Me.txtCodigo.Text = "" Then
            MessageBox.Show("No puede dejar en blanco el campo Codigo.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtCodigo.Select()
            Exit Sub
        End If
        ' Any code that IsNumeric accepts is rejected, for example "7". Then anything longer than
        ' one character is rejected, so only single non-numeric characters reach the save.
        If IsNumeric(Me.txtCodigo.Text) Then
            MessageBox.Show("El codigo de horario debe ser una letra.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtCodigo.Select()
            Exit Sub
        End If
        If Me.txtCodigo.Text.Length > 1 Then
            MessageBox.Show("El campo CODIGO solo admite 1 caracter. Reingrese.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtCodigo.Select()
            Exit Sub
        End If

        ' The code is stored in upper case, so "b" becomes "B". Writing it back to the text box
        ' also raises Cambio through txtCodigo_TextChanged.
        Me.txtCodigo.Text = Me.txtCodigo.Text.ToUpper()
        General.oHorarioAccesos.Codigo = Me.txtCodigo.Text
        General.oHorarioAccesos.Descripcion = Me.txtDescripcion.Text
        General.oHorarioAccesos.Lunes = Me.chkLunes.Checked
        General.oHorarioAccesos.Martes = Me.chkMartes.Checked
        General.oHorarioAccesos.Miercoles = Me.chkMiercoles.Checked
        General.oHorarioAccesos.Jueves = Me.chkJueves.Checked
        General.oHorarioAccesos.Viernes = Me.chkViernes.Checked
        General.oHorarioAccesos.Sabado = Me.chkSabado.Checked
        General.oHorarioAccesos.Domingo = Me.chkDomingo.Checked
        ' The hour texts are converted back to integers by Funciones.fHoraStrInt. This procedure
        ' does not compare the from and to hours with each other.
        General.oHorarioAccesos.HoraDesde = Funciones.fHoraStrInt(Me.txtDesde.Text)
        General.oHorarioAccesos.HoraHasta = Funciones.fHoraStrInt(Me.txtHasta.Text)

        oAuditoria.Despues = "Des: " & oHorarioAccesos.Descripcion & ", Cod: " & oHorarioAccesos.Codigo & ", De: " & Funciones.fHoraIntStr(oHorarioAccesos.HoraDesde) & ", A: " & Funciones.fHoraIntStr(oHorarioAccesos.HoraHasta) & ", Lu: " & oHorarioAccesos.Lunes & ", Ma: " & oHorarioAccesos.Martes & ", Mi: " & oHorarioAccesos.Miercoles & ", Ju: " & oHorarioAccesos.Jueves & ", VI: " & oHorarioAccesos.Viernes & ", Sa: " & oHorarioAccesos.Sabado & ", Do: " & oHorarioAccesos.Domingo
        'Aqui vamos a dar de alta o actualizar el registro de acuerdo a la operacion que venimos haciendo con los datos.

        If General.oHorarioAccesos.Operacion = tNEW Then 'Alta
            oAuditoria.Operacion = "Alta"
            oAuditoria.Antes = ""
            ' eCODIGO and eDES mean a duplicate code or description. They exit with the form still
            ' in the edit state, so the user can correct the field and save again. eDESCONOCIDO is
            ' reported and execution continues, and 0 means success.
            rta = General.fAltaHorarioAccesos(oCNX, oHorarioAccesos)
            If rta = eCODIGO Then
                MessageBox.Show("El codigo que intenta grabar ya existe. Reingrese.", "Alta de Horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtCodigo.Select()
                Exit Sub
            ElseIf rta = eDES Then
                MessageBox.Show("La descripcion que intenta grabar ya existe. Reingrese.", "Alta de Horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtDescripcion.Select()
                Exit Sub
            ElseIf rta = eDESCONOCIDO Then
                MessageBox.Show("No se puede realizar el alta solicitado debido a una causa desconocida", "Alta de Horarios", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf rta = 0 Then
                MessageBox.Show("Se ha realizado el alta exitosamente", "Alta de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            oAuditoria.Operacion = "Edicion"
            ' Handles the same result codes as the Alta branch, with edit wording.
            rta = General.fEditarHorarioAccesos(oCNX, oHorarioAccesos)
            If rta = eCODIGO Then
                MessageBox.Show("El codigo que intenta grabar ya existe. Reingrese.", "Edicion de Horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtCodigo.Select()
                Exit Sub
            ElseIf rta = eDES Then
                MessageBox.Show("La descripcion que intenta grabar ya existe. Reingrese.", "Edicion de Horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtDescripcion.Select()
                Exit Sub
            ElseIf rta = eDESCONOCIDO Then
                MessageBox.Show("No se puede realizar la actualizacion solicitada debido a una causa desconocida", "Edicion de Horario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf rta = 0 Then
                MessageBox.Show("Se ha realizado la modificacion exitosamente", "Edicion de justificacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
        ' Audited only when something changed and the result is not negative. The duplicate cases
        ' never get here because they exit earlier.
        If General.oHorarioAccesos.Cambio = True AndAlso rta >= 0 Then
            General.fGrabarAuditoria(oAuditoria, oCNX, "pGrabarHorarioAcceso")
        End If

        ' Runs after every save that reaches this point, including one reported as eDESCONOCIDO.
        ' The status label on frmPrincipal is refreshed at once so the message appears without
        ' waiting for the next repaint.
        If FuncionesProtocoloChkin.fGenerarComandoPerfiles(oCNX) Then
            MessageBox.Show("Se han enviado los perfiles a los registradores del sistema")
            frmPrincipal.lblComInfo.Text = "Se han enviado los perfiles a los registradores del sistema"
            frmPrincipal.lblComInfo.Refresh()
        End If

        ' Reloads ordered by description and then reselects by id (False) instead of by focus. A
        ' renamed record may change position, for example from the bottom to the top, and it still
        ' stays selected.
        General.pCargarListaHorariosAccesos("select * from accesoshorarios order by horacc_descripcion", Me.lvHorarios)
        Me.lvHorarios.Select()
        pSeleccionarHorarioAccesos(False)
        pMostrarHorarioAccesos()
        ' Returns to view mode only after the record has been shown, then resets the buttons.
        General.oHorarioAccesos.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>
    ''' The search text is applied when a column header, or Buscar (as column 2), is clicked. Single
    ''' quotes are doubled to keep the LIKE literal intact. Only columns 0 to 2 set an order; other
    ''' columns reload in database order.
    ''' </summary>
    Private Sub lvHorarios_ColumnClick1(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvHorarios.ColumnClick
        ' The filter field is chosen by the exact combo text "Descripcion" or "Codigo". Any other
        ' text leaves the query unfiltered even when search text is present.
        Dim sql As String = "select * from accesoshorarios"
        If Not txtBuscar.Text = "" Then
            If cbBuscarPor.Text = "Descripcion" Then
                sql = sql & " where horacc_descripcion like  '%" & txtBuscar.Text.Replace("'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Codigo" Then
                sql = sql & " where horacc_codigo like '%" & txtBuscar.Text.Replace("'", "''") & "%'"
            End If
        End If
        If e.Column = 0 Then
            sql = sql & " order by idhorario"
        ElseIf e.Column = 1 Then
            sql = sql & " order by horacc_codigo"
        ElseIf e.Column = 2 Then
            sql = sql & " order by horacc_descripcion"
        End If
        General.pCargarListaHorariosAccesos(sql, Me.lvHorarios)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Passing column 2 means search results are ordered by description, matching the default
        ' list order.
        lvHorarios_ColumnClick1(sender, New ColumnClickEventArgs(2))
    End Sub

    ''' <summary>
    ''' Any click on the list leaves new or edit mode without saving or asking, and loads and shows
    ''' the focused row.
    ''' </summary>
    Private Sub lvHorarios_MouseClick(sender As Object, e As MouseEventArgs) Handles lvHorarios.MouseClick
        General.oHorarioAccesos.Operacion = tVIEW
        pSeleccionarHorarioAccesos(True)
        pMostrarHorarioAccesos()
        pInhabilitarControles()
        pHabilitarControles()
    End Sub
    ''' <summary>
    ''' Double-click only starts editing. The permission check happens inside
    ''' pHabilitarControlesEdicion.
    ''' </summary>
    Private Sub lvHorarios_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvHorarios.MouseDoubleClick
        pEditarHorarioAccesos()
    End Sub
    ''' <summary>
    ''' ToolStripButton1, tsmSalir and cmSalir all close the form.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The tsm and cm handlers below mirror the button handlers one for one.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        pNuevoHorarioAccesos()
    End Sub

    Private Sub tsmEditar_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click
        pEditarHorarioAccesos()
    End Sub

    Private Sub tsmBorrar_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarHorarioAccesos()
    End Sub

    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarHorarioAccesos()
    End Sub

    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarHorarioAccesos()
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub cmNuevo_Click(sender As Object, e As EventArgs) Handles cmNuevo.Click
        pNuevoHorarioAccesos()
    End Sub

    Private Sub cmEditar_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarHorarioAccesos()
    End Sub

    Private Sub cmBorrar_Click(sender As Object, e As EventArgs) Handles cmBorrar.Click
        pBorrarHorarioAccesos()
    End Sub

    Private Sub cmGrabar_Click(sender As Object, e As EventArgs) Handles cmGrabar.Click
        pGrabarHorarioAccesos()
    End Sub

    Private Sub cmCancelar_Click(sender As Object, e As EventArgs) Handles cmCancelar.Click
        pCancelarHorarioAccesos()
    End Sub

    Private Sub cmSalir_Click(sender As Object, e As EventArgs) Handles cmSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The hour text is normalized by Funciones.fMascaraHora when the field loses focus. If the
    ''' text changes, txtDesde_TextChanged raises Cambio too.
    ''' </summary>
    Private Sub txtDesde_LostFocus(sender As Object, e As EventArgs) Handles txtDesde.LostFocus
        Me.txtDesde.Text = Funciones.fMascaraHora(Me.txtDesde.Text)
    End Sub

    ''' <summary>
    ''' Every change handler sets Cambio. Programmatic assignments also fire them, so Cambio is True
    ''' after any control update, which is why pEditarHorarioAccesos resets it.
    ''' </summary>
    Private Sub txtDesde_TextChanged(sender As Object, e As EventArgs) Handles txtDesde.TextChanged
        General.oHorarioAccesos.Cambio = True
    End Sub
    ''' <summary>
    ''' Same normalization as txtDesde_LostFocus, for the to-hour field.
    ''' </summary>
    Private Sub txtHasta_LostFocus(sender As Object, e As EventArgs) Handles txtHasta.LostFocus
        Me.txtHasta.Text = Funciones.fMascaraHora(Me.txtHasta.Text)
    End Sub

    Private Sub txtHasta_TextChanged(sender As Object, e As EventArgs) Handles txtHasta.TextChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub chkLunes_CheckedChanged(sender As Object, e As EventArgs) Handles chkLunes.CheckedChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub chkMartes_CheckedChanged(sender As Object, e As EventArgs) Handles chkMartes.CheckedChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub chkMiercoles_CheckedChanged(sender As Object, e As EventArgs) Handles chkMiercoles.CheckedChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub chkJueves_CheckedChanged(sender As Object, e As EventArgs) Handles chkJueves.CheckedChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub chkViernes_CheckedChanged(sender As Object, e As EventArgs) Handles chkViernes.CheckedChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub chkSabado_CheckedChanged(sender As Object, e As EventArgs) Handles chkSabado.CheckedChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    Private Sub chkDomingo_CheckedChanged(sender As Object, e As EventArgs) Handles chkDomingo.CheckedChanged
        General.oHorarioAccesos.Cambio = True
    End Sub

    ''' <summary>
    ''' Selection is acted on in lvHorarios_MouseClick, and this handler does nothing.
    ''' </summary>
    Private Sub lvHorarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvHorarios.SelectedIndexChanged

    End Sub
End Class
