' Drives the person-management form: on load it fills the search, grouping and lookup combos,
' loads up to 500 active employees into lvPersonas and hides or moves edit controls according to
' sPRODUCTO. Search, column-sort and load each build a SELECT over personas joined to the three
' grouping tables, horarios and categorias, written in two dialects chosen by oSistemaCFG.tipoBD:
' LIMIT at the end for PostgreSQL and TOP after SELECT otherwise. Every list reload goes through
' CargarListaPersona and then refreshes the title count. Selecting a row runs pSeleccionarPersona,
' which replaces the shared oPersona with the stored record and its fingerprints, and then
' pMostrarPersona. pNuevaPersona resets oPersona for a new record and may start the webcam that
' Load prepared.
Imports DevComponents.DotNetBar
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports ZXing
Imports ZXing.Rendering
Imports System
Imports System.Security.Cryptography

Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

#Region "Controles"

    ''' <summary>
    ''' Runs once when the form opens. Any failure in the selection, recorder-list and layout steps
    ''' inside the Try is shown as a warning, and the steps after the failing one are skipped.
    ''' </summary>
    Private Sub formPersonas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)

        ' The listing button and its separator are hidden only for the PostgreSQL database type.
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            btnListado.Visible = False
            ToolStripSeparator13.Visible = False
        End If


        If oSistemaCFG.WebCam = True Then
            ' Lists the DirectShow video input devices so the configured camera can be found by
            ' its display name.
            FUENTES = New AForge.Video.DirectShow.FilterInfoCollection(AForge.Video.DirectShow.FilterCategory.VideoInputDevice)
            ' With an empty camaraFoto no device is opened, so FUENTE stays unassigned.
            If oSistemaCFG.camaraFoto.Length > 0 Then
                Dim iFuente As Integer = -1
                Label1.Text = Nothing
                ' The loop does not stop at the first hit, so if two devices share the configured
                ' name the last one is used.
                For i As Integer = 0 To FUENTES.Count - 1
                    If FUENTES(i).Name.ToString() = oSistemaCFG.camaraFoto Then
                        iFuente = i
                    End If
                Next
                If iFuente >= 0 Then
                    ' The capture device is only created and wired to video_nuevoFrame1 here. It
                    ' is not started; pNuevaPersona calls FUENTE.Start.
                    FUENTE = New VideoCaptureDevice(FUENTES(iFuente).MonikerString)
                    AddHandler FUENTE.NewFrame, AddressOf Me.video_nuevoFrame1
                Else
                    MessageBox.Show("no se encontro la camara. Verifique.")
                End If
            End If
        End If

    
        pInhabilitarControles()
        pHabilitarControles()

        lblLog.Visible = False

        chkHuella.Checked = True
        chkInfoUsuario.Checked = True
        chkTarjetas.Checked = True


        ' The fixed entries and the three grouping labels taken from configuration are matched by
        ' exact text in btnBuscar_Click_1 and lvPersonas_ColumnClick. The fixed "Apellido" to
        ' "Nombre Corto" branches are tested before the grouping labels and "Horario", and
        ' "Legajo" is tested last. For example, a grouping label configured as "Legajo" would run
        ' the grouping subquery instead of the legajo filter.
        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Apellido")
        cbBuscarPor.Items.Add("Nombre")
        cbBuscarPor.Items.Add("ID Fichada")
        cbBuscarPor.Items.Add("Nombre Corto")
        cbBuscarPor.Items.Add("Legajo")
        cbBuscarPor.Items.Add(oSistemaCFG.Agrupacion1)
        cbBuscarPor.Items.Add(oSistemaCFG.Agrupacion2)
        cbBuscarPor.Items.Add(oSistemaCFG.Agrupacion3)
        cbBuscarPor.Items.Add("Horario")


        lblAgrupacion1.Text = oSistemaCFG.Agrupacion1
        lblAgrupacion2.Text = oSistemaCFG.Agrupacion2
        lblAgrupacion3.Text = oSistemaCFG.Agrupacion3

        lblAg1MO.Text = oSistemaCFG.Agrupacion1
        lblAg2MO.Text = oSistemaCFG.Agrupacion2
        lblAg3MO.Text = oSistemaCFG.Agrupacion3

        ' Each combo gets the description column of its lookup table, sorted alphabetically. The
        ' MO combos receive the same lists as their counterparts.
        pCargarCombo("select agrup1_descripcion as descripcion from agrupacion1 order by agrup1_descripcion", cbAgrupacion1, oCNX)
        pCargarCombo("select agrup2_descripcion as descripcion from agrupacion2 order by agrup2_descripcion", cbAgrupacion2, oCNX)
        pCargarCombo("select agrup3_descripcion as descripcion from agrupacion3 order by agrup3_descripcion", cbAgrupacion3, oCNX)
        pCargarCombo("select hor_descripcion as descripcion from horarios order by hor_descripcion", cbHorario, oCNX)
        pCargarCombo("select cat_descripcion as descripcion from categorias order by cat_descripcion", cbCategoria, oCNX)
        pCargarCombo("select per_descripcion as descripcion from accesosperfiles order by per_descripcion", cbPerfilesAccesos, oCNX)
        pCargarCombo("select hor_descripcion as descripcion from horarios order by hor_descripcion", cbHorarioMO, oCNX)
        pCargarCombo("select cat_descripcion as descripcion from categorias order by cat_descripcion", cbCategoriaMO, oCNX)
        pCargarCombo("select agrup1_descripcion as descripcion from agrupacion1 order by agrup1_descripcion", cbAg1MO, oCNX)
        pCargarCombo("select agrup2_descripcion as descripcion from agrupacion2 order by agrup2_descripcion", cbAg2MO, oCNX)
        pCargarCombo("select agrup3_descripcion as descripcion from agrupacion3 order by agrup3_descripcion", cbAg3MO, oCNX)


        cbTipoPersona.Items.Clear()
        cbTipoPersona.Items.Add("Empleado")
        cbTipoPersona.Items.Add("Permanente")
        cbTipoPersona.Items.Add("Visita")

        cbTipoEnroll.Items.Clear()
        cbTipoEnroll.Items.Add("Fichador")
        cbTipoEnroll.Items.Add("Enrolador")
        cbTipoEnroll.Items.Add("Administrador")
        cbTipoEnroll.Items.Add("Supervisor")


        Dim consulta As String


        ' Initial list: people with per_tipo_persona 0 and an empty per_fecha_baja, sorted by
        ' surname, first name and short name, capped at 500 rows. The cap is placed differently
        ' per dialect.
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            consulta = "SELECT *
                        FROM (((( personas p
                              LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                              LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                              LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                              LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                              LEFT JOIN categorias c ON p.per_categoria = c.idcategoria
                        WHERE per_tipo_persona = " & CStr(0) & " AND per_fecha_baja = ''
                        ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto
                        LIMIT " & CStr(500)
        Else
            consulta = "SELECT TOP " & CStr(500) & " *
                        FROM (((( personas p
                             LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                             LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                             LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                             LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                             LEFT JOIN categorias c ON p.per_categoria = c.idcategoria
                        WHERE per_tipo_persona = " & CStr(0) & " AND per_fecha_baja = ''
                        ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto"
        End If

        CargarListaPersona(consulta, lvPersonas, False)
        lvPersonas.Select()

        ' The title compares rows shown with the overall total from fTotalPersonas. For example,
        ' with the 500-row cap and 1234 stored people it reads "Mostrando 500 de 1234 personas."
        Me.Text = "Gestion de personas    -  Mostrando " & CStr(lvPersonas.Items.Count) & " de " & CStr(fTotalPersonas(oCNX)) & " personas."

        Try

            ' True means take the focused row. With no focused row yet, pSeleccionarPersona falls
            ' back to the first row.
            pSeleccionarPersona(True)
            pMostrarPersona()

            ' Only recorders whose rel_modelo is one of the listed codes are offered. The first
            ' one is pre-checked so there is a default target.
            consulta = "Select idreloj, rel_descripcion from registradores where rel_modelo in ('1','2','7','8','A') order by rel_descripcion"
            pCargarListaRegistradoresDwn(consulta, lvRegistradores)
            If lvRegistradores.Items.Count > 0 Then lvRegistradores.Items(0).Checked = True
            
            ' Each sPRODUCTO value hides a different set of edit controls. A value not matched by
            ' any branch leaves every control visible.
            If sPRODUCTO = "Opcom XXI" Then
                cbHorario.Visible = False
                dtiInicioRotacion.Visible = False
                cbCategoria.Visible = False
                chkExtras.Visible = False
                chkSabadoIngles.Visible = False
                chkPrimeraUltima.Visible = False

                lblHorario.Visible = False
                lblCategoria.Visible = False
                lblRotacion.Visible = False

                lblPerfilAcceso.Visible = False
                cbPerfilesAccesos.Visible = False
                lblTipoPersona.Visible = False
                cbTipoPersona.Visible = False

                lblVencimiento1.Visible = False
                lblVencimiento2.Visible = False
                dtiVencimiento1.Visible = False
                dtiVencimiento2.Visible = False
                txtVencimiento1.Visible = False
                txtVencimiento2.Visible = False

                lblAdicionales.Visible = False

                LabelX1.Visible = False
                txtHorasFijas.Visible = False
                lblHorasFijas.Visible = False

            ElseIf sPRODUCTO = "F22 Net" Then

                cbCategoria.Visible = False
                chkSabadoIngles.Visible = False
                chkPrimeraUltima.Visible = False

                lblCategoria.Visible = False

                lblPerfilAcceso.Visible = False
                cbPerfilesAccesos.Visible = False
                lblTipoPersona.Visible = False
                cbTipoPersona.Visible = False

                lblVencimiento1.Visible = False
                lblVencimiento2.Visible = False
                dtiVencimiento1.Visible = False
                dtiVencimiento2.Visible = False
                txtVencimiento1.Visible = False
                txtVencimiento2.Visible = False
            ElseIf sPRODUCTO = "Asis XXI" Then

                lblPerfilAcceso.Visible = False
                cbPerfilesAccesos.Visible = False
                lblTipoPersona.Visible = False
                cbTipoPersona.Visible = False

                lblVencimiento1.Visible = False
                lblVencimiento2.Visible = False
                dtiVencimiento1.Visible = False
                dtiVencimiento2.Visible = False
                txtVencimiento1.Visible = False
                txtVencimiento2.Visible = False
            ElseIf sPRODUCTO = "Chekin XXI" Then
                cbHorario.Visible = False
                dtiInicioRotacion.Visible = False
                cbCategoria.Visible = False
                chkExtras.Visible = False
                chkSabadoIngles.Visible = False
                chkPrimeraUltima.Visible = False

                lblHorario.Visible = False
                lblCategoria.Visible = False
                lblRotacion.Visible = False

                ' Point is a value type, so changing Punto moves nothing until it is assigned back
                ' to a control's Location. Each control is placed relative to one already placed.
                ' For example, lblAgrupacion3 at (10,100) puts lblPerfilAcceso at (23,130) and
                ' lblTipoPersona at (38,155).
                Dim Punto As Point
                Punto = lblAgrupacion3.Location
                Punto.Y = Punto.Y + 30
                Punto.X = Punto.X + 13
                lblPerfilAcceso.Location = Punto

                Punto = cbAgrupacion3.Location
                Punto.Y = Punto.Y + 23
                cbPerfilesAccesos.Location = Punto
                ' The moved combos take the width of cbAgrupacion3 so they line up under it as a
                ' column.
                cbPerfilesAccesos.Width = cbAgrupacion3.Width

                Punto = lblPerfilAcceso.Location
                Punto.Y = Punto.Y + 25
                Punto.X = Punto.X + 15
                lblTipoPersona.Location = Punto

                Punto = cbPerfilesAccesos.Location
                Punto.Y = Punto.Y + 25
                cbTipoPersona.Location = Punto
                cbTipoPersona.Width = cbAgrupacion3.Width
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Rutina carga lista y edicion de persona LOAD", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' ItemSelectionChanged fires for each item whose selection state changes, so moving from one
    ''' row to another runs this twice. Each run reloads oPersona from the focused row, shows it and
    ''' returns the form to view mode.
    ''' </summary>
    Private Sub lvPersonas_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvPersonas.ItemSelectionChanged
        pSeleccionarPersona(True)
        pMostrarPersona()
        oPersona.Operacion = tVIEW
        pInhabilitarControles()
        pHabilitarControles()
    End Sub
    ''' <summary>
    ''' Rebuilds and reruns the current search sorted by the clicked column. Clicks on columns
    ''' beyond index 6 do nothing.
    ''' </summary>
    Private Sub lvPersonas_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvPersonas.ColumnClick
        If e.Column <= 6 Then

            Dim consulta As String

            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                consulta = "SELECT *
                    FROM (((( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                            LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                            LEFT JOIN categorias c ON p.per_categoria = c.idcategoria"
            Else
                ' In the non-PostgreSQL dialect the 500-row cap must go right after SELECT. The
                ' PostgreSQL cap is appended after ORDER BY further down.
                If chk500.Checked Then
                    consulta = "SELECT TOP " & CStr(500) & " * "
                Else
                    consulta = "SELECT * "
                End If

                consulta = consulta & "FROM (((( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                            LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                            LEFT JOIN categorias c ON p.per_categoria = c.idcategoria"
            End If

            If txtBuscar.Text <> "" Then
                ' Single quotes are doubled so the text stays inside the SQL string literal of the
                ' LIKE patterns.
                Dim buscar As String = txtBuscar.Text.Replace("'", "''")
                Dim numero As Long
                ' If the text is not a whole number, TryParse leaves numero at 0. A search for
                ' "abc" by ID Fichada therefore becomes per_numero = 0.
                Long.TryParse(txtBuscar.Text, numero)
                If cbBuscarPor.Text = "Apellido" Then
                    consulta = consulta & " where per_apellido Like  '%" & buscar & "%'"
                ElseIf cbBuscarPor.Text = "Nombre" Then
                    consulta = consulta & " where per_nombre like '%" & buscar & "%'"
                ElseIf cbBuscarPor.Text = "ID Fichada" Then
                    consulta = consulta & " where per_numero = " & CStr(numero)
                ElseIf cbBuscarPor.Text = "Nombre Corto" Then
                    consulta = consulta & " where per_nombre_corto like '%" & buscar & "%'"
                ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion1 Then
                    ' Grouping and schedule searches match on the description text in the lookup
                    ' table and filter people by the matching ids.
                    consulta = consulta & " where per_agrupacion1 in (select idagrupacion1 from agrupacion1 where agrup1_descripcion like '%" & buscar & "%')"
                ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion2 Then
                    consulta = consulta & " where per_agrupacion2 in (select idagrupacion2 from agrupacion2 where agrup2_descripcion like '%" & buscar & "%')"
                ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion3 Then
                    consulta = consulta & " where per_agrupacion3 in (select idagrupacion3 from agrupacion3 where agrup3_descripcion like '%" & buscar & "%')"
                ElseIf cbBuscarPor.Text = "Horario" Then
                    consulta = consulta & " where per_horario in (select idhorario from horarios where hor_descripcion like '%" & buscar & "%')"
                ElseIf cbBuscarPor.Text = "Legajo" Then
                    consulta = consulta & " where per_legajo like '%" & buscar & "%'"
                End If
            End If

            ' The employee filter must become either the first condition or an extra one. The text
            ' is searched case-insensitively for " where " to tell which. This handler applies
            ' chkEmpleados but not chkBajas.
            If chkEmpleados.Checked = True Then
                If consulta.IndexOf(" where ", StringComparison.OrdinalIgnoreCase) < 0 Then
                    consulta = consulta & " WHERE per_tipo_persona = " & CStr(0)
                Else
                    consulta = consulta & " AND per_tipo_persona = " & CStr(0)
                End If
            End If

            ' Column index to sort key: 0 id, 1 legajo, 2 surname then name, 3 name then surname,
            ' 4 short name, 5 per_numero, 6 per_tarjeta.
            If e.Column = 0 Then
                consulta = consulta & " order by idpersona"
            ElseIf e.Column = 1 Then
                consulta = consulta & " order by per_legajo"
            ElseIf e.Column = 2 Then
                consulta = consulta & " order by per_apellido, per_nombre"
            ElseIf e.Column = 3 Then
                consulta = consulta & " order by per_nombre, per_apellido"
            ElseIf e.Column = 4 Then
                consulta = consulta & " order by per_nombre_corto"
            ElseIf e.Column = 5 Then
                consulta = consulta & " order by per_numero"
            ElseIf e.Column = 6 Then
                consulta = consulta & " order by per_tarjeta"
            End If

            ' In PostgreSQL LIMIT has to follow ORDER BY, so the cap is appended only after the
            ' sort clause.
            If oSistemaCFG.tipoBD = "PostgreSQL" And chk500.Checked = True Then consulta = consulta & " LIMIT " & CStr(500)

            CargarListaPersona(consulta, lvPersonas, False)
            Me.Text = "Gestion de personas    -  Mostrando " & CStr(lvPersonas.Items.Count) & " de " & CStr(fTotalPersonas(oCNX)) & " personas."

        End If
    End Sub
    ''' <summary>
    ''' Editing by double-click is allowed only when the logged-in user's PermisoPersonas equals
    ''' pABM.
    ''' </summary>
    Private Sub lvPersonas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPersonas.DoubleClick
        If oUsuarioLogueado.PermisoPersonas = pABM Then pEditarPersona()
    End Sub
    ''' <summary>
    ''' Only sets the Checked flag on every row. Selection and oPersona are left unchanged.
    ''' </summary>
    Private Sub MarcarTodasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarcarTodasToolStripMenuItem.Click
        For i As Integer = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = True
        Next
    End Sub
    Private Sub MarcarNingunaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarcarNingunaToolStripMenuItem.Click
        For i As Integer = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = False
        Next
    End Sub
    ''' <summary>
    ''' Runs the search from the toolbar. Unlike the column-click handler, it collects the
    ''' conditions in condic, so whether to write WHERE or AND is decided by condic still being
    ''' empty.
    ''' </summary>
    Private Sub btnBuscar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Dim consulta As String
        Dim condic As String = ""

        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            consulta = "SELECT *
                    FROM (((( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                            LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                            LEFT JOIN categorias c ON p.per_categoria = c.idcategoria"
        Else
            ' The 500-row cap is controlled by chk500 in both dialects. Here it becomes TOP; for
            ' PostgreSQL it becomes LIMIT after the sort.
            If (chk500.Checked = True) Then
                consulta = "SELECT TOP " & CStr(500) & " * "
            Else
                consulta = "SELECT *"
            End If
            consulta = consulta & "FROM (((( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                            LEFT JOIN horarios h ON p.per_horario = h.idhorario )
                            LEFT JOIN categorias c ON p.per_categoria = c.idcategoria"
        End If

        If txtBuscar.Text <> "" Then
            Dim buscar As String = txtBuscar.Text.Replace("'", "''")
            Dim numero As Long
            ' Parses the original text, not the quote-doubled copy. A non-numeric entry yields 0
            ' for the ID Fichada search.
            Long.TryParse(txtBuscar.Text, numero)
            If cbBuscarPor.Text = "Apellido" Then
                condic = " where per_apellido Like  '%" & buscar & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                condic = " where per_nombre like '%" & buscar & "%'"
            ElseIf cbBuscarPor.Text = "ID Fichada" Then
                condic = " where per_numero = " & CStr(numero)
            ElseIf cbBuscarPor.Text = "Nombre Corto" Then
                condic = " where per_nombre_corto like '%" & buscar & "%'"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion1 Then
                condic = " where per_agrupacion1 in (select idagrupacion1 from agrupacion1 where agrup1_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion2 Then
                condic = " where per_agrupacion2 in (select idagrupacion2 from agrupacion2 where agrup2_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion3 Then
                condic = " where per_agrupacion3 in (select idagrupacion3 from agrupacion3 where agrup3_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = "Horario" Then
                condic = " where per_horario in (select idhorario from horarios where hor_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = "Legajo" Then
                condic = " where per_legajo like '%" & buscar & "%'"
            End If
        End If

        ' chkEmpleados keeps only per_tipo_persona 0. It joins with WHERE when no search condition
        ' was written, otherwise with AND.
        If chkEmpleados.Checked = True Then
            If condic.Length = 0 Then
                condic = condic & " WHERE per_tipo_persona = " & CStr(0)
            Else
                condic = condic & " AND per_tipo_persona = " & CStr(0)
            End If
        End If

        ' chkBajas keeps only rows whose per_fecha_baja is an empty string. It is chained after
        ' the employee filter with the same WHERE/AND rule.
        If chkBajas.Checked = True Then
            If condic.Length = 0 Then
                condic = condic & " WHERE per_fecha_baja = '' "
            Else
                condic = condic & " AND per_fecha_baja = '' "
            End If
        End If

        ' Results are always sorted by surname, first name and short name, whatever column was
        ' sorted last.
        If chk500.Checked = True And oSistemaCFG.tipoBD = "PostgreSQL" Then
            consulta = consulta & condic & " order by per_apellido, per_nombre, per_nombre_corto LIMIT " & CStr(500)
        Else
            consulta = consulta & condic & " order by per_apellido, per_nombre, per_nombre_corto"
        End If

        CargarListaPersona(consulta, lvPersonas, False)
        Me.Text = "Gestion de personas    -  Mostrando " & CStr(lvPersonas.Items.Count) & " de " & CStr(fTotalPersonas(oCNX)) & " personas."

    End Sub
    Private Sub NuevaPersonaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNueva.Click
        pNuevaPersona()
    End Sub

#End Region

#Region "Procedimientos"
    ''' <summary>
    ''' Prepares the form for entering a new person: license check, reset of the shared oPersona,
    ''' blank edit controls and, if configured, a running webcam.
    ''' </summary>
    Private Sub pNuevaPersona()

        ' VB's And evaluates both operands, so fControlLegajosLITE runs even when Legajos is 0. A
        ' Legajos value of 0 still means the message is never shown.
        If oRockey.Legajos > 0 And fControlLegajosLITE(oCNX, 1) = True Then
            MessageBox.Show(("Su version no permite superar " & CStr(oRockey.Legajos) & " legajos."), "Control version LITE", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If

        ' The shared oPersona is reused rather than replaced, so it is reset and marked tNEW.
        ' CambioFoto starts False so the new record begins with no pending photo change.
        oPersona.Inicializar()
        oPersona.Operacion = tNEW


        oPersona.CambioFoto = False

        pLimpiarControles()
        pInhabilitarControles()
        ' Clears the controls and turns on the editing state, using the same disable-then-enable
        ' order as elsewhere in this form.
        pHabilitarControlesEdicion()

        ' The fixed-hours box is pre-filled from the attendance configuration's HorasFijas,
        ' converted to text by fHoraIntStr.
        txtHorasFijas.Text = fHoraIntStr(oAsistenciaCFG.HorasFijas)

        If oSistemaCFG.WebCam = True Then
            Try
                ' Any exception from Start is caught and ignored, including when FUENTE was never
                ' created in Load. In that case btnWebCamActivar stays enabled.
                FUENTE.Start()
                btnWebCamActivar.Enabled = False
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds the list row to load and refreshes the shared oPersona from the database. With
    ''' bItmFocused True it uses the focused row. With False it looks for the row whose text equals
    ''' the current oPersona.IDPersona and selects it. An empty list sets IDPersona to -1.
    ''' </summary>
    Public Sub pSeleccionarPersona(ByVal bItmFocused As Boolean)
        Dim Indice As Integer
        If lvPersonas.Items.Count > 0 Then
            If bItmFocused = True Then
                Try
                    ' FocusedItem is Nothing when no row has focus. The resulting
                    ' NullReferenceException falls back to row 0.
                    Indice = lvPersonas.FocusedItem.Index
                Catch excNull As NullReferenceException
                    Indice = 0
                End Try
            Else
                ' Row text must be numeric for CDbl. If several rows match, the last match is
                ' kept. If none match, Indice keeps its default 0 and the first row is loaded.
                For i As Integer = 0 To lvPersonas.Items.Count - 1

                    If CDbl(lvPersonas.Items(i).Text) = oPersona.IDPersona Then
                        Indice = lvPersonas.Items(i).Index
                        lvPersonas.Items(Indice).Selected = True
                    End If
                Next
            End If

            ' Indice is either 0 or a valid row index at this point, so this test always passes
            ' when the list has rows.
            If Indice >= 0 Then

                oPersona.IDPersona = CLng(lvPersonas.Items(Indice).Text)
                lvPersonas.Items(Indice).EnsureVisible()
                ' fBuscarPersona returns a new object that replaces oPersona. The three
                ' fingerprint sets must therefore be loaded after this call, or they would be
                ' attached to the discarded object.
                oPersona = fBuscarPersona(oPersona.IDPersona, oCNX)
                ' Each fingerprint set is fetched separately by its type code and stored in its
                ' own property of oPersona.
                oPersona.Huellas = fBuscarHuellas(oPersona.IDPersona, "ZK", oCNX)
                oPersona.huellasFPVL = fBuscarHuellas(oPersona.IDPersona, "FPVL", oCNX)
                oPersona.huellasFC = fBuscarHuellas(oPersona.IDPersona, "FC", oCNX)
            End If
        Else
            oPersona.IDPersona = -1
        End If

    End Sub


#End Region

End Class
