' Records manual entry punches for visitors and handles the visitor screen's person search, webcam
' buttons and badge printing. The entry button inserts rows into fichadas, either for every
' checked row of lvPersonas or for the person the form already holds in oPersona, and writes an
' audit record for each successful insert. After the insert it may mail the visited employee and
' print a visitor badge; both read the shared oPersona, which is why multiple entries are refused
' while either option is enabled. pBuscarPersonas builds the search SQL from txtBuscar,
' cbBuscarPor and the label toggle, then fills lvPersonas through CargarListaPersona.
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Net.Mail
Imports System.Drawing.Printing

Partial Public Class FormAccesosGestionVisitas
    Inherits System.Windows.Forms.Form

    'ENTRADA manual
    Private Sub btnEntradaM_Click(sender As System.Object, e As System.EventArgs) Handles btnEntradaM.Click
        Dim sSQL As String
        Dim comando As New OleDb.OleDbCommand
        ' One audit object is reused for every insert; only Despues changes per person, so user,
        ' time, function and operation are fixed once before any branch runs.
        Dim oAuditoria As New cAuditoria
        Dim x As Integer
        Dim cantEntradas As Integer = 0
        'OPERACION DE ENTRADA MANUAL PARA VISITAS
        ' elaborar cadena de insercion de  registro en tabla fichadas

        sSQL = ""
        'entradas manual
        'grabar auditoria
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Visitas"
        oAuditoria.Operacion = "E-Manual"
        oAuditoria.Antes = ""

        ' The mail and badge steps below use oPersona, which the multi-entry loop overwrites with
        ' each checked person in turn, so these guards keep those steps to a single-entry run.
        If lvPersonas.CheckedItems.Count > 1 And oAccesosCFG.EnviarMailVisitado Then
            MessageBox.Show("Esta activa la funcion ENVIO DE MAIL AL VISITADO, con esta funcion activa no se pueden hacer ENTRADAS MANUALES MULTIPLES.", "Gestion de visitas. Entrada Manual", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If lvPersonas.CheckedItems.Count > 1 And oAccesosCFG.ImprimirCredencialVisita Then
            MessageBox.Show("Esta activa la funcion IMPRIMIR CREDENCIAL VISITA, con esta funcion activa no se pueden hacer ENTRADAS MANUALES MULTIPLES.", "Gestion de visitas. Entrada Manual", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' With zero or one checked item the Else branch runs, and it does not read the checked
        ' item at all but uses whatever oPersona the form currently holds.
        If lvPersonas.CheckedItems.Count > 1 Then
            'hay mas de una persona seleccionada: generar entradas manuales a todas las personas
            If MessageBox.Show("Ha seleccionado varias personas. Seguro que desea generar entrada manual a todas?", "Confirmacion Entrada Manual", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                'salir
                Exit Sub
            End If
            For x = 0 To lvPersonas.CheckedItems.Count - 1
                ' The item text must parse as a Long; this lookup sits outside the Try, so a
                ' non-numeric text raises out of the handler and stops the loop.
                oPersona = fBuscarPersona(CLng(lvPersonas.CheckedItems.Item(x).Text), oCNX) 'debe ser el ID ENROLL
                ' The Try blocks are nested: a failed INSERT is caught by the inner handler and
                ' skips to the next person, while an OleDb failure while writing the audit is
                ' caught here and the loop continues.
                Try
                    'ELABORAR LA CADENA DE INSERT en tabla de fichadas
                    sSQL = "INSERT into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, " _
                            & "fichada_estado, fichada_idpersona, fichada_idresultado,  fichada_idreloj) values ('" _
                            & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "','" _
                            & fHoraStrInt(Mid(Now, 12, 5)) & "','" _
                            & oPersona.IDEnroll _
                            & "','" & "0" & "','" & "42" _
                            & "','" & "N" _
                            & "'," & oPersona.IDPersona _
                            & ",-1,-2)" ' RESUMEN DE INSERCION DE ENTRADA MANUAL para visita

                    'ACTUALIZAR tabla fichadas
                    Try
                        ' The shared connection is opened only if closed and is left open
                        ' afterwards for the audit write and later lookups.
                        comando.Connection = oCNX
                        If oCNX.State = ConnectionState.Closed Then
                            oCNX.Open()
                        End If
                        comando.CommandText = sSQL
                        comando.ExecuteNonQuery()
                        ' Only successful inserts are counted, so the final message reports rows
                        ' actually written, not rows checked.
                        cantEntradas = cantEntradas + 1

                    Catch ex As System.Exception
                        MessageBox.Show(ex.Message, "error al insertar emtrada manual" & comando.CommandText)
                        ' Continue For skips both the audit record and the counter for the failed
                        ' person.
                        Continue For
                    End Try
                    ' Now is read again here, so the audited time can differ from the inserted one
                    ' if the clock crosses a minute between the two reads.
                    oAuditoria.Despues = "Fec: " & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "; Hor: " & Mid(Now, 12, 5) & "; Evto: 43; IdPer: " & oPersona.IDPersona & "; ApyN: " & oPersona.Apellido & " " & oPersona.Nombre
                    fGrabarAuditoria(oAuditoria, oCNX, "btnEntradaManual (gestion de visitas)")
                Catch myerror As OleDb.OleDbException
                    MessageBox.Show(myerror.Message & comando.CommandText)

                End Try
            Next
            ' Shown once after the loop even when every insert failed, in which case it reports
            ' zero.
            MessageBox.Show("Se insertaron " & cantEntradas & " entradas manuales ", "Entrada manual", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' ELABORAR LA CADENA DE INSERT en tabla de fichadas
            'hay una sola persona seleccionada: generar una entrada MANUAL
            sSQL = "INSERT into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, " _
                    & "fichada_estado, fichada_idpersona, fichada_idresultado,  fichada_idreloj) values ('" _
                    & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "','" _
                    & fHoraStrInt(Mid(Now, 12, 5)) & "','" _
                    & oPersona.IDEnroll _
                    & "','" & "0" & "','" & "42" _
                    & "','" & "N" _
                    & "'," & oPersona.IDPersona _
                    & ",-1,-2)" ' RESUMEN DE INSERCION DE ENTRADA MANUAL para visita

            'ACTUALIZAR tabla fichadas
            Try
                comando.Connection = oCNX
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If
                comando.CommandText = sSQL
                comando.ExecuteNonQuery()
                ' The success message and the audit write sit inside the same Try, so an audit
                ' failure is reported as an insert error even though the row was already written.
                MessageBox.Show("Se inserto la entrada con exito ", "Entrada manual", MessageBoxButtons.OK, MessageBoxIcon.Information)
                'AUDITORIA 
                oAuditoria.Despues = "Fec: " & Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2) & "; Hor: " & Mid(Now, 12, 5) & "; Evto: 43; IdPer: " & oPersona.IDPersona & "; ApyNom: " & oPersona.Apellido & " " & oPersona.Nombre
                fGrabarAuditoria(oAuditoria, oCNX, "btnEntradaManual (gestion de visitas)")
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "Error al insertar entrada manual", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End If
        ' The visited employee is looked up from oPersona.Destino before the mail condition is
        ' checked, and the same object feeds the mail body.
        Dim EmpelVis As New persona
        EmpelVis = fBuscarPersona(oPersona.Destino, oCNX)

        ' Mail is sent only for visitors with a destination set; for several checked people this
        ' point is never reached with mail enabled, due to the guard at the top.
        If oAccesosCFG.EnviarMailVisitado And oPersona.Destino > 0 And oPersona.TipoPersona = ePersonaTipo.Visita Then
            'Envia correo electronico al visitado
            Try
                Dim correo As New MailMessage
                ' Sender, server, port, SSL and credentials all come from oAccesosCFG, so a
                ' missing setting surfaces here as an exception caught below.
                correo.From = New MailAddress(oAccesosCFG.Remitente)
                correo.Subject = "Acceso visita sistema Chekin XXI " & oPersona.Apellido & " " & oPersona.Nombre

                ' If the visited employee has no usable address (one character or empty), the
                ' configured fallback recipient gets the mail instead.
                If EmpelVis.Mail.Length > 1 Then
                    correo.To.Add(EmpelVis.Mail) 'destinatarios
                Else
                    correo.To.Add(oAccesosCFG.Destinatario) 'destinatarios
                End If

                ' The body ends with a blank signature line so the mail can be printed and signed.
                correo.Body = "Datos del evento" & vbNewLine & _
                                    "=============" & vbNewLine & _
                                    "ENTRADA MANUAL" & vbNewLine & _
                                    "Fecha y hora = " & Now & vbNewLine & _
                                    "Visitante = " & oPersona.Apellido & ", " & oPersona.Nombre & vbNewLine & _
                                    "Empresa Visita = " & oPersona.EmpresaVisita & vbNewLine & _
                                    "-----------------------------" & vbNewLine & vbNewLine & _
                                    "Visitado" & vbNewLine & _
                                    "======" & vbNewLine & _
                                    "Empleado = " & EmpelVis.Apellido & ", " & EmpelVis.Nombre & vbNewLine & vbNewLine & vbNewLine & _
                                    "" & vbNewLine & vbNewLine & " - ----------------------------------------------" & vbNewLine & _
                                    "          Conforme: firma y aclacion" & vbNewLine
                Dim smtp As New SmtpClient
                smtp.Host = oAccesosCFG.SMTPServer
                smtp.Port = oAccesosCFG.SMTPPuerto
                smtp.EnableSsl = oAccesosCFG.SMTPssl
                Dim user As New System.Net.NetworkCredential(oAccesosCFG.SMTPUsuario, oAccesosCFG.SMTPClave) 'datos de logueo en el servidor Stmp
                smtp.Credentials = user
                ' Send is synchronous, so the form waits on the SMTP server before showing the
                ' result.
                smtp.Send(correo)
                MessageBox.Show("Se ha enviado un cooreo al visitado con exito", "Gestion de Visitas", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al enviar mail al visitado. Error: " & ex.Message, "Gestion de visitas", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
        ' Printing depends only on the config flag and the person type, not on whether the insert
        ' above succeeded.
        If oAccesosCFG.ImprimirCredencialVisita And oPersona.TipoPersona = ePersonaTipo.Visita Then
            'imprime credencial
            Dim print As New PrintDocument
            ' print_PrintPage draws the badge from oPersona when Print raises PrintPage; it must
            ' still hold the visitor entered above.
            AddHandler print.PrintPage, AddressOf Me.print_PrintPage

            print.Print() 'ejecutar la impresion

        End If
    End Sub
    ''' <summary>
    ''' Draws a single-page badge top to bottom, advancing y after each line: 10 for the title, 24
    ''' rule, 44 name, 56 rule, 106 date, 121 company, 136 visited employee, 148 final rule. Each
    ''' font is disposed right after its one DrawString and a new one is made for the next.
    ''' </summary>
    Public Sub print_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        'imrimir credencial
        'definima fuente
        Dim titleFont As New Font("System", 18, FontStyle.Bold)
        Dim x As Single
        Dim y As Single
        y = 10
        x = 80
        'imprimir titulo
        e.Graphics.DrawString("VISITA", titleFont, Brushes.Black, x, y)
        titleFont.Dispose()

        'Imprime linea
        titleFont = New Font("System", 9, FontStyle.Regular)
        x = 0
        y = y + 14
        e.Graphics.DrawString("________________________________________", titleFont, Brushes.Black, x, y)
        titleFont.Dispose()

        ' Imprime nombre empleado
        titleFont = New Font("System", 12, FontStyle.Regular)
        ' x shrinks as the name grows, a rough centring: a 5-letter surname and 4-letter first
        ' name give 800 / (5 + 4 + 2) ≈ 72.7; longer names start further left. An empty surname
        ' and first name would give 800 / 2 = 400.
        x = 800 / (oPersona.Apellido.Length + oPersona.Nombre.Length + 2)
        y = y + 20
        e.Graphics.DrawString(oPersona.Apellido & ", " & oPersona.Nombre, titleFont, Brushes.Black, x, y)
        titleFont.Dispose()

        'Imprime linea
        titleFont = New Font("System", 9, FontStyle.Regular)
        x = 0
        y = y + 12
        e.Graphics.DrawString("________________________________________", titleFont, Brushes.Black, x, y)
        titleFont.Dispose()

        'imprimir fecha y hora
        titleFont = New Font("System", 8, FontStyle.Regular)
        ' x stays at 10 for the date, company and visited lines until reset to 0 for the closing
        ' rule.
        x = 10
        y = y + 50
        e.Graphics.DrawString("Fecha y hora: " & Now.ToString, titleFont, Brushes.Black, x, y)
        titleFont.Dispose()

        'imprimir Empresa
        titleFont = New Font("System", 9, FontStyle.Regular)
        y = y + 15
        e.Graphics.DrawString("Empresa: " & oPersona.EmpresaVisita, titleFont, Brushes.Black, x, y)
        titleFont.Dispose()

        'imprimir empleado
        titleFont = New Font("System", 9, FontStyle.Regular)
        y = y + 15
        ' When Destino is zero or less no lookup happens and the badge prints the empty fields of
        ' a new persona, leaving only the comma after the label.
        Dim EmpelVis As New persona
        If oPersona.Destino > 0 Then
            EmpelVis = fBuscarPersona(oPersona.Destino, oCNX)
        End If

        e.Graphics.DrawString("Visitado: " & EmpelVis.Apellido & ", " & EmpelVis.Nombre, titleFont, Brushes.Black, x, y)
        titleFont.Dispose()

        'Imprime linea
        titleFont = New Font("System", 9, FontStyle.Regular)
        x = 0
        y = y + 12
        e.Graphics.DrawString("________________________________________", titleFont, Brushes.Black, x, y)
        titleFont.Dispose()
        ' Setting HasMorePages to False ends the print job after this one page.
        e.HasMorePages = False 'Indicas que la impresion logica solo contempla el uso de una pagina
    End Sub

    ''' <summary>
    ''' TextChanged also fires when code fills the box, so loading a record can set Cambio as well
    ''' as user edits.
    ''' </summary>
    Private Sub txtEmpresaVisita_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEmpresaVisita.TextChanged
        'SI CAMBIA LA EMPRESA - MARCAR LA VISITA COMO CAMBIADA///
        oPersona.Cambio = True
    End Sub

    ''' <summary>
    ''' Like the company box, any index change, including one made by code, marks the person as
    ''' changed.
    ''' </summary>
    Private Sub cbDestinoVisita_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbDestinoVisita.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    ''' <summary>
    ''' The list is reloaded each time the search box gains focus, using whatever text and criteria
    ''' are already set.
    ''' </summary>
    Private Sub txtBuscar_Enter(sender As System.Object, e As System.EventArgs) Handles txtBuscar.Enter
        pBuscarPersonas()
    End Sub

    ''' <summary>
    ''' Builds a SELECT over personas joined to the three grouping tables, adds an optional search
    ''' filter and a person-type filter, caps the result at 500 rows and hands the SQL to
    ''' CargarListaPersona to fill lvPersonas.
    ''' </summary>
    Public Sub pBuscarPersonas()
        Dim sSQL As String
        ' The 500-row cap is written per engine: TOP 500 here for non-PostgreSQL databases, LIMIT
        ' 500 appended at the end for PostgreSQL.
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            sSQL = "SELECT *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3"
        Else
            sSQL = "Select TOP 500 *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3"
        End If


        'SELECCIONAR desde PERSONAS
        'mostrar el SQL con criterio seleccionado
        Dim nBase As Integer = sSQL.Length
        If txtBuscar.Text <> "" Then
            ' Single quotes are doubled so the search text can sit inside a SQL string literal.
            Dim sBuscar As String = Replace(txtBuscar.Text, "'", "''")
            'si no es la busqueda rapida
            If cbBuscarPor.Text = "Apellido" Then
                sSQL = sSQL & " WHERE per_apellido like  '%" & sBuscar & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sSQL = sSQL & " WHERE per_nombre like '%" & sBuscar & "%'"
            ElseIf cbBuscarPor.Text = "ID Enroll" Then
                ' Val turns non-numeric text into 0 instead of failing, so a text search by ID
                ' Enroll compares against 0.
                sSQL = sSQL & " WHERE per_numero = " & Val(txtBuscar.Text)
            ElseIf cbBuscarPor.Text = "Nombre Corto" Then
                sSQL = sSQL & " where per_nombre_corto like '%" & sBuscar & "%'"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion1 Then
                sSQL = sSQL & " WHERE per_agrupacion1 in (select idagrupacion1 from agrupacion1 where agrup1_descripcion like '%" & sBuscar & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion2 Then
                sSQL = sSQL & " WHERE per_agrupacion2 in (select idagrupacion2 from agrupacion2 where agrup2_descripcion like '%" & sBuscar & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion3 Then
                sSQL = sSQL & " WHERE per_agrupacion3 in (select idagrupacion3 from agrupacion3 where agrup3_descripcion like '%" & sBuscar & "%')"
            ElseIf cbBuscarPor.Text = "Horario" Then
                sSQL = sSQL & " WHERE per_horario in (select idhorario from horarios where hor_descripcion like '%" & sBuscar & "%')"
            ElseIf cbBuscarPor.Text = "Documento" Then
                sSQL = sSQL & " where per_legajo like '%" & sBuscar & "%'"
            End If
        End If

        ' If the text was empty or the criterion matched no branch, the length is unchanged and
        ' the type filter becomes the WHERE clause; otherwise it is joined with AND.
        If sSQL.Length > nBase Then 'solo se agrego y where
            sSQL = sSQL & " AND "
        Else
            sSQL = sSQL & " WHERE "
        End If

        ' The label shows the view the user would switch to, so the person type filtered here
        ' matches its opposite.
        If lblEmpleadosVisitas.Text = "Ver Empleados" Then
            sSQL = sSQL & "per_tipo_persona = " & 2
        Else
            sSQL = sSQL & "(per_tipo_persona =" & 0 & " OR per_tipo_persona = " & 1 & ")"
        End If

        sSQL = sSQL + " ORDER BY per_apellido, per_nombre, per_nombre_corto"
        If oSistemaCFG.tipoBD = "PostgreSQL" Then
            sSQL = sSQL + " LIMIT 500"
        End If
        ' The final True argument is passed through to CargarListaPersona as given.
        CargarListaPersona(sSQL, lvPersonas, True)
    End Sub

    ''' <summary>
    ''' Flipping the label text is what switches the filter in pBuscarPersonas, which then reloads
    ''' the list before the controls are re-enabled for the new view.
    ''' </summary>
    Private Sub lblEmpleadosVisitas_Click(sender As System.Object, e As System.EventArgs) Handles lblEmpleadosVisitas.Click
        'Cambiar el filtro de personas a mostrar
        If lblEmpleadosVisitas.Text = "Ver Empleados" Then
            lblEmpleadosVisitas.Text = "Ver Visitas"
        Else
            lblEmpleadosVisitas.Text = "Ver Empleados"
        End If
        pBuscarPersonas()
        pHabilitarControles()
    End Sub

    Private Sub btnWebCamActivar_Click(sender As System.Object, e As System.EventArgs) Handles btnWebCamActivar.Click
        ' All three webcam buttons do nothing unless the system config enables the webcam.
        If oSistemaCFG.WebCam Then
            'prender cam
            Try
                pbCamara.Visible = True
                ' The capture and stop buttons are enabled only after Start returns without error;
                ' on failure the picture box stays visible and the buttons keep their previous
                ' state.
                FUENTEFOTO.Start()
                btnWebCamCapturar.Enabled = True
                btnWebCamDesactivar.Enabled = True
                btnWebCamActivar.Enabled = False
            Catch ex As Exception
                pbCamara.Visible = True
                MessageBox.Show("Error con el controlador de la webcam. Verifique", "Controlador webcam", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnWebCamDesactivar_Click(sender As System.Object, e As System.EventArgs) Handles btnWebCamDesactivar.Click
        If oSistemaCFG.WebCam Then
            'Apagar cam
            Try
                ' Errors while stopping are ignored, and the buttons are reset only if
                ' SignalToStop does not throw.
                FUENTEFOTO.SignalToStop()
                btnWebCamCapturar.Enabled = False
                btnWebCamActivar.Enabled = True
                btnWebCamDesactivar.Enabled = False

            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub btnWebCamCapturar_Click(sender As System.Object, e As System.EventArgs) Handles btnWebCamCapturar.Click
        If oSistemaCFG.WebCam Then
            Try

                ' Capturing stops the stream and flags CambioFoto on oPersona; this handler copies
                ' no image itself, and the buttons are not reset, so activate stays disabled.
                FUENTEFOTO.SignalToStop()
                'sacar foto
                oPersona.CambioFoto = True
                pbCamara.Visible = True
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub btnWebCamActivar_MouseEnter(sender As System.Object, e As System.EventArgs) Handles btnWebCamActivar.MouseEnter
        ' Each MouseEnter handler shows a hint in lblInfoFoto and the matching MouseLeave hides
        ' and clears it, so only one hint shows at a time.
        lblInfoFoto.Visible = True
        lblInfoFoto.Text = "Activa WEBCAM"
    End Sub

    Private Sub btnWebCamActivar_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnWebCamActivar.MouseLeave
        lblInfoFoto.Visible = False
        lblInfoFoto.Text = ""
    End Sub

    Private Sub btnWebCamDesactivar_MouseEnter(sender As System.Object, e As System.EventArgs) Handles btnWebCamDesactivar.MouseEnter
        lblInfoFoto.Visible = True
        lblInfoFoto.Text = "Desctiva WEBCAM"
    End Sub

    Private Sub btnWebCamDesactivar_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnWebCamDesactivar.MouseLeave
        lblInfoFoto.Visible = False
        lblInfoFoto.Text = ""
    End Sub

    Private Sub btnWebCamCapturar_MouseEnter(sender As System.Object, e As System.EventArgs) Handles btnWebCamCapturar.MouseEnter
        lblInfoFoto.Visible = True
        lblInfoFoto.Text = "Saca FOTO desde WEBCAM"
    End Sub

    Private Sub btnWebCamCapturar_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnWebCamCapturar.MouseLeave
        lblInfoFoto.Visible = False
        lblInfoFoto.Text = ""
    End Sub

    Private Sub pbCamara_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pbCamara.MouseEnter
        lblInfoFoto.Visible = True
        lblInfoFoto.Text = "Busca FOTO desde archivo"
    End Sub

    Private Sub pbCamara_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pbCamara.MouseLeave
        lblInfoFoto.Visible = False
        lblInfoFoto.Text = ""
    End Sub

    Private Sub blbTodas_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles blbTodas.LinkClicked
        Dim i As Integer
        ' Checks every row currently loaded, at most 500 because of the search cap; with several
        ' rows checked, the entry button takes the multi-entry path.
        For i = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = True
        Next
    End Sub

    Private Sub lblNinguna_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblNinguna.LinkClicked
        Dim i As Integer
        ' Unchecking every row makes the entry button fall back to the person held in oPersona.
        For i = 0 To lvPersonas.Items.Count - 1
            lvPersonas.Items(i).Checked = False
        Next
    End Sub

    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        ' The scanner form is shown modally, so this form waits until it closes.
        formCamaraScanner.ShowDialog()
    End Sub

    Private Sub lvPersonas_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvPersonas.SelectedIndexChanged

    End Sub
End Class
