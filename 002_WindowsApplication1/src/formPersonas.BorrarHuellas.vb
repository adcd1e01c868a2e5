' Implements part of the person-maintenance form: removing checked people from checked time
' clocks, clearing a person's stored fingerprints in the database, exporting the person list to an
' Excel workbook, capturing a webcam photo, and marking the current person as changed when fields
' are edited. The removal run goes through each checked device in turn. For each one it connects
' through the SDK that matches the device's model code, deletes each checked person by enroll id,
' then disconnects. Progress goes to a log that lblLog opens afterwards. Many handlers read or
' overwrite the shared oPersona, oRegistrador, oCNX and oSistemaCFG objects, so a removal run
' leaves oPersona holding the last person it processed.
Imports WindowsApplication1.Funciones
Imports System.IO
Imports WindowsApplication1.General

Imports zkemkeeper
Imports System.Windows.Forms
Imports WindowsApplication1.diasLibresPersonas
Imports WindowsApplication1.comisionesPersonas
Imports WindowsApplication1.diasTrabajadosPersonas
Imports System.Drawing.Image

Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form


    Private Sub ToolStripButton2_Click_1(sender As System.Object, e As System.EventArgs)
        panelRelojes.Visible = False
        pHabilitarControles()
        lvPersonas.Enabled = True
    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Closes the device panel and hands control back to the form, re-enabling the editing controls
    ''' through pHabilitarControles and the person list directly.
    ''' </summary>
    Private Sub ToolStripButton2_Click_2(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        panelRelojes.Visible = False
        pHabilitarControles()
        lvPersonas.Enabled = True
    End Sub

    Private Sub lblInfo_Click(sender As System.Object, e As System.EventArgs) Handles lblInfo.Click

    End Sub

    Private Sub lblLog_Click(sender As System.Object, e As System.EventArgs) Handles lblLog.Click
        ' Opens the log that btnBorrarHuellas_Click writes, using whatever program Windows
        ' associates with .log files; the label is made visible only after a removal run
        ' completes.
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\LOGS\upload.log")
    End Sub

    Private Sub lblTodos_Click(sender As System.Object, e As System.EventArgs) Handles lblTodos.Click
        Dim i As Integer
        ' Checks every device so the removal runs against all of them; lblNinguno_Click below does
        ' the reverse.
        For i = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(i).Checked = True
        Next
    End Sub

    Private Sub lblNinguno_Click(sender As System.Object, e As System.EventArgs) Handles lblNinguno.Click
        Dim i As Integer
        For i = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items(i).Checked = False
        Next
    End Sub

    Private Sub btnBorrarHuellas_Click(sender As System.Object, e As System.EventArgs) Handles btnBorrarHuellas.Click
        ' One CZKEM instance serves every model 1 and 2 device in turn; it is connected and
        ' disconnected once per device inside the loop.
        Dim objZK As New zkemkeeper.CZKEM
        Dim lng As Long, i As Integer, incrementoProgreso As Integer, u As Integer
        Dim x As Integer, per As Integer, ili() As Byte, largo As Integer, borrar As Boolean
        Dim Legajo As String, Numero As Integer, log As StreamWriter
        Dim puerto As Integer, mNum As Integer, velocidad As Integer, clave As Integer, TCP As Integer
        Dim conexion As Boolean, idapp As Integer, registrador As String
        objZK.BASE64 = 1
        lblLog.Visible = False
        Cursor = Cursors.WaitCursor

        ' Both lists need at least one checked item; besides avoiding an empty run, this
        ' guarantees the divisor for incrementoProgreso is never zero.
        If lvPersonas.CheckedItems.Count = 0 Then
            MessageBox.Show("No ha seleccionado ninguna persona para borrar en los registradores.", "Borrado de personas en los registradores", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Cursor = Cursors.Default
            Exit Sub
        End If
        If lvRegistradores.CheckedItems.Count = 0 Then
            MessageBox.Show("No ha seleccionado ningun registrador donde borrar a las personas.", "Borrado de personas en los registradores", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Cursor = Cursors.Default
            Exit Sub
        End If


        ' Integer division spreads 100 over every device-person pair, e.g. 2 devices and 3 people
        ' give 100 \ 6 = 16, so the bar reaches 96 before the final reset; with more than 100
        ' pairs the step is 0 and the bar stays empty until the end.
        incrementoProgreso = 100 \ (lvRegistradores.CheckedItems.Count * lvPersonas.CheckedItems.Count)
        pgProgreso.Value = 0

        ' False overwrites upload.log, so it holds only the latest run; the writer is created
        ' before Try so the Finally block always has one to close.
        log = New StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\upload.log", False)
        Try
            log.WriteLine(Now & " - Comienzo del borrado de personas en registradores.")
            log.WriteLine()

            For i = 0 To lvRegistradores.CheckedItems.Count - 1  'RECORRO REGISTRADORES
                ' Each checked device is looked up by its list text to load its connection
                ' settings into the shared oRegistrador.
                oRegistrador = fBuscarRegistrador(lvRegistradores.CheckedItems(i).Text, oCNX)
                log.WriteLine(" > Registrador " & oRegistrador.Descripcion)

                mNum = oRegistrador.Numero
                puerto = fNumeroPuerto(oRegistrador.serie)
                velocidad = oRegistrador.Velocidad
                TCP = oRegistrador.TCP
                clave = oRegistrador.Clave
                conexion = False

                ' Models 1 and 2 use the zkemkeeper object, 7 uses upSBXPC, 8 and A use upFPClock;
                ' any other model code leaves conexion False and only the failure line is logged.
                If oRegistrador.Modelo = "2" Or oRegistrador.Modelo = "1" Then
                    ' A failed password set is only logged; the connection attempt still goes
                    ' ahead.
                    If objZK.SetCommPassword(clave) = False Then
                        log.WriteLine(" >> Error al establecer la clave de comunicacion del registrador.")
                    End If

                    conexion = False
                    ' Serial uses the port number fNumeroPuerto derives from the serie field plus
                    ' machine number and baud rate, Ethernet uses IP and TCP port, and any other
                    ' type falls through to USB.
                    If oRegistrador.TipoComunicacion = tSERIE Then
                        conexion = objZK.Connect_Com(puerto, mNum, velocidad)    'conecto por puerto serie
                    ElseIf oRegistrador.TipoComunicacion = tETH Then
                        conexion = objZK.Connect_Net(oRegistrador.IP, TCP)   'conecto por red
                    Else
                        conexion = objZK.Connect_USB(mNum)   'conecto usb
                    End If

                ElseIf oRegistrador.Modelo = "7" Then
                    ' Model 7 connects over TCP/IP in a single call, with IP and password trimmed
                    ' of surrounding spaces.
                    conexion = upSBXPC.ConnectTcpip(mNum, Trim(oRegistrador.IP), oRegistrador.TCP, Trim(oRegistrador.Clave))
                ElseIf oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                    ' Models 8 and A first register IP, port and password; the port is opened only
                    ' if that succeeds, otherwise conexion stays False.
                    If upFPClock.SetIPAddress(oRegistrador.IP, oRegistrador.TCP, oRegistrador.Clave) Then conexion = upFPClock.OpenCommPort(mNum)
                End If

                ' x counts successful deletions and u failed ones; both restart for each device
                ' and feed its summary line.
                x = 0 : u = 0
                ' Without a connection no person is processed and the progress bar does not
                ' advance for this device.
                If conexion Then
                    For per = 0 To lvPersonas.CheckedItems.Count - 1  'RECORRO PERSONAS
                        ' DoEvents lets the form repaint and respond between people, since the
                        ' whole run executes inside this click handler on the UI thread.
                        Application.DoEvents()
                        ' Person and fingerprint sets are reloaded from the database for every
                        ' device and overwrite the shared oPersona; only the ZK set's count is
                        ' used here, in the log line.
                        oPersona = fBuscarPersona(lvPersonas.CheckedItems(per).Text, oCNX)
                        oPersona.Huellas = fBuscarHuellas(oPersona.IDPersona, "ZK", oCNX)
                        oPersona.huellasFPVL = fBuscarHuellas(oPersona.IDPersona, "FPVL", oCNX)
                        oPersona.huellasFC = fBuscarHuellas(oPersona.IDPersona, "FC", oCNX)

                        ' The enroll id goes two ways: as Integer for the calls taking a numeric
                        ' user id, and as the String Legajo for the model 2 SSR call.
                        idapp = oPersona.IDEnroll
                        Legajo = oPersona.IDEnroll

                        log.WriteLine(" >> IdEnroll " & oPersona.IDEnroll & ". Persona (" & oPersona.IDPersona & "): " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & ". Cant. de huellas: " & oPersona.Huellas.Count)

                        ' Each branch deletes the person's enroll data, shows OK or ERROR in
                        ' lblInfo, logs it and bumps x or u; a model matching no branch neither
                        ' deletes nor counts the person.
                        If oRegistrador.Modelo = "1" Then
                            If objZK.DeleteEnrollData(mNum, idapp, mNum, 12) Then
                                ' RefreshData is called on the ZK devices only after a successful
                                ' delete; the SBXPC and FPClock branches make no such call.
                                objZK.RefreshData(mNum)
                                lblInfo.Text = "Procesando a " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & " = OK"
                                lblInfo.Refresh()
                                log.WriteLine(" >>> Borrado de huella " & Numero & " OK")
                                x += 1
                            Else
                                lblInfo.Text = "Procesando a " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & " = ERROR"
                                lblInfo.Refresh()
                                u += 1
                                log.WriteLine(" >>> Borrado de huella " & Numero & " ERROR")
                            End If
                        ElseIf oRegistrador.Modelo = "2" Then
                            ' Model 2 identifies the user by the string id, unlike the
                            ' machine-number plus numeric-id form used by models 1, 7, 8 and A.
                            If objZK.SSR_DeleteEnrollData(mNum, Legajo, 12) Then
                                objZK.RefreshData(mNum)
                                lblInfo.Text = "Procesando a " & oPersona.NombreCorto & " = OK"
                                lblInfo.Refresh()
                                log.WriteLine(" >>> Borrado de huella " & Numero & " OK")
                                x += 1
                            Else
                                lblInfo.Text = "Procesando a " & oPersona.NombreCorto & " = ERR"
                                lblInfo.Refresh()
                                u += 1
                                log.WriteLine(" >>> Borrado de huella " & Numero & " ERROR")
                            End If
                        ElseIf oRegistrador.Modelo = "7" Then
                            If upSBXPC.DeleteEnrollData(mNum, idapp, mNum, 12) Then
                                lblInfo.Text = "Procesando a: " & oPersona.NombreCorto & " = OK"
                                lblInfo.Refresh()
                                log.WriteLine(" >>> Borrado de huella: OK")
                                x += 1
                            Else
                                lblInfo.Text = "Procesando a: " & oPersona.NombreCorto & " = ERR"
                                lblInfo.Refresh()
                                u += 1
                                log.WriteLine(" >>> Borrado de huella: ERROR")
                            End If
                        ElseIf oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                            If upFPClock.DeleteEnrollData(mNum, idapp, mNum, 12) Then
                                lblInfo.Text = "Procesando a: " & oPersona.NombreCorto & " = OK"
                                lblInfo.Refresh()
                                log.WriteLine(" >>> Borrado de huella: OK")
                                x += 1
                            Else
                                lblInfo.Text = "Procesando a: " & oPersona.NombreCorto & " = ERR"
                                lblInfo.Refresh()
                                u += 1
                                log.WriteLine(" >>> Borrado de huella: ERROR")
                            End If
                        End If

                        ' Advances once per processed person whether the delete worked or not.
                        pgProgreso.Value += incrementoProgreso
                        pgProgreso.Refresh()
                    Next
                Else
                    log.WriteLine(" >> No se pudo establecer la comunicacion con el registrador.")
                End If

                ' Disconnects with the SDK matching the model; every code other than 7, 8 and A,
                ' including one that never connected, goes through objZK.
                If oRegistrador.Modelo = "7" Then
                    upSBXPC.Disconnect()
                ElseIf oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                    upFPClock.CloseCommPort()
                Else
                    objZK.Disconnect()
                End If
                ' Per-device summary with the success and failure counts collected above.
                log.WriteLine(" > FIN registrador " & oRegistrador.Descripcion & ". Personas borradas correctamente = " & x & ". Personas NO borradas = " & u)
                log.WriteLine()
            Next
            log.WriteLine(Now & " - Fin de borrado de personas.")
            log.Close()
            lblLog.Visible = True
            ' Forces the bar to full, covering rounded-down steps and devices that were skipped
            ' for lack of a connection.
            pgProgreso.Value = 100
        Finally
            ' Runs on success or exception, so the log is closed and the wait cursor cleared even
            ' when a lookup or SDK call throws.
            log.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub lblEnrolar_Click(sender As System.Object, e As System.EventArgs) Handles lblEnrolar.Click
        ' The dialog is modal, so the count is read only after it closes and reflects whatever
        ' oPersona.Huellas holds at that point.
        FormURU.ShowDialog()
        lblHuellas.Text = "Cantidad de huellas " & oPersona.Huellas.Count
    End Sub

    Private Sub lblLimpiarHuellas_Click(sender As System.Object, e As System.EventArgs) Handles lblLimpiarHuellas.Click
        Dim ole As New OleDb.OleDbCommand

        ' Cancel leaves before any database access; only OK continues.
        If MessageBox.Show("Esta a punto de borrar las huellas de " & oPersona.Apellido & ", " & oPersona.Nombre & ". Deberan volver a enrolar las huellas o descargarlas desde algun registrador. Desea continuar?", "Limpiar huellas de la base de datos", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Try
            ole.Connection = oCNX
            ' Reuses the shared connection, opening it only when closed, and leaves it open
            ' afterwards.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            ' OleDb binds parameters by position, so the single ? receives the idpersona value
            ' whatever name the parameter is given.
            ole.CommandText = "delete from huellas where idpersona = ?"
            ole.Parameters.AddWithValue("@idpersona", oPersona.IDPersona)
            ' The confirmation appears only when rows were deleted; a person with no stored
            ' fingerprints gets no message at all.
            If ole.ExecuteNonQuery > 0 Then
                MessageBox.Show("Se han limpiado las huellas con exito", "Borrado de huella", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al intentar limpiar las huellas de la base de datos. Error= " & ex.Message, "Rutina lblLimpiarHuellas.click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnActualizarVencimientos_Click(sender As System.Object, e As System.EventArgs) Handles btnActualizarVencimientos.Click
        ' Delegates to the shared expiry routine on the shared connection, passing both flags as
        ' False.
        General.pControlVencimientos(General.oCNX, False, False)
    End Sub

    Private Sub cbPerfilesAccesos_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbPerfilesAccesos.SelectedIndexChanged
        ' Editing this or the other person fields below sets Cambio on the current person.
        oPersona.Cambio = True
    End Sub

    Private Sub cbTipoPersona_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbTipoPersona.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub btnListado_Click(sender As System.Object, e As System.EventArgs) Handles btnListado.Click
        Dim cmd, condicion As String, agrupacion_2, agrupacion_3 As String

        ' Configured names for groupings 2 and 3 become column aliases, with fixed defaults when
        ' empty; grouping 1's configured name is used as it is.
        agrupacion_2 = oSistemaCFG.Agrupacion2
        If agrupacion_2.Length <= 0 Then agrupacion_2 = "Agrupacion2"
        agrupacion_3 = oSistemaCFG.Agrupacion3
        If agrupacion_3.Length <= 0 Then agrupacion_3 = "Agrupacion3"

        ' The INNER JOINs keep only people whose category and grouping 1 match a row; horario,
        ' groupings 2 and 3 and the access profile are outer-joined so people without them still
        ' appear.
        cmd = "SELECT idpersona as ID, per_apellido as APELLIDO, per_nombre as NOMBRE, per_legajo as LEGAJO, per_nombre_corto as NOMBRE_CORTO, per_numero as idFICHADA, per_tarjeta as TARJETA_ZK, agrup1_descripcion as " & oSistemaCFG.Agrupacion1 & ", agrup2_descripcion as " & agrupacion_2 & ", agrup3_descripcion as " & agrupacion_3 & ", hor_descripcion as HORARIO_LABORAL, cat_descripcion as CATEGORIA, per_extras as EXTRAS, per_inicio_rotacion as INICIO_ROTACION, per_sabado_ingles as SABADO_INGLES, per_privilegio_reloj as PRIVILEGIO_RELOJ, per_fecha_baja as FECHA_BAJA, per_descripcion as PERFIL_ACCESO, per_empresa_visita as EMPRESA_VISITA, per_vencimiento1 as VENCIMIENTO_TARJETA, per_vencimiento2 as OTRO_VENCIMIENTO, per_direccion as DIRECCION, per_telefono as TELEFONO, per_fechaNacimiento as FECHA_NACIMIENTO, per_mail as CORREO_ELECTRONICO, per_fecha_alta AS FECHA_ALTA, per_cuil as CUIL  FROM accesosperfiles pa RIGHT JOIN (agrupacion1 ag1 INNER JOIN (agrupacion2 ag2 RIGHT JOIN (agrupacion3 ag3 RIGHT JOIN (horarios h RIGHT JOIN (categorias c INNER JOIN personas p ON p.per_categoria = c.idcategoria) ON h.idhorario = p.per_horario) ON ag3.idagrupacion3 =  p.per_agrupacion3) ON ag2.idagrupacion2 = p.per_agrupacion2) ON ag1.idagrupacion1 = p.per_agrupacion1) ON pa.idperfil = p.per_idperfil"

        condicion = ""
        ' Single quotes are doubled so the typed text can sit inside the SQL string literals
        ' below.
        Dim buscar As String = Replace(txtBuscar.Text, "'", "''")
        ' An empty search box exports everyone; otherwise cbBuscarPor picks the column, and a
        ' choice matching no branch also leaves the filter empty.
        If txtBuscar.Text <> "" Then
            If cbBuscarPor.Text = "Apellido" Then
                condicion &= " where per_apellido Like  '%" & buscar & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                condicion &= " where per_nombre like '%" & buscar & "%'"
            ElseIf cbBuscarPor.Text = "ID Fichada" Then
                ' Val reads the leading number (0 if none) and invariant formatting keeps a dot as
                ' decimal separator, e.g. "12abc" becomes per_numero = 12.
                condicion &= " where per_numero = " & Val(txtBuscar.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ElseIf cbBuscarPor.Text = "Nombre Corto" Then
                condicion &= " where per_nombre_corto like '%" & buscar & "%'"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion1 Then
                condicion &= " where per_agrupacion1 in (select idagrupacion1 from agrupacion1 where agrup1_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion2 Then
                condicion &= " where per_agrupacion2 in (select idagrupacion2 from agrupacion2 where agrup2_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion3 Then
                condicion &= " where per_agrupacion3 in (select idagrupacion3 from agrupacion3 where agrup3_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = "Horario" Then
                condicion &= " where per_horario in (select idhorario from horarios where hor_descripcion like '%" & buscar & "%')"
            ElseIf cbBuscarPor.Text = "Legajo" Then
                condicion &= " where per_legajo like '%" & buscar & "%'"
            End If
        End If

        ' Excel is started late-bound through COM; with alerts off, SaveAs overwrites an existing
        ' Personas.xls without prompting.
        Dim objExcel = CreateObject("Excel.Application")
        objExcel.DisplayAlerts = False
        Dim libro = objExcel.Workbooks.Add
        Dim hoja = libro.Worksheets(1)

        Dim conex As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim col As Integer
        Dim cantCol As Integer

        Try
            ' A separate ADO connection is built from configuration, Jet for Access or SQLOLEDB
            ' for SQL Server; for any other tipoBD no Open call is made.
            If oSistemaCFG.tipoBD = "Access" Then
                conex.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirBaseDatos & ";")
            ElseIf oSistemaCFG.tipoBD = "SQL-Server" Then
                conex.Open("Provider=SQLOLEDB;Server=" & oSistemaCFG.servidorBD & ";Database=" & oSistemaCFG.nombreBD & ";Uid=" & oSistemaCFG.usuarioBD & ";Pwd=" & oSistemaCFG.claveBD & ";")
            End If
        Catch ex As Exception
            MessageBox.Show("no se puede abrir la conexion. Error: " & ex.Message & " - ConnStr: " & conex.ConnectionString, "Conexion a baase de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            objExcel.Quit()
            Exit Sub
        End Try

        Try
            ' A client-side static cursor makes the whole result available to CopyFromRecordset.
            conex.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(cmd & condicion, conex, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

            cantCol = rs.Fields.Count
            ' Row 1 receives the field names; Excel columns start at 1 while ADO fields start at
            ' 0, hence col - 1.
            For col = 1 To cantCol
                hoja.Cells(1, col).Value = rs.Fields(col - 1).Name
            Next

            ' Data is written under the header row, starting at A2.
            hoja.Range("A2").CopyFromRecordset(rs)
            libro.SaveAs(My.Application.Info.DirectoryPath & "\Personas.xls")

            ' Dropping the COM references and forcing a collection lets the Excel process end
            ' after Quit.
            hoja = Nothing
            libro = Nothing
            objExcel.Quit()
            objExcel = Nothing
            GC.Collect()

            rs.Close()
            conex.Close()

            ' Opens the saved workbook with the default program; the lowercase name reaches the
            ' same file because Windows paths ignore case.
            Process.Start(My.Application.Info.DirectoryPath & "\personas.xls")
        Catch ex As Exception
            MessageBox.Show("Error al generar listado excel de personas. --- Error: " & ex.Message & ". --- CMD= " & cmd & condicion)
            ' On any error Excel is quit, and the recordset and connection are closed only if
            ' still open.
            If objExcel IsNot Nothing Then objExcel.Quit()
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If conex.State <> ADODB.ObjectStateEnum.adStateClosed Then conex.Close()
        End Try

    End Sub

    Private Sub ToolStripButton3_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        ' Hides the additional-data panel; lblAdicionales_Click shows it and hides the
        ' attendance-clock panel.
        panelAdicionales.Visible = False
    End Sub

    Private Sub lblAdicionales_Click(sender As System.Object, e As System.EventArgs) Handles lblAdicionales.Click
        panelAdicionales.Visible = True
        panelRelojesAsistencia.Visible = False
    End Sub

    Private Sub txtDireccion_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDireccion.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtTelefono_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTelefono.TextChanged
        oPersona.Cambio = True
    End Sub

    ''' <summary>
    ''' Set on a click on the control and on a change of the date value.
    ''' </summary>
    Private Sub dtiFechaNacimiento_Click(sender As System.Object, e As System.EventArgs) Handles dtiFechaNacimiento.Click, dtiFechaNacimiento.ValueChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtHorasFijas_LostFocus(sender As Object, e As System.EventArgs) Handles txtHorasFijas.LostFocus
        ' Reformats the typed hours through fMascaraHora when focus leaves; if that alters the
        ' text, TextChanged fires and marks the person changed.
        txtHorasFijas.Text = fMascaraHora(txtHorasFijas.Text)
    End Sub

    Private Sub txtHorasFijas_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHorasFijas.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub btnWebCamActivar_Click(sender As System.Object, e As System.EventArgs) Handles btnWebCamActivar.Click
        ' The webcam handlers do nothing unless the webcam is enabled in configuration.
        If oSistemaCFG.WebCam Then
            ' Buttons are set to the running state first and put back if FUENTE fails to start.
            btnWebCamCapturar.Enabled = True
            btnWebCamDesactivar.Enabled = True
            btnWebCamActivar.Enabled = False
            ' When the camera fails to start, the buttons return to their previous state.
            Try
                FUENTE.Start()
            Catch ex As Exception
                btnWebCamCapturar.Enabled = False
                btnWebCamDesactivar.Enabled = False
                btnWebCamActivar.Enabled = True
            End Try
        End If
    End Sub

    Private Sub btnWebCamDesactivar_Click(sender As System.Object, e As System.EventArgs) Handles btnWebCamDesactivar.Click
        If oSistemaCFG.WebCam Then
            btnWebCamCapturar.Enabled = False
            btnWebCamDesactivar.Enabled = False
            btnWebCamActivar.Enabled = True
            Try
                ' Errors while stopping are swallowed; the buttons already show the stopped state.
                FUENTE.SignalToStop()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub btnWebCamCapturar_Click(sender As System.Object, e As System.EventArgs) Handles btnWebCamCapturar.Click
        If oSistemaCFG.WebCam Then
            Try
                ' Takes the current IMAGEN as the photo and sets CambioFoto before stopping the
                ' source; an exception skips the remaining steps, including the button reset.
                pbCamara.Image = IMAGEN
                oPersona.CambioFoto = True
                FUENTE.SignalToStop()

                btnWebCamCapturar.Enabled = False
                btnWebCamDesactivar.Enabled = False
                btnWebCamActivar.Enabled = True

            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub pbCamara_MouseEnter(sender As Object, e As System.EventArgs) Handles pbCamara.MouseEnter
        ' The hint label moves to a fixed point beside the hovered control, X 260 with Y 40 here
        ' and 60 or 110 for the webcam buttons, and each MouseLeave clears and hides it.
        Dim p As System.Drawing.Point
        p.Y = 40
        p.X = 260
        lblInfoFoto.Location = p
        lblInfoFoto.Visible = True
        lblInfoFoto.Text = "Haga clic para buscar una foto"
    End Sub

    Private Sub pbCamara_MouseLeave(sender As Object, e As System.EventArgs) Handles pbCamara.MouseLeave
        lblInfoFoto.Text = ""
        lblInfoFoto.Visible = False
    End Sub

    Private Sub btnWebCamActivar_MouseEnter(sender As Object, e As System.EventArgs) Handles btnWebCamActivar.MouseEnter
        Dim p As System.Drawing.Point
        p.Y = 60
        p.X = 260
        lblInfoFoto.Location = p
        lblInfoFoto.Visible = True
        lblInfoFoto.Text = "Haga clic para activar la WEBCAM"
    End Sub

    Private Sub btnWebCamActivar_MouseLeave(sender As Object, e As System.EventArgs) Handles btnWebCamActivar.MouseLeave
        lblInfoFoto.Text = ""
        lblInfoFoto.Visible = False
    End Sub

    Private Sub btnWebCamDesactivar_MouseEnter(sender As Object, e As System.EventArgs) Handles btnWebCamDesactivar.MouseEnter
        Dim p As System.Drawing.Point
        p.Y = 110
        p.X = 260
        lblInfoFoto.Location = p
        lblInfoFoto.Visible = True
        lblInfoFoto.Text = "Haga clic para desactivar la WEBCAM"
    End Sub

    Private Sub btnWebCamDesactivar_MouseLeave(sender As Object, e As System.EventArgs) Handles btnWebCamDesactivar.MouseLeave
        lblInfoFoto.Text = ""
        lblInfoFoto.Visible = False
    End Sub


End Class
