' Saves the visitor being edited on this form and then brings the form back to view mode. Input is
' validated and copied into a new persona object, which is either inserted or updated through
' General, and each returned duplicate code becomes its own message. After a successful save the
' code stores the photo, writes an audit entry, queues card-removal and card-add commands for the
' access readers, can mail the visited employee and print a credential, and reloads the visitor
' list. State is shared through General.oPersona, which is replaced by the new object only when
' the save succeeded and the record was flagged as changed. The button handlers below send Grabar,
' Nuevo, Cancelar and Borrar to their procedures.
Imports System.Data.OleDb
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class FormAccesosGestionVisitas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on Grabar. Each validation failure shows a message and leaves with nothing written, so
    ''' the user can correct the field and press Grabar again.
    ''' </summary>
    Private Sub pGrabarPersona()
        Dim cmd As New OleDbCommand
        Dim drd As OleDbDataReader
        Dim oPersona As New persona
        Dim oAuditoria As New cAuditoria
        Dim oHorario As New cHorario
        'ID DE LA PERSONA
        Dim iIDPersona As Long
        'Variable para guardar el idpersona siempre que se vaya a modificar
        Dim i As Long
        ' i and j keep the access profile and IDEnroll the record had before editing (both 0 for a
        ' new visitor). They are compared with the saved values further down to decide which card
        ' commands to queue.
        Dim j As Integer
        'Nombre de archivo que es id persona
        Dim sNombreArchivo As String
        Dim sFecha As String
        Dim PerfilesAccesos() As String
        Dim s As String
        Dim sFechaHoy As Date

        'RESGUARDO LA WEBCAN
        If General.oSistemaCFG.WebCam = True Then
            Try
                ' Any exception is swallowed, including the one raised when FUENTEFOTO is already
                ' Nothing, so saving goes ahead even if the camera was never started.
                FUENTEFOTO.SignalToStop()
                FUENTEFOTO = Nothing
            Catch ex As Exception
            End Try
        End If

        ' Takes the first 10 characters of the current date-time string, which is the date in the
        ' day-first form dd/MM/yyyy, and appends 00:00. The expiry checks below therefore compare
        ' against today's midnight, so an expiry of today is still accepted.
        sFechaHoy = CDate(Mid(Now, 1, 10) + " " + "00:00")

        'SI DOY DE ALTA NO CUMPLE LA CONDICION
        'DOY DE ALTA UNA PERSONA
        'SI EDICION DE PERSONA NO CUMPLE LA CONDICION
        If General.oPersona.Operacion = tVIEW Then
            ' A record in view mode cannot be saved. The user has to press edit or new first.
            MessageBox.Show("Debe editar a la parsona para poder hacer modificaciones")
            Exit Sub
        End If

        ' Rebuilds the same day-first string as yyyyMMdd: characters 7-10 are the year, 4-5 the
        ' month and 1-2 the day. This value is used as FechaAlta only for new records.
        sFecha = Mid(Now, 7, 4) + Mid(Now, 4, 2) + Mid(Now, 1, 2)

        'OBLIGATORIOS SEGUN PRODUCTO Y CONFIGURACION
        If txtLegajo.Text = "" And General.sPRODUCTO <> "Opcom XXI" Then
            ' The document field is required for every product except Opcom XXI.
            MessageBox.Show("Es obligatorio ingresar el documento", "Edicion de visita", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtLegajo.Select()
            Exit Sub
        End If
        'SI LA CONFIGURACION REQUIERE UNA CANTIDAD MINIMA DE DIGITOS EN EL LEGAJO
        If txtLegajo.Text.Length < General.oAsistenciaCFG.DigitosLegajo And General.sPRODUCTO <> "Opcom XXI" Then
            ' A document shorter than the configured digit count is padded by Funciones before it
            ' is stored.
            txtLegajo.Text = Funciones.fCompletarDigitosLegajo(txtLegajo.Text, General.oAsistenciaCFG.DigitosLegajo)
        End If

        If txtApellido.Text = "" Then
            MessageBox.Show("No puede dejar vacio el campo apellido", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtApellido.Select()
            Exit Sub
        End If
        ' The surname is silently cut to 25 characters. The first name is rejected instead when it
        ' is over 25 characters.
        If txtApellido.Text.Length > 25 Then
            txtApellido.Text = txtApellido.Text.Substring(0, 25)
        End If

        If txtNombre.Text = "" Then
            MessageBox.Show("No puede dejar vacio el campo nombre", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNombre.Select()
            Exit Sub
        End If
        If txtNombre.Text.Length > 25 Then
            MessageBox.Show("El campo nombre no soporta mas de 25 caracteres. Reingrese.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNombre.Select()
            Exit Sub
        End If

        ' An empty Enroll field becomes "0" so that the numeric check and the CLng conversion
        ' further down do not fail on blank input.
        If txtIDEnroll.Text = "" Then txtIDEnroll.Text = "0"
        If IsNumeric(txtIDEnroll.Text) = False Then
            MessageBox.Show("El valor ingresado en el campo Enroll es invalido", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Si el producto no es opcom y no en tipo persona visita, las agrupaciones son obligatorias
        If cbAgrupacion1.Text = "Elija" And General.sPRODUCTO <> "Opcom XXI" And General.oPersona.TipoPersona <> General.ePersonaTipo.Visita Then
            ' The check reads the type of the record currently loaded in General, not the new
            ' object. That new object is always set to Visita further down.
            MessageBox.Show("Es obligatorio elejir el campo Agrupacion 1", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'VENCIMIENTO 1 SI NO ESTA EN BLANCO ES VALIDO, SINO DEBE SER MAYOR O IGUAL ALA FECHA EN LA QUE SE HACE EL MOVIMIENTO
        If dtiVencimiento1.Text <> "" And dtiVencimiento1.Value < sFechaHoy Then
            ' An empty date text skips the check. An expiry earlier than today's midnight is
            ' rejected.
            MessageBox.Show("El vencimiento TARJETA no es vigente, verifque.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dtiVencimiento1.Select()
            Exit Sub
        End If
        If dtiVencimiento2.Text <> "" And dtiVencimiento2.Value < sFechaHoy Then
            MessageBox.Show("El vencimiento VARIOS no es vigente, verifque.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dtiVencimiento2.Select()
            Exit Sub
        End If

        'GUARDRAR DATOS PARA LA GRABACION DE AUDITORIA
        oAuditoria.Usuario = General.oUsuarioLogueado.id
        ' Usuario, Fecha and Funcion are set here for both new records and edits. Operacion, Antes
        ' and Despues are filled in once the save path is known.
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Visitas"

        'EDICION DE OBJETO CASO CONTRARIO
        If General.oPersona.Operacion = tEDIT Then
            ' Read before General.oPersona is replaced. After the save these hold the old values
            ' that the card commands need.
            i = General.oPersona.idPerfil
            j = General.oPersona.IDEnroll
        ElseIf General.oPersona.Operacion = tNEW Then
            j = 0
            i = 0
        End If

        oPersona.Inicializar()
        ' The new object takes IDPersona, Operacion and FechaAlta from the loaded record, so an
        ' edit keeps the original id and registration date.
        oPersona.IDPersona = General.oPersona.IDPersona
        oPersona.Operacion = General.oPersona.Operacion
        ' The text is trimmed before apostrophes are stripped through Funciones.
        oPersona.Apellido = Funciones.fSacarApostrofe(Trim(txtApellido.Text))
        oPersona.Nombre = Funciones.fSacarApostrofe(Trim(txtNombre.Text))
        oPersona.Legajo = txtLegajo.Text
        oPersona.IDEnroll = CLng(txtIDEnroll.Text)
        If General.oPersona.Operacion = tNEW Then
            oPersona.FechaAlta = sFecha
        Else
            oPersona.FechaAlta = General.oPersona.FechaAlta
        End If
        ' Agrupacion 1 and the access profile are resolved from the description shown in the
        ' combo. Single quotes are doubled so the text can sit inside a SQL literal.
        oPersona.Agrupacion1 = General.fBuscarID("select idagrupacion1 as ID from agrupacion1 where agrup1_descripcion = '" + Replace(cbAgrupacion1.Text, "'", "''") + "'", General.oCNX)
        oPersona.idPerfil = General.fBuscarID("select idperfil as id from accesosperfiles where per_descripcion = '" + Replace(cbPerfilesAccesos.Text, "'", "''") + "'", General.oCNX)

        oPersona.TipoPersona = General.ePersonaTipo.Visita

        oPersona.PrivilegioReloj = 0

        ' The destination combo shows "Apellido, Nombre". Splitting at the comma gives "Apellido"
        ' and " Nombre", and Mid from position 2 drops the leading space. Text without a comma
        ' leaves Destino as Inicializar set it.
        If cbDestinoVisita.Text.Contains(",") Then
            PerfilesAccesos = cbDestinoVisita.Text.Split(",")
            oPersona.Destino = General.fBuscarID("select idpersona as id from personas where per_apellido = '" + Replace(PerfilesAccesos(0), "'", "''") + "' and per_nombre = '" + Replace(Mid(PerfilesAccesos(1), 2, PerfilesAccesos(1).Length), "'", "''") + "'", General.oCNX)
        End If

        oPersona.EmpresaVisita = txtEmpresaVisita.Text

        If dtiVencimiento1.Text <> "" Then
            ' Turns the dd/MM/yyyy text into yyyyMMdd, the same layout used for FechaAlta. A
            ' cleared date is stored as an empty string.
            oPersona.VencimientoTarjeta = Mid(dtiVencimiento1.Text, 7, 4) + Mid(dtiVencimiento1.Text, 4, 2) + Mid(dtiVencimiento1.Text, 1, 2)
        Else
            oPersona.VencimientoTarjeta = ""
        End If
        'VENCIMIENTO 2
        If dtiVencimiento2.Text <> "" Then
            oPersona.VencimientoVarios = Mid(dtiVencimiento2.Text, 7, 4) + Mid(dtiVencimiento2.Text, 4, 2) + Mid(dtiVencimiento2.Text, 1, 2)
        Else
            oPersona.VencimientoVarios = ""
        End If

        'SI ES UN ALTA GRABRAR PERSONA
        If General.oPersona.Operacion = tNEW Then
            oAuditoria.Operacion = "Alta"
            'defino "control" para luego cargar la auditoria
            oAuditoria.Antes = ""
            'GRABAR UNA PERSONA EN LA BASE DE DATOS
            iIDPersona = General.fAltaPersona(General.oCNX, oPersona, True)     'cambio la el ultimo por un TRUE para que multiplique por 170 el legajo al darlo de alta
            ' A positive return value is the new id. Otherwise it is matched against the duplicate
            ' codes, and an unmatched value leaves without any message.
            If iIDPersona > 0 Then
                oPersona.IDPersona = iIDPersona
            Else
                If iIDPersona = eApynom Then
                    MessageBox.Show("El nombre y apellido que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtApellido.Select()
                    Exit Sub
                ElseIf iIDPersona = eTarjeta Then
                    MessageBox.Show("La tarjeta que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf iIDPersona = eIDEnroll Then
                    MessageBox.Show("El IDEnroll que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtIDEnroll.Select()
                    Exit Sub
                ElseIf iIDPersona = eLEGAJO Then
                    MessageBox.Show("El documento que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtLegajo.Select()
                    Exit Sub
                ElseIf iIDPersona = eDESCONOCIDO Then
                    MessageBox.Show("No se puede hacer el alta debido a un error desconocido", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        Else
            oAuditoria.Operacion = "Edicion"
            'SI ES OPCOM NO SE MODIFICA EL LEGAJO
            If General.sPRODUCTO = "Opcom XXI" Then
                iIDPersona = General.fModificarPersona(General.oCNX, oPersona, False)
            Else
                'EN TODOS LOS DEMAS EL LEGAJO DEBE PODER MODIFICARSE
                iIDPersona = General.fModificarPersona(General.oCNX, oPersona, True)
            End If

            ' In an edit, 0 means success. eTarjeta is not tested in this branch, so it falls into
            ' the unknown-error message.
            If iIDPersona <> 0 Then
                If iIDPersona = eApynom Then
                    MessageBox.Show("El nombre y apellido existe para otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtApellido.Select()
                    Exit Sub
                ElseIf iIDPersona = eIDEnroll Then
                    MessageBox.Show("El IDEnroll ingresado pertenece a otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtIDEnroll.Select()
                    Exit Sub
                ElseIf iIDPersona = eLEGAJO Then
                    MessageBox.Show("El legajo ingresado pertenece a otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtLegajo.Select()
                    Exit Sub
                Else
                    MessageBox.Show("No se puede modificar debido a un error desconocido", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        'TRATAMIENTO DE LA FOTO
        'BORRO UNA FOTO VIEJA SI EXISTE CON MISMO NOMBRE DE ARCHIVO
        If pbCamara.Image Is Nothing = False And General.oPersona.CambioFoto = True Then
            ' The photo is written only when an image exists and the photo-changed flag is set.
            ' The file is named after the person id, and any earlier file with that name is
            ' deleted first, ignoring errors such as a missing file.
            sNombreArchivo = General.oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar
            Try
                My.Computer.FileSystem.DeleteFile(sNombreArchivo + oPersona.IDPersona.ToString + ".jpg")
            Catch ex As Exception
            End Try
            pbCamara.Image.Save(sNombreArchivo + oPersona.IDPersona.ToString + ".jpg")
        End If

        ' cmd is used only for the profile-reader queries below. The inserts use cmd1.
        cmd.Connection = General.oCNX

        'Solo se modifica si no hay errores y cambiaron algunos datos
        If iIDPersona >= 0 And General.oPersona.Cambio = True Then

            ' Antes gets a snapshot of the previous values only for an edit. For a new record it
            ' stays empty.
            If oAuditoria.Operacion = "Edicion" Then
                oAuditoria.Antes = General.oPersona.Legajo + "; Per: " + General.oPersona.Apellido + ", " + General.oPersona.Nombre + _
                        ",FAlta: " + General.oPersona.FechaAlta + ", FBaja: " + General.oPersona.FechaBaja + ", NDis: " + General.oPersona.NombreCorto + _
                        ", IdF: " + General.oPersona.IDEnroll.ToString + ", Ag1: " + General.oPersona.Agrupacion1.ToString + ", Ag2: " + General.oPersona.Agrupacion2.ToString + ", Ag3: " + _
                        General.oPersona.Agrupacion3.ToString + ", Hor: " + CStr(General.oPersona.Horario) + ", FRot: " + General.oPersona.InicioRotacion + ", Tar: " + General.oPersona.Tarjeta.ToString + _
                        ", SI: " + General.oPersona.SabadoIngles + ", Ext: " + General.oPersona.Extras + ", PU: " + General.oPersona.PrimeraUltima + ", Cat: " + General.oPersona.Categoria.ToString
            End If
            ' From here on, every step reads General.oPersona. When Cambio is False this block is
            ' skipped, and the card, mail and print steps read the record that was loaded before
            ' saving.
            General.oPersona = oPersona
            oAuditoria.Despues = General.oPersona.Legajo + "; Per: " + General.oPersona.Apellido + ", " + General.oPersona.Nombre + _
                        ",FAlta: " + General.oPersona.FechaAlta + ", FBaja: " + General.oPersona.FechaBaja + ", NDis: " + General.oPersona.NombreCorto + _
                        ", IdF: " + General.oPersona.IDEnroll.ToString + ", Ag1: " + General.oPersona.Agrupacion1.ToString + ", Ag2: " + General.oPersona.Agrupacion2.ToString + ", Ag3: " + _
                        General.oPersona.Agrupacion3.ToString + ", Hor: " + CStr(General.oPersona.Horario) + ", FRot: " + General.oPersona.InicioRotacion + ", Tar: " + General.oPersona.Tarjeta.ToString + _
                        ", SI: " + General.oPersona.SabadoIngles + ", Ext: " + General.oPersona.Extras + ", PU: " + General.oPersona.PrimeraUltima + ", Cat: " + General.oPersona.Categoria.ToString

            ' The last argument is a text label passed along with the audit record.
            General.fGrabarAuditoria(oAuditoria, General.oCNX, "pGrabaPersona (gestion de visitas")
        End If

        ' Makes sure the connection is open before the reader queries and inserts that follow.
        If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()

        Dim cmd1 As OleDbCommand
        'EVENTOS POR MODIFICACIONES EN LAS PERSONAS
        If General.sPRODUCTO = "Chekin XXI" Or General.sPRODUCTO = "Asis / Chekin XXI" Then

            ' A second command runs the inserts because cmd is held by the open reader while the
            ' loop runs.
            cmd1 = New OleDbCommand
            cmd1.Connection = General.oCNX
            If General.oCNX.State = ConnectionState.Closed Then General.oCNX.Open()
            'HAY QUE BORRAR EL ENROLL ANTERIOR EN EL PERFIL  'solo si se modifico y habia un perfil antes
            If j > 0 And i > 0 Then
                If j <> General.oPersona.IDEnroll Or i <> General.oPersona.idPerfil Then
                    cmd.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " + i.ToString
                    drd = cmd.ExecuteReader
                    Do While drd.Read
                        General.oRegistrador = General.fBuscarRegistrador(drd("idreloj"), General.oCNX)
                        ' The removal command is the reader number, the code "4" and the card
                        ' number formatted for that reader model.
                        s = General.oRegistrador.Numero + "4" + Funciones.fFormatearTarjetaChekin(j.ToString, General.oRegistrador.Modelo)
                        ' Commands are not sent to the device here. They are inserted into the
                        ' comandos table for that reader.
                        cmd1.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" + CStr(General.oRegistrador.IDRegistrador) + ",'" + s + "','Baja tarjeta')"
                        cmd1.ExecuteNonQuery()
                    Loop
                    drd.Close()
                End If
            End If

            ' New card commands need both a current enroll and a profile, and are queued only when
            ' the enroll or the profile differs from before.
            If General.oPersona.IDEnroll > 0 And General.oPersona.idPerfil > 0 Then
                'HAY QUE RECONECTAR SI TRAE TARJETA EN EL PERFIL  'solo si se modifico
                If j <> General.oPersona.IDEnroll Or i <> General.oPersona.idPerfil Then
                    cmd.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " + General.oPersona.idPerfil.ToString
                    drd = cmd.ExecuteReader
                    Do While drd.Read
                        General.oRegistrador = General.fBuscarRegistrador(drd("idreloj"), General.oCNX)
                        General.oHorarioAccesos = General.fBuscarDatosHorarioAccesos(drd("idhorario1"), General.oCNX)
                        ' The add command is the reader number, "5", the formatted card, then the
                        ' code of schedule 1 and the code of schedule 2, with "0" used for a
                        ' schedule without a code.
                        s = General.oRegistrador.Numero + "5" + Funciones.fFormatearTarjetaChekin(General.oPersona.IDEnroll.ToString, General.oRegistrador.Modelo)
                        If General.oHorarioAccesos.Codigo <> "" Then
                            s = s + General.oHorarioAccesos.Codigo
                        Else
                            s = s + "0"
                        End If
                        General.oHorarioAccesos = General.fBuscarDatosHorarioAccesos(drd("idhorario2"), General.oCNX)
                        If General.oHorarioAccesos.Codigo <> "" Then
                            s = s + General.oHorarioAccesos.Codigo
                        Else
                            s = s + "0"
                        End If
                        'EL ENVIO DE AlTA TARJETA EGRESO O ACCESOS AL PANEL SI O SI SE ESTA PENDIENTE
                        cmd1.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" + CStr(General.oRegistrador.IDRegistrador) + ",'" + s + "','Alta tarjeta')"
                        cmd1.ExecuteNonQuery()
                    Loop
                    drd.Close()
                End If
            End If

        End If

        'ENVIAR MAIL AL VISITADO

        If General.oAccesosCFG.EnviarMailVisitado = True And General.oPersona.Destino > 0 Then
            ' Mail is sent only when the configuration enables it and a visited person was
            ' resolved. Any failure, including a failed lookup or an empty address, is reported
            ' and the saved data stays as it is.
            Try

                Dim msgMail As New System.Net.Mail.MailMessage
                Dim oPersonaVisitado As New persona
                oPersonaVisitado = General.fBuscarPersona(General.oPersona.Destino, General.oCNX)
                msgMail.From = New System.Net.Mail.MailAddress(General.oAccesosCFG.Remitente)
                msgMail.Subject = "Acceso visita sistema Chekin XXI " + General.oPersona.Apellido + " " + General.oPersona.Nombre
                ' The visited person's own address is used when its length is over one character.
                ' Otherwise the configured default recipient gets the mail.
                If oPersonaVisitado.Mail.Length > 1 Then
                    msgMail.To.Add(oPersonaVisitado.Mail)
                Else
                    msgMail.To.Add(General.oAccesosCFG.Destinatario)
                End If

                msgMail.Body = "Datos del evento" + vbCrLf + _
                               "=============" + vbCrLf + _
                               "Fecha y hora = " + CStr(Now) + vbCrLf + _
                               "Visitante = " + General.oPersona.Apellido + ", " + General.oPersona.Nombre + vbCrLf + _
                               "Empresa Visita = " + General.oPersona.EmpresaVisita + vbCrLf + _
                               "-----------------------------" + vbCrLf + vbCrLf + _
                               "Visitado" + vbCrLf + _
                               "======" + vbCrLf + _
                               "Empleado = " + oPersonaVisitado.Apellido + ", " + oPersonaVisitado.Nombre + vbCrLf + vbCrLf + vbCrLf + vbCrLf + vbCrLf + _
                               " -----------------------------------------------" + vbCrLf + _
                               "          Conforme: firma y aclacion" + vbCrLf
                Dim clienteMail As New System.Net.Mail.SmtpClient
                clienteMail.Host = General.oAccesosCFG.SMTPServer
                clienteMail.Port = General.oAccesosCFG.SMTPPuerto
                clienteMail.EnableSsl = General.oAccesosCFG.SMTPssl
                ' Host, port, SSL and credentials all come from the access configuration.
                clienteMail.Credentials = New System.Net.NetworkCredential(General.oAccesosCFG.SMTPUsuario, General.oAccesosCFG.SMTPClave)

                clienteMail.Send(msgMail)
                MessageBox.Show("Se ha enviado un cooreo al visitado con exito", "Gestion de Visitas", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al enviar mail al visitado. Error: " + ex.Message, "Gestion de visitas", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If


        'IMPRIMIR TARJETA DE VISITA
        If General.oAccesosCFG.ImprimirCredencialVisita = True And General.oPersona.TipoPersona = General.ePersonaTipo.Visita Then

            ' A new PrintDocument is created on each save, so the handler is attached once per
            ' print. print_PrintPage draws the page, and Print uses the document's default printer
            ' settings.
            Dim documento As PrintDocument = New PrintDocument()
            AddHandler documento.PrintPage, AddressOf print_PrintPage
            documento.Print()
        End If

        ' The record goes back to view mode before the list reload, so the refresh routines below
        ' treat the form as read-only.
        General.oPersona.Operacion = tVIEW
        'RECARGAR LA LISTA
        Dim strSql As String
        ' The same visitor query is written for both database types, capped at 500 rows:
        ' PostgreSQL uses LIMIT and the other path uses TOP.
        If General.oSistemaCFG.tipoBD = "PostgreSQL" Then
            strSql = "SELECT *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3 
                    WHERE per_tipo_persona = " + CStr(General.ePersonaTipo.Visita) + " ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto
                    LIMIT 500"
        Else
            strSql = "SELECT TOP 500 *
                    FROM (( personas p
                            LEFT JOIN agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            LEFT JOIN agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            LEFT JOIN agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3
                    WHERE per_tipo_persona = " + CStr(General.ePersonaTipo.Visita) + " ORDER BY p.per_apellido, p.per_nombre, p.per_nombre_corto"
        End If
        Call General.CargarListaPersona(strSql, lvPersonas, True)
        ' After the reload a person is selected in the list, the control states are reset and the
        ' current person is shown again.
        Me.pSeleccionarpersona(False)
        pInhabilitarControles()
        pHabilitarControles()
        pMostrarPersona()

    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        pGrabarPersona()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        pNuevaPersona()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pCancelarPersona()
    End Sub

    ''' <summary>
    ''' Cancelling drops unsaved input by returning to view mode and showing the stored person
    ''' again. The camera is stopped, but FUENTEFOTO is left assigned here, unlike in the save path.
    ''' </summary>
    Private Sub pCancelarPersona()
        pInhabilitarControles()
        pHabilitarControles()
        General.oPersona.Operacion = tVIEW
        pMostrarPersona()
        Call lvPersonas.Select()

        'CERRA WEBCAN
        If General.oSistemaCFG.WebCam = True Then
            Try
                FUENTEFOTO.SignalToStop()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        pBorrarPersona()
    End Sub

End Class
