' Maintains the three levels of groups stored in tables agrupacion1, agrupacion2 and agrupacion3,
' plus the display names of those levels kept in cfggeneral and mirrored in General.oSistemaCFG.
' The level name shown in cbAgrupaciones decides which table every query, insert, update and
' delete targets, so the three names must stay distinct, which btnGrabarAgrupacion_Click enforces.
' Selection in lvGrupos fills the shared General.oGrupo. Its Operacion value (tNEW, tEDIT, tVIEW)
' tells pGrabarGrupo whether to insert or update, and its cambio flag, like oSistemaCFG.CambioAgr,
' is raised by TextChanged handlers. Level-1 groups can also be copied as rows of a departments
' table in a second Jet database at oSistemaCFG.DirbaseDatosAtt when SincronizarAtt is set. Edit,
' cancel, delete and a successful save reset the controls by first disabling all of them and then
' enabling those the user's PermisoGrupos allows.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports System.IO
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Data.OleDb
Imports DevComponents.AdvTree
Public Class formGrupos
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills dbCmd with positional OleDb parameters. The "?" name is not used for matching, so
    ''' values must be passed in the same order as the "?" marks in CommandText. Parameters left
    ''' from an earlier statement are cleared first, which lets one command object be reused across
    ''' several statements. A Nothing value is bound as an empty string, so pCargarParametros(cmd,
    ''' "A01", Nothing) binds "A01" and "".
    ''' </summary>
    Private Sub pCargarParametros(ByVal dbCmd As OleDbCommand, ByVal ParamArray valores() As Object)
        dbCmd.Parameters.Clear()
        For Each valor As Object In valores
            dbCmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
    End Sub

    ''' <summary>
    ''' Validates the three level names and, when any of their boxes changed since the form loaded,
    ''' writes them to cfggeneral and records an audit entry.
    ''' </summary>
    Private Sub btnGrabarAgrupacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabarAgrupacion.Click
        Dim dbCmd As OleDbCommand = New OleDbCommand
        Dim oAutoria = New cAuditoria
        Dim i As Integer

        ' The checks run in a fixed order. The first failure shows a message, focuses the
        ' offending box and leaves, so nothing is saved until all three names pass.
        If txtAgrupacion1.Text.Length <= 0 Then
            MessageBox.Show("No puede dejar vacio agrupacion 1.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAgrupacion1.Select()
            Exit Sub
        End If
        If txtAgrupacion2.Text.Length <= 0 Then
            MessageBox.Show("No puede dejar vacio agrupacion 2.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAgrupacion2.Select()
            Exit Sub
        End If
        ' Level 2 is compared with level 1 here, and level 3 with levels 2 and 1 below. The
        ' comparisons ignore case.
        If txtAgrupacion2.Text.ToUpper = txtAgrupacion1.Text.ToUpper Then
            MessageBox.Show("No puede repetir descripcion de agruapaciones.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAgrupacion2.Select()
            Exit Sub
        End If
        If txtAgrupacion3.Text.Length <= 0 Then
            MessageBox.Show("No puede dejar vacio agrupacion 3.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAgrupacion3.Select()
            Exit Sub
        End If
        If txtAgrupacion2.Text.ToUpper = txtAgrupacion3.Text.ToUpper Then
            MessageBox.Show("No puede repetir descripcion de agruapaciones.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAgrupacion3.Select()
            Exit Sub
        End If
        If txtAgrupacion1.Text.ToUpper = txtAgrupacion3.Text.ToUpper Then
            MessageBox.Show("No puede repetir descripcion de agruapaciones.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtAgrupacion3.Select()
            Exit Sub
        End If
        ' Only space, hyphen and period are rejected; any other character passes these loops. For
        ' example "VENTAS_2" passes, while "VENTAS 2" stops at index 6.
        For i = 0 To txtAgrupacion1.Text.Length - 1
            If txtAgrupacion1.Text(i).ToString = " " Or txtAgrupacion1.Text(i).ToString = "-" Or txtAgrupacion1.Text(i).ToString = "." Then
                MessageBox.Show("Verifique Agrupacion 1. No se permiten espacios o guion del medio o punto en los nombre de agrupaciones. Solo Letras, numeros y guion bajo.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtAgrupacion1.Select()
                Exit Sub
            End If
        Next
        For i = 0 To txtAgrupacion2.Text.Length - 1
            If txtAgrupacion2.Text(i).ToString = " " Or txtAgrupacion2.Text(i).ToString = "-" Or txtAgrupacion2.Text(i).ToString = "." Then
                MessageBox.Show("Verifique Agrupacion 2. No se permiten espacios o guion del medio o punto en los nombre de agrupaciones. Solo Letras, numeros y guion bajo.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtAgrupacion2.Select()
                Exit Sub
            End If
        Next
        For i = 0 To txtAgrupacion3.Text.Length - 1
            If txtAgrupacion3.Text(i).ToString = " " Or txtAgrupacion3.Text(i).ToString = "-" Or txtAgrupacion3.Text(i).ToString = "." Then
                MessageBox.Show("Verifique Agrupacion 3. No se permiten espacios, guion del medio o punto en los nombre de agrupaciones. Solo Letras, numeros y guion bajo.", "Verifique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtAgrupacion3.Select()
                Exit Sub
            End If
        Next

        ' CambioAgr is raised by the TextChanged handlers of the three boxes and cleared in
        ' formGrupos_Load after the boxes are filled. Saving without typing anything therefore
        ' skips both the update and the audit.
        If General.oSistemaCFG.CambioAgr Then
            oAutoria.Fecha = Now
            oAutoria.Funcion = "Agrupaciones"
            oAutoria.Operacion = "Edicion"
            oAutoria.Usuario = General.oUsuarioLogueado.id
            ' Antes is captured before oSistemaCFG is overwritten. The names are stored
            ' upper-cased, so typing "ventas" saves and lists "VENTAS".
            oAutoria.Antes = General.oSistemaCFG.Agrupacion1 & "; " & General.oSistemaCFG.Agrupacion2 & "; " & General.oSistemaCFG.Agrupacion3
            General.oSistemaCFG.Agrupacion1 = Trim(txtAgrupacion1.Text.ToUpper)
            General.oSistemaCFG.Agrupacion2 = Trim(txtAgrupacion2.Text.ToUpper)
            General.oSistemaCFG.Agrupacion3 = Trim(txtAgrupacion3.Text.ToUpper)
            oAutoria.Despues = General.oSistemaCFG.Agrupacion1 & "; " & General.oSistemaCFG.Agrupacion2 & "; " & General.oSistemaCFG.Agrupacion3
            Try
                dbCmd.Connection = General.oCNX
                ' The update has no WHERE clause, so it rewrites every row of cfggeneral. The
                ' combo refresh, message and audit below run only when exactly one row was
                ' affected. oSistemaCFG already holds the new names at this point, whatever the
                ' update returns.
                dbCmd.CommandText = "update cfggeneral set agrupacion1 = ?, agrupacion2 = ?, agrupacion3 = ?"
                pCargarParametros(dbCmd, General.oSistemaCFG.Agrupacion1, General.oSistemaCFG.Agrupacion2, General.oSistemaCFG.Agrupacion3)
                ' The shared connection is opened only when it is closed, and it is not closed
                ' again here.
                If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()
                If dbCmd.ExecuteNonQuery = 1 Then
                    ' The combo items are rebuilt from the new names because fComandoBusqueda,
                    ' pGrabarGrupo and pBorrarGrupo pick their table by comparing
                    ' cbAgrupaciones.Text with these same names.
                    cbAgrupaciones.Items.Clear()
                    cbAgrupaciones.Items.Add(General.oSistemaCFG.Agrupacion1)
                    cbAgrupaciones.Items.Add(General.oSistemaCFG.Agrupacion2)
                    cbAgrupaciones.Items.Add(General.oSistemaCFG.Agrupacion3)
                    cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1
                    MessageBox.Show("Se grabaron los datos correctamente", "Grabacion exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    General.fGrabarAuditoria(oAutoria, General.oCNX, "Actualizar descripcion de agrupaciones")
                End If
            Catch ex As OleDb.OleDbException
                MessageBox.Show(ex.Message, "Error de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If


    End Sub

    Private Sub formGrupos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filling the three boxes fires their TextChanged handlers when the text changes, which
        ' sets CambioAgr. For that reason the flag is cleared only after the boxes are filled;
        ' moving the reset above them would make every later save rewrite cfggeneral.
        pDimensionarTextosTS(Me)
        txtAgrupacion1.Text = General.oSistemaCFG.Agrupacion1
        txtAgrupacion2.Text = General.oSistemaCFG.Agrupacion2
        txtAgrupacion3.Text = General.oSistemaCFG.Agrupacion3
        General.oSistemaCFG.CambioAgr = False
        cbAgrupaciones.Items.Clear()
        cbAgrupaciones.Items.Add(General.oSistemaCFG.Agrupacion1)
        cbAgrupaciones.Items.Add(General.oSistemaCFG.Agrupacion2)
        cbAgrupaciones.Items.Add(General.oSistemaCFG.Agrupacion3)
        cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1
        cbBuscar.Items.Clear()
        cbBuscar.Items.Add("Codigo")
        cbBuscar.Items.Add("Descripcion")
        cbBuscar.Text = "Descripcion"
        ' pInHabilitarControles first disables everything, and then pHabilitarControles enables
        ' what PermisoGrupos allows. Reversing the two calls would leave every control disabled.
        Call pInHabilitarControles()
        Call pHabilitarControles()
        ' The first list always shows level 1, matching the combo text set above.
        Call General.pCargarListaGrupos("Select idagrupacion1 as id, agrup1_codigo as codigo, agrup1_descripcion as descripcion from agrupacion1 order by agrup1_descripcion", lvGrupos)
        If lvGrupos.Items.Count > 0 Then
            lvGrupos.Select()
            lvGrupos.Items.Item(0).Focused = True
            Dim k As Integer
            ' k is never assigned, so it holds 0 and the first row's id, code and description are
            ' copied into oGrupo.
            General.oGrupo.IDGrupo = lvGrupos.Items.Item(k).Text
            General.oGrupo.Codigo = lvGrupos.Items.Item(k).SubItems(1).Text
            General.oGrupo.Descripcion = lvGrupos.Items.Item(k).SubItems(2).Text
            Call pMostrarGrupo()
        End If

        ' pMostrarGrupo writes to txtCodigo and txtDescripcion, whose TextChanged handlers set
        ' oGrupo.cambio. The flag is therefore reset after the first row is shown, not before.
        General.oGrupo.cambio = False
    End Sub

    Private Sub ToolStrip3_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip3.ItemClicked

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Reloads lvGrupos with the query fComandoBusqueda builds from the level combo, the field
        ' combo and txtDato.
        Call General.pCargarListaGrupos(fComandoBusqueda(), lvGrupos)
    End Sub

    Private Sub cbAgrupaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAgrupaciones.Click

    End Sub

    Private Sub NuevoGrupoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Call pNuevoGrupo()
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNuevo.Click
        Call pNuevoGrupo()
    End Sub

    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmBorrar.Click
        Call pBorrarGrupo()
    End Sub

    ''' <summary>
    ''' Builds the SELECT for the level whose name equals cbAgrupaciones.Text. The columns are
    ''' aliased to id, codigo and descripcion so pCargarListaGrupos can read any of the three tables
    ''' the same way. With txtDato empty, every row is returned. Otherwise a LIKE '%text%' filter is
    ''' applied to the description when cbBuscar reads "Descripcion", and to the code for any other
    ''' value. Results are always ordered by description.
    ''' </summary>
    Private Function fComandoBusqueda() As String
        fComandoBusqueda = ""
        Do
            If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1 Then
                fComandoBusqueda = "Select idAgrupacion1 as id, agrup1_codigo as codigo, agrup1_descripcion as descripcion from agrupacion1"
                If txtDato.Text <> "" Then
                    If cbBuscar.Text = "Descripcion" Then
                        ' Quotes in the search text are doubled before being placed in the
                        ' literal, so typing O'Neil gives like '%O''Neil%'.
                        fComandoBusqueda = fComandoBusqueda & " where agrup1_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%'"
                    Else
                        fComandoBusqueda = fComandoBusqueda & " where agrup1_codigo like '%" & txtDato.Text.Replace("'", "''") & "%'"
                    End If

                End If
                fComandoBusqueda = fComandoBusqueda & " order by agrup1_descripcion"
                Exit Do
            End If
            ' The level-2 and level-3 branches build the same statement against their own table
            ' and column names.
            If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion2 Then
                fComandoBusqueda = "Select idAgrupacion2 as id, agrup2_codigo as codigo, agrup2_descripcion as descripcion from agrupacion2"
                If txtDato.Text <> "" Then
                    If cbBuscar.Text = "Descripcion" Then
                        fComandoBusqueda = fComandoBusqueda & " where agrup2_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%'"
                    Else
                        fComandoBusqueda = fComandoBusqueda & " where agrup2_codigo like '%" & txtDato.Text.Replace("'", "''") & "%'"
                    End If

                End If
                fComandoBusqueda = fComandoBusqueda & " order by agrup2_descripcion"
                Exit Do
            End If
            If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion3 Then
                fComandoBusqueda = "Select idAgrupacion3 as id, agrup3_codigo as codigo, agrup3_descripcion as descripcion from agrupacion3"
                If txtDato.Text <> "" Then
                    If cbBuscar.Text = "Descripcion" Then
                        fComandoBusqueda = fComandoBusqueda & " where agrup3_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%'"
                    Else
                        fComandoBusqueda = fComandoBusqueda & " where agrup3_codigo like '%" & txtDato.Text.Replace("'", "''") & "%'"
                    End If

                End If
                fComandoBusqueda = fComandoBusqueda & " order by agrup3_descripcion"
                Exit Do
            End If
            cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1
        Loop
    End Function

    ''' <summary>
    ''' Enables the data panel and the save and cancel actions, but only for users whose
    ''' PermisoGrupos equals pABM. Callers disable everything first, so for other users edit mode
    ''' leaves the form read-only.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        If General.oUsuarioLogueado.PermisoGrupos = pABM Then
            panelDatos.Enabled = True
            btnGrabar.Enabled = True
            btnCancelar.Enabled = True
            cmGrabar.Enabled = True
            cmCancelar.Enabled = True
        End If
        lvGrupos.Select()
    End Sub

    ''' <summary>
    ''' Enables the browse-time actions (new, edit, delete, import, level names) for pABM users.
    ''' Save and cancel are not enabled here; only pHabilitarControlesEdicion turns them on. When
    ''' sPRODUCTO equals the literal tested below, import and the level-name panel stay off and
    ''' cbAgrupaciones is disabled, so the user cannot switch levels.
    ''' </summary>
    Private Sub pHabilitarControles()
        If General.oUsuarioLogueado.PermisoGrupos = pABM Then
            If sPRODUCTO <> "Visitas XXI" Then
                btnImportar.Enabled = True
            End If

            btnNuevo.Enabled = True
            btnBorrar.Enabled = True
            tsmEditar.Enabled = True
            tsmNuevo.Enabled = True
            tsmBorrar.Enabled = True
            tsmGrabarAgrupacion.Enabled = True
            cmEditar.Enabled = True
            cmBorrar.Enabled = True
            cmCancelar.Enabled = True
            cmNuevo.Enabled = True
            If sPRODUCTO <> "Visitas XXI" Then
                PanelAgrupaciones.Enabled = True
            End If

            If sPRODUCTO = "Visitas XXI" Then
                cbAgrupaciones.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns off every action and both panels. It never touches cbAgrupaciones, and nothing in this
    ''' form re-enables that combo once pHabilitarControles disables it.
    ''' </summary>
    Sub pInHabilitarControles()
        PanelAgrupaciones.Enabled = False
        panelDatos.Enabled = False
        btnGrabar.Enabled = False
        btnCancelar.Enabled = False
        btnGrabar.Enabled = False
        btnImportar.Enabled = False
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        tsmEditar.Enabled = False
        tsmNuevo.Enabled = False
        tsmBorrar.Enabled = False
        tsmGrabar.Enabled = False
        tsmGrabarAgrupacion.Enabled = False
        cmGrabar.Enabled = False
        cmEditar.Enabled = False
        cmBorrar.Enabled = False
        cmCancelar.Enabled = False
        cmNuevo.Enabled = False
    End Sub

    ''' <summary>
    ''' Starts an insert: Operacion tNEW makes pGrabarGrupo take its INSERT branch. Clearing the
    ''' boxes fires their TextChanged handlers, which set oGrupo.cambio when the text actually
    ''' changes.
    ''' </summary>
    Private Sub pNuevoGrupo()
        oGrupo.Operacion = tNEW
        txtID.Text = ""
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        Call pInHabilitarControles()
        Call pHabilitarControlesEdicion()
    End Sub

    ''' <summary>
    ''' With True, takes the focused row, or row 0 when nothing is focused. With False, looks for
    ''' the row whose id equals oGrupo.IDGrupo, to find a group again after the list is reloaded.
    ''' The False branch checks the count before reading row 0.
    ''' </summary>
    Private Sub pSeleccionarGrupo(ByVal bItmFocused As Boolean)
        Dim i As Integer
        Dim ItmIndex As Integer
        If bItmFocused Then
            Try
                ' FocusedItem is Nothing when no row has focus, so reading Index throws and the
                ' Catch falls back to row 0.
                ItmIndex = lvGrupos.FocusedItem.Index
            Catch ex As Exception
                ItmIndex = 0
            End Try
        Else
            ' ItmIndex has not been assigned yet, so it is 0 and this test reduces to a non-empty
            ' list whose first row is not the wanted id. If several rows carry that id, the last
            ' one wins. If none does, ItmIndex stays 0 and row 0 is loaded.
            If lvGrupos.Items.Count > 0 AndAlso ItmIndex = 0 AndAlso lvGrupos.Items.Item(ItmIndex).Text <> oGrupo.IDGrupo Then
                For i = 0 To lvGrupos.Items.Count - 1
                    If lvGrupos.Items.Item(i).Text = oGrupo.IDGrupo Then
                        ItmIndex = lvGrupos.Items.Item(i).Index
                        lvGrupos.Items.Item(i).Selected = True
                    End If
                Next
            End If
        End If
        ' On an empty list, oGrupo keeps its previous values.
        If lvGrupos.Items.Count > 0 Then
            oGrupo.IDGrupo = lvGrupos.Items.Item(ItmIndex).Text
            oGrupo.Codigo = lvGrupos.Items.Item(ItmIndex).SubItems(1).Text
            oGrupo.Descripcion = lvGrupos.Items.Item(ItmIndex).SubItems(2).Text

            lvGrupos.Select()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the code and description of the focused row from the table of the current level into
    ''' oGrupo. The focused-row read and the CLng conversion run before the Try, so a missing
    ''' focused row or a non-numeric id raises out of this method. The id is concatenated into the
    ''' SQL as a number.
    ''' </summary>
    Private Sub pBuscarGrupo()
        Dim dbCmd As New OleDbCommand
        oGrupo.IDGrupo = CLng(lvGrupos.FocusedItem.Text)
        If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1 Then
            dbCmd.CommandText = "Select agrup1_codigo as codigo, agrup1_descripcion as descripcion from agrupacion1 where idagrupacion1 = " & oGrupo.IDGrupo
        ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion2 Then
            dbCmd.CommandText = "Select agrup2_codigo as codigo, agrup2_descripcion as descripcion from agrupacion2 where idagrupacion2 = " & oGrupo.IDGrupo
        ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion3 Then
            dbCmd.CommandText = "Select agrup3_codigo as codigo, agrup3_descripcion as descripcion from agrupacion3 where idagrupacion3 = " & oGrupo.IDGrupo
        End If

        dbCmd.Connection = General.oCNX
        Try
            If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()
            Dim dbReader As OleDbDataReader
            dbReader = dbCmd.ExecuteReader
            ' If several rows come back, the values of the last one remain in oGrupo.
            While dbReader.Read

                oGrupo.Codigo = dbReader("codigo")
                oGrupo.Descripcion = dbReader("descripcion")
            End While
            dbReader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub pMostrarGrupo()
        ' The writes to txtCodigo and txtDescripcion trigger their TextChanged handlers and set
        ' oGrupo.cambio whenever the text differs.
        txtID.Text = oGrupo.IDGrupo
        txtCodigo.Text = oGrupo.Codigo
        txtDescripcion.Text = oGrupo.Descripcion
    End Sub

    ''' <summary>
    ''' Reloads the list with the current search and redisplays the focused row; it runs no delete
    ''' itself.
    ''' </summary>
    Private Sub pBorrarGrupoOLD()
        Dim dbCmd As New OleDbCommand
        Call General.pCargarListaGrupos(Me.fComandoBusqueda(), lvGrupos)
        Call pSeleccionarGrupo(True)
        Call pMostrarGrupo()
    End Sub

    ''' <summary>
    ''' In edit mode, the next save runs the UPDATE branch of pGrabarGrupo keyed on oGrupo.IDGrupo,
    ''' the id of the selected row. There is no permission check here. The menu entries that call
    ''' this are enabled only for pABM users by pHabilitarControles, and the double-click handler
    ''' checks the permission itself.
    ''' </summary>
    Private Sub pEditarGrupo()
        Call pInHabilitarControles()
        Call pHabilitarControlesEdicion()
        oGrupo.Operacion = tEDIT
    End Sub

    Private Sub lvGrupos_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvGrupos.MouseDoubleClick
        If General.oUsuarioLogueado.PermisoGrupos = pABM Then
            Call pEditarGrupo()
        End If
    End Sub

    Private Sub lvGrupos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvGrupos.SelectedIndexChanged
        ' Every selection change resets the controls to browse mode and reloads oGrupo from the
        ' focused row, replacing anything typed in the boxes. oGrupo.Operacion is left unchanged.
        pInHabilitarControles()
        pHabilitarControles()
        Call pSeleccionarGrupo(True)
        Call pMostrarGrupo()
    End Sub

    Private Sub EditarGrupoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditar.Click
        Call pEditarGrupo()
    End Sub

    Private Sub EditarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditar.Click
        Call pEditarGrupo()
    End Sub

    Private Sub BorrarGrupoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBorrar.Click
        Call pBorrarGrupo()
    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pCancelarGrupo()
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pGrabarGrupo()
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ButtonX1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call pNuevoGrupo()
    End Sub

    ''' <summary>
    ''' Validates the boxes and checks that no other group of the current level already uses the
    ''' code or description. It then inserts (Operacion tNEW) or updates (any other value) that
    ''' level's table. The table comes from cbAgrupaciones.Text: levels 1 and 2 by exact name match,
    ''' and level 3 for any other text. On success it reloads the list, reselects the saved group by
    ''' id and writes the audit entry. On a failed check the form stays in edit mode so the user can
    ''' correct the values.
    ''' </summary>
    Sub pGrabarGrupo()
        Dim dbCmd As New OleDbCommand
        Dim dbReader As OleDbDataReader
        Dim bGraba As Boolean
        Dim oAuditoria As New cAuditoria
        Dim bCambioGr As Boolean

        Dim cmdBaseATT As New OleDbCommand
        Dim cnxBaseATT As New OleDbConnection

        bCambioGr = False
        If oGrupo.cambio Then
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Fecha = Now
            oAuditoria.Funcion = "Grupos"
            If oGrupo.Operacion = tEDIT Then
                oAuditoria.Antes = "Agrupacion: " & cbAgrupaciones.Text & ". Grupo: " & oGrupo.Codigo & ", " & oGrupo.Descripcion
            End If

        End If

        If txtDescripcion.Text.Length <= 0 Then
            MessageBox.Show("Debe completar la descripcion del Grupo", "Verfique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Select()
            Exit Sub
        End If

        If txtCodigo.Text.Length <= 0 Then
            MessageBox.Show("Debe completar el Codigo del Grupo", "Verfique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Select()
            Exit Sub
        End If

        ' A description over 30 characters is cut to its first 30, and the save continues.
        If txtDescripcion.Text.Length > 30 Then
            MessageBox.Show("El campo 'Descripcion' ingresado es muy largo, se guardaran los primeros 30 caracteres. Verifique el texto resultante", "Verfique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Text = Mid(txtDescripcion.Text, 1, 30)
        End If

        ' A code over 10 characters is cut to 10 and the method leaves, so the user sees the
        ' shortened code and must save again. For example, "ABCDEFGHIJKL" becomes "ABCDEFGHIJ" on
        ' the first click and is saved on the second.
        If txtCodigo.Text.Length > 10 Then
            MessageBox.Show("El campo 'Codigo' ingresado es muy largo, se guardaran los primeros 10 caracteres. Verifique el texto resultante", "Verfique", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCodigo.Text = Mid(txtCodigo.Text, 1, 10)
            Exit Sub
        End If

        oGrupo.Codigo = txtCodigo.Text
        oGrupo.Descripcion = txtDescripcion.Text
        If oGrupo.cambio Then
            oAuditoria.Despues = "Agrupacion: " & cbAgrupaciones.Text & ". Grupo: " & oGrupo.Codigo & ", " & oGrupo.Descripcion
        End If
        ' bGraba starts True and any duplicate found below clears it. Every write and the final
        ' refresh depend on it.
        bGraba = True

        dbCmd.Connection = General.oCNX


        If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()

        If oGrupo.Operacion = tNEW Then 'Alta de grupo
            oAuditoria.Operacion = "Alta"
            If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1 Then
                ' Uniqueness check: any returned row means the code already exists in this level.
                ' The message is shown once per matching row.
                dbCmd.CommandText = "select * from agrupacion1 where agrup1_codigo = ?"
                pCargarParametros(dbCmd, oGrupo.Codigo)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("El codigo de grupo que intenta ingresar ya existe", "Error en alta de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    txtCodigo.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                dbCmd.CommandText = "select * from agrupacion1 where agrup1_descripcion = ?"
                pCargarParametros(dbCmd, oGrupo.Descripcion)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("La descripcion de grupo que intenta ingresar ya existe", "Error en alta de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()


                If bGraba Then
                    ' The insert binds code then description, in the order of the column list.
                    dbCmd.CommandText = "insert into agrupacion1 (agrup1_codigo, agrup1_descripcion) values (?,?)"
                    pCargarParametros(dbCmd, oGrupo.Codigo, oGrupo.Descripcion)
                    If dbCmd.ExecuteNonQuery > 0 Then
                        MessageBox.Show("Se ha creado el grupo con exito", "Grabacion de grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The new id is read back by code, which the check above made unique in
                        ' the table. It is kept in oGrupo.IDGrupo so pSeleccionarGrupo(False) can
                        ' find the row again after the reload.
                        dbCmd.CommandText = "select * from agrupacion1 where agrup1_codigo = ?"
                        pCargarParametros(dbCmd, oGrupo.Codigo)
                        dbReader = dbCmd.ExecuteReader
                        While dbReader.Read
                            oGrupo.IDGrupo = dbReader("idagrupacion1")
                        End While

                        dbReader.Close()
                    End If
                    ' bCambioGr is set only in the level-1 insert and update branches, so only
                    ' level-1 groups are copied to the departments table below. It is set even
                    ' when ExecuteNonQuery reports no rows.
                    bCambioGr = True
                End If

            ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion2 Then
                dbCmd.CommandText = "select * from agrupacion2 where agrup2_codigo = ?"
                pCargarParametros(dbCmd, oGrupo.Codigo)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("El codigo de grupo que intenta ingresar ya existe", "Error en alta de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    txtCodigo.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                dbCmd.CommandText = "select * from agrupacion2 where agrup2_descripcion = ?"
                pCargarParametros(dbCmd, oGrupo.Descripcion)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("La descripcion de grupo que intenta ingresar ya existe", "Error en alta de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()


                If bGraba Then
                    dbCmd.CommandText = "insert into agrupacion2 (agrup2_codigo, agrup2_descripcion) values (?,?)"
                    pCargarParametros(dbCmd, oGrupo.Codigo, oGrupo.Descripcion)
                    If dbCmd.ExecuteNonQuery > 0 Then
                        MessageBox.Show("Se ha creado el grupo con exito", "Grabacion de grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        dbCmd.CommandText = "select * from agrupacion2 where agrup2_codigo = ?"
                        pCargarParametros(dbCmd, oGrupo.Codigo)
                        dbReader = dbCmd.ExecuteReader
                        While dbReader.Read
                            oGrupo.IDGrupo = dbReader("idagrupacion2")
                        End While
                        dbReader.Close()
                    End If
                End If
            Else
                ' Any level name other than the first two lands here, so combo text matching no
                ' name inserts into agrupacion3.
                dbCmd.CommandText = "select * from agrupacion3 where agrup3_codigo = ?"
                pCargarParametros(dbCmd, oGrupo.Codigo)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("El codigo de grupo que intenta ingresar ya existe", "Error en alta de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    txtCodigo.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                dbCmd.CommandText = "select * from agrupacion3 where agrup3_descripcion = ?"
                pCargarParametros(dbCmd, oGrupo.Descripcion)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("La descripcion de grupo que intenta ingresar ya existe", "Error en alta de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()


                If bGraba Then
                    dbCmd.CommandText = "insert into agrupacion3 (agrup3_codigo, agrup3_descripcion) values (?,?)"
                    pCargarParametros(dbCmd, oGrupo.Codigo, oGrupo.Descripcion)
                    If dbCmd.ExecuteNonQuery > 0 Then
                        MessageBox.Show("Se ha creado el grupo con exito", "Grabacion de grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        dbCmd.CommandText = "select * from agrupacion3 where agrup3_codigo = ?"
                        pCargarParametros(dbCmd, oGrupo.Codigo)
                        dbReader = dbCmd.ExecuteReader
                        While dbReader.Read
                            oGrupo.IDGrupo = dbReader("idagrupacion3")
                        End While
                        dbReader.Close()
                    End If
                End If
                ' Only the level-3 branches set Operacion back to tVIEW inside this method; after
                ' levels 1 and 2 it keeps tNEW or tEDIT.
                If bGraba Then oGrupo.Operacion = tVIEW
            End If
        Else 'Edicion de grupo
            oAuditoria.Operacion = "Edicion"
            If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1 Then
                ' The edit check excludes the group's own id, so saving unchanged values does not
                ' count as a duplicate. The id is concatenated into the SQL as a number.
                dbCmd.CommandText = "select * from agrupacion1 where agrup1_codigo = ? and not idagrupacion1 = " & oGrupo.IDGrupo
                pCargarParametros(dbCmd, oGrupo.Codigo)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("El codigo de grupo que intenta ingresar ya existe", "Error en edicion de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    txtCodigo.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                dbCmd.CommandText = "select * from agrupacion1 where agrup1_descripcion = ? and not idagrupacion1 = " & oGrupo.IDGrupo
                pCargarParametros(dbCmd, oGrupo.Descripcion)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("La descripcion de grupo que intenta ingresar ya existe", "Error en edicion de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                If bGraba Then
                    ' The update is keyed on oGrupo.IDGrupo, which came from the selected row when
                    ' edit mode began.
                    dbCmd.CommandText = "update agrupacion1 set agrup1_codigo = ?, agrup1_descripcion = ? where  idagrupacion1 = " & oGrupo.IDGrupo
                    pCargarParametros(dbCmd, oGrupo.Codigo, oGrupo.Descripcion)
                    If dbCmd.ExecuteNonQuery > 0 Then
                        MessageBox.Show("Se han actualizado los datos del grupo con exito", "Edicion de grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    bCambioGr = True
                End If
            ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion2 Then
                dbCmd.CommandText = "select * from agrupacion2 where agrup2_codigo = ? and not idagrupacion2 = " & oGrupo.IDGrupo
                pCargarParametros(dbCmd, oGrupo.Codigo)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("El codigo de grupo que intenta ingresar ya existe", "Error en edicion de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    txtCodigo.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                dbCmd.CommandText = "select * from agrupacion2 where agrup2_descripcion = ? and not idagrupacion2 = " & oGrupo.IDGrupo
                pCargarParametros(dbCmd, oGrupo.Descripcion)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("La descripcion de grupo que intenta ingresar ya existe", "Error en edicion de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                If bGraba Then
                    dbCmd.CommandText = "update agrupacion2 set agrup2_codigo = ?, agrup2_descripcion = ? where idagrupacion2 = " & oGrupo.IDGrupo
                    pCargarParametros(dbCmd, oGrupo.Codigo, oGrupo.Descripcion)
                    If dbCmd.ExecuteNonQuery > 0 Then
                        MessageBox.Show("Se han actualizado los datos del grupo con exito", "Edicion de grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                dbCmd.CommandText = "select * from agrupacion3 where agrup3_codigo = ? and not idagrupacion3 = " & oGrupo.IDGrupo
                pCargarParametros(dbCmd, oGrupo.Codigo)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("El codigo de grupo que intenta ingresar ya existe", "Error en edicion de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCodigo.Select()
                    txtCodigo.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                dbCmd.CommandText = "select * from agrupacion3 where agrup3_descripcion = ? and not idagrupacion3 = " & oGrupo.IDGrupo
                pCargarParametros(dbCmd, oGrupo.Descripcion)
                dbReader = dbCmd.ExecuteReader
                While dbReader.Read
                    MessageBox.Show("La descripcion de grupo que intenta ingresar ya existe", "Error en edicion de gruopo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtDescripcion.Select()
                    txtDescripcion.SelectAll()
                    bGraba = False
                End While
                dbReader.Close()

                If bGraba Then
                    dbCmd.CommandText = "update agrupacion3 set agrup3_codigo = ?, agrup3_descripcion = ? where idagrupacion3 = " & oGrupo.IDGrupo
                    pCargarParametros(dbCmd, oGrupo.Codigo, oGrupo.Descripcion)
                    If dbCmd.ExecuteNonQuery > 0 Then
                        MessageBox.Show("Se han actualizado los datos del grupo con exito", "Edicion de grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                oGrupo.Operacion = tVIEW
            End If
        End If
        ' The copy to the second Jet database at DirbaseDatosAtt runs only when SincronizarAtt is
        ' set and a level-1 save took place.
        If oSistemaCFG.SincronizarAtt Then
            If bCambioGr Then
                Try
                    ' This CommandText is only a label. If Open fails, the error message below
                    ' prints it, which tells a failed connection apart from a failed INSERT.
                    cmdBaseATT.CommandText = "conectar a la base"
                    cnxBaseATT.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirbaseDatosAtt & ";"
                    cnxBaseATT.Open()
                    cmdBaseATT.Connection = cnxBaseATT

                    ' A negative result from fBuscarIdGrupoATT is treated as no department with
                    ' this name, so each name is added at most once. The description, not the
                    ' code, is what links a group to its department.
                    If fBuscarIdGrupoATT(oGrupo.Descripcion, cnxBaseATT) < 0 Then

                        cmdBaseATT.CommandText = "INSERT INTO departments (DEPTNAME, SUPDEPTID, InheritParentSch, InheritDeptSch, InheritDeptSchClass, AutoSchPlan, InLate, OutEarly, InheritDeptRule, MinAutoSchInterval, RegisterOT, DefaultSchId, ATT,Holiday, OverTime) VALUES (?,1,1,1,1,1,1,1,1,24,1,1,1,1,1)"
                        pCargarParametros(cmdBaseATT, oGrupo.Descripcion)
                        cmdBaseATT.ExecuteNonQuery()

                    End If

                Catch ex As Exception
                    MessageBox.Show("Se ha producido un error al conectarse a la base de datos ATT: " & oSistemaCFG.DirbaseDatosAtt & ". Error: " & ex.Message & ". CMD: " & cmdBaseATT.CommandText, "Error de conexion base ATT", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' The second connection is closed whether or not the open or the insert
                    ' succeeded.
                    cnxBaseATT.Close()
                End Try
            End If
        End If

        ' After a successful save, the list is reloaded with the current search and the saved
        ' group is reselected by id through the False branch of pSeleccionarGrupo.
        ' fGrabarAuditoria is called even when oGrupo.cambio was False; in that case oAuditoria
        ' carries only the operation.
        If bGraba Then
            Call General.pCargarListaGrupos(Me.fComandoBusqueda(), lvGrupos)
            Call pSeleccionarGrupo(False)
            Call pMostrarGrupo()
            pInHabilitarControles()
            pHabilitarControles()
            'Grabar Auditoria
            General.fGrabarAuditoria(oAuditoria, General.oCNX, "pGrabarGrupo")
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode by reloading oGrupo from the focused row and redisplaying it, which
    ''' discards anything typed. After a cancelled insert, the previously selected group is shown
    ''' again.
    ''' </summary>
    Sub pCancelarGrupo()
        oGrupo.Operacion = tVIEW
        Call pSeleccionarGrupo(True)
        pMostrarGrupo()
        pInHabilitarControles()
        pHabilitarControles()
    End Sub

    ''' <summary>
    ''' Deletes from the table of the current level. When more than one row is checked, every
    ''' checked row is deleted. Otherwise the group held in oGrupo, the last selected or saved one,
    ''' is deleted, even if a different single row is checked. When SincronizarAtt is set, level-1
    ''' deletes also remove the department with the same description from the second Jet database.
    ''' The method ends by reloading the list and showing its first row.
    ''' </summary>
    Sub pBorrarGrupo()
        Dim dbCmd As New OleDbCommand
        Dim iReg As Integer
        Dim iBor As Integer
        Dim bTermina As Boolean
        Dim bSync As Boolean
        Dim k As Integer

        Dim cnxBaseATT As New OleDbConnection
        Dim cmdBaseATT As New OleDbCommand

        ' The connection string is set only when sync is on. The connection itself is opened just
        ' before the first department delete.
        If oSistemaCFG.SincronizarAtt Then
            cnxBaseATT.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirbaseDatosAtt & ";"
        End If

        bSync = False

        ' A failure to open the main connection is ignored here. It surfaces as an error from
        ' ExecuteNonQuery, which the inner Try blocks report.
        Try
            dbCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        Catch ex As Exception

        End Try

        ' CheckedIndices counts the row checkboxes, not the highlighted selection.
        If lvGrupos.CheckedIndices.Count > 1 Then
            If MessageBox.Show("Hay mas de un  horario seleccionado. Realmente desdea eliminarlos a todos?", "Baja de registrador", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            iReg = 0
            iBor = 0
            bTermina = False

            ' Walks the list by index. A deleted row is removed from lvGrupos, so the next row
            ' slides into the same index and iReg is not advanced; a skipped or failed row
            ' advances it. Example: with rows A, B, C and A, B checked, A is deleted at index 0,
            ' then B at index 0. C at index 0 is unchecked, so iReg becomes 1, which exceeds the
            ' last index 0, and the loop ends.
            While Not bTermina

                If lvGrupos.Items.Item(iReg).Checked Then
                    oGrupo.IDGrupo = lvGrupos.Items.Item(iReg).Text
                    oGrupo.Descripcion = lvGrupos.Items.Item(iReg).SubItems(2).Text
                    Try

                        If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1 Then
                            dbCmd.CommandText = "delete from agrupacion1 where idagrupacion1 = " & oGrupo.IDGrupo
                            ' bSync marks a level-1 delete, and only those are mirrored to the
                            ' departments table.
                            bSync = True
                        ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion2 Then
                            dbCmd.CommandText = "delete from agrupacion2 where idagrupacion2 = " & oGrupo.IDGrupo
                        ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion3 Then
                            dbCmd.CommandText = "delete from agrupacion3 where idagrupacion3 = " & oGrupo.IDGrupo
                        End If

                        If dbCmd.ExecuteNonQuery > 0 Then
                            iBor = iBor + 1
                            lvGrupos.Items.Item(iReg).Remove()
                            If oSistemaCFG.SincronizarAtt And bSync Then
                                Try
                                    If cnxBaseATT.State = ConnectionState.Closed Then cnxBaseATT.Open()

                                    cmdBaseATT.Connection = cnxBaseATT
                                    ' Departments are matched by name, using the group
                                    ' description, the same value pGrabarGrupo inserts as
                                    ' DEPTNAME.
                                    cmdBaseATT.CommandText = "DELETE FROM departments WHERE deptname = ?"
                                    pCargarParametros(cmdBaseATT, oGrupo.Descripcion)
                                    cmdBaseATT.ExecuteNonQuery()

                                Catch ex As Exception
                                    MessageBox.Show("Error al borrar grupo en base ATT. Error: " & ex.Message, "Rutina pBorrarGrupo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If
                        Else
                            iReg = iReg + 1
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        iReg = iReg + 1
                    End Try
                Else
                    iReg = iReg + 1
                End If

                If iReg > lvGrupos.Items.Count - 1 Then bTermina = True

            End While
            If iBor > 0 Then
                MessageBox.Show("Se han eliminado " & iBor & " grupos de los seleccionados.", "Depuracion de horarios", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' The single delete uses oGrupo, filled by the last selection or save, and ignores the
            ' checked state.
            If MessageBox.Show("Esta seguro que quiere eliminar el grupo " & oGrupo.Descripcion, "Baja de grupo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            dbCmd.Connection = General.oCNX
            Try
                If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()
                If cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion1 Then
                    dbCmd.CommandText = "delete from agrupacion1 where idagrupacion1 = " & oGrupo.IDGrupo
                    bSync = True
                ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion2 Then
                    dbCmd.CommandText = "delete from agrupacion2 where idagrupacion2 = " & oGrupo.IDGrupo
                ElseIf cbAgrupaciones.Text = General.oSistemaCFG.Agrupacion3 Then
                    dbCmd.CommandText = "delete from agrupacion3 where idagrupacion3 = " & oGrupo.IDGrupo
                End If

                If dbCmd.ExecuteNonQuery > 0 Then
                    MessageBox.Show("Se ha borrado el grupo con exito", "Baja de grupo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If oSistemaCFG.SincronizarAtt And bSync Then
                        Try
                            If cnxBaseATT.State = ConnectionState.Closed Then cnxBaseATT.Open()

                            cmdBaseATT.Connection = cnxBaseATT
                            cmdBaseATT.CommandText = "DELETE FROM departments WHERE deptname = ?"
                            pCargarParametros(cmdBaseATT, oGrupo.Descripcion)
                            cmdBaseATT.ExecuteNonQuery()

                        Catch ex As Exception
                            MessageBox.Show("Error al borrar grupo en base ATT. Error: " & ex.Message, "Rutina pBorrarGrupo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
        ' The close is unconditional; calling OleDbConnection.Close on a connection that was never
        ' opened does nothing.
        cnxBaseATT.Close()
        oGrupo.Operacion = tVIEW
        ' Operacion goes back to tVIEW, and the list is rebuilt from the database so it shows what
        ' is actually left in the table.
        Call General.pCargarListaGrupos(Me.fComandoBusqueda(), lvGrupos)
        Call pInHabilitarControles()
        Call pHabilitarControles()

        lvGrupos.Select()
        If lvGrupos.Items.Count > 0 Then
            lvGrupos.Items.Item(0).Focused = True
            ' k is never assigned and stays 0, so the first row is loaded into oGrupo.
            oGrupo.IDGrupo = lvGrupos.Items.Item(k).Text
            oGrupo.Codigo = lvGrupos.Items.Item(k).SubItems(1).Text
            oGrupo.Descripcion = lvGrupos.Items.Item(k).SubItems(2).Text
            Call pMostrarGrupo()
        End If

    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Call pNuevoGrupo()
    End Sub

    Private Sub btnGrabar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Call pGrabarGrupo()
    End Sub

    Private Sub btnCancelar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Call pCancelarGrupo()
    End Sub

    Private Sub btnBorrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        Call pBorrarGrupo()
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports level-1 groups from a text file, whatever level is shown. Each line is split on ";",
    ''' and its first two fields become the code and description of a new agrupacion1 row. For
    ''' example, the line "A01;Ventas" inserts code A01 with description Ventas; fields after the
    ''' second are ignored. No duplicate check is made, and the list is not reloaded afterwards.
    ''' </summary>
    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click
        Dim nombreArchivo As OpenFileDialog = New OpenFileDialog
        Dim lector As StreamReader
        Dim registro() As String
        Dim dbCmd As New OleDbCommand
        Dim iReg As Integer

        nombreArchivo.Filter = "Archivos de texto (*.txt)|*.txt| Todos los archivos (*.*)|*.*"
        nombreArchivo.FilterIndex = 1
        ' Controls are disabled during the import and re-enabled at FinProc, which is reached
        ' after a cancelled dialog, after an error and after a full import.
        Call pInHabilitarControles()
        If nombreArchivo.ShowDialog = Windows.Forms.DialogResult.OK Then
            dbCmd.Connection = General.oCNX
            Try
                If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()
            Catch ex As Exception

            End Try
            lector = New StreamReader(nombreArchivo.FileName.ToString)
            iReg = 0
            While Not lector.EndOfStream
                ' The first failing line stops the import, for example one without ";"
                ' (registro(1) does not exist) or one the insert rejects. Rows inserted before it
                ' stay in the table, and no count is shown.
                Try

                    registro = lector.ReadLine().Split(";")
                    dbCmd.CommandText = "insert into agrupacion1 (agrup1_codigo, agrup1_descripcion) values (?,?)"
                    pCargarParametros(dbCmd, registro(0), registro(1))
                    dbCmd.ExecuteNonQuery()
                    iReg = iReg + 1
                Catch ex As Exception
                    MessageBox.Show("Archivo invalido. Error: " & ex.Message, "Rutina Importar Sectores", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lector.Close()
                    GoTo FinProc
                End Try
            End While
            lector.Close()
            MessageBox.Show("Se importaron " & iReg & " registros", "Fin de la importacion", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

FinProc:
        Call pHabilitarControles()
    End Sub

    ''' <summary>
    ''' The checked state set here is what pBorrarGrupo reads for multiple deletes.
    ''' </summary>
    Private Sub TodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosToolStripMenuItem.Click
        Dim i As Integer

        For i = 0 To lvGrupos.Items.Count - 1
            lvGrupos.Items.Item(i).Checked = True
        Next

    End Sub

    ''' <summary>
    ''' Clearing every checkbox makes the next delete fall back to the single group held in oGrupo.
    ''' </summary>
    Private Sub NingunoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NingunoToolStripMenuItem.Click
        Dim i As Integer

        For i = 0 To lvGrupos.Items.Count - 1
            lvGrupos.Items.Item(i).Checked = False
        Next
    End Sub

    Private Sub blbNinguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blbNinguno.Click
        Dim i As Integer

        For i = 0 To lvGrupos.Items.Count - 1
            lvGrupos.Items.Item(i).Checked = False
        Next
    End Sub

    Private Sub lblTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTodos.Click
        Dim i As Integer

        For i = 0 To lvGrupos.Items.Count - 1
            lvGrupos.Items.Item(i).Checked = True
        Next
    End Sub

    Private Sub SalirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub cmGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmGrabar.Click
        pGrabarGrupo()
    End Sub

    Private Sub cmCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCancelar.Click
        pCancelarGrupo()
    End Sub

    ''' <summary>
    ''' Any change to a level name, including the fill in formGrupos_Load, raises CambioAgr.
    ''' btnGrabarAgrupacion_Click writes the names only while the flag is set.
    ''' </summary>
    Private Sub txtAgrupacion1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgrupacion1.TextChanged
        General.oSistemaCFG.CambioAgr = True
    End Sub

    Private Sub txtAgrupacion2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgrupacion2.TextChanged
        General.oSistemaCFG.CambioAgr = True
    End Sub

    Private Sub txtAgrupacion3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgrupacion3.TextChanged
        General.oSistemaCFG.CambioAgr = True
    End Sub

    ''' <summary>
    ''' oGrupo.cambio decides whether pGrabarGrupo fills the user, date and before/after text of the
    ''' audit entry. It is raised both by typing and by programmatic writes from pMostrarGrupo and
    ''' pNuevoGrupo.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        oGrupo.cambio = True
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        oGrupo.cambio = True
    End Sub

    ''' <summary>
    ''' Copies every level-1 description into the departments table of the second Jet database. Each
    ''' description that fBuscarIdGrupoATT does not find is inserted with the same fixed column
    ''' values pGrabarGrupo uses, and inserts counts those rows. Levels 2 and 3 are not copied.
    ''' </summary>
    Private Sub ToolStripButton1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim cnxBaseAtt As New OleDbConnection
        Dim cmdBaseATT As New OleDbCommand
        Dim cmdXXI As New OleDbCommand
        Dim dbReader As OleDbDataReader = Nothing
        Dim dept As String
        Dim inserts As Integer
        inserts = 0
        cnxBaseAtt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirbaseDatosAtt & ";"

        Try
            cnxBaseAtt.Open()
            cmdBaseATT.Connection = cnxBaseAtt
            cmdBaseATT.CommandText = ""

            cmdXXI.Connection = oCNX


            ' Answering Yes first deletes every department whose deptid is above 1, so every
            ' level-1 description is then inserted again.
            If MessageBox.Show("Desea sincronizar limpiando la tabla de grupos de ATT? (Elija si para el caso que quiera asegurarse de no dejar informacion basura en ATT)", "Confirme", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                cmdBaseATT.CommandText = "DELETE FROM departments WHERE deptid > 1"
                cmdBaseATT.ExecuteNonQuery()
            End If

            cmdXXI.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

            cmdXXI.CommandText = "SELECT agrup1_descripcion FROM agrupacion1 ORDER BY agrup1_descripcion "
            ' The reader on the main connection stays open while fBuscarIdGrupoATT and the inserts
            ' use the separate connection cnxBaseAtt.
            dbReader = cmdXXI.ExecuteReader

            While dbReader.Read
                dept = dbReader("agrup1_descripcion")
                If fBuscarIdGrupoATT(dept, cnxBaseAtt) < 0 Then
                    cmdBaseATT.CommandText = "INSERT INTO departments (DEPTNAME, SUPDEPTID, InheritParentSch, InheritDeptSch, InheritDeptSchClass, AutoSchPlan, InLate, OutEarly, InheritDeptRule, MinAutoSchInterval, RegisterOT, DefaultSchId, ATT,Holiday, OverTime) VALUES (?,1,1,1,1,1,1,1,1,24,1,1,1,1,1)"
                    pCargarParametros(cmdBaseATT, dept)
                    cmdBaseATT.ExecuteNonQuery()
                    inserts = inserts + 1
                End If
            End While
            dbReader.Close()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al sincronizar con las bases ATT. Error: " & ex.Message & ". cmdXXI: " & cmdXXI.CommandText & ". cmdATT: " & cmdBaseATT.CommandText, "Rutina Sincronizar grupos con  ATT", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The reader is closed only if it was created and is still open, and then the second
            ' connection is closed.
            If dbReader IsNot Nothing AndAlso Not dbReader.IsClosed Then dbReader.Close()
            cnxBaseAtt.Close()
        End Try
        ' The count message appears even after an error, showing the number inserted before the
        ' failure.
        MessageBox.Show("Se han insertado " & inserts & " grupos a la base de datos ATT. Si ya tiene personas cargadas, es aconsejable que realice la sincronizacion de personas ATT para reasignar los nuevos ID de los grupos", "Runina Sincronizar grupos con ATT", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class
