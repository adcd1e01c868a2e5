' Drives a screen for browsing and editing person records, with an optional webcam for photos. On
' load it finds the configured camera, fills the search and lookup combos, and lists up to 500
' persons with per_tipo_persona = 2. Whenever a row is chosen, pSeleccionarpersona reloads the
' shared oPersona from the database and pMostrarPersona copies it into the controls, so these two
' must run in that order. The mode switches always call pInhabilitarControles first, then either
' pHabilitarControles (view) or pHabilitarControlesEdicion (new or edit). The shared state here is
' oPersona, FUENTEFOTO and the oSistemaCFG settings.
Imports AForge.Video.DirectShow
Imports AForge.Video

Partial Public Class FormAccesosGestionVisitas
    Inherits System.Windows.Forms.Form

    '**********************************************************************************
    Private Sub FormAccesosGestionVisitas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        Dim strSQL As String
        Dim plus_place As String = "+ ', ' +"

        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            plus_place = "|| ', ' ||"
        End If

        ' The order matters: everything is switched off first, and then the view-mode controls are
        ' switched back on for the user's permission. Reversing the calls would leave the whole
        ' screen disabled.
        pInhabilitarControles()
        pHabilitarControles()

        'WebCam
        FUENTES = New FilterInfoCollection(FilterCategory.VideoInputDevice)
        Dim i As Integer
        Dim idcamara As Integer
        ' The camera is looked up by exact device name. idcamara stays -1 when nothing matches, so
        ' the message is shown and FUENTEFOTO is not assigned here. Later Start calls sit inside
        ' Try blocks that swallow the resulting error.
        If oSistemaCFG.WebCam Then
            If oSistemaCFG.camaraFoto.Length > 0 Then
                idcamara = -1
                Me.Label1.Text = Nothing

                ' The loop never exits early, so if two devices share the configured name, the
                ' later index is used.
                For i = 0 To FUENTES.Count - 1 'recorreo todeas las camaras
                    If FUENTES(i).Name.ToString() = oSistemaCFG.camaraFoto Then
                        idcamara = i
                    End If
                Next

                If idcamara >= 0 Then
                    Me.FUENTEFOTO = New VideoCaptureDevice(FUENTES(idcamara).MonikerString)
                    AddHandler FUENTEFOTO.NewFrame, New NewFrameEventHandler(AddressOf video_nuevoFrame1)
                Else
                    MessageBox.Show("no se encontro la camara. Verifique.")
                End If
            End If
        End If

        ' The three grouping entries take their labels from configuration. lvPersonas_ColumnClick
        ' compares cbBuscarPor.Text against these same strings to pick a filter, so the labels and
        ' those comparisons must stay identical.
        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Apellido")
        cbBuscarPor.Items.Add("Nombre")
        cbBuscarPor.Items.Add("ID Enroll")
        cbBuscarPor.Items.Add("Nombre Corto")
        cbBuscarPor.Items.Add("Documento")
        cbBuscarPor.Items.Add(oSistemaCFG.Agrupacion1)
        cbBuscarPor.Items.Add(oSistemaCFG.Agrupacion2)
        cbBuscarPor.Items.Add(oSistemaCFG.Agrupacion3)
        cbBuscarPor.Items.Add("Horario")
        cbBuscarPor.Text = "Documento"

        Me.lblAgrupacion1.Text = oSistemaCFG.Agrupacion1
        ' Each lookup query aliases its column as descripcion. fBuscarDescripcion later reads
        ' values back with the same alias, so the text it returns can match a combo item.
        pCargarCombo("select agrup1_descripcion as descripcion from agrupacion1 order by agrup1_descripcion", Me.cbAgrupacion1, oCNX)
        pCargarCombo("select per_descripcion as descripcion from accesosperfiles order by per_descripcion", Me.cbPerfilesAccesos, oCNX)
        pCargarCombo("select  per_apellido " & plus_place & " per_nombre as descripcion from personas order by per_apellido, per_nombre", Me.cbDestinoVisita, oCNX)

        Me.cbTipoPersona.Items.Clear()
        Me.cbTipoPersona.Items.Add("Empleado")
        Me.cbTipoPersona.Items.Add("Permanente")
        Me.cbTipoPersona.Items.Add("Visita")

        ' The two branches produce the same query in each dialect. PostgreSQL caps the rows with a
        ' trailing LIMIT 500 and other databases use TOP 500; both filter per_tipo_persona = 2 and
        ' sort by surname, name and short name.
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            strSQL = "SELECT *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3 
                    WHERE per_tipo_persona = " & 2 & " ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto
                    LIMIT 500"
        Else
            strSQL = "SELECT TOP 500 *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3
                    WHERE per_tipo_persona = " & 2 & " ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto"
        End If


        ' After the list is filled, passing True makes pSeleccionarpersona use the focused row. It
        ' falls back to row 0 when none is focused, so the first listed person is shown on open.
        CargarListaPersona(strSQL, lvPersonas, True)
        pSeleccionarpersona(True)
        pMostrarPersona()
        Me.txtBuscar.SelectAll()
        Me.txtBuscar.Focus()

    End Sub

    ''' <summary>
    ''' Puts the form into new-record mode. It marks the operation as tNEW, clears the fields,
    ''' disables the list and tries to start the camera. The type is preset to Visita and the
    ''' profile is set to the configured visitor default when one exists.
    ''' </summary>
    Public Sub pNuevaPersona()
        oPersona.Operacion = tNEW
        oPersona.CambioFoto = False
        oPersona.TipoPersona = ePersonaTipo.Visita
        pLimpiarControles()
        ' The "dd/MM/yyyy" result is already 10 characters long, so the Mid call keeps it
        ' unchanged.
        Me.txtFechaAlta.Text = Mid(Format(Now(), "dd/MM/yyyy"), 1, 10)
        Me.dtiFechaAlta.Value = Now()
        pInhabilitarControles()
        pHabilitarControlesEdicion()
        Me.txtLegajo.Select()
        Me.txtLegajo.SelectAll()

        Me.txtEmpresaVisita.Text = ""
        Me.cbDestinoVisita.Text = ""
        Me.cbPerfilesAccesos.Text = ""
        ' A default profile is applied only when perfilVisitas is positive. Otherwise the combo
        ' stays blank, as set on the line above.
        If oAccesosCFG.perfilVisitas > 0 Then Me.cbPerfilesAccesos.Text = fBuscarDescripcion("select per_descripcion as descripcion from accesosperfiles where idperfil = " & oAccesosCFG.perfilVisitas, oCNX)


        Me.cbTipoPersona.Text = "Visita"

        'WebCam
        If oSistemaCFG.WebCam Then
            ' If Start throws, the lines after it are skipped. The webcam buttons then keep the
            ' state pHabilitarControlesEdicion gave them: activate is on, and capture and
            ' deactivate are off.
            Try
                Me.FUENTEFOTO.Start()
                Me.btnWebCamCapturar.Enabled = True
                Me.btnWebCamActivar.Enabled = False
                Me.btnWebCamDesactivar.Enabled = True
                Me.pbCamara.Visible = True
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Loads the chosen row's person into oPersona. With True it takes the focused item's index and
    ''' uses 0 when no item is focused. With False it scans the rows for the one whose first column
    ''' equals the current IDPersona. That scan uses 0 if nothing matches, and the last match if
    ''' there are several. The whole oPersona object is replaced, then its three fingerprint lists
    ''' (ZK, FC, FPVL) are attached. An empty list sets IDPersona to -1, which pMostrarPersona
    ''' treats as nothing to show.
    ''' </summary>
    Public Sub pSeleccionarpersona(ByVal bItmFocused As Boolean)
        Dim nItmSeleccionado As Integer
        Dim i As Integer

        If Me.lvPersonas.Items.Count > 0 Then
            If bItmFocused Then 'se esta editanto en el mismo listview
                Try
                    nItmSeleccionado = Me.lvPersonas.FocusedItem.Index
                Catch ex As System.NullReferenceException
                    nItmSeleccionado = 0
                End Try
            Else 'Se editó algo que no se puede mostrar en el dashboard. Busco la persona por el idpersona para actualizar los datos del dashboard Ej. Nombre Corto (29/10/09)
                For i = 0 To Me.lvPersonas.Items.Count - 1
                    If Me.lvPersonas.Items(i).Text = oPersona.IDPersona Then
                        nItmSeleccionado = Me.lvPersonas.Items(i).Index
                        Me.lvPersonas.Items(nItmSeleccionado).Selected = True
                    End If
                Next
            End If
            If nItmSeleccionado >= 0 Then 'siempre tiene que estar mayor que cero si se borran los datos de la grid puede estar el valor en -1
                oPersona.IDPersona = Me.lvPersonas.Items(nItmSeleccionado).Text
                oPersona = fBuscarPersona(oPersona.IDPersona, oCNX)
                With oPersona
                    .Huellas = fBuscarHuellas(.IDPersona, "ZK", oCNX)
                    .huellasFC = fBuscarHuellas(.IDPersona, "FC", oCNX)
                    .huellasFPVL = fBuscarHuellas(.IDPersona, "FPVL", oCNX)
                End With
            End If
        Else
            oPersona.IDPersona = -1
        End If
    End Sub
    '**********************************************************************************
    Public Sub pMostrarPersona()
        ' Copies oPersona into the form. place plays the same role as plus_place at load time, so
        ' the destination text is built in the same "Surname, Name" shape as the cbDestinoVisita
        ' items and can match one of them.
        Dim place As String = "+ ', ' +"
        Dim path As String

        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            place = "|| ', ' ||"
        End If

        ' Both expiry pickers go back to black before each display, so a red mark from the
        ' previously shown person does not carry over.
        Me.dtiVencimiento1.ForeColor = Color.Black
        Me.dtiVencimiento2.ForeColor = Color.Black

        If oPersona.IDPersona >= 0 Then 'en cero pasa cuando no hay perdonas y no está seleccionada la primera
            Me.txtIDPersona.Text = oPersona.IDPersona
            Me.txtLegajo.Text = oPersona.Legajo
            Me.txtApellido.Text = oPersona.Apellido
            Me.txtNombre.Text = oPersona.Nombre
            Me.txtIDEnroll.Text = oPersona.IDEnroll
            ' The stored date is rearranged from characters 7-8, 5-6 and 1-4. For example, a
            ' stored value "abcdefgh" becomes "gh/ef/abcd", which turns a yyyyMMdd value into
            ' dd/MM/yyyy.
            Me.txtFechaAlta.Text = Mid(oPersona.FechaAlta, 7, 2) & "/" & Mid(oPersona.FechaAlta, 5, 2) & "/" & Mid(oPersona.FechaAlta, 1, 4)
            Try
                If oPersona.FechaAlta <> "" Then
                    Me.dtiFechaAlta.Text = Mid(oPersona.FechaAlta, 7, 2) & "/" & Mid(oPersona.FechaAlta, 5, 2) & "/" & Mid(oPersona.FechaAlta, 1, 4)
                Else
                    Me.dtiFechaAlta.Text = ""
                End If
            Catch ex As Exception
                MessageBox.Show("Se detectaron problemas con las fecha de alta y/0 baja. Verifique.", "Control de datos", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Try
                ' A cast failure is ignored, and the combo keeps whatever text it had before.
                Me.cbAgrupacion1.Text = fBuscarDescripcion("select agrup1_descripcion as descripcion from agrupacion1 where idagrupacion1 = " & oPersona.Agrupacion1, oCNX)
            Catch ex As System.InvalidCastException
            End Try

            Me.cbPerfilesAccesos.Text = fBuscarDescripcion("select per_descripcion as descripcion from accesosperfiles where idperfil = " & oPersona.idPerfil, oCNX)
            Me.cbTipoPersona.Text = fTipoMsgPersona(oPersona.TipoPersona)

            Me.txtEmpresaVisita.Text = oPersona.EmpresaVisita
            Me.cbDestinoVisita.Text = fBuscarDescripcion("select per_apellido " & place & " per_nombre as descripcion from personas where idpersona = " & oPersona.Destino, oCNX)

            ' A malformed expiry date is ignored, and an empty one clears the picker.
            Try
                If oPersona.VencimientoTarjeta <> "" Then
                    Me.dtiVencimiento1.Text = Mid(oPersona.VencimientoTarjeta, 7, 2) & "/" & Mid(oPersona.VencimientoTarjeta, 5, 2) & "/" & Mid(oPersona.VencimientoTarjeta, 1, 4)
                Else
                    Me.dtiVencimiento1.Text = ""
                End If

                If oPersona.VencimientoVarios <> "" Then
                    Me.dtiVencimiento2.Text = Mid(oPersona.VencimientoVarios, 7, 2) & "/" & Mid(oPersona.VencimientoVarios, 5, 2) & "/" & Mid(oPersona.VencimientoVarios, 1, 4)
                Else
                    Me.dtiVencimiento2.Text = ""
                End If
            Catch ex As Exception
            End Try

            ' The picker value is compared with today at 00:00. That moment is built from the
            ' first 10 characters of Now's string form plus " 00:00", which relies on that string
            ' starting with the date. Dates before today turn red; today itself stays black.
            If Me.dtiVencimiento1.Text <> "" And Me.dtiVencimiento1.Value < Mid(Now(), 1, 10) & " 00:00" Then
                Me.dtiVencimiento1.ForeColor = Color.Red
            End If
            If Me.dtiVencimiento2.Text <> "" And Me.dtiVencimiento2.Value < Mid(Now(), 1, 10) & " 00:00" Then
                Me.dtiVencimiento2.ForeColor = Color.Red
            End If

            ' A photo is looked for as <IDPersona>.jpg in the configured photo folder. If there is
            ' none, silueta.gif from the application folder is shown, and pEditarPersona checks
            ' for that same path to decide whether to start the camera.
            path = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar
            If My.Computer.FileSystem.FileExists(path & oPersona.IDPersona & ".jpg") Then
                Me.pbCamara.ImageLocation = path & oPersona.IDPersona & ".jpg"
            Else
                Me.pbCamara.ImageLocation = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "silueta.gif"
            End If
            ' This count covers only the ZK fingerprint list loaded as Huellas in
            ' pSeleccionarpersona.
            Me.lblHuellas.Text = "Cantidad de huellas: " & oPersona.Huellas.Count

        End If
    End Sub
    '**********************************************************************************
    Private Sub pInhabilitarControles()
        ' '''''''''''''' ACA DESHABILITAMOS ''''''''''''''''
        Me.txtIDPersona.Enabled = False
        ' Switches off every action in all three places it appears: form buttons, tsm menu items
        ' and cm context-menu items. That leaves a known all-off state for the enabling method
        ' called next.
        Me.panelEdicion.Enabled = False
        Me.btnGrabar.Enabled = False
        Me.btnCancelar.Enabled = False
        Me.btnNuevo.Enabled = False
        Me.btnBorrar.Enabled = False

        Me.btnEntradaM.Enabled = False
        Me.btnSalidaM.Enabled = False

        Me.tsmGrabar.Enabled = False
        Me.tsmCancelar.Enabled = False
        Me.tsmNueva.Enabled = False
        Me.tsmBorrar.Enabled = False
        Me.tsmEditar.Enabled = False
        ' '''''''''''''' ACA DESHABILITAMOS ''''''''''''''''
        Me.cmEditar.Enabled = False
        Me.cmGrabar.Enabled = False
        Me.cmBorrar.Enabled = False
        Me.cmCancelar.Enabled = False
        Me.cmNueva.Enabled = False

        Me.txtIDPersona.Enabled = False
        Me.dtiFechaAlta.Enabled = False
        Me.cbTipoPersona.Enabled = False

        'WebCam
        Me.btnWebCamActivar.Enabled = False
        Me.btnWebCamDesactivar.Enabled = False
        Me.btnWebCamCapturar.Enabled = False

        ' For this product the destination and profile combos are disabled. Nothing in this code
        ' sets them back to True, so enabling panelEdicion later does not make them editable.
        If sPRODUCTO = "Visitas XXI" Then
            Me.cbDestinoVisita.Enabled = False
            Me.cbPerfilesAccesos.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Edit mode. Save and cancel are enabled only for users with pABM permission. The person list
    ''' is always disabled, so the selection, and with it oPersona, cannot change while a record is
    ''' being edited.
    ''' </summary>
    Private Sub pHabilitarControlesEdicion()
        ' '''''''''''''' ACA HABILITAMOS ''''''''''''''''
        If oUsuarioLogueado.PermisoAccesosVisitas = pABM Then
            Me.panelEdicion.Enabled = True
            Me.btnGrabar.Enabled = True
            Me.btnCancelar.Enabled = True
            Me.tsmGrabar.Enabled = True
            Me.tsmCancelar.Enabled = True
            Me.cmCancelar.Enabled = True
            Me.cmGrabar.Enabled = True
        End If

        ' '''''''''''''' ACA DESHABILITAMOS ''''''''''''''''
        Me.panelListaPersonas.Enabled = False

        'WebCam
        If oSistemaCFG.WebCam Then
            ' Only "activate" is offered at first. Capture and deactivate become available once
            ' the camera has actually started.
            Me.btnWebCamActivar.Enabled = True
            Me.btnWebCamDesactivar.Enabled = False
            Me.btnWebCamCapturar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' View mode. The new, delete and edit actions need pABM permission, and the list is
    ''' re-enabled. The manual entry and exit buttons are enabled for every user.
    ''' </summary>
    Private Sub pHabilitarControles()
        ' '''''''''''''' ACA HABILITAMOS ''''''''''''''''
        If oUsuarioLogueado.PermisoAccesosVisitas = pABM Then
            Me.btnNuevo.Enabled = True
            Me.tsmNueva.Enabled = True
            Me.cmNueva.Enabled = True
            Me.btnBorrar.Enabled = True
            Me.tsmBorrar.Enabled = True
            Me.tsmEditar.Enabled = True
            Me.cmEditar.Enabled = True
            Me.cmBorrar.Enabled = True
            ' While the label reads "Ver Visitas", new and delete are withdrawn again, but the
            ' edit entries stay enabled.
            If Me.lblEmpleadosVisitas.Text = "Ver Visitas" Then
                Me.btnNuevo.Enabled = False
                Me.tsmNueva.Enabled = False
                Me.cmNueva.Enabled = False
                Me.btnBorrar.Enabled = False
                Me.tsmBorrar.Enabled = False
                Me.cmBorrar.Enabled = False
            End If
        End If
        Me.btnEntradaM.Enabled = True
        Me.btnSalidaM.Enabled = True

        Me.panelListaPersonas.Enabled = True
        Me.txtBuscar.Select()
        Me.txtBuscar.SelectAll()
    End Sub
    '**********************************************************************************
    Public Sub pLimpiarControles()
        'Apartado Persona
        Me.txtIDPersona.Text = ""
        Me.txtLegajo.Text = ""
        Me.txtApellido.Text = ""
        Me.txtNombre.Text = ""
        ' The enroll ID resets to "0" rather than to empty, and the group combo shows the "Elija"
        ' prompt. The visit-specific fields are cleared separately by pNuevaPersona.
        Me.txtIDEnroll.Text = "0"
        Me.txtFechaAlta.Text = ""
        Me.cbAgrupacion1.Text = "Elija"

        Me.pbCamara.ImageLocation = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "silueta.gif"

    End Sub
    '**********************************************************************************
    Public Sub pEditarPersona()
        ' Editing applies only to persons of type Visita. For any other type, a double-click or an
        ' edit call leaves the form unchanged.
        If oPersona.TipoPersona = ePersonaTipo.Visita Then 'Si es visita
            oPersona.Operacion = tEDIT
            pInhabilitarControles()
            pHabilitarControlesEdicion()
            oPersona.Cambio = False

            'WebCam
            If oSistemaCFG.WebCam Then
                ' The camera is started only when the picture shown is one of the two silhouette
                ' paths, meaning the person has no stored photo.
                If Me.pbCamara.ImageLocation = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar & "silueta.gif" Or Me.pbCamara.ImageLocation = oSistemaCFG.DirBaseDatos & "silueta.gif" Then
                    '**************************Prendo camara para tomar foto
                    Try
                        Me.FUENTEFOTO.Start()
                        Me.btnWebCamCapturar.Enabled = True
                        Me.btnWebCamActivar.Enabled = False
                        Me.btnWebCamDesactivar.Enabled = True
                        Me.pbCamara.Visible = True
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
    End Sub

    '**********************************************************************
    Private Sub lvPersonas_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvPersonas.ColumnClick
        ' Rebuilds the list sorted by the clicked column (0-6; other columns are ignored).
        ' currentNum records the base query's length, so the code can tell afterwards whether a
        ' search filter was appended. If one was, the type filter is joined with AND; otherwise it
        ' starts the WHERE clause.
        Dim strSQL As String
        Dim currentNum As Integer

        If e.Column > 6 Then Exit Sub

        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            strSQL = "SELECT *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3"
        Else
            strSQL = "Select TOP 500 *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3"
        End If

        currentNum = strSQL.Length

        If Me.txtBuscar.Text <> "" Then
            ' Single quotes are doubled so the search text stays inside the LIKE literal. For
            ' example, O'Neil becomes O''Neil.
            Dim textoBuscar As String = Replace(Me.txtBuscar.Text, "'", "''")
            If Me.cbBuscarPor.Text = "Apellido" Then
                strSQL = strSQL & " where per_apellido like  '%" & textoBuscar & "%'"
            ElseIf Me.cbBuscarPor.Text = "Nombre" Then
                strSQL = strSQL & " where per_nombre like '%" & textoBuscar & "%'"
            ElseIf Me.cbBuscarPor.Text = "ID Enroll" Then
                ' The ID search goes through Val and Str, so non-numeric text becomes 0 and the
                ' number is written with Str's leading space, for example " 12".
                strSQL = strSQL & " where per_numero = " & Str(Val(Me.txtBuscar.Text))
            ElseIf Me.cbBuscarPor.Text = "Nombre Corto" Then
                strSQL = strSQL & " where per_nombre_corto like '%" & textoBuscar & "%'"
            ElseIf Me.cbBuscarPor.Text = oSistemaCFG.Agrupacion1 Then
                strSQL = strSQL & " where per_agrupacion1 in (select idagrupacion1 from agrupacion1 where agrup1_descripcion like '%" & textoBuscar & "%')"
            ElseIf Me.cbBuscarPor.Text = oSistemaCFG.Agrupacion2 Then
                strSQL = strSQL & " where per_agrupacion2 in (select idagrupacion2 from agrupacion2 where agrup2_descripcion like '%" & textoBuscar & "%')"
            ElseIf Me.cbBuscarPor.Text = oSistemaCFG.Agrupacion3 Then
                strSQL = strSQL & " where per_agrupacion3 in (select idagrupacion3 from agrupacion3 where agrup3_descripcion like '%" & textoBuscar & "%')"
            ElseIf Me.cbBuscarPor.Text = "Horario" Then
                strSQL = strSQL & " where per_horario in (select idhorario from horarios where hor_descripcion like '%" & textoBuscar & "%')"
            End If
        End If

        If strSQL.Length > currentNum Then
            ' If the search option matches none of the branches above, nothing was appended, and
            ' the type filter is introduced with WHERE instead.
            strSQL = strSQL & " AND "
        Else
            strSQL = strSQL & " WHERE "
        End If

        ' When the label reads "Ver Empleados", the list shows type 2 rows. Otherwise it shows
        ' Empleado or Permanente rows, and the parentheses keep that OR from escaping the AND with
        ' the search filter.
        If Me.lblEmpleadosVisitas.Text = "Ver Empleados" Then
            strSQL = strSQL & " per_tipo_persona = " & 2

        Else
            strSQL = strSQL & "( per_tipo_persona = " & ePersonaTipo.Empleado & " OR per_tipo_persona = " & ePersonaTipo.Permanente & ")"
        End If

        If e.Column = 0 Then
            strSQL = strSQL & " order by idpersona"
        ElseIf e.Column = 1 Then
            strSQL = strSQL & " order by per_legajo"
        ElseIf e.Column = 2 Then
            strSQL = strSQL & " order by per_apellido, per_nombre"
        ElseIf e.Column = 3 Then
            strSQL = strSQL & " order by per_nombre, per_apellido"
        ElseIf e.Column = 4 Then
            strSQL = strSQL & " order by per_nombre_corto"
        ElseIf e.Column = 5 Then
            strSQL = strSQL & " order by per_numero"
        ElseIf e.Column = 6 Then
            strSQL = strSQL & " order by per_tarjeta"
        End If
        ' PostgreSQL gets LIMIT 300 after the ORDER BY. Other databases keep the TOP 500 already
        ' in the base query.
        If oSistemaCFG.tipoBD = "PostgreSQL" Then strSQL = strSQL & " LIMIT 300"
        '**********************************************************************
        CargarListaPersona(strSQL, lvPersonas, True)
    End Sub


    Private Sub lvPersonas_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvPersonas.DoubleClick
        pEditarPersona()
    End Sub
    '**********************************************************************************
    Private Sub lvPersonas_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvPersonas.ItemSelectionChanged
        ' The selection event fires for both the item losing selection and the item gaining it, so
        ' this sequence can run more than once per click. Each run reads the focused item rather
        ' than e.Item, then resets the operation to tVIEW and restores view-mode controls.
        pSeleccionarpersona(True)
        pMostrarPersona()
        oPersona.Operacion = tVIEW 'Limpio la variable de nuevo o edicion para que no traiga problemas
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        pBuscarPersonas()
    End Sub
End Class
