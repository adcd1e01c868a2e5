' Queues device commands for the registradores checked in a list: each button looks up every
' checked registrador, builds command strings from its number plus a code, inserts them as rows
' into the comandos table, and lists each queued command in lvEstado. Load fills the list with
' registradores of rel_modelo 4, 5 or 6, and the two labels check or uncheck all of them. The
' handlers share the connection oCNX and the object oRegistrador, which is replaced on each pass,
' and most steps reopen the connection if it is closed. After its loop, each handler writes one
' audit record naming the checked registradores.
Imports System.Data.OleDb
Public Class FormAccesosOperaciones

    ''' <summary>
    ''' Shown fires each time the screen is opened, not every time the form regains focus (as
    ''' after a message box), so the result list is emptied only when the screen opens.
    ''' </summary>
    Private Sub FormAccesosOperaciones_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lvEstado.Items.Clear()
    End Sub

    Private Sub FormAccesosOperaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only registradores whose rel_modelo is 4, 5 or 6 are offered. The first column's text
        ' must be numeric, because the handlers pass it through CLng to fBuscarRegistrador, and
        ' the second subitem is the name the audit records list.
        pCargarListaRegistradoresDwn("select * from registradores where rel_modelo in ('4', '5', '6') order by rel_descripcion", lvRegistradores)
        ' The single result column is rebuilt here and again at the start of each operation, so
        ' earlier results never mix with new ones.
        lvEstado.Columns.Clear()
        lvEstado.Columns.Add("Resultado de las operaciones ", 250)
    End Sub

    Private Sub lblTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTodos.Click
        Dim x As Integer

        ' With an empty list the upper bound is -1 and the loop does nothing; checking items fills
        ' CheckedItems, which is what every operation iterates.
        For x = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items.Item(x).Checked = True
        Next x
    End Sub

    Private Sub lblNinguno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNinguno.Click
        Dim x As Integer

        ' Unchecking every item leaves CheckedItems empty, so a following operation queues nothing
        ' and audits only "Centrales: ".
        For x = 0 To lvRegistradores.Items.Count - 1
            lvRegistradores.Items.Item(x).Checked = False
        Next x
    End Sub

    ''' <summary>
    ''' Queues one date-and-time command per checked registrador, made of the registrador number
    ''' followed by "1"; for example, number "12" gives "121".
    ''' </summary>
    Private Sub btnFechaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaHora.Click
        Dim i As Integer
        Dim comando As String
        Dim cmdComandos As New OleDbCommand
        Dim oAuditoria As cAuditoria

        lvEstado.Columns.Clear()
        lvEstado.Columns.Add("Resultado de las operaciones ", 250)
        lvEstado.Items.Clear()
        comando = ""


        cmdComandos.Connection = oCNX
        For i = 0 To lvRegistradores.CheckedItems.Count - 1

            ' The lookup sits outside the Try, so an exception from it leaves the handler instead
            ' of showing the per-step message.
            oRegistrador = fBuscarRegistrador(CLng(lvRegistradores.CheckedItems.Item(i).Text), oCNX)

            ''FECHA Y HORA ------------------------------------------------------------------------------
            Try

                ' The connection is reopened on demand because the shared oCNX may have been
                ' closed since the last operation.
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                comando = oRegistrador.Numero & "1"
                cmdComandos.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Fecha Hora')"
                ' A failed insert shows a message and the loop moves on to the next registrador,
                ' so lvEstado lists only the rows actually inserted.
                cmdComandos.ExecuteNonQuery()
                lvEstado.Items.Add("cmd FECHAyHORA " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd FECHAyHORA. Error: " & ex.Message, "Futina Sincronizacion de registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        Next

        '------------------------- para la auditoria
        oAuditoria = New cAuditoria

        ' The audit record is written once after the loop, whether or not the inserts succeeded,
        ' and it names every checked registrador, including any that failed.
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()

        'entidad
        oAuditoria.Funcion = "Operaciones Acc"
        oAuditoria.Operacion = "SINCFECHAHORA"

        oAuditoria.Antes = ""
        oAuditoria.Despues = "Centrales: "

        ' Despues gains each checked item's second column followed by ";". For example, items
        ' "Norte" and "Sur" give "Centrales: Norte;Sur;". With nothing checked it stays
        ' "Centrales: ".
        For i = 0 To lvRegistradores.CheckedItems.Count - 1
            oAuditoria.Despues &= lvRegistradores.CheckedItems.Item(i).SubItems.Item(1).Text & ";"
        Next
        fGrabarAuditoria(oAuditoria, oCNX, "btnFechaHora (operaciones)")


    End Sub

    ''' <summary>
    ''' Rebuilds each checked registrador's command queue. It deletes the pending comandos rows,
    ''' then queues in order: enabled state, reset, access-type setup (models 5 and 6 only), date
    ''' and time, the profile table, one card registration per person, and finally the registrador's
    ''' stored state. Each step has its own Try, so a failing step shows a message and the following
    ''' steps still run.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        Dim j As Integer
        Dim cantHorarios As Integer
        Dim tarjeta As String
        Dim comando As String

        Dim cmdHorarios As New OleDbCommand
        Dim drHorarios As OleDbDataReader

        Dim cmdRelPerfiles As New OleDbCommand
        Dim drRelPerfiles As OleDbDataReader

        Dim cmdComandos As New OleDbCommand

        Dim desde1 As String
        Dim hasta1 As String
        Dim resCmdPerfiles As String

        Dim descripcionOperacion As String = ""

        Dim oAuditoria As cAuditoria

        lvEstado.Columns.Clear()
        lvEstado.Columns.Add("Resultado de las operaciones ", 250)
        lvEstado.Items.Clear()
        comando = ""


        ' Three commands share oCNX: cmdHorarios runs most statements and readers, cmdRelPerfiles
        ' reads persons, and cmdComandos inserts cards while the other two readers are open.
        cmdHorarios.Connection = oCNX
        cmdRelPerfiles.Connection = oCNX
        cmdComandos.Connection = oCNX
        For j = 0 To lvRegistradores.CheckedItems.Count - 1

            oRegistrador = fBuscarRegistrador(CLng(lvRegistradores.CheckedItems.Item(j).Text), oCNX)
            Try
                ' Pending rows are deleted first, so the commands queued below are the only ones
                ' left for this registrador. The numeric id goes into the SQL unquoted, while
                ' command text is quoted.
                cmdHorarios.CommandText = "DELETE FROM  comandos where cmd_idreloj = " & CStr(oRegistrador.IDRegistrador)
                cmdHorarios.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("Problemas al borrar comandos pendientes del reloj. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            'Habilitado
            Try

                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                ' The enabled code "3" is queued before the reset, and the stored state is queued
                ' again as the last step.
                comando = oRegistrador.Numero & "3"
                cmdHorarios.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Estado Habilitado')"
                cmdHorarios.ExecuteNonQuery()
                lvEstado.Items.Add("cmd HABILITADO " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al grabar cmd RESET CHEKIN. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            'comando Reset
            Try

                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                ' Reset is queued as Numero followed by "C", after the enabled command and before
                ' any setup data.
                comando = oRegistrador.Numero & "C"
                cmdHorarios.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Reset Registrador')"
                cmdHorarios.ExecuteNonQuery()
                lvEstado.Items.Add("cmd RESET " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd RESET CHEKIN. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            ' SETEO DEL TIPO DE ACCESO REGISTRADORES MODELO 5 Y 6 --------------------------------------------------
            Try
                ' Only models "5" and "6" receive the access-type setup; for other models this
                ' step queues nothing and adds nothing to lvEstado.
                If oRegistrador.Modelo = "5" Or oRegistrador.Modelo = "6" Then

                    If oRegistrador.Numero.Length > 1 Then
                        ' Numero is cut to its last character, so "12" becomes "2". This changes
                        ' oRegistrador itself, so every later command for this registrador in this
                        ' pass (date, profiles, cards, state) also starts with the single
                        ' character.
                        oRegistrador.Numero = Mid(oRegistrador.Numero, oRegistrador.Numero.Length, 1)
                    End If

                    ' tiempoApertura is scaled by ten and padded to three digits, so 1.5 gives 15
                    ' and then "015". With Numero "2" and tipoAcceso "A", the command is
                    ' "2X2A015".
                    comando = oRegistrador.Numero & "X" & oRegistrador.Numero & oRegistrador.tipoAcceso & Format(oRegistrador.tiempoApertura * 10, "000")
                    cmdHorarios.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & _
                       CStr(oRegistrador.IDRegistrador) & ",'" & _
                       comando & "','" & _
                       "SETEO TIPO ACCESO')"
                    cmdHorarios.ExecuteNonQuery()
                    lvEstado.Items.Add("cmd SETEO TIPO ACCESO CHEKIN III " & comando)
                End If
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd SETEO TIPO ACCESO. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            '------------------------------------------------------------------------------------

            ''FECHA Y HORA ------------------------------------------------------------------------------
            Try

                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                ' Date and time are queued after the reset and setup, using the possibly trimmed
                ' Numero.
                comando = oRegistrador.Numero & "1"
                cmdHorarios.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Fecha y Hora')"
                cmdHorarios.ExecuteNonQuery()
                lvEstado.Items.Add("cmd FECHA-HORA " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd FECHAyHORA. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            ''ALTA DE PERFILES ----------------------------------------------------------------------------------
            Try
                ' The count is read first because the profile command's header needs it before the
                ' profile fragments. count(*) returns one row, so the loop keeps that single
                ' value.
                cmdHorarios.CommandText = "select count(*) as CANT  from accesoshorarios"

                drHorarios = cmdHorarios.ExecuteReader

                While drHorarios.Read
                    cantHorarios = CInt(drHorarios.Item("CANT"))
                End While
                drHorarios.Close()

                ' The fragment buffer is emptied for each registrador so profiles from the
                ' previous pass are not carried over.
                resCmdPerfiles = ""

                'Comando de alta de perfiles
                cmdHorarios.CommandText = "select *  from accesoshorarios"

                drHorarios = cmdHorarios.ExecuteReader

                ' The shared oHorarioAccesos is overwritten for each row and turned into a
                ' fragment by fDevolverCmdPerfil. The fragments are appended in reader order.
                While drHorarios.Read
                    oHorarioAccesos.Codigo = CStr(drHorarios.Item("horacc_codigo"))
                    oHorarioAccesos.HoraDesde = CLng(drHorarios.Item("horacc_desde"))
                    oHorarioAccesos.HoraHasta = CLng(drHorarios.Item("horacc_hasta"))
                    oHorarioAccesos.Lunes = CBool(drHorarios.Item("horacc_lunes"))
                    oHorarioAccesos.Martes = CBool(drHorarios.Item("horacc_martes"))
                    oHorarioAccesos.Miercoles = CBool(drHorarios.Item("horacc_miercoles"))
                    oHorarioAccesos.Jueves = CBool(drHorarios.Item("horacc_jueves"))
                    oHorarioAccesos.Viernes = CBool(drHorarios.Item("horacc_viernes"))
                    oHorarioAccesos.Sabado = CBool(drHorarios.Item("horacc_sabado"))
                    oHorarioAccesos.Domingo = CBool(drHorarios.Item("horacc_domingo"))

                    resCmdPerfiles = resCmdPerfiles & fDevolverCmdPerfil(oHorarioAccesos)

                End While
                drHorarios.Close()


                ' The count is padded to two digits: 3 rows give "03", so Numero "2" gives "2P03"
                ' followed by the three fragments. A count above 99 prints all its digits. The
                ' count and the rows come from separate queries, so they match as long as
                ' accesoshorarios is unchanged between the two reads.
                comando = oRegistrador.Numero & "P" & Format(cantHorarios, "00") & resCmdPerfiles
                cmdHorarios.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Alta Perfiles')"
                cmdHorarios.ExecuteNonQuery()
                lvEstado.Items.Add("cmd ALTA Perfiles " & comando)

            Catch ex As Exception
                ' The reader is closed on failure so that cmdHorarios can run the card and state
                ' steps that follow. The Nothing check covers a failure before any reader was
                ' opened.
                If drHorarios IsNot Nothing AndAlso Not drHorarios.IsClosed Then
                    drHorarios.Close()
                End If
                MessageBox.Show("Problemas al enviar cmd ALTA PERFILES. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------

            '' ALTA DE TARJETAS para accesos
            Try
                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                ' Each row links a profile to this registrador with two horario ids, and each row
                ' yields one batch of card commands.
                cmdHorarios.CommandText = "select * from accesosrelperfilregistradoreshorarios where idreloj = " & CStr(oRegistrador.IDRegistrador)
                drHorarios = cmdHorarios.ExecuteReader

                While drHorarios.Read
                    ' Both horario codes are looked up by id. An empty result becomes "0", so
                    ' neither slot in the card command is left empty.
                    desde1 = fBuscarDescripcion("select horacc_codigo as descripcion from accesoshorarios where idhorario = " & drHorarios.Item("idhorario1"), oCNX)
                    If desde1.Length <= 0 Then
                        desde1 = "0"
                    End If

                    hasta1 = fBuscarDescripcion("select horacc_codigo as descripcion from accesoshorarios where idhorario = " & drHorarios.Item("idhorario2"), oCNX)
                    If hasta1.Length <= 0 Then
                        hasta1 = "0"
                    End If


                    ' Only persons in this profile whose per_numero is present and greater than
                    ' zero get a card command.
                    cmdRelPerfiles.CommandText = "select * from personas where not per_numero is null and not Per_numero <= 0 and per_idperfil = " & drHorarios.Item("idperfil")

                    drRelPerfiles = cmdRelPerfiles.ExecuteReader

                    While drRelPerfiles.Read

                        ' The card number is fetched again by idpersona and converted to text
                        ' before formatting.
                        tarjeta = CStr(fBuscarID("select per_numero as id from personas where idpersona = " & drRelPerfiles.Item("idpersona"), oCNX))

                        ' The card is formatted according to the registrador's model. The command
                        ' is Numero, "5", the formatted card, then the two horario codes, so with
                        ' a missing second horario it ends in the first code followed by "0".
                        comando = oRegistrador.Numero & "5" & fFormatearTarjetaChekin(tarjeta, oRegistrador.Modelo) & desde1 & hasta1

                        ' A third command is used here because cmdHorarios and cmdRelPerfiles each
                        ' still serve an open reader.
                        cmdComandos.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                               CStr(oRegistrador.IDRegistrador) & ",'" & _
                               comando & "','" & _
                               "Alta tarjeta')"

                        cmdComandos.ExecuteNonQuery()
                        lvEstado.Items.Add("cmd ALTA tarjeta " & comando)

                    End While
                    ' The persons reader is closed before the next profile row reopens it on the
                    ' same command.
                    drRelPerfiles.Close()

                End While
                drHorarios.Close()

            Catch ex As Exception
                ' A failure anywhere in the card loop abandons the remaining cards for this
                ' registrador. Both readers are closed so later steps can use the commands, and
                ' the error is also added to lvEstado.
                If drRelPerfiles IsNot Nothing AndAlso Not drRelPerfiles.IsClosed Then
                    drRelPerfiles.Close()
                End If
                If drHorarios IsNot Nothing AndAlso Not drHorarios.IsClosed Then
                    drHorarios.Close()
                End If
                MessageBox.Show("Problemas al realizar alta masiva de tarjeta. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                lvEstado.Items.Add("error " & ex.Message)
            End Try

            'Estado del registrador
            Try

                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                comando = oRegistrador.Numero

                ' The stored Estado is restored with the same codes as the single-action buttons:
                ' "H" gives "3", "I" gives "6", "A" gives "R", and any other value gives "3". For
                ' example, Estado "I" with Numero "2" gives "26".
                Select Case oRegistrador.Estado

                    Case "H"
                        comando = comando & "3"
                        descripcionOperacion = "Estado Hailitado"

                    Case "I"
                        comando = comando & "6"
                        descripcionOperacion = "Estado Inhabilitado"

                    Case "A"
                        comando = comando & "R"
                        descripcionOperacion = "Estado Por Accesos"

                    Case Else
                        comando = comando & "3"
                        descripcionOperacion = "Estado Habilitado"

                End Select

                cmdHorarios.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                CStr(oRegistrador.IDRegistrador) & ",'" & _
                comando & "','" & _
                descripcionOperacion & "')"
                cmdHorarios.ExecuteNonQuery()
                lvEstado.Items.Add("cmd ESTADO " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd RESET CHEKIN. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        Next

        '------------------------- para la auditoria
        oAuditoria = New cAuditoria

        ' Like the other operations, the reset is audited once after the loop, with every checked
        ' registrador listed.
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()

        'entidad
        oAuditoria.Funcion = "Operaciones Acc"
        oAuditoria.Operacion = "RESET"

        oAuditoria.Antes = ""
        oAuditoria.Despues = "Centrales: "

        For j = 0 To lvRegistradores.CheckedItems.Count - 1
            oAuditoria.Despues &= lvRegistradores.CheckedItems.Item(j).SubItems.Item(1).Text & ";"
        Next
        fGrabarAuditoria(oAuditoria, oCNX, "btnReset (operaciones)")
    End Sub

    ''' <summary>
    ''' Closes the form; no commands are queued.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Close()
    End Sub


    ''' <summary>
    ''' Queues Numero followed by "3" for each checked registrador, the same code Reset uses for
    ''' Estado "H". Unlike Reset, the number is used untrimmed.
    ''' </summary>
    Private Sub btnHabilitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHabilitar.Click
        Dim i As Integer
        Dim comando As String
        Dim cmdComandos As New OleDbCommand
        Dim oAuditoria As cAuditoria

        lvEstado.Columns.Clear()
        lvEstado.Columns.Add("Resultado de las operaciones ", 250)
        lvEstado.Items.Clear()
        comando = ""


        cmdComandos.Connection = oCNX
        For i = 0 To lvRegistradores.CheckedItems.Count - 1

            ' Each pass replaces the shared oRegistrador, so only the current registrador's number
            ' and id reach the insert.
            oRegistrador = fBuscarRegistrador(CLng(lvRegistradores.CheckedItems.Item(i).Text), oCNX)

            ''HABILITAR EL REGISTRADOR ------------------------------------------------------------------------------
            'Habilitado
            Try

                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                comando = oRegistrador.Numero & "3"
                cmdComandos.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Estado Hailitado')"
                cmdComandos.ExecuteNonQuery()
                lvEstado.Items.Add("cmd HABILITACION " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd HABILITACION. Error: " & ex.Message, "Futina Habilitacion de registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        Next
        '------------------------- para la auditoria
        oAuditoria = New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()

        'entidad
        oAuditoria.Funcion = "Operaciones Acc"
        oAuditoria.Operacion = "HABTOTAL"

        oAuditoria.Antes = ""
        oAuditoria.Despues = "Centrales: "

        For i = 0 To lvRegistradores.CheckedItems.Count - 1
            oAuditoria.Despues &= lvRegistradores.CheckedItems.Item(i).SubItems.Item(1).Text & ";"
        Next
        fGrabarAuditoria(oAuditoria, oCNX, "btnHabilitacionTotal (operaciones)")
    End Sub

    ''' <summary>
    ''' Queues Numero followed by "6" for each checked registrador, the same code Reset queues for
    ''' Estado "I", using the untrimmed number.
    ''' </summary>
    Private Sub btnInhabilitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInhabilitar.Click
        Dim i As Integer
        Dim comando As String
        Dim cmdComandos As New OleDbCommand
        Dim oAuditoria As cAuditoria

        lvEstado.Columns.Clear()
        lvEstado.Columns.Add("Resultado de las operaciones ", 250)
        lvEstado.Items.Clear()
        comando = ""


        cmdComandos.Connection = oCNX
        For i = 0 To lvRegistradores.CheckedItems.Count - 1

            oRegistrador = fBuscarRegistrador(CLng(lvRegistradores.CheckedItems.Item(i).Text), oCNX)

            ''INHABILITAR EL REGISTRADOR ------------------------------------------------------------------------------
            'innhabilitacion
            Try

                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                ' For example, number "12" gives "126".
                comando = oRegistrador.Numero & "6"
                cmdComandos.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Estado Inhailitado')"
                cmdComandos.ExecuteNonQuery()
                lvEstado.Items.Add("cmd INHABILITACION " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd INHABILITACION. Error: " & ex.Message, "Futina Inhabilitacion de registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        Next

        '------------------------- para la auditoria
        oAuditoria = New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()

        'entidad
        oAuditoria.Funcion = "Operaciones Acc"
        oAuditoria.Operacion = "INHABTOTAL"

        oAuditoria.Antes = ""
        oAuditoria.Despues = "Centrales: "

        For i = 0 To lvRegistradores.CheckedItems.Count - 1
            oAuditoria.Despues &= lvRegistradores.CheckedItems.Item(i).SubItems.Item(1).Text & ";"
        Next
        fGrabarAuditoria(oAuditoria, oCNX, "btnInhabilitar (operaciones)")

    End Sub

    ''' <summary>
    ''' Queues Numero followed by "R" for each checked registrador, the same code Reset queues for
    ''' Estado "A".
    ''' </summary>
    Private Sub btnPorAccesos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPorAccesos.Click
        Dim i As Integer
        Dim comando As String
        Dim cmdComandos As New OleDbCommand
        Dim oAuditoria As cAuditoria

        lvEstado.Columns.Clear()
        lvEstado.Columns.Add("Resultado de las operaciones ", 250)
        lvEstado.Items.Clear()
        comando = ""


        cmdComandos.Connection = oCNX
        For i = 0 To lvRegistradores.CheckedItems.Count - 1

            oRegistrador = fBuscarRegistrador(CLng(lvRegistradores.CheckedItems.Item(i).Text), oCNX)

            ''HABILITAR POR ACCESOS EL REGISTRADOR ------------------------------------------------------------------------------

            Try

                If oCNX.State = ConnectionState.Closed Then
                    oCNX.Open()
                End If

                ' For example, number "7" gives "7R".
                comando = oRegistrador.Numero & "R"
                cmdComandos.CommandText = "INSERT INTO comandos (cmd_idreloj, cmd_comando, cmd_descripcion) values (" & _
                   CStr(oRegistrador.IDRegistrador) & ",'" & _
                   comando & "','" & _
                   "Estado por Accesos')"
                cmdComandos.ExecuteNonQuery()
                lvEstado.Items.Add("cmd HABILITACION " & comando)
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd PORACCESOS. Error: " & ex.Message, "Futina Hablitacion por accesos de registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        Next
        '------------------------- para la auditoria
        oAuditoria = New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()

        'entidad
        oAuditoria.Funcion = "Operaciones Acc"
        oAuditoria.Operacion = "PORACCESO"

        oAuditoria.Antes = ""
        oAuditoria.Despues = "Centrales: "

        For i = 0 To lvRegistradores.CheckedItems.Count - 1
            oAuditoria.Despues &= lvRegistradores.CheckedItems.Item(i).SubItems.Item(1).Text & ";"
        Next
        fGrabarAuditoria(oAuditoria, oCNX, "btnPorAcceeso (operaciones)")
    End Sub

    '' SETEO DEL LECTURA SIMULTANEA EN REGISTRADORES MODELO 5 --------------------------------------------------
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Only model "5" registradores get the fixed setup string, appended to their number
        ' trimmed to its last character; for example, "12" gives "2YN100100N100". Other models are
        ' skipped with no message, but the audit still lists them.
        Dim i As Integer
        Dim comando As String
        Dim cmdComandos As New OleDbCommand
        Dim oAuditoria As cAuditoria


        lvEstado.Columns.Clear()
        lvEstado.Columns.Add("Resultado de las operaciones ", 250)
        lvEstado.Items.Clear()
        comando = ""

        cmdComandos.Connection = oCNX
        For i = 0 To lvRegistradores.CheckedItems.Count - 1

            Try
                ' Here the lookup is inside the Try, so a failing lookup is reported and the loop
                ' continues with the next checked item.
                oRegistrador = fBuscarRegistrador(CLng(lvRegistradores.CheckedItems.Item(i).Text), oCNX)

                If oRegistrador.Modelo = "5" Then
                    If oRegistrador.Numero.Length > 1 Then
                        oRegistrador.Numero = Mid(oRegistrador.Numero, oRegistrador.Numero.Length, 1)
                    End If
                    comando = oRegistrador.Numero & "YN100100N100"
                    cmdComandos.CommandText = "INSERT INTO comandos (cmd_idreloj,cmd_comando, cmd_descripcion) values (" & _
                       CStr(oRegistrador.IDRegistrador) & ",'" & _
                       comando & "','" & _
                       "SETEO LECTURA SIMULTANEA')"
                    cmdComandos.ExecuteNonQuery()
                    lvEstado.Items.Add("cmd LECTURA SIMULTANEA CHEKIN III " & comando)
                End If
            Catch ex As Exception
                MessageBox.Show("Problemas al enviar cmd SETEO LECTURA SIMULTANEA. Error: " & ex.Message, "Futina Reset registradores", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
        Next

        '------------------------- para la auditoria
        oAuditoria = New cAuditoria

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now()

        'entidad
        oAuditoria.Funcion = "Operaciones Acc"
        oAuditoria.Operacion = "L-SIMULTANEA"

        oAuditoria.Antes = ""
        oAuditoria.Despues = "Centrales: "

        For i = 0 To lvRegistradores.CheckedItems.Count - 1
            oAuditoria.Despues &= lvRegistradores.CheckedItems.Item(i).SubItems.Item(1).Text & ";"
        Next
        ' The audit is recorded under "L-SIMULTANEA" and lists every checked registrador,
        ' including those skipped because of their model.
        fGrabarAuditoria(oAuditoria, oCNX, "btnLecturaSimultanea (operaciones)")

    End Sub
End Class
