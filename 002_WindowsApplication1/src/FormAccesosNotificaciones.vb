' Lets a user browse, create, edit and delete rows of the AccesosNotificaciones table, each
' choosing a person, a registrador, an event, mail or screen alerts and a sender and recipient.
' The shared object oNotificacion holds the current record, its mode in Operacion (tVIEW, tNEW or
' tEDIT) and a Cambio flag that the change handlers set. Selecting a row reloads oNotificacion
' from the database and copies it into the controls. New or Edit unlocks the edit panel. Saving
' validates the controls, writes SQL through the shared connection oCNX, logs an audit entry if
' something changed, then reloads the list and returns to view mode.
Imports System.Data.OleDb


Public Class FormAccesosNotificaciones

    Private Sub FormAccesosNotificaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        ' SQL string concatenation fragment used to build "Apellido, Nombre" in the query. It is +
        ' by default and || for PostgreSQL. The same format is rebuilt in pMostrarNotificacion and
        ' split on ", " when saving, so all three must agree.
        Dim nombreCompleto As String = "+ ', ' +"
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            nombreCompleto = "|| ', ' ||"
        End If

        ' The order matters: disable everything first, because pHabilitarControles only turns
        ' controls on for users with pABM permission and never turns any off.
        pInhabilitarControles()
        pHabilitarControles()

        pCargarCombo("select per_apellido " & nombreCompleto & " per_nombre as descripcion from personas  order by per_apellido, per_nombre", cbPersonas, oCNX)
        pCargarCombo("select rel_descripcion as descripcion from registradores  order by rel_descripcion", cbRegistradores, oCNX)
        ' Fixed event list. Display converts the stored event value to one of these texts with
        ' fTipoMsgEvento, and saving converts the chosen text back with fMsgTipoEvento, so editing
        ' these strings affects both directions.
        cbEventos.Items.Clear()
        cbEventos.Items.Add("E-Habilitada")
        cbEventos.Items.Add("S-Habilitada")
        cbEventos.Items.Add("E-Inhabilitada")
        cbEventos.Items.Add("S-Inhabilitada")
        cbEventos.Items.Add("P-Abierta")
        cbEventos.Items.Add("P-Sin Uso")
        cbEventos.Items.Add("P-Forzada")
        cbEventos.Items.Add("AT-Sin Comunicacion")
        cbEventos.Items.Add("AT-F.Hora")
        cbEventos.Items.Add("AT-Reg. Erroneos")

        pCargarListaNotificaciones("select * from AccesosNotificaciones order by not_descripcion", lvNotificaciones)
        lvNotificaciones.Select()
        ' Loads the focused row, or row 0 if none is focused, into oNotificacion. The record is
        ' shown only when the list has rows, because an empty list leaves oNotificacion freshly
        ' initialized.
        pSeleccionarNotificacion(True)
        If lvNotificaciones.Items.Count > 0 Then pMostrarNotificacion()


    End Sub

    ''' <summary>
    ''' Copies oNotificacion into the controls. Setting them fires the TextChanged and
    ''' CheckedChanged handlers, which set Cambio to True, so callers that need a clean flag
    ''' (pEditarNotificacion, pCancelarNotificacion) reset it afterwards.
    ''' </summary>
    Private Sub pMostrarNotificacion()
        Dim nombreCompleto As String = "+ ', ' +"
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            nombreCompleto = "|| ', ' ||"
        End If

        txtIDNotificacion.Text = oNotificacion.idNotificacion
        txtDescripcion.Text = oNotificacion.Descripcion
        txtCodigo.Text = oNotificacion.Codigo
        chkMail.Checked = oNotificacion.AvisoMail
        chkPantalla.Checked = oNotificacion.AvisoPantalla
        chkActiva.Checked = oNotificacion.Activa
        txtRtte.Text = oNotificacion.Rtte
        txtDestinatario.Text = oNotificacion.Dtno

        ' Person and registrador are stored as ids, so their display texts are looked up again in
        ' the same format the combos were loaded with; that lets the combo text match an item.
        cbPersonas.Text = fBuscarDescripcion("select per_apellido " & nombreCompleto & " per_nombre as descripcion from personas where idpersona = " & oNotificacion.Persona, oCNX)
        cbRegistradores.Text = fBuscarDescripcion("select rel_descripcion  as descripcion from registradores where idreloj  = " & oNotificacion.Registrador, oCNX)
        cbEventos.Text = fTipoMsgEvento(oNotificacion.Evento)

    End Sub
    ''' <summary>
    ''' Returns to read-only view mode. The controls are not reloaded, so edited values stay visible
    ''' until another row is selected.
    ''' </summary>
    Public Sub pCancelarNotificacion()
        oNotificacion.Operacion = CStr(tVIEW)
        pInhabilitarControles()
        pHabilitarControles()
        oNotificacion.Cambio = False
    End Sub


    ''' <summary>
    ''' With bItmFocused True it takes the focused row, and FocusedItem being Nothing throws, which
    ''' falls back to index 0. With False it looks for the row whose first column equals the current
    ''' id, as after a save. If no row matches, lItm stays 0 and the first row is loaded.
    ''' </summary>
    Private Sub pSeleccionarNotificacion(bItmFocused As Boolean)
        Dim lItm As Integer
        If lvNotificaciones.Items.Count > 0 Then
            'Si hay info buscar las notificaciones seleccionadas
            If bItmFocused Then
                Try
                    lItm = lvNotificaciones.FocusedItem.Index
                Catch ex As System.NullReferenceException
                    lItm = 0
                End Try
            Else
                For i = 0 To lvNotificaciones.Items.Count - 1
                    ' Example: after an insert that fetched id 42, the row whose text is "42" is
                    ' selected and becomes lItm.
                    If oNotificacion.idNotificacion = lvNotificaciones.Items(i).Text Then
                        lItm = lvNotificaciones.Items(i).Index
                        lvNotificaciones.Items(i).Selected = True
                    End If
                Next
            End If
            oNotificacion.idNotificacion = lvNotificaciones.Items(lItm).Text
            ' oNotificacion is replaced by the object fBuscarNotificacion returns, so later reads
            ' see the freshly fetched record rather than the values previously held in memory.
            oNotificacion = fBuscarNotificacion(oNotificacion.idNotificacion, "", oCNX)
        Else
            oNotificacion.Inicializar()
        End If
    End Sub
    ''' <summary>
    ''' Only users whose PermisoAccesosNotificaciones equals pABM get the New, Edit and Delete
    ''' commands. Everyone else stays with what pInhabilitarControles left disabled.
    ''' </summary>
    Private Sub pHabilitarControles()
        If oUsuarioLogueado.PermisoAccesosNotificaciones = pABM Then
            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            cmNuevo.Enabled = True
            cmEditar.Enabled = True
            cmBorrar.Enabled = True
            tsmNuevo.Enabled = True
            tsmEditar.Enabled = True
            tsmBorrar.Enabled = True
        End If
        lvNotificaciones.Select()
    End Sub

    ''' <summary>
    ''' Also gated on pABM, so a double-click that calls pEditarNotificacion leaves the panel locked
    ''' for users without that permission.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoAccesosNotificaciones = pABM Then
            panelEdicion.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
            tsmCancelar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Disables the panel and every New, Edit, Delete, Save and Cancel control. Callers follow it
    ''' with one of the enabling methods to reach a known state.
    ''' </summary>
    Private Sub pInhabilitarControles()
        panelEdicion.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        tsmCancelar.Enabled = False
        cmNuevo.Enabled = False
        cmEditar.Enabled = False
        cmBorrar.Enabled = False
        cmNuevo.Enabled = False
    End Sub

    Private Sub pNuevaNotificacion()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        btnNuevo.Enabled = False
        oNotificacion.Operacion = tNEW
        ' An id of -1 marks the record as not yet inserted; pGrabarNotificacion chooses insert
        ' because Operacion is tNEW.
        oNotificacion.idNotificacion = -1
        ' Clearing the fields fires the change handlers, so Cambio ends up True and a saved new
        ' record is always audited.
        pLimpiarControles()
    End Sub

    Public Sub pLimpiarControles()
        txtDescripcion.Text = ""
        txtCodigo.Text = ""
        txtIDNotificacion.Text = ""
        chkActiva.Checked = False
        chkMail.Checked = False
        chkPantalla.Checked = False
        ' "Elija" is the placeholder that pGrabarNotificacion skips when resolving the person,
        ' leaving apellido and nombre empty.
        cbPersonas.Text = "Elija"
        cbEventos.Text = "Elija"
        cbRegistradores.Text = "Elija"
    End Sub

    Private Sub pEditarNotificacion()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oNotificacion.Operacion = tEDIT
        ' Reset after the fields were filled by pMostrarNotificacion, whose control updates set
        ' Cambio. Only edits the user makes from here on count toward the audit.
        oNotificacion.Cambio = False
    End Sub

    ''' <summary>
    ''' Loads the focused row, shows it, and goes straight into edit mode.
    ''' </summary>
    Private Sub lvNotificaciones_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvNotificaciones.MouseDoubleClick
        pSeleccionarNotificacion(True)
        pMostrarNotificacion()
        pEditarNotificacion()
    End Sub

    ''' <summary>
    ''' Any selection change drops back to view mode and reloads the focused record from the
    ''' database, discarding unsaved edits in memory.
    ''' </summary>
    Private Sub lvNotificaciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvNotificaciones.SelectedIndexChanged
        oNotificacion.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarNotificacion(True)
        pMostrarNotificacion()
    End Sub

    ''' <summary>
    ''' Each editable control sets Cambio on change. pGrabarNotificacion writes the audit record
    ''' only when the save succeeded and this flag is True.
    ''' </summary>
    Private Sub chkActiva_CheckedChanged(sender As Object, e As EventArgs) Handles chkActiva.CheckedChanged
        oNotificacion.Cambio = True
    End Sub

    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged
        oNotificacion.Cambio = True
    End Sub


    Private Sub txtDescripcion_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcion.TextChanged
        oNotificacion.Cambio = True
    End Sub


    Private Sub chkMail_CheckedChanged(sender As Object, e As EventArgs) Handles chkMail.CheckedChanged
        oNotificacion.Cambio = True
    End Sub

    Private Sub chkPantalla_CheckedChanged(sender As Object, e As EventArgs) Handles chkPantalla.CheckedChanged
        oNotificacion.Cambio = True
    End Sub

    Private Sub cbPersonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPersonas.SelectedIndexChanged
        oNotificacion.Cambio = True
    End Sub

    Private Sub cbEventos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEventos.SelectedIndexChanged
        oNotificacion.Cambio = True
    End Sub

    Private Sub cbRegistradores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbRegistradores.SelectedIndexChanged
        oNotificacion.Cambio = True
    End Sub

    Private Sub cmNuevo_Click(sender As Object, e As EventArgs) Handles cmNuevo.Click
        pNuevaNotificacion()
    End Sub

    Private Sub cmEditar_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarNotificacion()
    End Sub

    ''' <summary>
    ''' After deleting, the list is reloaded with nothing focused, so pSeleccionarNotificacion falls
    ''' back to row 0. pMostrarNotificacion runs even when the list ended up empty, showing the
    ''' initialized object.
    ''' </summary>
    Private Sub cmBorrar_Click(sender As Object, e As EventArgs) Handles cmBorrar.Click
        pBorrarNotificacion()
        oNotificacion.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarNotificacion(True)
        pMostrarNotificacion()
    End Sub

    Private Sub cmGrabar_Click(sender As Object, e As EventArgs) Handles cmGrabar.Click
        pGrabarNotificacion(True)
    End Sub

    Private Sub cmCancelar_Click(sender As Object, e As EventArgs) Handles cmCancelar.Click
        pCancelarNotificacion()
    End Sub

    Private Sub cmSalir_Click(sender As Object, e As EventArgs) Handles cmSalir.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' The ? placeholder takes the search text as a separate argument wrapped in %, giving a
        ' substring match: "Pu" matches any description containing "Pu".
        pCargarListaNotificaciones("select * from AccesosNotificaciones where not_descripcion like ? order by not_descripcion", lvNotificaciones, "%" & txtBuscar.Text & "%")
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarNotificacion()
        oNotificacion.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarNotificacion(True)
        pMostrarNotificacion()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarNotificacion()
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarNotificacion(True)
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        pNuevaNotificacion()
    End Sub

    ''' <summary>
    ''' Deletes either every checked row, when more than one is checked, or else only the record
    ''' currently held in oNotificacion. With a single checked row the checkbox is ignored and the
    ''' current record is the one deleted. Each successful delete writes its own "Baja" audit entry.
    ''' </summary>
    Private Sub pBorrarNotificacion()
        Dim cmd As New OleDbCommand
        Dim liItemActual, nCuantasBajas As Integer
        Dim bSalir As Boolean
        Dim logAuditoria As New cAuditoria

        logAuditoria.Usuario = oUsuarioLogueado.id
        logAuditoria.Fecha = Now
        logAuditoria.Funcion = "Notificaciones"
        logAuditoria.Operacion = "Baja"
        logAuditoria.Despues = ""

        If lvNotificaciones.CheckedIndices.Count > 1 Then   ' hay mas de 1 elementos chequeados
            If MessageBox.Show("Hay mas de una Notificacion seleccionada . Realmente desea eliminarlos a todos?", "Baja de Notificacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            liItemActual = 0
            nCuantasBajas = 0
            bSalir = False
            ' The list is non-empty here because more than one item is checked. The index advances
            ' only when a row is not deleted, because Remove shifts later rows up. Example: rows
            ' A, B, C with A and B checked; A is deleted at index 0, B moves to 0 and is deleted,
            ' C moves to 0, is unchecked, the index becomes 1, which exceeds Count-1 = 0, and the
            ' loop ends.
            While Not bSalir
                If lvNotificaciones.Items(liItemActual).Checked Then
                    oNotificacion.idNotificacion = lvNotificaciones.Items(liItemActual).Text
                    ' Code and description are read from list columns 1 and 2 only to fill the
                    ' audit text; the delete itself uses just the id.
                    oNotificacion.Codigo = lvNotificaciones.Items(liItemActual).SubItems(1).Text
                    oNotificacion.Descripcion = lvNotificaciones.Items(liItemActual).SubItems(2).Text
                    Try
                        logAuditoria.Antes = "Des: " & oNotificacion.Descripcion & ", Cod: " & oNotificacion.Codigo & ", Id: " & oNotificacion.idNotificacion
                        cmd.CommandText = "delete from  accesosnotificaciones where idnotificacion = " & oNotificacion.idNotificacion
                        cmd.Connection = oCNX
                        If oCNX.State = ConnectionState.Closed Then
                            oCNX.Open()
                        End If
                        cmd.ExecuteNonQuery()
                        nCuantasBajas += 1
                        lvNotificaciones.Items(liItemActual).Remove()
                        ' The same logAuditoria is reused for each row, with Antes overwritten
                        ' before every delete.
                        fGrabarAuditoria(logAuditoria, oCNX, "pBorrarNotificacion")
                    Catch ex As Exception
                        ' On failure the index moves past the row so the loop does not retry the
                        ' same row forever; that row stays in the list.
                        liItemActual += 1
                        MessageBox.Show("Error en borrar la notificacion = " & ex.Message, "Rutina pBorrarNotificacion al borrar varias notificaciones")
                        MessageBox.Show(cmd.CommandText)
                    End Try
                Else    ' no esta chequeado
                    liItemActual += 1
                End If
                If liItemActual > lvNotificaciones.Items.Count - 1 Then
                    bSalir = True
                End If
            End While
            If nCuantasBajas > 0 Then
                MessageBox.Show("Se han eliminado " & nCuantasBajas & " notificaciones de los seleccionados.", "Depuracion de Notificaciones", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            If MessageBox.Show("Esta seguro que desea borrar la Notificacion" & oNotificacion.Descripcion & "?", "Confirmacion de borrado", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    logAuditoria.Antes = "Des: " & oNotificacion.Descripcion & ", Cod: " & oNotificacion.Codigo & ", Id: " & oNotificacion.idNotificacion
                    cmd.CommandText = "delete from  accesosnotificaciones where idnotificacion = " & oNotificacion.idNotificacion
                    cmd.Connection = oCNX
                    If oCNX.State = ConnectionState.Closed Then
                        oCNX.Open()
                    End If
                    cmd.ExecuteNonQuery()
                    fGrabarAuditoria(logAuditoria, oCNX, "pBorrarNotificacion")
                Catch ex As Exception
                    MessageBox.Show("Error al eliminar la Notificacion = " & ex.Message & " cmd: " & cmd.CommandText, "Rutina pBorrarAcceso al borrar 1 acceso")
                End Try
            End If

        End If
        pLimpiarControles()
        ' The full list is reloaded in both paths, which also clears any filter applied by
        ' btnBuscar.
        pCargarListaNotificaciones("Select * from accesosnotificaciones order by not_descripcion", lvNotificaciones)
    End Sub

    ' Duplica las comillas simples para usar el texto dentro de un literal SQL
    Private Function fSqlTexto(ByVal sTexto As String) As String
        ' Example: it's becomes it''s, which the database reads back as the original single quote.
        Return Replace(sTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Validates the controls, copies them into oNotificacion, then runs an UPDATE in tEDIT mode
    ''' and an INSERT otherwise. It refuses to run in tVIEW mode. An empty required field stops the
    ''' save with focus on that field; an over-long field is truncated with a message and the save
    ''' continues.
    ''' </summary>
    Private Sub pGrabarNotificacion(bMostrarResultado As Boolean)
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim logAuditoria As New cAuditoria
        Dim bGraboBien As Boolean = False
        Dim i As Integer
        Dim sActivo, sMail, sPantalla, sApellido, sNombre As String

        If oNotificacion.Operacion = tVIEW Then  ' esta en formato normal  (no se abrio para editar ni para dar de alta)
            MessageBox.Show("Debe editar la notificacion", "Inoformacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' se prepara el log de auditoria
        logAuditoria.Usuario = oUsuarioLogueado.id
        logAuditoria.Fecha = Now
        logAuditoria.Funcion = "Notificaciones"
        ' Antes is built before the controls are copied in, so it records the values as they were
        ' loaded. For an insert it is blanked later.
        logAuditoria.Antes = "Des: " & oNotificacion.Descripcion & ", Id: " & oNotificacion.idNotificacion & ", Cod: " & oNotificacion.Codigo & ", Mail:" & oNotificacion.AvisoMail & ", Pant: " & oNotificacion.AvisoPantalla & ", idEvto: " & oNotificacion.Evento & ", IdPer: " & oNotificacion.Persona & ", IdReg: " & oNotificacion.Registrador & ", Rtte: " & oNotificacion.Rtte & ", Dtno: " & oNotificacion.Dtno

        ' Appends every IDRegistrador from oAcceso.ListaRegistradores, each followed by ";", to
        ' the before-image.
        If oAcceso.ListaRegistradores.Count > 0 Then
            For i = 0 To oAcceso.ListaRegistradores.Count - 1
                logAuditoria.Antes &= oAcceso.ListaRegistradores(i).IDRegistrador & ";"
            Next
        End If

        ' Chequeo que no haya textos largos en descripcion y código y en el combobox1
        If txtDescripcion.Text.Length = 0 Then
            MessageBox.Show("No completo el campo descripcion")
            txtDescripcion.Select()
            txtDescripcion.SelectAll()
            Exit Sub
        End If
        If txtDescripcion.Text.Length > 20 Then
            MessageBox.Show("LA descripcion no puede superar 20 caracteres, se trunco el dato. Verifique")
            ' Example: a 25-character description is cut to its first 20 characters and the save
            ' goes on with the shortened text. The code is limited to 6 characters, and sender and
            ' recipient to 100.
            txtDescripcion.Text = Mid(txtDescripcion.Text, 1, 20)
        End If
        If txtCodigo.Text.Length = 0 Then
            MessageBox.Show("No completo el campo codigo")
            txtCodigo.Select()
            txtCodigo.SelectAll()
            Exit Sub
        End If
        If txtCodigo.Text.Length > 6 Then
            MessageBox.Show("El codigo no puede superar 6 caracteres, se trunco el dato. Verifique")
            txtCodigo.Text = Mid(txtCodigo.Text, 1, 6)
        End If

        ' Sender and recipient are required only when mail notification is checked; otherwise they
        ' may stay empty.
        If (txtRtte.Text.Length = 0 And chkMail.Checked) Then
            MessageBox.Show("Si activa el envio de mail, debe completar el remitente")
            txtRtte.Select()
            txtRtte.SelectAll()
            Exit Sub
        End If

        If txtRtte.Text.Length > 100 Then
            MessageBox.Show("El Remitente no puede superar 100 caracteres, se trunco el dato. Verifique")
            txtRtte.Text = Mid(txtRtte.Text, 1, 100)
        End If

        If (txtDestinatario.Text.Length = 0 And chkMail.Checked) Then
            MessageBox.Show("Si activa el envio de mail, debe completar el destinatario")
            txtDestinatario.Select()
            txtDestinatario.SelectAll()
            Exit Sub
        End If

        If txtDestinatario.Text.Length > 100 Then
            MessageBox.Show("El Destinatario no puede superar 100 caracteres, se trunco el dato. Verifique")
            txtDestinatario.Text = Mid(txtDestinatario.Text, 1, 100)
        End If

        oNotificacion.Descripcion = txtDescripcion.Text
        oNotificacion.Codigo = txtCodigo.Text
        oNotificacion.AvisoMail = chkMail.Checked
        oNotificacion.AvisoPantalla = chkPantalla.Checked

        ' Chequeo el contenido del combo
        sApellido = ""
        sNombre = ""
        If cbPersonas.Text.Length > 1 And cbPersonas.Text <> "Elija" Then
            ' Splits the combo text on ", ", so "Apellido, Nombre" gives both parts. Text without
            ' the separator leaves nombre empty, and text of one character or less, or "Elija",
            ' leaves both empty.
            Dim sDatos() As String = Split(cbPersonas.Text, ", ")
            sApellido = sDatos(0)
            If UBound(sDatos) > 0 Then sNombre = sDatos(1)
        End If
        ' Person and registrador are resolved back to ids by matching their display texts, with
        ' quotes escaped through fSqlTexto.
        oNotificacion.Persona = fBuscarID("Select idpersona as id from personas where per_apellido = '" & fSqlTexto(sApellido) & "' and per_nombre = '" & fSqlTexto(sNombre) & "'", oCNX)
        oNotificacion.Registrador = fBuscarID("Select idreloj as id  from registradores where rel_descripcion  = '" & fSqlTexto(cbRegistradores.Text) & "'", oCNX)
        oNotificacion.Rtte = txtRtte.Text
        oNotificacion.Dtno = txtDestinatario.Text
        oNotificacion.Activa = chkActiva.Checked
        oNotificacion.Evento = fMsgTipoEvento(cbEventos.Text)
        logAuditoria.Despues = "Des: " & oNotificacion.Descripcion & ", Id: " & oNotificacion.idNotificacion & ", Cod: " & oNotificacion.Codigo & ", Mail:" & oNotificacion.AvisoMail & ", Pant: " & oNotificacion.AvisoPantalla & ", idEvto: " & oNotificacion.Evento & ", IdPer: " & oNotificacion.Persona & ", IdReg: " & oNotificacion.Registrador & ", Rtte: " & oNotificacion.Rtte & ", Dtno: " & oNotificacion.Dtno
        ' Booleans are written as SQL literals. For Access and PostgreSQL, VB converts True to the
        ' bare word True; for other database types it is wrapped in quotes, giving 'True'.
        If oSistemaCFG.tipoBD = "Access" Or oSistemaCFG.tipoBD = "PostgreSQL" Then
            sActivo = oNotificacion.Activa
            sMail = oNotificacion.AvisoMail
            sPantalla = oNotificacion.AvisoPantalla
        Else
            sActivo = "'" & oNotificacion.Activa & "'"
            sMail = "'" & oNotificacion.AvisoMail & "'"
            sPantalla = "'" & oNotificacion.AvisoPantalla & "'"
        End If


        ' Any mode other than tEDIT reaching this point is treated as an insert, since tVIEW
        ' already returned earlier.
        If oNotificacion.Operacion = tEDIT Then   ' esta  en edicion de notificacion
            logAuditoria.Operacion = "Edicion"
            cmd.CommandText = "update accesosnotificaciones set not_activa = " & sActivo & ", not_descripcion = '" & fSqlTexto(oNotificacion.Descripcion) & "', not_codigo = '" & fSqlTexto(oNotificacion.Codigo) & "', not_mail = " & sMail & ", not_pantalla = " & sPantalla & ", not_evento = " & oNotificacion.Evento & ", not_persona = " & oNotificacion.Persona & ", not_registrador = " & oNotificacion.Registrador & ", not_rtte = '" & fSqlTexto(oNotificacion.Rtte) & "', not_dtno = '" & fSqlTexto(oNotificacion.Dtno) & "' where idnotificacion = " & oNotificacion.idNotificacion
            Try
                cmd.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                cmd.ExecuteNonQuery()
                If bMostrarResultado Then
                    MessageBox.Show("Se han actualizado con exito los datos de la notificacion.", "Edicion de Notificacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                bGraboBien = True
            Catch ex As Exception
                MessageBox.Show("Error en rutina pGrabarNotificacion (edicion). error: " & ex.Message & ". Ultimo comando: " & cmd.CommandText)
            End Try

        Else  ' si no estaba editando, es nueva notificacion (alta)
            logAuditoria.Operacion = "Alta"
            logAuditoria.Antes = ""

            cmd.CommandText = "insert into accesosnotificaciones (not_codigo, not_descripcion, not_activa , not_mail, not_pantalla, not_evento, not_persona, not_registrador, not_rtte, not_dtno) values ('" & fSqlTexto(oNotificacion.Codigo) & "','" & fSqlTexto(oNotificacion.Descripcion) & "'," & sActivo & ", " & sMail & ", " & sPantalla & ", " & oNotificacion.Evento & ", " & oNotificacion.Persona & ", " & oNotificacion.Registrador & ", '" & fSqlTexto(oNotificacion.Rtte) & "','" & fSqlTexto(oNotificacion.Dtno) & "')"
            Try
                cmd.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                cmd.ExecuteNonQuery()
                bGraboBien = True
                If bMostrarResultado Then
                    MessageBox.Show("Se ha realizado con exito el alta de la Notificacion.", "Alta de Notificacion.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Fetches the new id by matching the code. The loop keeps the last row read, so if
                ' several notifications share the code, the id comes from whichever row is
                ' returned last.
                cmd.CommandText = "select idnotificacion from  accesosnotificaciones where not_codigo = '" & fSqlTexto(oNotificacion.Codigo) & "'"
                reader = cmd.ExecuteReader
                While reader.Read
                    oNotificacion.idNotificacion = CLng(reader("idnotificacion"))
                End While
                reader.Close()
            Catch ex As Exception
                MessageBox.Show("Error en rutina pGrabarNotificacion (ALTA). Error:  " & ex.Message & ". Ultimo comando: " & cmd.CommandText)
            End Try

        End If

        ' Only a successful write with Cambio set is audited; saving an unchanged record in edit
        ' mode writes no audit entry.
        If bGraboBien And oNotificacion.Cambio Then
            fGrabarAuditoria(logAuditoria, oCNX, "pGrabarNotificacion")
            oNotificacion.Cambio = False
        End If

        pCargarListaNotificaciones("select * from accesosnotificaciones order by not_descripcion", lvNotificaciones)
        ' False makes the reselection search by id, so the record just saved stays selected after
        ' the reload; for an insert this uses the id fetched above.
        pSeleccionarNotificacion(False)
        If lvNotificaciones.Items.Count > 0 Then pMostrarNotificacion()
        pInhabilitarControles()
        pHabilitarControles()
        ' Controls are reset and Operacion returns to tVIEW last, whether or not the write
        ' succeeded, so a failed save also leaves edit mode.
        oNotificacion.Operacion = tVIEW

    End Sub

    Private Sub panelEdicion_Paint(sender As Object, e As PaintEventArgs) Handles panelEdicion.Paint

    End Sub

    Private Sub txtRtte_TextChanged(sender As Object, e As EventArgs) Handles txtRtte.TextChanged
        oNotificacion.Cambio = True
    End Sub

    Private Sub txtDestinatario_TextChanged(sender As Object, e As EventArgs) Handles txtDestinatario.TextChanged
        oNotificacion.Cambio = True
    End Sub

    ''' <summary>
    ''' Same sequence as btnBorrar and cmBorrar: delete, then return to view mode on the focused row
    ''' or row 0.
    ''' </summary>
    Private Sub tsmBorrar_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click
        pBorrarNotificacion()
        oNotificacion.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
        pSeleccionarNotificacion(True)
        pMostrarNotificacion()
    End Sub
End Class
