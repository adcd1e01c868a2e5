' Lets a user browse, search, create, edit and delete "novedades": records with a date range, a
' one-letter type, an optional schedule or justification, holiday flags, a seven-character weekday
' mask and a list of linked persons. Selecting a row copies its list columns into the shared
' oNovedad (pSeleccionarNovedad), and only then are the edit controls filled from oNovedad
' (pMostrarNovedad), so that order must hold. New and Edit set oNovedad.Operacion and switch to
' edit mode. pGrabarNovedad reads the controls back into oNovedad, validates them, inserts or
' updates, rewrites the person links, writes audit rows and reloads the list. Lists built here are
' capped at 500 rows with TOP or LIMIT, chosen by oSistemaCFG.tipoBD.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

''' <summary>
''' Row data moves between the list views, the shared oNovedad object and the open connection oCNX.
''' Editing is gated by oUsuarioLogueado.PermisoNovedades.
''' </summary>
Public Class formNovedades

    Private Sub DateTimeInput2_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub ToolStrip3_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)

    End Sub

    Private Sub LabelX5_Click(sender As Object, e As EventArgs) Handles LabelX5.Click

    End Sub

    ''' <summary>
    ''' Turns off every command in all three parallel command sets (tool strip buttons btn*, menu
    ''' items tsm*, context menu items cm*). Every caller follows it with pHabilitarControles or
    ''' pHabilitarControlesEdicion, so each mode starts from all-off and the enabler only turns on
    ''' what that mode needs.
    ''' </summary>
    Private Sub pInhabilitarControles()
        ' Neither enabler turns txtID back on, so the ID is never editable.
        txtID.Enabled = False
        panelDatos.Enabled = False

        btnCancelar.Enabled = False
        btnGrabar.Enabled = False
        btnNueva.Enabled = False
        btnBorrar.Enabled = False

        tsmNueva.Enabled = False
        tsmBorrar.Enabled = False
        tsmEditar.Enabled = False
        tsmGrabar.Enabled = False
        tsmCancelar.Enabled = False

        cmNueva.Enabled = False
        cmBorrar.Enabled = False
        cmEditar.Enabled = False
        cmGrabar.Enabled = False
        cmCancelar.Enabled = False

    End Sub
    ''' <summary>
    ''' Edit mode: opens the data panel and Save/Cancel in all three command sets. New, Delete and
    ''' Edit stay off from pInhabilitarControles. For a user without pABM, nothing is turned back
    ''' on.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If oUsuarioLogueado.PermisoNovedades = pABM Then       'Habilito solo si tiene permiso total(0) en el modulo
            panelDatos.Enabled = True

            btnCancelar.Enabled = True
            btnGrabar.Enabled = True

            tsmGrabar.Enabled = True
            tsmCancelar.Enabled = True

            cmGrabar.Enabled = True
            cmCancelar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Browse mode: New, Delete and Edit come on, while panelDatos stays disabled, so the fields
    ''' are read-only. Only the context-menu Cancel is enabled here; the toolbar and menu Cancel
    ''' stay off.
    ''' </summary>
    Private Sub pHabilitarControles()

        If oUsuarioLogueado.PermisoNovedades = pABM Then       'Habilito solo si tiene permiso total(0) en el modulo

            btnNueva.Enabled = True
            btnBorrar.Enabled = True

            tsmNueva.Enabled = True
            tsmBorrar.Enabled = True
            tsmEditar.Enabled = True

            cmNueva.Enabled = True
            cmBorrar.Enabled = True
            cmEditar.Enabled = True
            cmCancelar.Enabled = True
        End If
        ' Focus goes back to the list after every mode change, whatever the permission.
        lvNovedades.Select()

    End Sub
    ''' <summary>
    ''' Fills the edit controls purely from oNovedad, so pSeleccionarNovedad must have loaded it
    ''' first. An empty list clears the fields instead. Any exception is shown in a message box
    ''' naming this routine, and controls not yet reached keep their previous values.
    ''' </summary>
    Private Sub pMostrarNovedad()

        Try
            If lvNovedades.Items.Count > 0 Then
                txtID.Text = oNovedad.IDNovedad
                txtDescripcion.Text = oNovedad.Descripcion
                dtpDesde.Value = oNovedad.Desde
                dtpHasta.Value = oNovedad.Hasta

                ' Maps the stored letter to the display text used in cbTipo. An unknown letter
                ' leaves the previous text. Setting Text to one of the items added in
                ' formNovedades_Load selects that item, which lets cbTipo_SelectedIndexChanged
                ' show the matching fields.
                If oNovedad.Tipo = "J" Then cbTipo.Text = "Justificacion"
                If oNovedad.Tipo = "H" Then cbTipo.Text = "Cambio de horario"
                If oNovedad.Tipo = "F" Then cbTipo.Text = "Feriado"
                If oNovedad.Tipo = "A" Then cbTipo.Text = "Autorizacion"

                ' oNovedad.Horario and Justificacion hold IDs that pSeleccionarNovedad resolved
                ' from the row's descriptions, so this turns each ID back into its description for
                ' the combos.
                cbHorario.Text = fBuscarDescripcion("select hor_descripcion as descripcion from horarios where idhorario = " & oNovedad.Horario, oCNX)
                cbJustificacion.Text = fBuscarDescripcion("select jus_descripcion as descripcion from justificaciones where idjustificacion = " & oNovedad.Justificacion, oCNX)

                ' "E" selects the company option and "P" the persons option; any other value
                ' leaves the radio buttons unchanged. If optPersonas ends up unchecked, its
                ' CheckedChanged handler clears lvNovedadPersonas.
                If oNovedad.Afecta = "E" Then optEmpresa.Checked = True
                If oNovedad.Afecta = "P" Then optPersonas.Checked = True

                ' Holiday flags are stored as "S"/"N"; any value other than "S" shows as
                ' unchecked.
                If oNovedad.FeriadoPagaExtras = "S" Then
                    ckFeriadoPagaExtras.Checked = True
                Else
                    ckFeriadoPagaExtras.Checked = False
                End If
                If oNovedad.FeriadoPagaNormales = "S" Then
                    ckFeriadoPagaNormales.Checked = True
                Else
                    ckFeriadoPagaNormales.Checked = False
                End If

                If oNovedad.FeriadoCruzaDia = "S" Then
                    chkCruceDia.Checked = True
                Else
                    chkCruceDia.Checked = False
                End If

                ' Dias is a seven-character mask, Monday first, with "1" meaning the record
                ' applies that day. Empty becomes all days, and that default is written back into
                ' oNovedad. For example "1111100" checks Monday to Friday and clears Saturday and
                ' Sunday. A non-empty mask shorter than seven characters throws on the index and
                ' ends in the Catch below.
                If oNovedad.Dias = "" Then
                    oNovedad.Dias = "1111111"
                End If

                If oNovedad.Dias(0) = "1" Then
                    chkLunes.Checked = True
                Else
                    chkLunes.Checked = False
                End If

                If oNovedad.Dias(1) = "1" Then
                    chkMartes.Checked = True
                Else
                    chkMartes.Checked = False
                End If

                If oNovedad.Dias(2) = "1" Then
                    chkMiercoles.Checked = True
                Else
                    chkMiercoles.Checked = False
                End If

                If oNovedad.Dias(3) = "1" Then
                    chkJueves.Checked = True
                Else
                    chkJueves.Checked = False
                End If

                If oNovedad.Dias(4) = "1" Then
                    chkViernes.Checked = True
                Else
                    chkViernes.Checked = False
                End If

                If oNovedad.Dias(5) = "1" Then
                    chkSabado.Checked = True
                Else
                    chkSabado.Checked = False
                End If

                If oNovedad.Dias(6) = "1" Then
                    chkDomingo.Checked = True
                Else
                    chkDomingo.Checked = False
                End If

                ' Persons linked through rel_novedad_persona are loaded into lvNovedadPersonas by
                ' ID, surname, name and file number.
                pCargarPersonasNovedad("select idpersona as ID, per_apellido, per_nombre, per_legajo from personas where idpersona in( select idpersona from rel_novedad_persona where idnovedad = " & oNovedad.IDNovedad & ")", oCNX, lvNovedadPersonas, True)

            Else
                pLimpiarNovedad()
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina pMostrarNovedad", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the fields to the defaults of a blank record: today's dates, the "Elija" placeholder
    ''' that pGrabarNovedad rejects, the persons option and all seven days checked. The person list
    ''' ends empty.
    ''' </summary>
    Private Sub pLimpiarNovedad()

        txtID.Text = ""
        txtDescripcion.Text = ""
        dtpDesde.Value = Now
        dtpHasta.Value = Now

        cbTipo.Text = "Elija"
        cbJustificacion.Text = "Elija"
        cbHorario.Text = "Elija"
        ' Checking optPersonas enables panelPersonas through optPersonas_CheckedChanged.
        optPersonas.Checked = True
        lvNovedadPersonas.Items.Add("")
        lvNovedadPersonas.Items.Clear()

        chkLunes.Checked = True
        chkMartes.Checked = True
        chkMiercoles.Checked = True
        chkJueves.Checked = True
        chkViernes.Checked = True
        chkSabado.Checked = True
        chkDomingo.Checked = True
    End Sub
    ''' <summary>
    ''' Deletes either every checked row (when more than one is checked, after a single
    ''' confirmation) or the current oNovedad. Each deletion writes one audit row with the deleted
    ''' values. When at least one row went, the list is reloaded, ordered by description, and a row
    ''' is shown again.
    ''' </summary>
    Private Sub pBorrarNovedad()

        Dim oCmd As New OleDbCommand
        Dim i As Integer
        Dim nBajas As Integer
        Dim salir As Boolean

        Dim oAUD As New cAuditoria
        Dim sTexto As String = ""

        oAUD.Usuario = oUsuarioLogueado.id
        oAUD.Fecha = Now
        oAUD.Funcion = "Novedades"
        oAUD.Operacion = "Baja"
        ' This snapshot is what the single-delete path audits. The multi-delete path rebuilds
        ' Antes for each row.
        oAUD.Antes = "id: " & oNovedad.IDNovedad & ", Des: " & oNovedad.Descripcion & _
                     ", Dsd: " & oNovedad.Desde & ", Hst: " & oNovedad.Hasta


        Try
            oCmd.Connection = oCNX
            ' The shared connection is opened only if closed and is left open afterwards.
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
        Catch exp As OleDbException
            MessageBox.Show(exp.Message)
            Exit Sub
        End Try

        ' With exactly one checked row, the else branch acts on the current oNovedad, not on that
        ' checked row.
        If lvNovedades.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de una novedad seleccionada. Realmente desdea eliminarlas a todas?", "Baja de novedades", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            i = 0
            nBajas = 0
            salir = False

            ' i advances only when the row at i is not removed, because Remove shifts the next
            ' item into slot i. With four rows and rows 1 and 2 checked: i=0 skip, i=1 delete (old
            ' row 2 moves to 1), i=1 delete again, Count is now 2 so i=1 continues, old row 3 is
            ' unchecked, i=2 exceeds 1 and the loop stops.
            While salir = False

                If lvNovedades.Items(i).Checked = True Then

                    ' oNovedad is overwritten with the row being deleted so the audit text uses
                    ' it. After the loop it holds the last row attempted.
                    oNovedad.IDNovedad = lvNovedades.Items(i).Text
                    oNovedad.Descripcion = lvNovedades.Items(i).SubItems(1).Text
                    oNovedad.Desde = lvNovedades.Items(i).SubItems(2).Text
                    oNovedad.Hasta = lvNovedades.Items(i).SubItems(3).Text

                    Try
                        oCmd.CommandText = "delete from novedades  where idnovedad  = " & oNovedad.IDNovedad
                        oCmd.ExecuteNonQuery()

                        oAUD.Antes = "id: " & oNovedad.IDNovedad & ", Des: " & oNovedad.Descripcion & ", Dsd: " & oNovedad.Desde & ", Hst: " & oNovedad.Hasta

                        ' Single quotes in Antes are doubled so a description containing an
                        ' apostrophe stays inside the SQL literal.
                        oCmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values ('" & _
                                            oAUD.Fecha & "', " & oAUD.Usuario & ",'" & oAUD.Funcion & "','" & Replace(oAUD.Antes, "'", "''") & "','" & _
                                            oAUD.Despues & "','" & oAUD.Operacion & "')"
                        oCmd.ExecuteNonQuery()

                        nBajas = nBajas + 1
                        lvNovedades.Items(i).Remove()

                    Catch exp As OleDbException
                        MessageBox.Show(exp.Message)
                        i = i + 1
                    End Try

                Else
                    i = i + 1
                End If

                ' Checked after every step, including removals, so deleting the last rows also
                ' ends the loop.
                If i > lvNovedades.Items.Count - 1 Then
                    salir = True
                End If

            End While

        Else
            ' Confirmation here uses OK/Cancel; the multi-delete prompt uses Yes/No.
            If MessageBox.Show("Realmente desea borrar la novedad  " & oNovedad.Descripcion, "Confirmacion de borrado", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                Try
                    oCmd.CommandText = "delete from novedades  where idnovedad  = " & oNovedad.IDNovedad
                    oCmd.ExecuteNonQuery()
                    nBajas = nBajas + 1

                    ' nBajas is already counted before this insert, so a failed audit write still
                    ' triggers the list refresh below.
                    oCmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) values ('" & _
                                            oAUD.Fecha & "', " & oAUD.Usuario & ",'" & oAUD.Funcion & "','" & Replace(oAUD.Antes, "'", "''") & "','" & _
                                            oAUD.Despues & "','" & oAUD.Operacion & "')"

                    oCmd.ExecuteNonQuery()

                Catch exp As OleDbException
                    MessageBox.Show(exp.Message)
                End Try
            End If
        End If

        ' Refreshes only when something was deleted; the count chooses between the plural and
        ' singular messages.
        If nBajas > 0 Then
            If nBajas > 1 Then
                MessageBox.Show("Se han eliminado " & nBajas & " novedades de las seleccionadas.", "Baja de novedades", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Se ha borrado correctamente la novedad", "Baja exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            oNovedad.Operacion = tVIEW

            Dim sSql As String

            ' Same select in both dialects: PostgreSQL limits rows with LIMIT at the end, the
            ' other dialect with TOP after SELECT. pSeleccionarNovedad reads list columns by
            ' position, so it depends on how pCargarNovedades lays out this result.
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                sSql = "SELECT n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                         n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                         h.hor_descripcion, j.jus_descripcion 
                  FROM (Novedades n
                       LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                       LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion
                  ORDER BY nov_descripcion
                  LIMIT 500"

            Else

                sSql = "SELECT top 500 n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                         n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                         h.hor_descripcion, j.jus_descripcion 
                  FROM (Novedades n
                       LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                       LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion
                  ORDER BY nov_descripcion"

            End If

            pCargarNovedades(sSql, lvNovedades)

            ' The deleted ID is no longer in the list, so the search by oNovedad.IDNovedad finds
            ' nothing and the first row is taken.
            pSeleccionarNovedad(False)
            If lvNovedades.Items.Count > 0 Then
                pMostrarNovedad()
            Else
                pLimpiarNovedad()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies one list row into oNovedad. With bItmFocused the focused row is used; otherwise the
    ''' row whose ID matches oNovedad.IDNovedad is found and marked selected. If there is no match,
    ''' pos stays 0 and the first row is used. Schedule and justification descriptions are turned
    ''' into IDs, and holiday flags are normalized to "S"/"N".
    ''' </summary>
    Private Sub pSeleccionarNovedad(bItmFocused As Boolean)

        Dim pos As Integer = 0
        Dim Justificacion As String
        Dim Horario As String

        If lvNovedades.Items.Count > 0 Then

            Try
                If bItmFocused Then
                    pos = lvNovedades.FocusedItem().Index
                Else
                    Dim i As Integer
                    For i = 0 To lvNovedades.Items.Count - 1
                        If lvNovedades.Items(i).Text = oNovedad.IDNovedad Then
                            pos = lvNovedades.Items(i).Index
                            ' Setting Selected can raise lvNovedades_SelectedIndexChanged, which
                            ' reloads oNovedad from the focused row and refreshes the controls.
                            lvNovedades.Items(i).Selected = True
                        End If
                    Next i

                End If

            Catch ex As NullReferenceException

            End Try

            oNovedad.IDNovedad = lvNovedades.Items(pos).Text
            oNovedad.Descripcion = lvNovedades.Items(pos).SubItems(1).Text
            oNovedad.Desde = lvNovedades.Items(pos).SubItems(2).Text
            oNovedad.Hasta = lvNovedades.Items(pos).SubItems(3).Text
            oNovedad.Tipo = lvNovedades.Items(pos).SubItems(4).Text
            oNovedad.Afecta = lvNovedades.Items(pos).SubItems(5).Text

            Horario = lvNovedades.Items(pos).SubItems(6).Text
            ' Quotes are doubled before the lookup. A row without a schedule looks up an empty
            ' description.
            oNovedad.Horario = fBuscarID("select idhorario as id from horarios where hor_descripcion = '" & Replace(Horario, "'", "''") & "'", oCNX)

            Justificacion = lvNovedades.Items(pos).SubItems(7).Text
            oNovedad.Justificacion = fBuscarID("select idjustificacion as id from justificaciones where jus_descripcion = '" & Replace(Justificacion, "'", "''") & "'", oCNX)

            If lvNovedades.Items(pos).SubItems(8).Text = "S" Then
                oNovedad.FeriadoPagaNormales = "S"
            Else
                oNovedad.FeriadoPagaNormales = "N"
            End If

            If lvNovedades.Items(pos).SubItems(9).Text = "S" Then
                oNovedad.FeriadoPagaExtras = "S"
            Else
                oNovedad.FeriadoPagaExtras = "N"
            End If

            If lvNovedades.Items(pos).SubItems(10).Text = "S" Then
                oNovedad.FeriadoCruzaDia = "S"
            Else
                oNovedad.FeriadoCruzaDia = "N"
            End If

            ' The mask is copied as listed; pMostrarNovedad expands an empty one to all days.
            oNovedad.Dias = lvNovedades.Items(pos).SubItems(11).Text

        End If

    End Sub
    ''' <summary>
    ''' IDNovedad -1 marks a record not yet in the database. Controls switch to edit mode before the
    ''' fields are cleared.
    ''' </summary>
    Private Sub pNuevaNovedad()

        oNovedad.Operacion = tNEW
        oNovedad.IDNovedad = -1
        pInhabilitarControles()
        pHabilitarControlesEdicion()

        pLimpiarNovedad()

    End Sub
    ''' <summary>
    ''' Keeps the values already on screen and only switches to edit mode; Cambio is reset to False
    ''' for the new edit.
    ''' </summary>
    Private Sub pEditarNovedad()

        oNovedad.Operacion = tEDIT
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        oNovedad.Cambio = False

    End Sub

    Private Sub formNovedades_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)

        ' Load order: type choices, lookup combos, total count, the first 500 records, the first
        ' record shown, search fields, then browse mode.
        Dim oCmd As New System.Data.OleDb.OleDbCommand
        Dim nCant As Integer = 0
        Dim sSql As String

        cbTipo.Items.Clear()
        cbTipo.Items.Add("Cambio de horario")
        cbTipo.Items.Add("Justificacion")
        cbTipo.Items.Add("Autorizacion")
        cbTipo.Items.Add("Feriado")
        ' "Justificacion" is the default type, so the justification combo starts visible and the
        ' schedule combo hidden.
        cbTipo.Text = "Justificacion"

        pCargarCombo("select hor_descripcion as descripcion from horarios order by hor_descripcion", cbHorario, oCNX)
        lblHorario.Visible = False
        cbHorario.Visible = False

        pCargarCombo("select jus_descripcion as descripcion from justificaciones order by jus_descripcion", cbJustificacion, oCNX)
        lblJustificacion.Visible = True
        cbJustificacion.Visible = True

        ' The total is used only to tell the user, in the title, that the list is truncated at
        ' 500.
        oCmd.CommandText = "select count (*) from novedades"
        oCmd.Connection = oCNX

        If oCNX.State = ConnectionState.Closed Then
            oCNX.Open()
        End If

        nCant = oCmd.ExecuteScalar

        If nCant > 500 Then
            Me.Text = "ABM Novedades -- Mostrando 500 de " & nCant & " registros."
        End If

        ' The initial list is newest first by nov_desdestr. That column holds yyyyMMdd text, which
        ' sorts in calendar order because the year digits come first.
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            sSql = "SELECT n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                         n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                         h.hor_descripcion, j.jus_descripcion 
                  FROM (Novedades n
                       LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                       LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion
                  ORDER BY n.nov_desdestr desc
                  LIMIT 500"
        Else
            sSql = "SELECT top 500 n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                         n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                         h.hor_descripcion, j.jus_descripcion 
                  FROM (Novedades n
                       LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                       LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion
                  ORDER BY n.nov_desdestr desc"
        End If

        pCargarNovedades(sSql, lvNovedades)

        If lvNovedades.Items.Count > 0 Then
            ' On first load there is usually no focused item, so pSeleccionarNovedad falls back to
            ' row 0.
            pSeleccionarNovedad(True)
            pMostrarNovedad()
        Else
            ' -1 marks that no record is current.
            oNovedad.IDNovedad = -1
        End If

        ' These names must match the strings tested in btnBuscar_Click and
        ' lvNovedades_ColumnClick.
        cbBuscar.Items.Clear()
        cbBuscar.Items.Add("Descripcion")
        cbBuscar.Items.Add("Apellido")
        cbBuscar.Items.Add("Desde")
        cbBuscar.Items.Add("Hasta")
        cbBuscar.Items.Add("Tipo")
        cbBuscar.Items.Add("Justificacion")
        cbBuscar.Items.Add("Horario")

        pInhabilitarControles()
        pHabilitarControles()

    End Sub
    ''' <summary>
    ''' Shows only the fields that apply to the chosen type. Hidden controls keep their values, and
    ''' pGrabarNovedad still reads the schedule and justification combos whatever the type.
    ''' </summary>
    Private Sub cbTipo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbTipo.SelectedIndexChanged
        If cbTipo.Text = "Cambio de horario" Then
            lblHorario.Visible = True
            cbHorario.Visible = True
            lblJustificacion.Visible = False
            cbJustificacion.Visible = False
            ckFeriadoPagaNormales.Visible = False
            ckFeriadoPagaExtras.Visible = False
            chkCruceDia.Visible = False
            Return
        End If
        If cbTipo.Text = "Justificacion" Then
            lblHorario.Visible = False
            cbHorario.Visible = False
            lblJustificacion.Visible = True
            cbJustificacion.Visible = True
            ckFeriadoPagaNormales.Visible = False
            ckFeriadoPagaExtras.Visible = False
            chkCruceDia.Visible = False
            Return
        End If
        If cbTipo.Text = "Autorizacion" Then
            lblHorario.Visible = False
            cbHorario.Visible = False
            lblJustificacion.Visible = False
            cbJustificacion.Visible = False
            ckFeriadoPagaNormales.Visible = False
            ckFeriadoPagaExtras.Visible = False
            chkCruceDia.Visible = False
            Return
        End If
        If cbTipo.Text = "Feriado" Then
            lblHorario.Visible = False
            cbHorario.Visible = False
            lblJustificacion.Visible = False
            cbJustificacion.Visible = False
            ckFeriadoPagaNormales.Visible = True
            ckFeriadoPagaExtras.Visible = True
            chkCruceDia.Visible = True
        End If
    End Sub
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs)

        pNuevaNovedad()

    End Sub
    ''' <summary>
    ''' Toolbar, menu and context-menu commands all route to the same p* routines, so behavior
    ''' changes belong in those routines.
    ''' </summary>
    Private Sub NuevaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmNueva.Click

        pNuevaNovedad()

    End Sub
    Private Sub NuevaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles cmNueva.Click

        pNuevaNovedad()

    End Sub
    ''' <summary>
    ''' Snapshots oNovedad for the audit, copies the controls into oNovedad, validates, then inserts
    ''' or updates. It then replaces the person links, writes audit rows, reloads the list and
    ''' returns to browse mode. A failure at any stage leaves the form in edit mode.
    ''' </summary>
    Private Sub pGrabarNovedad()

        Dim i As Integer
        Dim n As Integer
        Dim oCmd As New OleDbCommand

        Dim oAUD As New cAuditoria
        Dim sTexto As String = ""

        oAUD.Usuario = oUsuarioLogueado.id
        oAUD.Fecha = Now
        oAUD.Funcion = "Novedades"
        oAUD.Antes = "id: " & oNovedad.IDNovedad & "; Dsd: " & oNovedad.Desde & _
            "; Hst: " & oNovedad.Hasta & "; Tip: " & oNovedad.Tipo & "; Des: " & oNovedad.Descripcion & _
            "; Afe: " & oNovedad.Afecta & "; Anor: " & oNovedad.Anormalidad & _
            "; FPE: " & oNovedad.FeriadoPagaExtras & _
            "; FPN: " & oNovedad.FeriadoPagaNormales & "; Hrio: " & oNovedad.Horario & _
            "; Jus: " & oNovedad.Justificacion

        ' Descriptions typed by the user are trimmed and cut to 30 characters.
        oNovedad.Descripcion = Mid(Trim(txtDescripcion.Text), 1, 30)
        ' Mid turns the DateTime into text in the current culture, and the first 10 characters
        ' keep the date part.
        oNovedad.Desde = Mid(dtpDesde.Value, 1, 10)
        oNovedad.Hasta = Mid(dtpHasta.Value, 1, 10)

        ' Assumes that text is in dd/MM/yyyy form: characters 7–10 (year), 4–5 (month) and 1–2
        ' (day) are joined into yyyyMMdd, the sortable form used by the list ordering.
        oNovedad.DesdeStr = Mid(dtpDesde.Value, 7, 4) & Mid(dtpDesde.Value, 4, 2) & Mid(dtpDesde.Value, 1, 2)
        oNovedad.HastaStr = Mid(dtpHasta.Value, 7, 4) & Mid(dtpHasta.Value, 4, 2) & Mid(dtpHasta.Value, 1, 2)

        ' IDs are looked up from the combo text even when the chosen type hides that combo.
        oNovedad.Horario = fBuscarID("select idhorario as id from horarios where hor_descripcion = '" & Replace(cbHorario.Text, "'", "''") & "'", oCNX)
        oNovedad.Justificacion = fBuscarID("select idjustificacion as id from justificaciones where jus_descripcion = '" & Replace(cbJustificacion.Text, "'", "''") & "'", oCNX)

        If optEmpresa.Checked = True Then
            oNovedad.Afecta = "E"
        End If
        If optPersonas.Checked = True Then
            oNovedad.Afecta = "P"
        End If

        ' Inverse of the letter mapping in pMostrarNovedad.
        If cbTipo.Text = "Justificacion" Then
            oNovedad.Tipo = "J"
        End If
        If cbTipo.Text = "Cambio de horario" Then
            oNovedad.Tipo = "H"
        End If
        If cbTipo.Text = "Autorizacion" Then
            oNovedad.Tipo = "A"
        End If
        If cbTipo.Text = "Feriado" Then
            oNovedad.Tipo = "F"
        End If
        If ckFeriadoPagaNormales.Checked = True Then
            oNovedad.FeriadoPagaNormales = "S"
        Else
            oNovedad.FeriadoPagaNormales = "N"
        End If

        If ckFeriadoPagaExtras.Checked = True Then
            oNovedad.FeriadoPagaExtras = "S"
        Else
            oNovedad.FeriadoPagaExtras = "N"
        End If

        If chkCruceDia.Checked = True Then
            oNovedad.FeriadoCruzaDia = "S"
        Else
            oNovedad.FeriadoCruzaDia = "N"
        End If

        ' Rebuilds the mask Monday first; this first assignment resets it and each later day
        ' appends. Checking Monday to Friday gives "1111100".
        If chkLunes.Checked = True Then
            oNovedad.Dias = "1"
        Else
            oNovedad.Dias = "0"
        End If

        If chkMartes.Checked = True Then
            oNovedad.Dias &= "1"
        Else
            oNovedad.Dias &= "0"
        End If

        If chkMiercoles.Checked = True Then
            oNovedad.Dias &= "1"
        Else
            oNovedad.Dias &= "0"
        End If

        If chkJueves.Checked = True Then
            oNovedad.Dias &= "1"
        Else
            oNovedad.Dias &= "0"
        End If

        If chkViernes.Checked = True Then
            oNovedad.Dias &= "1"
        Else
            oNovedad.Dias &= "0"
        End If

        If chkSabado.Checked = True Then
            oNovedad.Dias &= "1"
        Else
            oNovedad.Dias &= "0"
        End If

        If chkDomingo.Checked = True Then
            oNovedad.Dias &= "1"
        Else
            oNovedad.Dias &= "0"
        End If

        ' An empty description is generated as "from-date a to-date", plus the justification, or "
        ' CH= " and the schedule. It is shown in the text box and cut to 29 characters, overriding
        ' the empty value taken earlier.
        If txtDescripcion.Text.Length <= 0 Then
            txtDescripcion.Text = Format(dtpDesde.Value, "dd/MM/yyyy") & " a " & _
                Format(dtpHasta.Value, "dd/MM/yyyy")
            If oNovedad.Tipo = "J" Then
                txtDescripcion.Text += " " & cbJustificacion.Text
            Else
                If oNovedad.Tipo = "H" Then
                    txtDescripcion.Text += " CH= " & cbHorario.Text
                End If
            End If
            oNovedad.Descripcion = Mid(txtDescripcion.Text, 1, 29)

        End If

        ' Validation runs after oNovedad was already updated from the form. An early exit keeps
        ' Operacion, so the user can correct the field and save again.
        If dtpDesde.Text = "" Then
            MessageBox.Show("Error en la fecha desde.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            dtpDesde.Select()
            Exit Sub
        End If

        If dtpHasta.Text = "" Then
            MessageBox.Show("Error en la fecha hasta.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            dtpHasta.Select()
            Exit Sub
        End If

        ' Equal dates pass. The comparison uses the full DateTime values, including the time part.
        If dtpHasta.Value < dtpDesde.Value Then
            MessageBox.Show("Error en la vigencia. La fecha desde debe ser menor a la fecha hasta", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            dtpDesde.Select()
            Exit Sub
        End If

        ' "Elija" is the placeholder that pLimpiarNovedad sets.
        If cbTipo.Text = "Elija" Or cbTipo.Text.Length <= 0 Then
            MessageBox.Show("Debe elejir el tipo de justificacion")
            cbTipo.Select()
            Exit Sub
        End If


        If cbTipo.Text = "Justificacion" And (cbJustificacion.Text = "Elija" Or cbJustificacion.Text.Length <= 0) Then
            MessageBox.Show("No ha elejido ninguna justificacion")
            cbJustificacion.Select()
            Exit Sub
        End If

        If cbTipo.Text = "Cambio de horario" And (cbHorario.Text = "Elija" Or cbHorario.Text.Length <= 0) Then
            MessageBox.Show("No ha elejido el horario de la novedad")
            cbHorario.Select()
            Exit Sub
        End If


        ' i is 0 on success. A nonzero code other than eDESCONOCIDO shows no message but still
        ' skips the steps below. If Operacion is neither tNEW nor tEDIT, i keeps its initial 0 and
        ' the steps below still run.
        If oNovedad.Operacion = tNEW Then      'alta

            oAUD.Operacion = "Alta"
            ' A new record has no prior state to audit. The link rows below use
            ' oNovedad.IDNovedad, so they need the ID that fAltaNovedad leaves in oNovedad.
            oAUD.Antes = ""
            i = fAltaNovedad(oCNX, oNovedad)
            If i <> 0 Then
                If i = eDESCONOCIDO Then 'Error de comunicacion con la base
                    MessageBox.Show("error desconocido")
                End If
            End If
        Else

            If oNovedad.Operacion = tEDIT Then 'edicion
                oAUD.Operacion = "Edicion"
                i = fEditarNovedad(oCNX, oNovedad)
                If i <> 0 Then
                    If i = eDESCONOCIDO Then   'Error de comunicacion con la base
                        MessageBox.Show("La novedad no se pudo actualizar debido a un problema desconocido.", "Edicion de novedad.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        End If

        If i = 0 Then
            oCmd.Connection = oCNX
            Try
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                oAUD.Despues = "id: " & oNovedad.IDNovedad & "; Dsd: " & oNovedad.Desde & _
                    "; Hst: " & oNovedad.Hasta & "; Tip: " & oNovedad.Tipo & "; Des: " & oNovedad.Descripcion & _
                    "; Afe: " & oNovedad.Afecta & "; Anor: " & oNovedad.Anormalidad & _
                    "; FPE: " & oNovedad.FeriadoPagaExtras & _
                    "; FPN: " & oNovedad.FeriadoPagaNormales & "; Hrio: " & oNovedad.Horario & _
                    "; Jus: " & oNovedad.Justificacion

                ' The first audit row covers the record itself; the following ones cover its
                ' persons.
                fGrabarAuditoria(oAUD, oCNX, "pGrabarNovedad (novedad)")

                ' Links are replaced wholesale: all are deleted, then one row is inserted for each
                ' person now in the list, using each item's Text as the person ID.
                oCmd.CommandText = "delete from rel_novedad_persona where idnovedad = " & oNovedad.IDNovedad
                oCmd.ExecuteNonQuery()

                oAUD.Despues = " >> Personas (legajo): "
                oAUD.Antes = oNovedad.LegajosAnteriores

                For n = 0 To lvNovedadPersonas.Items.Count - 1

                    oCmd.CommandText = "insert into rel_novedad_persona (idnovedad,idpersona) values (" & _
                        oNovedad.IDNovedad & "," & lvNovedadPersonas.Items(n).Text & ")"
                    oCmd.ExecuteNonQuery()

                    ' Each person's file number is appended to Despues. Once the text reaches 237
                    ' characters it gets "..." and is written as its own audit row, then restarts
                    ' as " >> ".
                    sTexto = fBuscarDescripcion("select per_legajo as descripcion from personas where idpersona = " & lvNovedadPersonas.Items(n).Text, oCNX)
                    oAUD.Despues += sTexto & "; "
                    If oAUD.Despues.Length >= 237 Then
                        oAUD.Despues += "..."
                        fGrabarAuditoria(oAUD, oCNX, "pGrabarNovedad (personas)")
                        oAUD.Despues = " >> "
                    End If
                Next n

                'Si me quedan Permisos sin grabar (salen de la condicion del if anterior si me paso de 240 caracteres)
                If oAUD.Despues.Length > 4 Then
                    fGrabarAuditoria(oAUD, oCNX, "pGrabarNovedad (personas - ult)")
                End If

            Catch exp As Exception
                MessageBox.Show(exp.Message)
                i = eDESCONOCIDO
            End Try
        End If

        ' After a save the list is ordered by description, not by date as on load.
        If i = 0 Then       'Grabo todo ok

            Dim strSELECT As String
            'Cargo de nuevo las novedades y muestro la primera
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                strSELECT = "SELECT n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                                 n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                                 h.hor_descripcion, j.jus_descripcion 
                         FROM (Novedades n
                               LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                               LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion
                         ORDER BY nov_descripcion
                         LIMIT 500"
            Else

                strSELECT = "SELECT top 500 n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                                 n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                                 h.hor_descripcion, j.jus_descripcion 
                          FROM (Novedades n
                               LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                               LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion
                          ORDER BY nov_descripcion"
            End If

            pCargarNovedades(strSELECT, lvNovedades)
            oCmd.CommandText = "select count (*) from novedades"
            oCmd.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            n = oCmd.ExecuteScalar

            ' The title changes only above 500 records; otherwise the previous title stays.
            If n > 500 Then
                Me.Text = "ABM Novedades -- Mostrando 500 de " & n & " registros."
            End If

            ' Finds the saved record by its ID in the reloaded list, shows it and returns to
            ' browse mode.
            pSeleccionarNovedad(False)
            pMostrarNovedad()

            pInhabilitarControles()
            pHabilitarControles()
        End If

    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs)

        pBorrarNovedad()

    End Sub

    ''' <summary>
    ''' Re-runs the current search filter sorted by the clicked column (ID, description, from or
    ''' to); clicks on any other column do nothing. Column names are unqualified here.
    ''' </summary>
    Private Sub lvNovedades_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvNovedades.ColumnClick
        Dim sSql As String

        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            sSql = "SELECT n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                         n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                         h.hor_descripcion, j.jus_descripcion 
                  FROM (Novedades n
                       LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                       LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion"
        Else
            sSql = "Select top 500 n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                         n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                         h.hor_descripcion, j.jus_descripcion 
                  FROM (Novedades n
                       LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                       LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion"
        End If

        If e.Column = 0 Or e.Column = 1 Or e.Column = 2 Or e.Column = 3 Then

            ' An empty search field defaults to description and is written back to the combo.
            If cbBuscar.Text = "" Then
                cbBuscar.Text = "Descripcion"
            End If

            ' An empty search text means no filter. Quotes are doubled before the text is put into
            ' a literal.
            If txtDato.Text <> "" Then
                Dim sDato As String = Replace(txtDato.Text, "'", "''")
                If cbBuscar.Text = "Descripcion" Then
                    sSql &= " where nov_descripcion like '%" & sDato & "%'"
                ElseIf cbBuscar.Text = "Apellido" Then
                    sSql &= " where idnovedad in(select idnovedad from rel_novedad_persona where idpersona in(select idpersona from personas where  per_apellido like '%" & sDato & "%'))"
                ElseIf cbBuscar.Text = "Tipo" Then
                    ' Type matches the stored letter, such as "J", not the display name.
                    sSql &= " where nov_tipo = '" & sDato & "'"
                ElseIf cbBuscar.Text = "Desde" Then
                    ' From and To compare against the stored text exactly, not by date range.
                    sSql &= " where nov_desde = '" & sDato & "'"
                ElseIf cbBuscar.Text = "Hasta" Then
                    sSql &= " where nov_hasta = '" & sDato & "'"
                ElseIf cbBuscar.Text = "Justificacion" Then
                    sSql &= " where nov_justificacion in(select idjustificacion from justificaciones where jus_descripcion like  '%" & sDato & "%')"
                ElseIf cbBuscar.Text = "Horario" Then
                    sSql &= " where nov_horario in(select idhorario  from horarios where hor_descripcion like  '%" & sDato & "%')"
                End If
            End If

            If e.Column = 0 Then
                sSql &= " order by idnovedad"
            ElseIf e.Column = 1 Then
                sSql &= " order by nov_descripcion"
            ElseIf e.Column = 2 Then
                sSql &= " order by nov_desdestr"
            ElseIf e.Column = 3 Then
                sSql &= " order by nov_hastastr"
            End If

            ' PostgreSQL needs LIMIT after ORDER BY; the other dialect already has TOP in the
            ' select.
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                sSql &= " LIMIT 500"
            End If

            pCargarNovedades(sSql, lvNovedades)
        End If

    End Sub

    ''' <summary>
    ''' Without pABM a double-click does nothing.
    ''' </summary>
    Private Sub lvNovedades_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvNovedades.MouseDoubleClick
        If oUsuarioLogueado.PermisoNovedades = pABM Then
            pEditarNovedad()
        End If
    End Sub

    ''' <summary>
    ''' Any change of selection drops a pending edit: oNovedad is reloaded from the focused row,
    ''' Operacion returns to tVIEW and the fields are overwritten.
    ''' </summary>
    Private Sub lvNovedades_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvNovedades.SelectedIndexChanged

        pSeleccionarNovedad(True)
        pInhabilitarControles()
        pHabilitarControles()
        oNovedad.Operacion = tVIEW
        pMostrarNovedad()

    End Sub


    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmBorrar.Click

        pBorrarNovedad()

    End Sub

    Private Sub EditarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmEditar.Click

        pEditarNovedad()

    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click

        Me.Close()

    End Sub


    Private Sub btnCancelar_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub btnSalir_Click(sender As Object, e As EventArgs)

        Me.Close()

    End Sub

    Private Sub dtpDesde_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnBuscarPersonas_Click(sender As Object, e As EventArgs) Handles btnBuscarPersonas.Click

        ' Builds the from-date as yyyyMMdd with zero-padded month and day, and stores it in the
        ' shared variable before the modal person dialog opens.
        sFechaDesdeNovedad = dtpDesde.Value.Year.ToString + Format(dtpDesde.Value.Month, "00") + Format(dtpDesde.Value.Day, "00")
        formNovedadPersonas.ShowDialog()

    End Sub

    ''' <summary>
    ''' Removes checked persons from the on-screen list only. The database links change when
    ''' pGrabarNovedad rewrites them. i advances only past unchecked rows, because Remove shifts the
    ''' next item into slot i.
    ''' </summary>
    Private Sub btnBorrarPersona_Click(sender As Object, e As EventArgs) Handles btnBorrarPersona.Click

        Dim i As Integer
        Dim salir As Boolean

        If lvNovedadPersonas.Items.Count > 0 Then

            salir = False
        Else
            salir = True
        End If
        i = 0
        While salir = False
            If lvNovedadPersonas.Items(i).Checked = True Then

                lvNovedadPersonas.Items(i).Remove()

            Else
                i = i + 1
            End If

            If i > lvNovedadPersonas.Items.Count - 1 Then
                salir = True
            End If

        End While

    End Sub

    ''' <summary>
    ''' Unlike the other loads, this search has no 500-row cap. The title shows how many rows came
    ''' back, newest first.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        Dim sSql As String

        Try
            sSql = "SELECT n.idNovedad, n.nov_descripcion, n.nov_Desde, n.nov_Hasta, n.nov_tipo, n.nov_afecta, n.nov_horario, n.nov_justificacion,
                         n.nov_fer_paga_normales , n.nov_fer_paga_extras, n.nov_fer_cruce_dia, n.nov_dias, h.idHorario,
                         h.hor_descripcion, j.jus_descripcion 
                    FROM (Novedades n
                       LEFT JOIN Horarios h on n.nov_horario = h.idHorario )
                       LEFT JOIN justificaciones j On n.nov_justificacion = j.IdJustificacion"

            If cbBuscar.Text = "" Then
                cbBuscar.Text = "Descripcion"
            End If

            If txtDato.Text <> "" Then
                Dim sDato As String = Replace(txtDato.Text, "'", "''")

                If cbBuscar.Text = "Descripcion" Then
                    sSql &= " where n.nov_descripcion Like '%" & sDato & "%'"
                ElseIf cbBuscar.Text = "Apellido" Then
                    sSql &= " where n.idnovedad in(select idnovedad from rel_novedad_persona where idpersona in(select idpersona from personas where  per_apellido like '%" & sDato & "%'))"
                ElseIf cbBuscar.Text = "Tipo" Then
                    sSql &= " where n.nov_tipo = '" & sDato & "'"
                ElseIf cbBuscar.Text = "Desde" Then
                    sSql &= " where n.nov_desde = '" & sDato & "'"
                ElseIf cbBuscar.Text = "Hasta" Then
                    sSql &= " where n.nov_hasta = '" & sDato & "'"
                ElseIf cbBuscar.Text = "Justificacion" Then
                    sSql &= " where n.nov_justificacion in(select idjustificacion from justificaciones where jus_descripcion like  '%" & sDato & "%')"
                ElseIf cbBuscar.Text = "Horario" Then
                    sSql &= " where n.nov_horario in(select idhorario  from horarios where hor_descripcion like  '%" & sDato & "%')"
                End If
            End If

            sSql &= " order by n.nov_desdestr desc "

            pCargarNovedades(sSql, lvNovedades)

            Me.Text = "AMB Novedades -- Mostrando " & lvNovedades.Items.Count & " registros"

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Rutina boton BUSCAR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Switching to the company option clears the person list, so a save then writes no person
    ''' links.
    ''' </summary>
    Private Sub optPersonas_CheckedChanged(sender As Object, e As EventArgs) Handles optPersonas.CheckedChanged
        If optPersonas.Checked = True Then
            panelPersonas.Enabled = True
        Else
            panelPersonas.Enabled = False
            lvNovedadPersonas.Items.Clear()
        End If
    End Sub

    Private Sub EditarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles cmEditar.Click
        pEditarNovedad()
    End Sub

    Private Sub BorrarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles cmBorrar.Click
        pBorrarNovedad()
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCancelarNovedad()
    End Sub

    Private Sub btnNueva_Click(sender As Object, e As EventArgs) Handles btnNueva.Click
        pNuevaNovedad()
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        pGrabarNovedad()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        pBorrarNovedad()
    End Sub

    Private Sub brnSalir_Click(sender As Object, e As EventArgs) Handles brnSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmGrabar_Click(sender As Object, e As EventArgs) Handles tsmGrabar.Click
        pGrabarNovedad()
    End Sub

    Private Sub tsmCancelar_Click(sender As Object, e As EventArgs) Handles tsmCancelar.Click
        pCancelarNovedad()
    End Sub

    Private Sub cmGrabar_Click(sender As Object, e As EventArgs) Handles cmGrabar.Click
        pGrabarNovedad()
    End Sub

    ''' <summary>
    ''' Like pCancelarNovedad, this enables the browse controls again afterwards.
    ''' </summary>
    Private Sub cmCancelar_Click(sender As Object, e As EventArgs) Handles cmCancelar.Click
        pInhabilitarControles()
        pHabilitarControles()
        oNovedad.Operacion = tVIEW
    End Sub

    ''' <summary>
    ''' Checks every record row, preparing a multi-row delete.
    ''' </summary>
    Private Sub lblTodasNov_Click(sender As Object, e As EventArgs) Handles lblTodasNov.Click
        Dim i As Integer

        For i = 0 To lvNovedades.Items.Count - 1
            lvNovedades.Items(i).Checked = True
        Next i

    End Sub

    Private Sub lblNingunaNov_Click(sender As Object, e As EventArgs) Handles lblNingunaNov.Click
        Dim i As Integer

        For i = 0 To lvNovedades.Items.Count - 1
            lvNovedades.Items(i).Checked = False
        Next i

    End Sub
    ''' <summary>
    ''' Returns to browse mode without restoring field values; edited text stays on screen until
    ''' another row is selected.
    ''' </summary>
    Private Sub pCancelarNovedad()
        pInhabilitarControles()
        pHabilitarControles()
        oNovedad.Operacion = tVIEW
    End Sub

    ''' <summary>
    ''' Checks every person row, for use with btnBorrarPersona.
    ''' </summary>
    Private Sub lblTodas_Click(sender As Object, e As EventArgs) Handles lblTodas.Click
        Dim i As Integer

        For i = 0 To lvNovedadPersonas.Items.Count - 1
            lvNovedadPersonas.Items(i).Checked = True
        Next i

    End Sub

    Private Sub lblNinguna_Click(sender As Object, e As EventArgs) Handles lblNinguna.Click
        Dim i As Integer

        For i = 0 To lvNovedadPersonas.Items.Count - 1
            lvNovedadPersonas.Items(i).Checked = False
        Next i

    End Sub


End Class
