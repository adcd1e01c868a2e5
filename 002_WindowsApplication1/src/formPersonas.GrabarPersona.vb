' Saves the person being edited on this form and then refreshes everything that depends on that
' person. The form fields are validated first, and some checks apply only for certain values of
' the shared sPRODUCTO setting. A new persona is then built from the controls and inserted or
' updated through fAltaPersona or fModificarPersona. After that the routine rewrites the person's
' clock links, stores the photo, writes an audit entry, and reattaches unowned punches. It may
' also recalculate daily results, queue card commands for the devices and drop results after the
' leave date. Finally it reloads the list. The form-level oPersona is replaced by the saved copy
' partway through, so anything that needs the previous values has to read them before that point.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions


Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    Private Sub pGrabarPersona()
        ' Holds the outcome of the save: a positive new ID after an insert, 0 after a successful
        ' edit, or one of the error codes compared below.
        Dim lPersonaID As Long
        Dim J As Int32
        Dim I As Integer
        Dim oComando As New OleDb.OleDbCommand
        Dim oDR As OleDb.OleDbDataReader
        Dim sLegajo As String
        Dim sLegajo1 As String
        Dim sLegajo2 As String
        Dim oPersonaNueva As New persona
        Dim oAuditoria As New cAuditoria
        Dim sOrigen As String
        ' Set only by a successful insert, or by an edit that moves the start date earlier; it
        ' gates the day-by-day recalculation near the end.
        Dim bRecalcular As Boolean
        ' Start date reordered into a yyyyMMdd string, so that string or numeric comparison
        ' follows calendar order.
        Dim fechaAlta As String
        Dim sComando As String
        Dim oHorario2 As New cHorario


        ' Saving is refused while the form is in view mode; the routine itself switches back to
        ' view mode after every completed save.
        If oPersona.Operacion = tVIEW Then
            MessageBox.Show("Debe editar a la parsona para poder hacer modificaciones")
            Exit Sub
        End If

        ' Takes characters 7-10, 4-5 and 1-2 of a dd/MM/yyyy text, so "DD/MM/YYYY" becomes
        ' "YYYYMMDD". It runs before the empty check, but an empty text just gives an empty string
        ' here, which the next check rejects.
        fechaAlta = Mid(dtiFechaAlta.Text, 7, 4) & Mid(dtiFechaAlta.Text, 4, 2) & Mid(dtiFechaAlta.Text, 1, 2)

        If dtiFechaAlta.Text = "" Then
            MessageBox.Show("No puede dejar vacio el campo Fecha Alta", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            dtiFechaAlta.Select()
            Return
        End If
        ' Both sides are eight-digit yyyyMMdd numbers, so the numeric comparison matches date
        ' order. A new person whose start date is more than three months old needs a confirmation,
        ' because recalculation would cover that whole span.
        If Val(fechaAlta) < Val(Format(Now.AddMonths(-3), "yyyyMMdd")) And oPersona.Operacion = tNEW Then
            If MessageBox.Show("El campo 'Fecha de alta' tiene una antiguedad mayor a 3 meses. Esto quiere decir que el sistema va a procesar mas de 3 meses y puede demorar mas de lo habitual. Desea continuar?", "Confirmacion Fecha de Alta", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        ElseIf (Val(oPersona.FechaAlta) - Val(fechaAlta) > 0) And Val(fechaAlta) < Val(Format(Now.AddMonths(-3), "yyyyMMdd")) And oPersona.Operacion = tEDIT Then
            If MessageBox.Show("El campo 'Fecha de alta' es mas antigua que la fecha de alta original y es mas de 3 meses antigua que la fecha actual. Esto quiere decir que el sistema va a procesar mas de 3 meses de informacion y puede demorar mas de lo habitual. Desea continuar?", "Confirmacion Fecha de Alta", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The file number is mandatory unless sPRODUCTO has the value excluded here. A value
        ' shorter than the configured DigitosLegajo is rewritten by fCompletarDigitosLegajo
        ' instead of being rejected.
        If txtLegajo.Text = "" And sPRODUCTO <> "Opcom XXI" Then
            MessageBox.Show("No puede dejar vacio el campo legajo", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLegajo.Select()
            Return
        ElseIf txtLegajo.Text.Length() < oAsistenciaCFG.DigitosLegajo And sPRODUCTO <> "Opcom XXI" Then
            txtLegajo.Text = fCompletarDigitosLegajo(txtLegajo.Text, oAsistenciaCFG.DigitosLegajo)
        End If

        If txtApellido.Text = "" Then
            MessageBox.Show("No puede dejar vacio el campo apellido", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtApellido.Select()
            Return
        End If

        ' The surname is silently cut to 25 characters, while an over-long first name, display
        ' name or device key is rejected so the user can re-enter it.
        If txtApellido.Text.Length > 25 Then
            txtApellido.Text = txtApellido.Text.Substring(0, 25)
        End If

        If txtNombre.Text = "" Then
            MessageBox.Show("No puede dejar vacio el campo nombre", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNombre.Select()
            Return
        ElseIf txtNombre.Text.Length > 25 Then
            MessageBox.Show("El campo nombre no soporta mas de 25 caracteres. Reingrese.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNombre.Select()
            Return
        End If

        If txtNombreCorto.Text.Length > 20 Then
            MessageBox.Show("El campo 'Nombre Display' no soporta mas de 20 caracteres. Reingrese.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtNombreCorto.Select()
            Return
        End If

        If txtClave.Text.Length > 8 Then
            MessageBox.Show("El campo 'Clave registrador' no soporta mas de 8 caracteres. Reingrese.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtClave.Select()
            Return
        End If

        ' An empty device key gets a generated value made by joining four results of
        ' fNumeroAleatorio(1, 9).
        If txtClave.Text.Length < 1 Then
            txtClave.Text = CStr(fNumeroAleatorio(1, 9)) & CStr(fNumeroAleatorio(1, 9)) & CStr(fNumeroAleatorio(1, 9)) & CStr(fNumeroAleatorio(1, 9))
        End If

        ' Blank is accepted here and later saved as -1; any other non-numeric text, or exactly
        ' "0", is rejected and the field is selected for re-entry.
        If Not IsNumeric(txtIDEnroll.Text) Then
            If Trim(txtIDEnroll.Text) <> "" Then
                MessageBox.Show("El valor ingresado en el campo ""Id Fichada"" es invalido. Ingrese un numero mayor a cero o dejelo en blanco.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtIDEnroll.SelectAll()
                txtIDEnroll.Select()
                Exit Sub
            End If
        ElseIf txtIDEnroll.Text = "0" Then
            MessageBox.Show("El valor ingresado en el campo ""Id Fichada"" es invalido. Ingrese un numero mayor a cero o dejelo en blanco.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtIDEnroll.SelectAll()
            txtIDEnroll.Select()
            Exit Sub
        End If

        If Not IsNumeric(txtTarjeta.Text) And txtTarjeta.Text <> "" Then
            MessageBox.Show("El valor ingresado en el campo tarjeta_zk es invalido.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' AndAlso keeps CLng from running on an empty field. Non-numeric text has already exited
        ' above, and the limit is the largest unsigned 32-bit value.
        If txtTarjeta.Text <> "" AndAlso CLng(txtTarjeta.Text) > 4294967295L Then
            MessageBox.Show("El valor ingresado excede el valor maximo permitido (4294967295)", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If cbAgrupacion1.Text = "Elija" And sPRODUCTO <> "Opcom XXI" Then
            MessageBox.Show("Es obligatorio elejir el campo Agrupacion 1", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The schedule is mandatory only for the two sPRODUCTO values tested here.
        If cbHorario.Text = "Elija" And (sPRODUCTO = "Asis XXI" Or sPRODUCTO = "F22 Net") Then
            MessageBox.Show("Es obligatorio asignar el horario laboral.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cbHorario.Select()
            Exit Sub
        End If

        If sPRODUCTO = "Asis XXI" Or sPRODUCTO = "F22 Net" Then
            ' Resolves the chosen schedule's ID from its description, with quotes doubled for the
            ' SQL literal. It then loads the schedule; types "4", "5" and "6" need a rotation
            ' start date, as the message says.
            oHorario2 = fBuscarDatosHorario(fBuscarID("select idhorario as id from horarios where hor_descripcion = '" & Replace(cbHorario.Text, "'", "''") & "'", oCNX), oCNX)
            If (oHorario2.Tipo = "5" Or oHorario2.Tipo = "4" Or oHorario2.Tipo = "6") And dtiInicioRotacion.Text = "" Then
                MessageBox.Show("El horario asignado es rotativo y no ha definido la fecha de inicio de rotacion.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dtiInicioRotacion.Select()
                Exit Sub
            End If
        End If

        ' A blank card becomes "0" so that CLng on the card succeeds when the persona is built.
        If txtTarjeta.Text = "" Then
            txtTarjeta.Text = CStr(0)
        ElseIf Not IsNumeric(txtTarjeta.Text) Then
            MessageBox.Show("El valor ingresado en el campo Tarjeta ZK no es invalido", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A category is required whenever a real schedule is chosen, except for the sPRODUCTO
        ' values listed.
        If cbHorario.Text.Length > 0 And cbHorario.Text <> "Elija" And sPRODUCTO <> "F22 Net" And sPRODUCTO <> "F22net / Chekin XXI" And sPRODUCTO <> "Opcom XXI" Then
            If cbCategoria.Text = "Elija" Or cbCategoria.Text = "" Then
                MessageBox.Show("Es obligatorio asignar la categoria del empleado.", "Edicion de persona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cbCategoria.Select()
                Exit Sub
            End If
        End If

        ' The audit header is filled now; the operation and the before and after texts are added
        ' once the save outcome is known.
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Personas"


        'variables de control para cuando el opcion es editar
        Dim nIdPerfilOLD As Long
        Dim nIdEnrollOLD As Long

        ' The previous enroll ID and access profile must be copied before oPersona is replaced by
        ' the saved copy. The device block later compares them with the new values. For a new
        ' person both stay 0, so only the activation commands can fire.
        If oPersona.Operacion = tEDIT Then
            'tomar en cuenta las varaible viejas en cas de que haya un cambio de enroll o nivel de acceso
            nIdPerfilOLD = oPersona.idPerfil
            nIdEnrollOLD = oPersona.IDEnroll
        Else
            nIdPerfilOLD = 0
            nIdEnrollOLD = 0
        End If


        ' All control values are converted inside this Try. Any conversion failure, such as CLng
        ' overflow on the ID field, aborts with a message before anything is written to the
        ' database.
        Try
            oPersonaNueva.IDPersona = oPersona.IDPersona
            oPersonaNueva.Operacion = oPersona.Operacion
            oPersonaNueva.Apellido = fSacarApostrofe(Trim(txtApellido.Text))
            oPersonaNueva.Nombre = fSacarApostrofe(Trim(txtNombre.Text))
            oPersonaNueva.Legajo = txtLegajo.Text
            oPersonaNueva.NombreCorto = txtNombreCorto.Text.Trim
            ' A blank enroll ID is stored as -1, the same marker the punch reassignment further
            ' down uses for punches without a person.
            If Trim(txtIDEnroll.Text) = "" Then
                oPersonaNueva.IDEnroll = -1
            Else
                oPersonaNueva.IDEnroll = CLng(txtIDEnroll.Text)
            End If
            oPersonaNueva.Tarjeta = CLng(txtTarjeta.Text)
            oPersonaNueva.FechaAlta = fechaAlta
            If dtiFechaBaja.Text <> "" Then
                oPersonaNueva.FechaBaja = Mid(dtiFechaBaja.Text, 7, 4) & Mid(dtiFechaBaja.Text, 4, 2) & Mid(dtiFechaBaja.Text, 1, 2)
            Else
                oPersonaNueva.FechaBaja = ""
            End If
            ' Each grouping, the schedule, the category and the profile are stored as IDs looked
            ' up by fBuscarID from the combo's visible description. Single quotes are doubled so a
            ' description containing an apostrophe stays one SQL literal.
            oPersonaNueva.Agrupacion1 = fBuscarID("Select idagrupacion1 As ID from agrupacion1 where agrup1_descripcion = '" & Replace(cbAgrupacion1.Text, "'", "''") & "'", oCNX)
            oPersonaNueva.Agrupacion2 = fBuscarID("select idagrupacion2 as ID from agrupacion2 where agrup2_descripcion = '" & Replace(cbAgrupacion2.Text, "'", "''") & "'", oCNX)
            oPersonaNueva.Agrupacion3 = fBuscarID("select idagrupacion3 as ID from agrupacion3 where agrup3_descripcion = '" & Replace(cbAgrupacion3.Text, "'", "''") & "'", oCNX)
            oPersonaNueva.Horario = fBuscarID("select idHorario as ID from horarios where hor_descripcion = '" & Replace(cbHorario.Text, "'", "''") & "'", oCNX)


            If sPRODUCTO = "F22 Net" Then
                'Si es timbre, todos tiene que estar incluidos en todas las categorias para simplificar
                oPersonaNueva.Categoria = 1
            Else
                oPersonaNueva.Categoria = fBuscarID("select idcategoria as ID from categorias where cat_descripcion = '" & Replace(cbCategoria.Text, "'", "''") & "'", oCNX)
            End If
            If dtiInicioRotacion.Text = "" Then
                oPersonaNueva.InicioRotacion = ""
            Else
                ' The same dd/MM/yyyy to yyyyMMdd reordering, applied to the string form of the
                ' picker's Value rather than its Text.
                oPersonaNueva.InicioRotacion = Mid(CStr(dtiInicioRotacion.Value), 7, 4) & Mid(CStr(dtiInicioRotacion.Value), 4, 2) & Mid(CStr(dtiInicioRotacion.Value), 1, 2)
            End If
            ' Flags are stored as "S" or "N" text rather than booleans.
            If chkExtras.Checked = True Then
                oPersonaNueva.Extras = "S"
            Else
                oPersonaNueva.Extras = "N"
            End If
            If chkSabadoIngles.Checked = True Then
                oPersonaNueva.SabadoIngles = "S"
            Else
                oPersonaNueva.SabadoIngles = "N"
            End If
            If chkPrimeraUltima.Checked = True Then
                oPersonaNueva.PrimeraUltima = "S"
            Else
                oPersonaNueva.PrimeraUltima = "N"
            End If
            oPersonaNueva.idPerfil = fBuscarID("select idperfil as id from accesosperfiles where per_descripcion = '" & Replace(cbPerfilesAccesos.Text, "'", "''") & "'", oCNX)

            oPersonaNueva.TipoPersona = fMsgTipoPersona(cbTipoPersona.Text)
            oPersonaNueva.PrivilegioReloj = fMsgTipoEnroll(cbTipoEnroll.Text)

            If dtiVencimiento1.Text <> "" Then
                ' The expiry becomes yyyyMMdd followed by characters 1-2 and 4-5 of the HH:mm time
                ' box. A time of "08:30" appends "0830", giving a 12-character yyyyMMddHHmm value.
                ' The second expiry is built the same way.
                oPersonaNueva.VencimientoTarjeta = Mid(dtiVencimiento1.Text, 7, 4) & Mid(dtiVencimiento1.Text, 4, 2) & Mid(dtiVencimiento1.Text, 1, 2) & Mid(txtVencimiento1.Text, 1, 2) & Mid(txtVencimiento1.Text, 4, 2)
            Else
                oPersonaNueva.VencimientoTarjeta = ""
            End If

            If dtiVencimiento2.Text <> "" Then
                oPersonaNueva.VencimientoVarios = Mid(dtiVencimiento2.Text, 7, 4) & Mid(dtiVencimiento2.Text, 4, 2) & Mid(dtiVencimiento2.Text, 1, 2) & Mid(txtVencimiento2.Text, 1, 2) & Mid(txtVencimiento2.Text, 4, 2)
            Else
                oPersonaNueva.VencimientoVarios = ""
            End If

            If dtiFechaNacimiento.Text <> "" Then
                oPersonaNueva.FechaNacimiento = Mid(dtiFechaNacimiento.Text, 7, 4) & Mid(dtiFechaNacimiento.Text, 4, 2) & Mid(dtiFechaNacimiento.Text, 1, 2)
            Else
                oPersonaNueva.FechaNacimiento = ""
            End If
            oPersonaNueva.Direccion = txtDireccion.Text
            oPersonaNueva.telefono = txtTelefono.Text
            ' Fixed hours are typed as text and converted by fHoraStrInt before storage.
            oPersonaNueva.HorasFijas = fHoraStrInt(txtHorasFijas.Text)
            oPersonaNueva.ClaveReloj = txtClave.Text
            oPersonaNueva.Mail = txtMail.Text
            oPersonaNueva.cuil = txtCUIL.Text

        Catch ex As Exception
            MessageBox.Show("Error capturando datos de la persona", "Rutina pGrabarPErsona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        ' Reset here so that only a successful insert, or an edit that moves the start date
        ' earlier, can trigger recalculation.
        bRecalcular = False

        If oPersona.Operacion = tNEW Then
            oAuditoria.Operacion = "Alta"
            oAuditoria.Antes = ""
            'Si es alta la hace y ademas hace una certificacion hacia los registradores
            If sPRODUCTO = "Opcom XXI" Then
                ' The third argument is False only for the sPRODUCTO value tested here. A positive
                ' return is the new person's ID, and it is copied into the persona so every later
                ' step keys on it.
                lPersonaID = fAltaPersona(oCNX, oPersonaNueva, False)
            Else
                lPersonaID = fAltaPersona(oCNX, oPersonaNueva, True)
            End If
            If lPersonaID > 0 Then
                oPersonaNueva.IDPersona = lPersonaID
                bRecalcular = True
            Else
                ' A non-positive return is matched against the duplicate codes; each one reports
                ' its message, focuses the conflicting field and stops before any dependent data
                ' is written.
                If lPersonaID = eApynom Then
                    MessageBox.Show("El nombre y apellido que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtApellido.Select()
                    Exit Sub
                ElseIf lPersonaID = eTarjeta Then
                    MessageBox.Show("La tarjeta que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtTarjeta.Select()
                    Exit Sub
                ElseIf lPersonaID = eIDEnroll Then
                    MessageBox.Show("El ID Fichadas que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtIDEnroll.Select()
                    Exit Sub
                ElseIf lPersonaID = eNombreCorto Then
                    MessageBox.Show("El nombre corto que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtNombreCorto.Select()
                    Exit Sub
                ElseIf lPersonaID = eLEGAJO Then
                    MessageBox.Show("El legajo que intenta dar de alta ya existe", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtLegajo.Select()
                    Exit Sub
                ElseIf lPersonaID = eDESCONOCIDO Then
                    MessageBox.Show("No se puede hacer el alta debido a un error desconocido", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    'Error desconocido.
                    Exit Sub
                End If
            End If
        Else ' es edicion
            oAuditoria.Operacion = "Edicion"
            If sPRODUCTO = "Opcom XXI" Then
                ' On edit, 0 means success and any other value is a conflict code; unknown codes
                ' also stop the routine.
                lPersonaID = fModificarPersona(oCNX, oPersonaNueva, False)
            Else
                lPersonaID = fModificarPersona(oCNX, oPersonaNueva, True)
            End If
            If lPersonaID = 0 Then
                ' Both values are yyyyMMdd strings, so ordinal comparison is chronological. An
                ' earlier start date means new days have to be processed.
                If oPersonaNueva.FechaAlta < oPersona.FechaAlta Then
                    bRecalcular = True
                End If
            Else
                If lPersonaID = eApynom Then
                    MessageBox.Show("El nombre y apellido existe para otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtApellido.Select()
                    Exit Sub
                ElseIf lPersonaID = eTarjeta Then
                    MessageBox.Show("La tarjeta ingresada pertenece a otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtTarjeta.Select()
                    Exit Sub
                ElseIf lPersonaID = eIDEnroll Then
                    MessageBox.Show("El IDEnroll ingresado pertenece a otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtIDEnroll.Select()
                    Exit Sub
                ElseIf lPersonaID = eNombreCorto Then
                    MessageBox.Show("El nombre corto ingresado pertenece a otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtNombreCorto.Select()
                    Exit Sub
                ElseIf lPersonaID = eLEGAJO Then
                    MessageBox.Show("El legajo ingresado pertenece a otra persona", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtLegajo.Select()
                    Exit Sub
                Else
                    'Error desconocido.
                    MessageBox.Show("No se puede modificar debido a un error desconocido", "Dato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        ' Clock links are rewritten by deleting every row for this person and re-inserting one row
        ' per checked item, which also removes clocks the user unchecked. Each item's Text is used
        ' as the clock ID. Failures are only shown, and the remaining steps still run.
        Try
            oComando.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

            'Graba los relojes asignados
            oComando.CommandText = "DELETE FROM rel_persona_registradores WHERE idpersona = " & oPersonaNueva.IDPersona
            oComando.ExecuteNonQuery()

            For I = 0 To lvRelojesAsistencia.Items.Count - 1
                If lvRelojesAsistencia.Items(I).Checked = True Then 'agregado 10.8.3 no grababa despues de borrar
                    oComando.CommandText = "INSERT INTO rel_persona_registradores (idreloj, idpersona) values (" & lvRelojesAsistencia.Items(I).Text & ", " & oPersonaNueva.IDPersona & ")"
                    oComando.ExecuteNonQuery()
                End If
            Next I
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error en pGrabarPersona cuando Graga rel_persona_registradores", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The photo is written only when a picture exists and the form marked it as changed. The
        ' file is the person's ID plus ".jpg" in the configured folder. Any existing file is
        ' deleted first, and a failed delete, for example when the file is absent, is ignored.
        If Not pbCamara.Image Is Nothing And oPersona.CambioFoto Then
            sOrigen = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar
            Try
                My.Computer.FileSystem.DeleteFile(sOrigen & oPersonaNueva.IDPersona & ".jpg")
            Catch ex As Exception

            End Try

            Try
                pbCamara.Image.Save(sOrigen & oPersonaNueva.IDPersona & ".jpg")
            Catch ex As Exception
                MessageBox.Show("Error al asociar la foto al empleado. Posblemente no tenga bien definido el directorio de foto. Archivo: " & sOrigen & oPersona.IDPersona & ".jpg. Error: " & ex.Message)
            End Try
        End If


        ' Reaching this point already means the save succeeded; the audit is written only when the
        ' form flagged changes.
        If lPersonaID >= 0 And oPersona.Cambio = True Then
            If oAuditoria.Operacion = "Edicion" Then
                ' The before text must be taken from oPersona while it still holds the stored
                ' values, since the next statement replaces it with the saved copy.
                oAuditoria.Antes = oPersona.Legajo & "; Per: " & oPersona.Apellido & ", " & oPersona.Nombre & ",FAlta: " & oPersona.FechaAlta & ", FBaja: " & oPersona.FechaBaja & ", NDis: " & oPersona.NombreCorto & ", IdF: " & oPersona.IDEnroll & ", Ag1: " & oPersona.Agrupacion1 & ", Ag2: " & oPersona.Agrupacion2 & ", Ag3: " & oPersona.Agrupacion3 & ", Hor: " & oPersona.Horario & ", FRot: " & oPersona.InicioRotacion & ", Tar: " & oPersona.Tarjeta & ", SI: " & oPersona.SabadoIngles & ", Ext: " & oPersona.Extras & ", PU: " & oPersona.PrimeraUltima & ", Cat: " & oPersona.Categoria & ", HsF: " & oPersona.HorasFijas & "; Dir: " & oPersona.Direccion & "; Tel: " & oPersona.telefono & "; Mail: " & oPersona.Mail & "rels: " & Label1.Text
            End If
            ' From here on oPersona carries the saved values, so the after text, punch
            ' reassignment and device commands all read the new data.
            oPersona = oPersonaNueva
            oAuditoria.Despues = oPersona.Legajo & "; Per: " & oPersona.Apellido & ", " & oPersona.Nombre & ",FAlta: " & oPersona.FechaAlta & ", FBaja: " & oPersona.FechaBaja & ", NDis: " & oPersona.NombreCorto & ", IdF: " & oPersona.IDEnroll & ", Ag1: " & oPersona.Agrupacion1 & ", Ag2: " & oPersona.Agrupacion2 & ", Ag3: " & oPersona.Agrupacion3 & ", Hor: " & oPersona.Horario & ", FRot: " & oPersona.InicioRotacion & ", Tar: " & oPersona.Tarjeta & ", SI: " & oPersona.SabadoIngles & ", Ext: " & oPersona.Extras & ", PU: " & oPersona.PrimeraUltima & ", Cat: " & oPersona.Categoria & ", HsF: " & oPersona.HorasFijas & "; Dir: " & oPersona.Direccion & "; Tel: " & oPersona.telefono & "; Mail: " & oPersona.Mail & "; rels: "
            ' Column 1 of each checked clock is appended with no separator between clocks.
            For I = 0 To lvRelojesAsistencia.CheckedItems.Count - 1
                oAuditoria.Despues = oAuditoria.Despues & lvRelojesAsistencia.CheckedItems(I).SubItems(1).Text
            Next
            fGrabarAuditoria(oAuditoria, oCNX, "pGrabarPersona")
            oPersona.Cambio = False
        End If

        ' Unowned punches are matched in three renderings of the enroll ID. With ID 42 the
        ' candidates are "42", "00042" and "0000000042". They are counted before the update so the
        ' message can report how many were attached.
        J = 0
        sLegajo = CStr(oPersona.IDEnroll)
        sLegajo1 = Format(oPersona.IDEnroll, "00000")
        sLegajo2 = Format(oPersona.IDEnroll, "0000000000")
        ' This count runs outside any Try and relies on oComando still having the connection
        ' opened during the clock-link step.
        oComando.CommandText = "SELECT count(*) FROM  fichadas WHERE fichada_idpersona = -1 and ( fichada_numero = '" & sLegajo & "' OR fichada_numero = '" & sLegajo1 & "' OR fichada_numero = '" & sLegajo2 & "')"
        J = CInt(oComando.ExecuteScalar)

        'Actualizo Fichadas actuales sin persona cuyo numero coincida con el legajo
        oComando.CommandText = "update fichadas set fichada_idpersona = " & oPersona.IDPersona & " where fichada_idpersona = -1 and ( fichada_numero = '" & sLegajo & "' OR fichada_numero = '" & sLegajo1 & "' OR fichada_numero = '" & sLegajo2 & "')"


        ' Reassignment errors are reported and do not stop the recalculation or the later steps.
        Try
            oComando.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oComando.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error: " & ex.Message, "Rutina REASIGNAR FICHADAS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        If J > 0 Then
            MessageBox.Show("Se encontraron " & J & " fichadas para esta persona")
        End If


        'Si tiene que recalcular lo hace
        If bRecalcular = True Then
            Dim oNovedadFecha As New cNovedad
            Dim oResultadoFecha As New cResultado
            Dim sFechaUltimoProceso As String
            Dim sFechaAlta As String
            Dim sFecha As String
            Dim sFechaPrimerProceso As String
            Dim dFecha As System.DateTime
            Dim lHorarioID As Long

            ' The end of the range is chosen here. A new person uses the last global process date.
            ' An edit uses this person's first processed date, or the last global date when the
            ' person has none. A "sinProceso" result skips recalculation entirely.
            sFechaUltimoProceso = fBuscarFechaUltimoProceso()
            sFechaPrimerProceso = fBuscarFechaPrimerProceso(oPersonaNueva.IDPersona)
            sFechaAlta = oPersonaNueva.FechaAlta
            If oPersona.Operacion = tNEW Then
                sFecha = sFechaUltimoProceso
            Else
                If sFechaPrimerProceso = "sinProceso" Then
                    sFecha = sFechaUltimoProceso
                Else
                    sFecha = sFechaPrimerProceso
                End If
            End If

            ' Days run from the start date through sFecha inclusive, advanced by fSumarDia. A
            ' start date three days before sFecha gives four iterations.
            If sFecha <> "sinProceso" And sFechaAlta <= sFecha Then
                ' The export-concept list is created once before the loop and is not recreated for
                ' each day.
                oResultadoFecha.lConceptosExpo = New List(Of cConceptoExpo)

                Do While sFechaAlta <= sFecha
                    lblInfo.Text = "Procesando " & sFechaAlta
                    ' Rebuilds dd/MM/yyyy from the yyyyMMdd string before converting it to a date.
                    dFecha = CDate(Mid(sFechaAlta, 7, 2) & "/" & Mid(sFechaAlta, 5, 2) & "/" & Mid(sFechaAlta, 1, 4))
                    ''Verificar si tiene horario rotatvo y buscar el horario que corresponda

                    oNovedadFecha = fBuscarNovedadVigente(oPersonaNueva.IDPersona, "H", sFechaAlta, oCNX)

                    oCategoria = fBuscarCategoria(oPersonaNueva.Categoria, oCNX)
                    ' A schedule change valid on that day takes priority over the person's default
                    ' schedule. Days where neither gives a positive ID are skipped without writing
                    ' a result.
                    If oNovedadFecha.IDNovedad > 0 Then
                        lHorarioID = oNovedadFecha.Horario
                    Else
                        lHorarioID = oPersonaNueva.Horario
                    End If

                    If lHorarioID > 0 Then
                        ' Each day's pipeline feeds its result to the next step in this order:
                        ' schedule, punches, entries and exits, holidays, anomalies,
                        ' justifications, then saving. Each step reads what the previous one
                        ' filled in, so the order cannot be changed freely.
                        oResultadoFecha.Inicializar()

                        oHorario2 = fBuscarDatosHorario(lHorarioID, oCNX)
                        oResultadoFecha = fAsignarHorarioLaboral(oHorario2, dFecha, oPersonaNueva, oResultadoFecha)


                        oResultadoFecha.Fichadas = New List(Of cFichada)
                        oResultadoFecha.Fichadas = fAsignarFichadas(oResultadoFecha, False, oCNX)


                        oResultadoFecha = fAsignarEntradasSalidas(oResultadoFecha, oPersonaNueva)

                        oResultadoFecha = fBuscarFeriado(oResultadoFecha, oPersonaNueva.IDPersona, oCNX)

                        'Calcula lLegadasTardeSinJustificar, lRetirosAntesSinJustificar, lFaltasInjustificadasHoras, lFaltasInjustificadasMedias 
                        oResultadoFecha = fCalcularAnormalidades(oResultadoFecha, oPersonaNueva, oCategoria, oCNX)

                        ''aqui hay que aplicar novedades primera vez para ausencias justificadas. 
                        oResultadoFecha = fAplicarNovedadesJustificacion(oResultadoFecha, oCNX)
                        pGrabarResultado(oResultadoFecha, oCNX)

                    End If

                    sFechaAlta = fSumarDia(sFechaAlta)
                Loop
                lblInfo.Text = ""
            End If
        End If

        ' Card commands are queued only for the three sPRODUCTO values listed. A separate command
        ' object does the inserts, so oComando stays bound to the open reader while it is read.
        If sPRODUCTO = "Chekin XXI" Or sPRODUCTO = "Asis / Chekin XXI" Or sPRODUCTO = "F22net / Chekin XXI" Then
            Dim oComando2 As OleDb.OleDbCommand
            oComando2 = New OleDb.OleDbCommand
            oComando2.Connection = oCNX
            'Vemos si no hay que hacer Certify para activa la tarjeta nueva y desctivar la vieja
            If nIdEnrollOLD > 0 And nIdPerfilOLD > 0 And (nIdEnrollOLD <> oPersona.IDEnroll Or nIdPerfilOLD <> oPersona.idPerfil) Then
                'necesita cambios en las acciones horarias o los idenroll o las tarjetas

                'Desactivamos la tarjeta.
                oComando.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & nIdPerfilOLD
                oDR = oComando.ExecuteReader

                Do While oDR.Read
                    oRegistrador = fBuscarRegistrador(CLng(oDR.Item("idreloj")), oCNX)
                    sComando = oRegistrador.Numero & "4"
                    sComando = sComando & fFormatearTarjetaChekin(nIdEnrollOLD.ToString, oRegistrador.Modelo)
                    oComando2.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & ",'" & sComando & "','Baja tarjeta')"
                    oComando2.ExecuteNonQuery()
                Loop
                oDR.Close()
            End If

            ' When the current enroll ID and profile are both positive and either changed, one "5"
            ' command is queued per clock of the profile. Each command is the clock number, "5",
            ' the formatted card, and the two access-schedule codes, with "0" for a blank code.
            ' For example, clock "01", card T and codes "" and "3" give "015T03".
            If oPersona.IDEnroll > 0 And oPersona.idPerfil > 0 And (nIdEnrollOLD <> oPersona.IDEnroll Or nIdPerfilOLD <> oPersona.idPerfil) Then
                'necesita cambios en las acciones horarias o los idenroll o las tarjetas
                oComando.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & oPersona.idPerfil
                oDR = oComando.ExecuteReader

                Do While oDR.Read
                    oRegistrador = fBuscarRegistrador(CLng(oDR.Item("idreloj")), oCNX)
                    oHorarioAccesos = fBuscarDatosHorarioAccesos(CLng(oDR.Item("idhorario1")), oCNX)
                    sComando = oRegistrador.Numero & "5"
                    sComando = sComando & fFormatearTarjetaChekin(oPersona.IDEnroll.ToString, oRegistrador.Modelo)
                    If oHorarioAccesos.Codigo <> "" Then
                        sComando = sComando & oHorarioAccesos.Codigo
                    Else
                        sComando = sComando & "0"
                    End If
                    oHorarioAccesos = fBuscarDatosHorarioAccesos(CLng(oDR.Item("idhorario2")), oCNX)
                    If oHorarioAccesos.Codigo <> "" Then
                        sComando = sComando & oHorarioAccesos.Codigo
                    Else
                        sComando = sComando & "0"
                    End If

                    oComando2.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & oRegistrador.IDRegistrador & ",'" & sComando & "','Alta tarjeta')"
                    oComando2.ExecuteNonQuery()
                Loop

                oDR.Close()
            End If
        End If


        ' A leave date longer than one character removes results after that date. Linked result
        ' rows go first, because their delete finds its rows through a subquery on the results
        ' table, which would no longer match once the parent rows are gone.
        If oPersonaNueva.FechaBaja.Length > 1 Then
            Try
                oComando.CommandText = "delete from  fichadasresultado where idresultado in (select idresultado from resultados where res_fecha > '" & oPersonaNueva.FechaBaja & "' and res_idpersona = " & oPersonaNueva.IDPersona & ")"
                oComando.ExecuteNonQuery()
                oComando.CommandText = "delete from resultados where res_fecha > '" & oPersonaNueva.FechaBaja & "' and res_idpersona = " & oPersonaNueva.IDPersona
                oComando.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("error al borrar proceso posteriores a fecha baja: " & ex.Message)
            End Try
        End If


        ' The list query joins each person to their groupings, schedule and category so the
        ' reloaded list can show descriptions instead of IDs.
        sComando = "SELECT *
                    FROM((((personas p
                            Left Join agrupacion1 a1 ON p.per_agrupacion1 = a1.IdAgrupacion1  ) 
                            Left Join agrupacion2 a2 ON p.per_agrupacion2 = a2.IdAgrupacion2  )
                            Left Join agrupacion3 a3 ON p.per_agrupacion3 = a3.IdAgrupacion3  )
                            Left Join horarios h ON p.per_horario = h.idhorario )
                            Left Join categorias c ON p.per_categoria = c.idcategoria"

        ' The search field picks the filter column. Text searches use LIKE with quotes doubled,
        ' and the enroll ID is compared numerically through Str(Val(...)).
        If txtBuscar.Text <> "" Then
            If cbBuscarPor.Text = "Apellido" Then
                sComando = sComando & " WHERE per_apellido LIKE  '%" & Replace(txtBuscar.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Nombre" Then
                sComando = sComando & " WHERE per_nombre LIKE '%" & Replace(txtBuscar.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "ID Fichada" Then
                sComando = sComando & " WHERE per_numero = " & Str(Val(txtBuscar.Text))
            ElseIf cbBuscarPor.Text = "Nombre Corto" Then
                sComando = sComando & " WHERE per_nombre_corto LIKE '%" & Replace(txtBuscar.Text, "'", "''") & "%'"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion1 Then
                sComando = sComando & " WHERE per_agrupacion1 in (SELECT idagrupacion1 from agrupacion1 WHERE agrup1_descripcion LIKE '%" & Replace(txtBuscar.Text, "'", "''") & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion2 Then
                sComando = sComando & " WHERE per_agrupacion2 in (SELECT idagrupacion2 from agrupacion2 WHERE agrup2_descripcion LIKE '%" & Replace(txtBuscar.Text, "'", "''") & "%')"
            ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion3 Then
                sComando = sComando & " WHERE per_agrupacion3 in (SELECT idagrupacion3 from agrupacion3 WHERE agrup3_descripcion LIKE '%" & Replace(txtBuscar.Text, "'", "''") & "%')"
            ElseIf cbBuscarPor.Text = "Horario" Then
                sComando = sComando & " WHERE per_horario in (SELECT idhorario from horarios WHERE hor_descripcion like '%" & Replace(txtBuscar.Text, "'", "''") & "%')"
            ElseIf cbBuscarPor.Text = "Legajo" Then
                sComando = sComando & " WHERE per_legajo LIKE '%" & Replace(txtBuscar.Text, "'", "''") & "%'"
            End If
        End If

        ' The employees-only filter adds WHERE or AND depending on whether search text is present.
        If chkEmpleados.Checked = True Then
            If txtBuscar.Text.Length <= 0 Then
                sComando = sComando & " WHERE per_tipo_persona = " & 0
            Else
                sComando = sComando & " AND per_tipo_persona = " & 0
            End If
        End If

        sComando = sComando & " ORDER BY per_apellido, per_nombre, per_nombre_corto"

        ' Setting view mode here means another save is refused until the user enters edit mode
        ' again. The calls that follow reload the list, reselect the person, reset the control
        ' states and redisplay the saved values.
        oPersona.Operacion = tVIEW
        CargarListaPersona(sComando, lvPersonas, False)
        pSeleccionarPersona(False)
        pInhabilitarControles()
        pHabilitarControles()
        pMostrarPersona()
    End Sub

End Class
