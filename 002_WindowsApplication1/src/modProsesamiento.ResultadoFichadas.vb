' Writes a computed attendance result and its punches to the database, picks a person's clock
' punches for a day's result, and loads a category's control settings. All of it goes through a
' caller-supplied OleDb connection, which is opened when closed and left open afterwards. Text
' values travel as positional "?" parameters through one helper, while numbers are concatenated
' into the SQL. fAsignarFichadas builds a time window from the result's schedule, returns the
' punches inside it and marks them assigned. pGrabarResultado inserts the result, reads back its
' id and attaches each punch to it.
Imports System.Data.OleDb

Partial Module modProsesamiento

    ''' <summary>
    ''' OleDb binds parameters by position, not by name, so every call must come in the same order
    ''' as the "?" marks in the command text. A Nothing value is sent as an empty string rather than
    ''' as a database null.
    ''' </summary>
    Private Sub pAgregarParametroTexto(ByVal comando As OleDbCommand, ByVal valor As String)
        comando.Parameters.AddWithValue("?", If(valor, ""))
    End Sub

    ''' <summary>
    ''' Inserts one row into resultados, then looks up its generated idresultado by date and person
    ''' and stores it in resultado.ID. It then inserts one fichadasresultado row per entry in
    ''' resultado.Fichadas under that id. Any exception stops the remaining steps and shows two
    ''' message boxes; nothing is rethrown.
    ''' </summary>
    Public Sub pGrabarResultado(ByVal resultado As cResultado, ByVal cnx As OleDb.OleDbConnection)

        Dim comando As New OleDbCommand

        comando.Connection = cnx

        ' Numeric members are written straight into the SQL text. The sixteen text members use "?"
        ' placeholders, and these must stay in step with the sixteen parameter calls that follow.
        comando.CommandText = "insert into resultados " _
                            & "(res_fecha, res_idpersona, res_tipo_horario, res_calculo, " _
                            & "res_tole1, res_tole2, res_tols1, res_tols2, " _
                            & "res_pausa_descontar, res_pausa_paga_extras, " _
                            & "res_e1, res_e2, res_s1, res_s2, res_exe, res_exs, " _
                            & "res_paue, res_paus, res_paut, res_ext1, res_ext2, res_ext3, " _
                            & "res_anore1, res_anore2, res_anors1, res_anors2, " _
                            & "res_cantidad1, res_cantidad2, res_cantidad3, " _
                            & "res_concepto1, res_concepto2, res_concepto3, " _
                            & "res_entrada_tope, res_feriadoextras, " _
                            & " res_feriadonormales, res_autorizacion_extras, res_idferiado, " _
                            & "res_justificacion1, res_justificacion2, res_justificacion3, " _
                            & "res_justificacion4, res_cambio_dia, " _
                            & " res_idhorario, res_sabado_ingles, res_primera_ultima, " _
                            & "res_feriado_cruce_dia, res_feriado_manana, " _
                            & "res_horasfijas, res_entradaminima) " _
                            & "values " _
                            & "(?, " _
                            & resultado.idPersona & ", " _
                            & "?, " _
                            & "?, " _
                            & resultado.tolE1 & ", " _
                            & resultado.tolE2 & ", " _
                            & resultado.tolS1 & ", " _
                            & resultado.tolS2 & ", " _
                            & "?, " _
                            & "?, " _
                            & resultado.E1 & ", " _
                            & resultado.E2 & ", " _
                            & resultado.S1 & ", " _
                            & resultado.S2 & ", " _
                            & resultado.ExE & ", " _
                            & resultado.ExS & ", " _
                            & resultado.PauE & ", " _
                            & resultado.PauS & ", " _
                            & resultado.PauT & ", " _
                            & resultado.Ext1 & ", " _
                            & resultado.Ext2 & ", " _
                            & resultado.Ext3 & ", " _
                            & "?, " _
                            & "?, " _
                            & "?, " _
                            & "?," _
                            & resultado.Cantidad1 & "," _
                            & resultado.Cantidad2 & "," _
                            & resultado.Cantidad3 & "," _
                            & resultado.Concepto1 & "," _
                            & resultado.Concepto2 & "," _
                            & resultado.Concepto3 & "," _
                            & resultado.EntradaTope & "," _
                            & "?," _
                            & "?," _
                            & "?," _
                            & resultado.idFeriado & ", " _
                            & resultado.justificacion1 & ", " _
                            & resultado.justificacion2 & ", " _
                            & resultado.justificacion3 & ", " _
                            & resultado.justificacion4 & ", " _
                            & resultado.CambioDia & ", " _
                            & resultado.idHorario & "," _
                            & "?,?," _
                            & "?,?," _
                            & resultado.HorasFijas & "," _
                            & resultado.EntradaMinima & ")"

        ' This order mirrors the "?" positions in the VALUES list, from Fecha first through
        ' FeriadoManana last. Inserting, removing or reordering a text column means changing both
        ' places together.
        pAgregarParametroTexto(comando, resultado.Fecha)
        pAgregarParametroTexto(comando, resultado.TipoHorario)
        pAgregarParametroTexto(comando, resultado.Calculo)
        pAgregarParametroTexto(comando, resultado.PausaDescontar)
        pAgregarParametroTexto(comando, resultado.PausaPagaExtras)
        pAgregarParametroTexto(comando, resultado.AnorE1)
        pAgregarParametroTexto(comando, resultado.AnorE2)
        pAgregarParametroTexto(comando, resultado.AnorS1)
        pAgregarParametroTexto(comando, resultado.AnorS2)
        pAgregarParametroTexto(comando, resultado.FeriadoExtras)
        pAgregarParametroTexto(comando, resultado.FeriadoNormales)
        pAgregarParametroTexto(comando, resultado.AutorizacionExtras)
        pAgregarParametroTexto(comando, resultado.SabadoIngles)
        pAgregarParametroTexto(comando, resultado.PrimeraUltima)
        pAgregarParametroTexto(comando, resultado.FeriadoCruzaDia)
        pAgregarParametroTexto(comando, resultado.FeriadoManana)

        Try

            If cnx.State = ConnectionState.Closed Then cnx.Open()

            comando.ExecuteNonQuery()

            ' The same command object is reused, so the insert's parameters are cleared first.
            ' Otherwise the select's single "?" would bind to the first of the sixteen old values.
            comando.Parameters.Clear()
            comando.CommandText = "select idresultado from resultados " _
                & "where res_fecha = ? and " _
                & "res_idpersona = " & resultado.idPersona
            pAgregarParametroTexto(comando, resultado.Fecha)
            Dim myReader As OleDbDataReader = comando.ExecuteReader
            ' If several results share this date and person, ID ends up as the last row the reader
            ' returns. If none match, ID keeps whatever value it had before.
            Do While myReader.Read()
                resultado.ID = CLng(myReader.Item("idresultado"))
            Loop

            myReader.Close()
            Dim i As Integer
            ' Each punch row uses the ID just read. Its date is sent as a parameter, and its hour
            ' is concatenated inside quotes.
            For i = 0 To resultado.Fichadas.Count - 1
                comando.Parameters.Clear()
                comando.CommandText = "insert into fichadasresultado " _
                                    & "(idresultado, fichada_res_fecha, " _
                                    & "fichada_res_hora) values (" _
                                    & resultado.ID & ",?,'" _
                                    & resultado.Fichadas.Item(i).Hora & "')"
                pAgregarParametroTexto(comando, resultado.Fichadas.Item(i).Fecha)
                comando.ExecuteNonQuery()
            Next

        Catch ex As Exception
            MessageBox.Show("error en pgrabarresultado = " & ex.Message)
            ' Showing CommandText reveals which step failed, because the text is replaced at each
            ' stage.
            MessageBox.Show(comando.CommandText)
        End Try

    End Sub 'Grabar resultado

    ''' <summary>
    ''' Returns the punches of fResultado's person that fall inside a search window around the
    ''' result's schedule, ordered by date and hour, and sets fichada_estado to 'S' on each returned
    ''' row. With bReproceso False, only punches still in state 'N' are taken. The result is an
    ''' empty list when the connection cannot be opened or the schedule has no entry time. It can be
    ''' partial when an error occurs while reading or updating.
    ''' </summary>
    Public Function fAsignarFichadas(ByVal fResultado As cResultado, ByVal bReproceso As Boolean, ByVal cnx As OleDb.OleDbConnection) As List(Of cFichada)
        Dim cmd As New OleDbCommand

        Dim ldFichadas As New List(Of cFichada)

        Dim oReader As OleDbDataReader

        Dim objFichada As cFichada

        '---------------------------------------------------------------
        Dim strFecha1 As String
        Dim strFecha2 As String

        Dim intHora1 As Integer
        Dim intHora2 As Integer

        Dim cadenasql As String
        Dim i As Integer

        Dim datosok As Boolean

        Dim sCodigoEventosZK As String
        ' The flag switches between excluding one set of event codes and accepting only another
        ' set.
        If oAsistenciaCFG.CualquierEventoZK Then
            sCodigoEventosZK = " AND not fichada_evento in ('12','13','14','15','16','22','30','31','32','33','34')"
        Else
            sCodigoEventosZK = " AND fichada_evento in ('0','1','11','21','20')"
        End If

        datosok = True

        Dim contReg As Integer = 0

        ' A failure here returns the empty list before any query has run.
        Try
            cmd.Connection = cnx
            If cnx.State = ConnectionState.Closed Then cnx.Open()
        Catch ex As Exception
            MessageBox.Show("Error al abrir conexion. Error: " & ex.Message, "Rutina fAsignarFichadas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ldFichadas
        End Try

        cadenasql = "SELECT * FROM fichadas WHERE fichada_idpersona = " & fResultado.idPersona
        If Not bReproceso Then
            cadenasql = cadenasql & " AND fichada_estado = 'N'"
        End If

        cadenasql = cadenasql & sCodigoEventosZK

        ' On SQL-Server the flag column is compared with the text 'True'. Other engines get a bare
        ' boolean literal.
        If General.oSistemaCFG.tipoBD = "SQL-Server" Then
            cadenasql = cadenasql & " AND fichada_idReloj in (SELECT idreloj FROM registradores WHERE rel_controlasistencia = 'True')"
        Else
            cadenasql = cadenasql & " AND fichada_idReloj in (SELECT idreloj FROM registradores WHERE rel_controlasistencia = True)"
        End If

        'Cantidad registradores
        cmd.CommandText = "select count(*) as cantidad from rel_persona_registradores where idpersona = " & fResultado.idPersona
        ' Runs outside any Try, so an error here reaches the caller.
        oReader = cmd.ExecuteReader
        Do While oReader.Read
            contReg = CInt(oReader.Item("cantidad"))
        Loop
        oReader.Close()

        ' A person linked to specific clocks only gets punches from those clocks. With zero links,
        ' any clock with attendance control qualifies.
        If contReg > 0 Then
            cadenasql = cadenasql & " AND fichada_idreloj in (SELECT idreloj FROM rel_persona_registradores WHERE idpersona = " & fResultado.idPersona & ")"
        End If

        'por defecto
        strFecha1 = fResultado.Fecha
        strFecha2 = fResultado.Fecha

        ' buscar fecha 1
        If fResultado.TipoHorario = "2" Or _
            fResultado.TipoHorario = "1" Or _
            fResultado.TipoHorario = "5" Or _
            fResultado.TipoHorario = "4" Then

            ' aca viene collector y flex
            If fResultado.ExE = -9999 And fResultado.E1 = -9999 Then
                ' -9999 marks a missing time. With neither E1 nor ExE present there is no start to
                ' search from, and no punches are fetched.
                datosok = False

            ElseIf ((fResultado.ExE = -9999) And (fResultado.E1 <> -9999)) Or _
                    ((fResultado.E1 <= fResultado.ExE) And (fResultado.E1 > -9999)) Then

                ' The start is the earlier of E1 and ExE, skipping a missing one; on a tie E1
                ' wins. Example: E1 = 480 and ExE = 420 give 420.
                intHora1 = fResultado.E1
            ElseIf ((fResultado.ExE <> -9999) And (fResultado.E1 = -9999)) Or _
                    ((fResultado.ExE < fResultado.E1) And (fResultado.ExE > -9999)) Then

                intHora1 = fResultado.ExE
            End If


            ' The window is widened by ExtensionBusqueda minutes. Example: a start of 420 with an
            ' extension of 60 gives 360.
            intHora1 = intHora1 - oAsistenciaCFG.ExtensionBusqueda

            ' x si algo sale mal
            If intHora1 <= 0 Then
                ' Only a negative start moves to the previous day, and 0 stays on the same date.
                ' Example: a start of 30 with an extension of 60 gives -30, which becomes 1410 on
                ' the previous day.
                If intHora1 < 0 Then
                    strFecha1 = fDescontarDia(strFecha1)
                    intHora1 = intHora1 + 1440
                End If
            End If

            ' buscar fecha
            If (fResultado.ExS > fResultado.S2 And fResultado.ExS > fResultado.S1) Then
                ' The end is the largest of ExS, S2 and S1. ExS is used only when it is strictly
                ' greater than both S1 and S2.
                intHora2 = fResultado.ExS
            ElseIf fResultado.S2 > fResultado.S1 Then
                intHora2 = fResultado.S2
            Else
                intHora2 = fResultado.S1
            End If

            intHora2 = intHora2 + oAsistenciaCFG.ExtensionBusqueda

            ' x si algo sale mal
            If intHora2 > 1439 Then
                ' Example: S2 = 1400 plus 60 gives 1460, which becomes 20 on the next day. The
                ' limit of 1439 is the last minute of a day.
                strFecha2 = fSumarDia(strFecha2)
                intHora2 = intHora2 - 1440
            End If
        Else
            ' Other schedule types use CambioDia as both ends. When it is zero or above, the window
            ' runs from CambioDia on the date to CambioDia the next day.
            intHora1 = fResultado.CambioDia
            intHora2 = fResultado.CambioDia

            ' With a negative CambioDia both ends stay on Fecha, and the last branch below
            ' searches only that date between the two equal hours.
            If fResultado.CambioDia >= 0 Then
                strFecha2 = fSumarDia(strFecha2)
            End If
        End If


        If datosok Then

            cmd.Parameters.Clear()
            ' The dates are compared as strings. This branch covers a window that runs from the
            ' previous day to the next, taking all of Fecha in between, with three parameters in
            ' date order.
            If strFecha1 < fResultado.Fecha And fResultado.Fecha < strFecha2 Then
                cadenasql = cadenasql & " and ((fichada_fecha = ? and fichada_hora >= " & intHora1 & " and fichada_hora <= 1439) or " & " (fichada_fecha = ? and fichada_hora >= 0 and fichada_hora <= 1439) or " & " (fichada_fecha = ? and fichada_hora >= 0 and fichada_hora <= " & intHora2 & "))"
                pAgregarParametroTexto(cmd, strFecha1)
                pAgregarParametroTexto(cmd, fResultado.Fecha)
                pAgregarParametroTexto(cmd, strFecha2)
            ElseIf strFecha1 < fResultado.Fecha And fResultado.Fecha = strFecha2 Then
                cadenasql = cadenasql & " and ((fichada_fecha = ? and fichada_hora >= " & intHora1 & " and fichada_hora <= 1439) or " & " (fichada_fecha = ? and fichada_hora >= 0 and fichada_hora <= " & intHora2 & "))"
                pAgregarParametroTexto(cmd, strFecha1)
                pAgregarParametroTexto(cmd, fResultado.Fecha)
            ElseIf strFecha1 = fResultado.Fecha And fResultado.Fecha < strFecha2 Then
                cadenasql = cadenasql & " and ((fichada_fecha = ? and fichada_hora >= " & intHora1 & " and fichada_hora <= 1439) or " & " (fichada_fecha = ? and fichada_hora >= 0 and fichada_hora <= " & intHora2 & "))"
                pAgregarParametroTexto(cmd, fResultado.Fecha)
                pAgregarParametroTexto(cmd, strFecha2)
            Else
                cadenasql = cadenasql & " and fichada_fecha = ? and fichada_hora >= " & intHora1 & " and fichada_hora <= " & intHora2
                pAgregarParametroTexto(cmd, fResultado.Fecha)
            End If

            cadenasql = cadenasql & " order by fichada_fecha asc, fichada_hora asc"

            cmd.CommandText = cadenasql
            Try
                If cnx.State = ConnectionState.Closed Then cnx.Open()
                oReader = cmd.ExecuteReader

                Do While oReader.Read
                    ' Keeps the form responsive while a long result set is read.
                    System.Windows.Forms.Application.DoEvents()
                    objFichada = New cFichada
                    objFichada.Fecha = CStr(oReader.Item("fichada_fecha"))
                    objFichada.Hora = CInt(oReader.Item("fichada_hora"))
                    objFichada.id = CLng(oReader.Item("idfichada"))
                    ldFichadas.Add(objFichada)
                Loop

                oReader.Close()
                cmd.Parameters.Clear()

                ' asigno
                For i = 0 To ldFichadas.Count - 1
                    ' Each punch read is marked 'S', one update per id. An error partway leaves
                    ' the earlier rows updated and the later ones untouched.
                    cmd.CommandText = "update fichadas " &
                            "set fichada_estado = 'S' " &
                            "where idfichada = " & ldFichadas.Item(i).id
                    cmd.ExecuteNonQuery()
                Next

            Catch ex As Exception
                ' The message shows the command that failed, either the select or the update of
                ' one punch.
                MessageBox.Show(ex.Message & ". Ultimo comando: " & cmd.CommandText, "Funcion Asignacion de fichadas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        Return ldFichadas
    End Function

    ''' <summary>
    ''' Reads the control flags of one category as text. IDCategoria stays -1 when no row matches or
    ''' an error occurs, so callers can use -1 to tell "not found" apart.
    ''' </summary>
    Public Function fBuscarCategoria(ByVal id As Long, cnx As OleDb.OleDbConnection) As cCatergoria

        Dim linea As New cCatergoria
        Dim comando As New OleDbCommand

        linea.IDCategoria = -1
        comando.CommandText = "select * from categorias where idcategoria = " & id
        comando.Connection = cnx
        Try
            If cnx.State = ConnectionState.Closed Then cnx.Open()
            Dim myReader As OleDbDataReader = comando.ExecuteReader

            ' The id is a key lookup, so at most one row is expected. If several came back, the
            ' last one read would win.
            Do While myReader.Read = True
                linea.IDCategoria = id
                linea.ControlAnticipado = CStr(myReader.Item("cat_anticipada"))
                linea.ControlAusencia = CStr(myReader.Item("cat_ausencia"))
                linea.ControlFeriado = CStr(myReader.Item("cat_feriado"))
                linea.ControlFranco = CStr(myReader.Item("cat_franco"))
                linea.ControlPausa = CStr(myReader.Item("cat_pausa"))
                linea.ControlPSP = CStr(myReader.Item("cat_psp"))
                linea.ControlTarde = CStr(myReader.Item("cat_tarde"))
                linea.ControlPausaHorario = CStr(myReader.Item("cat_pausa_horario"))
            Loop

            myReader.Close()
        Catch ex As Exception
            ' After an error the object is still returned. It may hold fields from a row that was
            ' only partly read.
            MessageBox.Show("Error:" & ex.Message & ". cmd:" & comando.CommandText, "Rutina fBuscarCategoria", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Return linea

    End Function

End Module
