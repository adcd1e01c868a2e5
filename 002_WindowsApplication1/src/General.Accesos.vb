' Loads WinForms ListView controls from OleDb queries on the shared connection oCNX, and checks
' whether a time-clock punch (cFichada) repeats one already stored. Every loader follows the same
' path: set up the columns where the method owns them, open oCNX if it is closed, read the rows
' one by one into ListViewItem objects whose subitems follow the column order, shade the row when
' fEsImpar returns true for the running row counter, and close the reader. oCNX is opened on
' demand and left open for later calls. Errors are shown in a MessageBox and not rethrown, so
' callers get no failure signal except the duplicate check's return value.
Imports System.Data.OleDb

Partial Module General

    ''' <summary>
    ''' Fills lvAuditoria with audit rows from sComando. Both the columns and the items are rebuilt
    ''' each time, so the six columns always match the six values added per row.
    ''' </summary>
    Public Sub pCargarListaAuditoria(ByVal sComando As String, _
                                        ByVal lvAuditoria As ListView)

        Dim oDataReader As OleDbDataReader
        Dim oComando As New OleDbCommand
        Dim niItem As Integer

        Try

            ' ListView.Clear also removes items, so after these two calls the control is empty
            ' before the query runs, even if the query then fails.
            lvAuditoria.Columns.Clear()
            lvAuditoria.Clear()

            ' columnas
            lvAuditoria.Columns.Add("Fecha", 90, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Usuario", 95, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Funcion", 90, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Operacion", 95, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Despues", 307, HorizontalAlignment.Left)
            lvAuditoria.Columns.Add("Antes", 307, HorizontalAlignment.Left)

            oComando.Connection = oCNX
            oComando.CommandText = sComando
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oDataReader = oComando.ExecuteReader

            niItem = 0

            While oDataReader.Read
                Dim oLvItem As New ListViewItem

                ' aud_fecha is shown as day/month/year plus hours and minutes; seconds are
                ' dropped.
                oLvItem.Text = Format(oDataReader("aud_fecha"), "dd/MM/yyyy HH:mm")

                ' The user name comes from a separate lookup per audit row on the same oCNX while
                ' this reader is still open. The two branches differ only in the string
                ' concatenation operator of each database type: + for bdSQL and bdACC, || for
                ' bdPG.
                If oSistemaCFG.tipoBD = bdSQL Or oSistemaCFG.tipoBD = bdACC Then
                    oLvItem.SubItems.Add(fBuscarDescripcion("select usuario_apellido + ',' + usuario_nombre as descripcion from usuarios where usuario_id = " & oDataReader("aud_idusuario"), oCNX))
                End If
                If oSistemaCFG.tipoBD = bdPG Then
                    oLvItem.SubItems.Add(fBuscarDescripcion("select usuario_apellido || ', ' || usuario_nombre as descripcion from usuarios where usuario_id = " & oDataReader("aud_idusuario"), oCNX))
                End If

                oLvItem.SubItems.Add(oDataReader("aud_funcion"))
                oLvItem.SubItems.Add(oDataReader("aud_operacion"))
                ' ToString turns DBNull before/after values into empty text instead of failing the
                ' subitem add.
                oLvItem.SubItems.Add(oDataReader("aud_Despues").ToString)
                oLvItem.SubItems.Add(oDataReader("aud_Antes").ToString)

                ' Subitems 1 to 5 are the user, function, operation, after and before values. Row
                ' 0 itself is coloured through oLvI.BackColor.
                If fEsImpar(niItem) Then

                    oLvItem.BackColor = Color.LightGray
                    oLvItem.SubItems(1).BackColor = Color.LightGray
                    oLvItem.SubItems(2).BackColor = Color.LightGray
                    oLvItem.SubItems(3).BackColor = Color.LightGray
                    oLvItem.SubItems(4).BackColor = Color.LightGray
                    oLvItem.SubItems(5).BackColor = Color.LightGray
                End If
                lvAuditoria.Items.Add(oLvItem)
                niItem = niItem + 1
            End While
            oDataReader.Close()

        Catch ole As OleDbException
            MessageBox.Show("Error en carga de lista auditoria. Error " & ole.Message & " CMD: " & oComando.CommandText)

        End Try

    End Sub
    ''' <summary>
    ''' Returns True when a punch with the same numero and idReloj already exists inside the last
    ''' MinutosDuplicado minutes up to the new punch's time. oFichada.Fecha is read as yyyyMMdd text
    ''' and Hora as minutes since midnight.
    ''' </summary>
    Public Function fControlFichadaDuplicada(ByVal oFichada As cFichada, ByVal oCNX As OleDb.OleDbConnection) As Boolean
        ' veo time diff desde fhora en minutos. si es menor o igual a MinutosDuplicado --> duplicada
        Dim sFecha As String
        Dim sHora As String
        Dim sFechaHora As String
        Dim sSQLHoraDesde As String
        Dim oComando As New OleDb.OleDbCommand
        Dim oDataReader As OleDbDataReader
        Dim bD As Boolean
        Dim sFiltroNumero As String = ""

        bD = False
        sFecha = oFichada.Fecha
        ' Hora is in minutes, so for example 630 becomes the HH:mm text for 10:30 via fHoraIntStr.
        sHora = fHoraIntStr(oFichada.Hora)
        ' Rebuilds the yyyyMMdd date into dd/MM/yyyy HH:mm:00, the form passed to
        ' fCalcularFechaHoraDesdeStr. Mid is 1-based: characters 7-8 are the day, 5-6 the month,
        ' 1-4 the year.
        sFechaHora = Mid(oFichada.Fecha, 7, 2) & "/" & Mid(oFichada.Fecha, 5, 2) & "/" & Mid(oFichada.Fecha, 1, 4) & " " & sHora & ":00"
        ' fecha-hora desde
        sFechaHora = fCalcularFechaHoraDesdeStr(sFechaHora, oComunicacionCFG.MinutosDuplicado)
        ' The result is read back as dd/MM/yyyy HH:mm: characters 12 to 16 are the HH:mm part,
        ' which is turned back into minutes for the lower bound of the window.
        sSQLHoraDesde = fHoraStrInt(Mid(sFechaHora, 12, 5))
        ' Converts the window-start date back to yyyyMMdd so it can be compared as text with
        ' sFecha. Equal-length digit strings in this order compare the same way as the dates they
        ' hold.
        sFechaHora = Mid(sFechaHora, 7, 4) & Mid(sFechaHora, 4, 2) & Mid(sFechaHora, 1, 2)

        Try
            oComando.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

            ' fichada_numero is cast to a number before comparing, with CAST for bdPG and bdSQL
            ' and Clng for the remaining types, so the comparison is numeric rather than textual.
            If oSistemaCFG.tipoBD = bdPG Or oSistemaCFG.tipoBD = bdSQL Then
                sFiltroNumero = "cast(fichada_numero as int) = "
            Else
                sFiltroNumero = "Clng(fichada_numero) = "
            End If

            ' The window start is on an earlier day, so it crosses midnight. Example: punch at
            ' 00:03 (3) with MinutosDuplicado 5 starts at 23:58 (1438) the day before. Rows then
            ' match on date fechaDesde at minute 1438 or later, or on the punch date up to
            ' minute 3.
            If sFechaHora < sFecha Then

                ' The window is split into two date-and-minute ranges joined with OR, and both the
                ' numero and clock filters apply to either range.
                oComando.CommandText = "select * from fichadas " & _
                                        "where ((fichada_fecha = ? and fichada_hora >= ?" & _
                                        " and  fichada_hora <= 1440 )" & _
                                        " or (fichada_fecha = ? and fichada_hora <= ? and  fichada_hora >= 0))" & _
                                        " and " & sFiltroNumero & "? and fichada_idreloj = ?"
                ' OleDb binds ? placeholders by position, not by name. The order of these six
                ' AddWithValue calls must match the order of the ? marks in the SQL above.
                oComando.Parameters.AddWithValue("@fechaDesde", sFechaHora)
                oComando.Parameters.AddWithValue("@horaDesde", CInt(sSQLHoraDesde))
                oComando.Parameters.AddWithValue("@fecha", sFecha)
                oComando.Parameters.AddWithValue("@hora", oFichada.Hora)
                oComando.Parameters.AddWithValue("@numero", CInt(oFichada.Numero))
                oComando.Parameters.AddWithValue("@idreloj", oFichada.idReloj)

            Else

                ' Same-day window: for example, a punch at 10:30 (630) with MinutosDuplicado 5
                ' gives a start of 10:25 (625), so rows on sFecha with fichada_hora from 625 to
                ' 630 match. The new punch's own minute is included, so an identical stored punch
                ' counts as a duplicate.
                oComando.CommandText = "select * from fichadas " & _
                                        "where fichada_fecha = ?" & _
                                        " and fichada_hora >= ? and fichada_hora <= ?" & _
                                        " and " & sFiltroNumero & "?" & _
                                        " and fichada_idreloj = ?"
                ' Again positional: date, lower minute, upper minute, numero, clock, in the same
                ' order as the ? marks.
                oComando.Parameters.AddWithValue("@fecha", sFecha)
                oComando.Parameters.AddWithValue("@horaDesde", CInt(sSQLHoraDesde))
                oComando.Parameters.AddWithValue("@hora", oFichada.Hora)
                oComando.Parameters.AddWithValue("@numero", CLng(oFichada.Numero))
                oComando.Parameters.AddWithValue("@idreloj", oFichada.idReloj)

            End If

            oDataReader = oComando.ExecuteReader
            ' Every matching row sets the flag. oFichada.Fecha is overwritten with the matching
            ' row's idfichada, and the last row read wins, so callers must not rely on Fecha still
            ' holding the date after a True result.
            While oDataReader.Read
                bD = True
                oFichada.Fecha = "idFIc: " & oDataReader("idfichada")
            End While
            oDataReader.Close()

        Catch ex As Exception
            ' On any failure the MessageBox shows the command text, and the function returns the
            ' current bD, which is False unless a match was already read.
            MessageBox.Show("Error: " & ex.Message & ". cmd: " & oComando.CommandText, "Rutina fControlFichadaDuplicada")
        End Try

        Return bD
    End Function
    ''' <summary>
    ''' Fills vLista with clock id and description from sComando. Columns are not touched, so the
    ''' caller must have set up at least the two columns this writes.
    ''' </summary>
    Public Sub pCargarListaRegistradoresDwn(ByVal sComando As String, ByVal vLista As ListView)
        ' Registradores a bajar

        Dim oComando As New OleDbCommand
        Dim oDatosR As OleDbDataReader
        Dim oLvI As ListViewItem
        Dim i As Integer

        ' Items are cleared before the try, so a failing query leaves the list empty rather than
        ' showing stale rows.
        vLista.Items.Clear()

        Try

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            oComando.Connection = oCNX
            oComando.CommandText = sComando
            oDatosR = oComando.ExecuteReader

            While oDatosR.Read
                ' DoEvents lets the UI repaint and handle input between rows during a long read.
                Application.DoEvents()
                oLvI = New ListViewItem
                oLvI.Text = oDatosR("idreloj").ToString
                oLvI.SubItems.Add(oDatosR("rel_Descripcion"))

                ' i is never assigned before this loop, so it starts at the Integer default of 0,
                ' like the explicit counters in the other loaders.
                If fEsImpar(i) Then
                    oLvI.BackColor = Color.LightGray
                    oLvI.SubItems(1).BackColor = Color.LightGray

                End If

                vLista.Items.Add(oLvI)
                i = i + 1
            End While

            oDatosR.Close()

        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & " CMD: " & sComando & ". Contacte al administrador del sistema o a su proveedor", "Rutina: pCargarListaRegistradoresDwn", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Lists clocks of model 4, 5 or 6. When editing an existing acceso (bNuevo False), clocks
    ''' already linked to oacceso.idAcceso in rel_acceso_registradores are left out. For a new
    ''' acceso, all such clocks are offered.
    ''' </summary>
    Public Sub pCargarRegistradoresDisponibles(ByVal oacceso As cAcceso, ByVal lvLista As ListView, ByVal bNuevo As Boolean)

        Dim oComando As New OleDbCommand

        Try

            If Not bNuevo Then
                ' idAcceso is concatenated into the subquery text, so oacceso must hold a valid id
                ' whenever bNuevo is False.
                oComando.CommandText = "select * from registradores where (rel_modelo = '4' or rel_modelo =  '5' or rel_modelo = '6') and not idreloj in (select idReloj from rel_acceso_registradores where idacceso = " & oacceso.idAcceso & ")"
            Else
                oComando.CommandText = "select * from registradores where (rel_modelo = '4' or rel_modelo =  '5' or rel_modelo = '6')"
            End If

            oComando.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            lvLista.Items.Clear()

            Dim oDataReader As OleDbDataReader

            oDataReader = oComando.ExecuteReader
            Dim oLvI As ListViewItem
            Dim niItems As Integer

            niItems = 0
            While oDataReader.Read
                oLvI = New ListViewItem()

                oLvI.Text = oDataReader("idreloj")
                ' A null description becomes an empty subitem so that subitem 1 always exists for
                ' the shading below.
                If Not IsDBNull(oDataReader("rel_descripcion")) Then
                    oLvI.SubItems.Add(oDataReader("rel_descripcion"))

                Else

                    oLvI.SubItems.Add("")
                End If
                If fEsImpar(niItems) Then
                    oLvI.BackColor = Color.LightGray
                    oLvI.SubItems(1).BackColor = Color.LightGray

                End If
                lvLista.Items.Add(oLvI)
                niItems = niItems + 1
            End While
            oDataReader.Close()

        Catch ex As Exception
            ' Two boxes are shown on failure: first the error, then the SQL that was sent.
            MessageBox.Show(ex.Message, "Rutina pCargarRegistradoresDisponibles", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MessageBox.Show(oComando.CommandText)
        End Try
    End Sub
    ''' <summary>
    ''' Builds twelve columns for access schedules (id, code, description, from, to and one flag per
    ''' weekday) and fills them from sComando.
    ''' </summary>
    Public Sub pCargarListaHorariosAccesos(ByVal sComando As String, ByVal oLista As ListView)
        Dim oComando As New OleDbCommand
        Dim oLvI As ListViewItem
        Dim oDataReader As OleDbDataReader
        Dim niItem As Integer

        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 55, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 185, HorizontalAlignment.Left)
        oLista.Columns.Add("Desde", 55, HorizontalAlignment.Left)
        oLista.Columns.Add("Hasta", 55, HorizontalAlignment.Left)
        oLista.Columns.Add("Lu", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Ma", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Mi", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Ju", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Vi", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Sa", 35, HorizontalAlignment.Left)
        oLista.Columns.Add("Do", 35, HorizontalAlignment.Left)
        oLista.View = View.Details

        ' Columns are already rebuilt before the query runs. A failing query therefore leaves the
        ' new headers over whatever items were there before, because Items.Clear only runs after
        ' ExecuteReader succeeds.
        oComando.CommandText = sComando
        oComando.Connection = oCNX

        Try

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            oDataReader = oComando.ExecuteReader

            oLista.Items.Clear()

            niItem = 0

            While oDataReader.Read
                oLvI = New ListViewItem
                oLvI.Text = oDataReader("idHorario")
                If Not IsDBNull(oDataReader("horacc_codigo")) Then
                    oLvI.SubItems.Add(oDataReader("horacc_codigo"))
                Else
                    oLvI.SubItems.Add("")
                End If
                If Not IsDBNull(oDataReader("horacc_descripcion")) Then
                    oLvI.SubItems.Add(oDataReader("horacc_descripcion"))
                Else
                    oLvI.SubItems.Add("")
                End If
                ' horacc_desde and horacc_hasta hold minutes since midnight and are shown as
                ' HH:mm. A null value displays as 00:00, the same text as a stored 0.
                If Not IsDBNull(oDataReader("horacc_desde")) Then
                    oLvI.SubItems.Add(fHoraIntStr(oDataReader("horacc_desde")))
                Else
                    oLvI.SubItems.Add("00:00")
                End If
                If Not IsDBNull(oDataReader("horacc_hasta")) Then
                    oLvI.SubItems.Add(fHoraIntStr(oDataReader("horacc_hasta")))
                Else
                    oLvI.SubItems.Add("00:00")
                End If
                ' The seven weekday flags are compared with True without a DBNull check, unlike
                ' the text columns above, so the query must return non-null values for them. Each
                ' one adds S or N in Monday-to-Sunday order.
                If oDataReader("horacc_lunes") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If
                If oDataReader("horacc_martes") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If
                If oDataReader("horacc_miercoles") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If
                If oDataReader("horacc_jueves") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If
                If oDataReader("horacc_viernes") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If
                If oDataReader("horacc_sabado") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If
                If oDataReader("horacc_domingo") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If
                If fEsImpar(niItem) Then
                    oLvI.BackColor = Color.LightGray
                    oLvI.SubItems(1).BackColor = Color.LightGray
                    oLvI.SubItems(2).BackColor = Color.LightGray
                    oLvI.SubItems(3).BackColor = Color.LightGray
                    oLvI.SubItems(4).BackColor = Color.LightGray
                    oLvI.SubItems(5).BackColor = Color.LightGray
                    oLvI.SubItems(6).BackColor = Color.LightGray
                    oLvI.SubItems(7).BackColor = Color.LightGray
                    oLvI.SubItems(8).BackColor = Color.LightGray
                    oLvI.SubItems(9).BackColor = Color.LightGray
                    ' The last two shaded subitems are addressed through cptoPausa and
                    ' cptoPausaExceso instead of literal indexes. Their values must stay below 12,
                    ' the number of subitems per row, or the exception ends the load through the
                    ' catch.
                    oLvI.SubItems(cptoPausa).BackColor = Color.LightGray
                    oLvI.SubItems(cptoPausaExceso).BackColor = Color.LightGray

                End If
                oLista.Items.Add(oLvI)
                niItem = niItem + 1
            End While
            oDataReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills oLista with id, code and description of accesses from sSeleccion, rebuilding its three
    ''' columns first.
    ''' </summary>
    Public Sub pCargarListaAccesos(ByVal sSeleccion As String, ByVal oLista As ListView)

        Dim oComando As New OleDbCommand

        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 80, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 300, HorizontalAlignment.Left)
        oLista.View = View.Details

        oComando.CommandText = sSeleccion
        oComando.Connection = oCNX

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            Dim oDataReader As OleDbDataReader

            oDataReader = oComando.ExecuteReader
            ' Items are cleared only after the query has run, so on a SQL error the old rows stay
            ' while the headers are already the new ones.
            oLista.Items.Clear()

            Dim oLvI As ListViewItem
            Dim n As Integer

            n = 0
            While oDataReader.Read
                oLvI = New ListViewItem
                oLvI.Text = oDataReader("idacceso")
                ' Null code or description becomes empty text, keeping subitems 1 and 2 present
                ' for the shading below.
                If Not IsDBNull(oDataReader("acc_codigo")) Then
                    oLvI.SubItems.Add(oDataReader("acc_codigo"))
                Else
                    oLvI.SubItems.Add("")
                End If
                If Not IsDBNull(oDataReader("acc_descripcion")) Then
                    oLvI.SubItems.Add(oDataReader("acc_descripcion"))
                Else
                    oLvI.SubItems.Add("")
                End If

                If fEsImpar(n) Then
                    oLvI.BackColor = Color.LightGray
                    oLvI.SubItems(1).BackColor = Color.LightGray
                    oLvI.SubItems(2).BackColor = Color.LightGray
                End If
                oLista.Items.Add(oLvI)
                n = n + 1
            End While
            oDataReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Rutina pCargarAccesos")
        End Try
    End Sub
    ''' <summary>
    ''' Lists notifications with id, code, description and two S/N flags for mail and on-screen
    ''' delivery.
    ''' </summary>
    Public Sub pCargarListaNotificaciones(ByVal sSeleccion As String, ByVal oLista As ListView, Optional ByVal sBuscar As String = Nothing)

        Dim oComando As New OleDbCommand

        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 80, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 300, HorizontalAlignment.Left)
        oLista.Columns.Add("Mail", 300, HorizontalAlignment.Left)
        oLista.Columns.Add("Pantalla", 300, HorizontalAlignment.Left)

        oLista.View = View.Details

        oComando.CommandText = sSeleccion
        ' When sBuscar is supplied, it becomes the only positional parameter. sSeleccion must then
        ' contain exactly one ? mark; without sBuscar, it must contain none.
        If sBuscar IsNot Nothing Then oComando.Parameters.AddWithValue("?", sBuscar)
        oComando.Connection = oCNX

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            Dim oDataReader As OleDbDataReader

            oDataReader = oComando.ExecuteReader
            oLista.Items.Clear()

            Dim oLvI As ListViewItem
            Dim n As Integer

            n = 0
            While oDataReader.Read
                oLvI = New ListViewItem
                oLvI.Text = oDataReader("idnotificacion")
                If Not IsDBNull(oDataReader("not_codigo")) Then
                    oLvI.SubItems.Add(oDataReader("not_codigo"))
                Else
                    oLvI.SubItems.Add("")
                End If

                If Not IsDBNull(oDataReader("not_descripcion")) Then
                    oLvI.SubItems.Add(oDataReader("not_descripcion"))
                Else
                    oLvI.SubItems.Add("")
                End If

                ' not_mail and not_pantalla are compared with True without a DBNull check, so the
                ' query must return non-null values for both.
                If oDataReader("not_mail") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If

                If oDataReader("not_pantalla") = True Then
                    oLvI.SubItems.Add("S")
                Else
                    oLvI.SubItems.Add("N")
                End If


                ' Subitems 1 to 4 are code, description, mail and pantalla, so all five columns
                ' are shaded.
                If fEsImpar(n) Then
                    oLvI.BackColor = Color.LightGray
                    oLvI.SubItems(1).BackColor = Color.LightGray
                    oLvI.SubItems(2).BackColor = Color.LightGray
                    oLvI.SubItems(3).BackColor = Color.LightGray
                    oLvI.SubItems(4).BackColor = Color.LightGray

                End If
                oLista.Items.Add(oLvI)
                n = n + 1
            End While
            oDataReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Rutina pCargarListaNOtificaciones")
        End Try
    End Sub
    ''' <summary>
    ''' Lists access profiles as id and description. sBuscar works as in pCargarListaNotificaciones:
    ''' when given, it binds to a single ? in sSeleccion.
    ''' </summary>
    Public Sub pCargarListaPerfilesAccesos(ByVal sSeleccion As String, ByVal oLista As ListView, Optional ByVal sBuscar As String = Nothing)

        Dim oComando As New OleDbCommand

        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 300, HorizontalAlignment.Left)
        oLista.View = View.Details

        oComando.CommandText = sSeleccion
        If sBuscar IsNot Nothing Then oComando.Parameters.AddWithValue("?", sBuscar)
        oComando.Connection = oCNX

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            Dim oDataReader As OleDbDataReader

            oDataReader = oComando.ExecuteReader
            oLista.Items.Clear()

            Dim oLvI As ListViewItem
            Dim n As Integer

            n = 0
            While oDataReader.Read
                oLvI = New ListViewItem
                oLvI.Text = oDataReader("idperfil")
                ' A null per_descripcion becomes empty text so that subitem 1 exists for the
                ' shading that follows.
                If Not IsDBNull(oDataReader("per_descripcion")) Then
                    oLvI.SubItems.Add(oDataReader("per_descripcion"))
                Else
                    oLvI.SubItems.Add("")
                End If

                If fEsImpar(n) Then
                    oLvI.BackColor = Color.LightGray
                    oLvI.SubItems(1).BackColor = Color.LightGray
                End If
                oLista.Items.Add(oLvI)
                n = n + 1
            End While
            oDataReader.Close()
        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message, "Rutina pCargarListaPerfilesAcceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Module
