Imports System.Data.OleDb

Partial Module General


    ''' <summary>
    ''' Rebuilds every column and row of lvPersonas from the query sComando, run on the module's
    ''' oCNX. With bVisitas the list has 9 columns (ID, Documento, names, ID Fichada, Tarjeta, Fecha
    ''' ALta, first grouping). Without it the list has 15 columns, adding the second header as
    ''' ordLEGAJO plus the second and third groupings, Horario, Categoria, Inicio Rotacion and Fecha
    ''' Baja.
    ''' </summary>
    Public Sub CargarListaPersona(ByVal sComando As String, ByRef lvPersonas As ListView, ByVal bVisitas As Boolean)
        Dim dr As OleDbDataReader
        Dim cm As OleDbCommand = New OleDbCommand(sComando, oCNX)
        Dim contador As Integer

        Try
            ' The shared connection is opened only when it is closed, and it is left open
            ' afterwards for the other routines that use oCNX.
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            ' Columns are cleared first and then the whole control, so that repeated loads never
            ' stack duplicate headers or stale rows.
            lvPersonas.Columns.Clear()
            lvPersonas.Clear()
            lvPersonas.Columns.Add("ID", 40, HorizontalAlignment.Left)
            ' Only the header text changes here. The cell below is still filled from per_legajo in
            ' both modes, so a visitas query must return its document under that column name.
            If Not bVisitas Then
                lvPersonas.Columns.Add(ordLEGAJO, 80, HorizontalAlignment.Left)
            Else
                lvPersonas.Columns.Add("Documento", 80, HorizontalAlignment.Left)
            End If

            lvPersonas.Columns.Add("Apellido", 90, HorizontalAlignment.Left)
            lvPersonas.Columns.Add("Nombre", 90, HorizontalAlignment.Left)
            lvPersonas.Columns.Add("Nombre Corto", 90, HorizontalAlignment.Left)
            lvPersonas.Columns.Add("ID Fichada", 60, HorizontalAlignment.Left)
            lvPersonas.Columns.Add("Tarjeta", 60, HorizontalAlignment.Left)
            lvPersonas.Columns.Add("Fecha ALta", 60, HorizontalAlignment.Left)
            ' The grouping headers come from oSistemaCFG, so their text is whatever the
            ' configuration holds.
            lvPersonas.Columns.Add(oSistemaCFG.Agrupacion1, 80, HorizontalAlignment.Left)
            If Not bVisitas Then
                lvPersonas.Columns.Add(oSistemaCFG.Agrupacion2, 80, HorizontalAlignment.Left)
                lvPersonas.Columns.Add(oSistemaCFG.Agrupacion3, 80, HorizontalAlignment.Left)
                lvPersonas.Columns.Add("Horario", 60, HorizontalAlignment.Left)
                lvPersonas.Columns.Add("Categoria", 60, HorizontalAlignment.Left)
                lvPersonas.Columns.Add("Inicio Rotacion", 60, HorizontalAlignment.Left)
                lvPersonas.Columns.Add("Fecha Baja", 60, HorizontalAlignment.Left)
            End If

            ' The query must return every column read below for the chosen mode. A missing name
            ' raises an exception that is not an OleDbException, so the Catch below does not
            ' handle it.
            dr = cm.ExecuteReader
            contador = 0
            While dr.Read

                Dim vitem As New ListViewItem

                ' IdPersona is the one column read without an IsDBNull check, so it must never be
                ' null in the result.
                vitem.Text = dr("IdPersona")
                ' Each optional column becomes an empty string when it is DBNull. This keeps every
                ' row at exactly one sub-item per header, which the shading indexes below rely on.
                If Not IsDBNull(dr("per_legajo")) Then
                    vitem.SubItems.Add(dr("per_legajo"))
                Else
                    vitem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("per_apellido")) Then
                    vitem.SubItems.Add(dr("per_apellido"))
                Else
                    vitem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("per_nombre")) Then
                    vitem.SubItems.Add(dr("per_nombre"))
                Else
                    vitem.SubItems.Add("")
                End If

                If Not IsDBNull(dr("per_nombre_corto")) Then
                    vitem.SubItems.Add(dr("per_nombre_corto"))
                Else
                    vitem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("per_numero")) Then
                    ' An ID Fichada of zero or less is shown blank, the same as a null one. For
                    ' example, 0 or -1 leaves the cell empty and 25 shows as 25.
                    If Not dr("per_numero") <= 0 Then
                        vitem.SubItems.Add(dr("per_numero"))
                    Else
                        vitem.SubItems.Add("")
                    End If
                Else
                    vitem.SubItems.Add("")
                End If

                If Not IsDBNull(dr("per_tarjeta")) Then
                    vitem.SubItems.Add(dr("per_tarjeta"))
                Else
                    vitem.SubItems.Add("")
                End If
                If Not IsDBNull(dr("per_fecha_alta")) Then
                    ' The stored date is text in year-month-day order. Characters 7-8, 5-6 and 1-4
                    ' are rearranged into day/month/year with slashes, so any other layout
                    ' produces garbled text rather than an error.
                    vitem.SubItems.Add(Mid(dr("per_fecha_alta"), 7, 2) & "/" & Mid(dr("per_fecha_alta"), 5, 2) & "/" & Mid(dr("per_fecha_alta"), 1, 4))
                Else
                    vitem.SubItems.Add("")
                End If

                If Not IsDBNull(dr("agrup1_descripcion")) Then
                    vitem.SubItems.Add(dr("agrup1_descripcion"))
                Else
                    vitem.SubItems.Add("")
                End If
                ' In visitas mode these six columns are neither read nor added, which is why the
                ' query for that mode does not need them.
                If Not bVisitas Then
                    If Not IsDBNull(dr("agrup2_descripcion")) Then
                        vitem.SubItems.Add(dr("agrup2_descripcion"))
                    Else
                        vitem.SubItems.Add("")
                    End If
                    If Not IsDBNull(dr("agrup3_descripcion")) Then
                        vitem.SubItems.Add(dr("agrup3_descripcion"))
                    Else
                        vitem.SubItems.Add("")
                    End If

                    If Not IsDBNull(dr("hor_descripcion")) Then
                        vitem.SubItems.Add(dr("hor_descripcion"))
                    Else
                        vitem.SubItems.Add("")
                    End If

                    If Not IsDBNull(dr("cat_descripcion")) Then
                        vitem.SubItems.Add(dr("cat_descripcion"))
                    Else
                        vitem.SubItems.Add("")
                    End If

                    If Not IsDBNull(dr("per_inicio_rotacion")) Then
                        vitem.SubItems.Add(Mid(dr("per_inicio_rotacion"), 7, 2) & "/" & Mid(dr("per_inicio_rotacion"), 5, 2) & "/" & Mid(dr("per_inicio_rotacion"), 1, 4))
                    Else
                        vitem.SubItems.Add("")
                    End If


                    If Not IsDBNull(dr("per_fecha_baja")) Then
                        vitem.SubItems.Add(Mid(dr("per_fecha_baja"), 7, 2) & "/" & Mid(dr("per_fecha_baja"), 5, 2) & "/" & Mid(dr("per_fecha_baja"), 1, 4))
                    Else
                        vitem.SubItems.Add("")
                    End If
                End If


                ' contador counts rows read, starting at 0, so the shading follows row position in
                ' the result and not the IdPersona value.
                If fEsImpar(contador) Then
                    vitem.BackColor = Color.LightGray

                    ' Sub-items 1 to 8 exist in both modes because the first nine cells are always
                    ' added.
                    vitem.SubItems(1).BackColor = Color.LightGray
                    vitem.SubItems(2).BackColor = Color.LightGray
                    vitem.SubItems(3).BackColor = Color.LightGray
                    vitem.SubItems(4).BackColor = Color.LightGray
                    vitem.SubItems(5).BackColor = Color.LightGray
                    vitem.SubItems(6).BackColor = Color.LightGray
                    vitem.SubItems(7).BackColor = Color.LightGray
                    vitem.SubItems(8).BackColor = Color.LightGray

                    ' Indexes 9 to 14 exist only in the 15-column mode. Touching them for a
                    ' visitas row would be out of range.
                    If Not bVisitas Then
                        vitem.SubItems(9).BackColor = Color.LightGray
                        vitem.SubItems(10).BackColor = Color.LightGray
                        vitem.SubItems(11).BackColor = Color.LightGray
                        vitem.SubItems(12).BackColor = Color.LightGray
                        vitem.SubItems(13).BackColor = Color.LightGray
                        vitem.SubItems(14).BackColor = Color.LightGray
                    End If


                End If


                lvPersonas.Items.Add(vitem)
                contador = contador + 1
            End While
            dr.Close()

        Catch ex As OleDbException
            ' Only OleDbException is caught. The message shows the command text, and the list
            ' keeps whatever rows were added before the failure.
            MessageBox.Show("Error " & ex.Message & ". CMD: " & cm.CommandText, "Rutina CargarListaPersonas", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces all of oCmd's parameters with the given strings, in order. OleDb binds "?"
    ''' placeholders by position, so the shared name does not matter and the argument order must
    ''' match the placeholder order in the SQL. A Nothing value is bound as an empty string. Calling
    ''' it with no values just clears the leftovers from an earlier query on the same command.
    ''' </summary>
    Private Sub pAsignarParametros(ByVal oCmd As OleDbCommand, ByVal ParamArray aValores() As String)
        oCmd.Parameters.Clear()
        For Each sTexto As String In aValores
            oCmd.Parameters.AddWithValue("?", If(sTexto, ""))
        Next
    End Sub



    ''' <summary>
    ''' Inserts a person and returns the new id read back from the database. It returns a negative
    ''' code when a duplicate check fails, and eDESCONOCIDO when an OleDbException occurs. bControl
    ''' set to False is a relaxed mode that skips the name, short-name and legajo checks but still
    ''' checks the card and enroll number.
    ''' </summary>
    Public Function fAltaPersona(ByVal oCNX As OleDbConnection, ByVal oPersona As persona, ByVal bControl As Boolean) As Integer

        Dim oCmdEq As OleDbCommand = New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim sValor As String
        Dim iRetorno As Integer
        iRetorno = 0

        Try

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oCmdEq.Connection = oCNX

            If bControl Then
                oCmdEq.CommandText = "select * from personas where per_apellido = ? and per_nombre  = ?"
                pAsignarParametros(oCmdEq, oPersona.Apellido, oPersona.Nombre)
                ' Any matching row sets the code. The loop only records that a match exists, and
                ' the return follows right after the reader is closed.
                oDr = oCmdEq.ExecuteReader
                Do While oDr.Read
                    iRetorno = eApynom
                Loop
                oDr.Close()
                ' The early returns test iRetorno < 0, so the duplicate codes are expected to be
                ' negative. A non-negative code would fall through to the insert.
                If iRetorno < 0 Then Return iRetorno
            End If


                    
            'EL NOMBRE CORTO SOLAMENTE SE CONTROLA EN EL CASO DE ALTA NORMAL. EN CASO DE CARGA MASIVA DE ALTAS, EL USUARIO PUEDE DEJARLO EN BLANCO
            If bControl Then

                If Not oPersona.NombreCorto = "" Then
                    oCmdEq.CommandText = "select * from personas where per_nombre_corto = ?"
                    pAsignarParametros(oCmdEq, oPersona.NombreCorto)
                    oDr = oCmdEq.ExecuteReader
                    Do While oDr.Read
                        iRetorno = eNombreCorto
                    Loop
                    oDr.Close()
                    If iRetorno < 0 Then Return iRetorno
                End If


            End If

            ' The card number is concatenated rather than bound. A card of 0 never counts as a
            ' duplicate because of the "not per_tarjeta = 0" clause, so many people can share card
            ' 0.
            oCmdEq.CommandText = "select * from personas where per_tarjeta = " & oPersona.Tarjeta & " and not per_tarjeta = 0"
            ' No values are passed, so the only effect is to drop the parameters left from the
            ' previous check.
            pAsignarParametros(oCmdEq)
            oDr = oCmdEq.ExecuteReader
            Do While oDr.Read
                iRetorno = eTarjeta
            Loop
            oDr.Close()
            If iRetorno < 0 Then Return iRetorno

            ' The enroll check has no return of its own. A match leaves eIDEnroll in iRetorno, and
            ' the legajo step may then overwrite it with eLEGAJO before the return at the shared
            ' test below.
            If oPersona.IDEnroll <> -1 Then
                oCmdEq.CommandText = "select * from personas where per_numero = " & oPersona.IDEnroll
                pAsignarParametros(oCmdEq)
                oDr = oCmdEq.ExecuteReader
                Do While oDr.Read
                    iRetorno = eIDEnroll
                Loop
                oDr.Close()

            End If

            If bControl Then
                ' In controlled mode an empty legajo is refused outright with eLEGAJO, with no
                ' query run.
                If Not oPersona.Legajo = "" Then

                    oCmdEq.CommandText = "select * from personas where per_legajo = ?"
                    pAsignarParametros(oCmdEq, oPersona.Legajo)

                    oDr = oCmdEq.ExecuteReader
                    Do While oDr.Read
                        iRetorno = eLEGAJO
                    Loop
                    oDr.Close()
                Else
                    iRetorno = eLEGAJO
                End If

            End If


            If iRetorno < 0 Then Return iRetorno


            ' The enroll number is checked when it is anything but -1, yet it is stored as SQL
            ' null whenever it is 0 or less. An IDEnroll of 0 is therefore checked against
            ' per_numero = 0 but saved as null.
            If oPersona.IDEnroll <= 0 Then
                sValor = "null"
            Else
                sValor = oPersona.IDEnroll
            End If

            ' The statement has 22 "?" placeholders. Apellido, Nombre and NombreCorto come first,
            ' then FechaAlta, six more values starting with Legajo, six starting with
            ' EmpresaVisita, ClaveReloj, Mail, the three face templates and cuil. The numeric
            ' fields between them are concatenated.
            oCmdEq.CommandText = "insert into personas " &
                                    "(per_apellido, per_nombre, per_nombre_corto, per_numero, per_tarjeta,per_fecha_alta, per_agrupacion1,per_agrupacion2,per_agrupacion3,per_horario,per_categoria, per_legajo, per_inicio_rotacion, per_extras, per_sabado_ingles, per_primera_ultima, per_fecha_baja, per_idperfil, per_tipo_persona, per_privilegio_reloj, per_destino, per_empresa_visita, per_vencimiento1, per_vencimiento2, per_direccion, per_telefono, per_fechanacimiento, per_horasfijas, per_clave_reloj, per_mail, per_pin_pendrive, per_tmpface, per_lenface, per_tmpface_fc, per_lenface_fc, per_tmpface_vl, per_lenface_vl, per_cuil) values (" & _
                                    "?,?,?," & sValor & "," & oPersona.Tarjeta & ",?," & oPersona.Agrupacion1 & "," & oPersona.Agrupacion2 & "," & oPersona.Agrupacion3 & "," & oPersona.Horario & "," & oPersona.Categoria & ",?,?,?,?,?,?," & oPersona.idPerfil & "," & oPersona.TipoPersona & ", " & oPersona.PrivilegioReloj & ", " & oPersona.Destino & ",?,?,?,?,?,?," & oPersona.HorasFijas & ",?,?," & oPersona.pinPerDrive & ",?," & oPersona.iFaceLen & ",?," & oPersona.iFaceLenFC & ",?," & oPersona.iFaceLenVL & ",?)"
            ' This order must follow the placeholders above exactly. For example, FechaAlta is the
            ' 4th value because it fills the 4th "?" (per_fecha_alta), unlike the update where it
            ' is 9th.
            pAsignarParametros(oCmdEq, oPersona.Apellido, oPersona.Nombre, oPersona.NombreCorto, oPersona.FechaAlta, oPersona.Legajo, oPersona.InicioRotacion, oPersona.Extras, oPersona.SabadoIngles, oPersona.PrimeraUltima, oPersona.FechaBaja, oPersona.EmpresaVisita, oPersona.VencimientoTarjeta, oPersona.VencimientoVarios, oPersona.Direccion, oPersona.telefono, oPersona.FechaNacimiento, oPersona.ClaveReloj, oPersona.Mail, oPersona.sFaceTmp, oPersona.sFaceTmpFC, oPersona.sFaceTmpVL, oPersona.cuil)

            oCmdEq.ExecuteNonQuery()

            iRetorno = 0

            ' This test always passes because iRetorno was just set to 0. The new id is then read
            ' with fConsultaUltimoID on the same connection, which must happen before any other
            ' insert on it.
            If iRetorno = 0 Then
                Dim dr As OleDbDataReader
                oCmdEq.CommandText = fConsultaUltimoID("ultimoID")
                pAsignarParametros(oCmdEq)
                dr = oCmdEq.ExecuteReader
                Do While dr.Read
                    ' If the id query returns no row, the function returns 0 even though the
                    ' insert ran.
                    iRetorno = dr("ultimoID")
                Loop
                dr.Close()

            End If

        Catch ex As OleDbException
            iRetorno = eDESCONOCIDO
            MessageBox.Show("Se ha producido el error: " + ex.Message + ". cmd: " & oCmdEq.CommandText, "Rutina fAltaPersona", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Return iRetorno

    End Function

    ''' <summary>
    ''' Updates the person whose row is idpersona = opersona.IDPersona. It returns 0 on success, a
    ''' negative duplicate code, or eDESCONOCIDO on an OleDbException. Every duplicate check
    ''' excludes the person's own row, so saving a record unchanged is not reported as a conflict
    ''' with itself.
    ''' </summary>
    Public Function fModificarPersona(ByVal oCNX As OleDbConnection, ByVal opersona As persona, ByVal bControl As Boolean) As Integer

        Dim oCmdEq As OleDbCommand = New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim sValor As String
        Dim iRetorno As Integer
        iRetorno = 0

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oCmdEq.Connection = oCNX


            ' The legajo check is skipped only when bControl is False and the legajo is empty.
            ' With bControl set, an empty legajo is still checked, so it conflicts with any other
            ' person whose per_legajo is also an empty string.
            If Not (Not bControl And opersona.Legajo = "") Then
                oCmdEq.CommandText = "select * from personas where per_legajo = ?  and not idpersona = " & opersona.IDPersona
                pAsignarParametros(oCmdEq, opersona.Legajo)
                oDr = oCmdEq.ExecuteReader
                Do While oDr.Read
                    iRetorno = eLEGAJO
                Loop
                oDr.Close()
            End If

            If iRetorno < 0 Then Return iRetorno

            ' Like the insert, this check has no return of its own. eIDEnroll survives to the
            ' return after the name check unless that check overwrites it with eApynom.
            If opersona.IDEnroll > 0 Then
                oCmdEq.CommandText = "select * from personas where per_numero = " & opersona.IDEnroll & " and not idpersona = " & opersona.IDPersona
                pAsignarParametros(oCmdEq)
                oDr = oCmdEq.ExecuteReader
                Do While oDr.Read
                    iRetorno = eIDEnroll
                Loop
                oDr.Close()
            End If


            ' Unlike the insert, the name and short-name checks here run whatever bControl is.
            oCmdEq.CommandText = "select * from personas where per_apellido = ? and per_nombre  = ? and not idpersona = " & opersona.IDPersona
            pAsignarParametros(oCmdEq, opersona.Apellido, opersona.Nombre)
            oDr = oCmdEq.ExecuteReader
            Do While oDr.Read
                iRetorno = eApynom
            Loop
            oDr.Close()
            If iRetorno < 0 Then Return iRetorno

            If Not opersona.NombreCorto = "" Then
                oCmdEq.CommandText = "select * from personas where per_nombre_corto = ?" & " and not idpersona = " & opersona.IDPersona
                pAsignarParametros(oCmdEq, opersona.NombreCorto)
                oDr = oCmdEq.ExecuteReader
                Do While oDr.Read
                    iRetorno = eNombreCorto
                Loop
                oDr.Close()
                If iRetorno < 0 Then Return iRetorno
            End If

            oCmdEq.CommandText = "select * from personas where per_tarjeta = " & opersona.Tarjeta & " and not per_tarjeta = 0" & " and not idpersona = " & opersona.IDPersona
            pAsignarParametros(oCmdEq)
            oDr = oCmdEq.ExecuteReader
            Do While oDr.Read
                iRetorno = eTarjeta
            Loop
            oDr.Close()
            If iRetorno < 0 Then Return iRetorno

            ' An enroll number of 0 or less clears per_numero to SQL null.
            If opersona.IDEnroll <= 0 Then
                sValor = "null"
            Else
                sValor = opersona.IDEnroll
            End If

            ' The SET clause has 19 placeholders and does not touch the face template columns,
            ' which keep the values stored at insert time.
            oCmdEq.CommandText = "update personas set per_apellido = ?, per_nombre = ?, per_nombre_corto = ?, per_numero = " & sValor & _
                ", per_tarjeta = " & opersona.Tarjeta & _
                ", per_agrupacion1 = " & opersona.Agrupacion1 & _
                ", per_agrupacion2 = " & opersona.Agrupacion2 & _
                ", per_agrupacion3 = " & opersona.Agrupacion3 & _
                ", per_horario = " & opersona.Horario & _
                ", per_legajo = ?" & _
                ", per_categoria = " & opersona.Categoria & _
                ", per_inicio_rotacion = ?" & _
                ", per_extras = ?" & _
                ", per_sabado_ingles = ?" & _
                ", per_primera_ultima = ?" & _
                ", per_fecha_alta = ?" & _
                ", per_fecha_baja = ?" & _
                ", per_idperfil = " & opersona.idPerfil & _
                ", per_tipo_persona = " & opersona.TipoPersona & _
                ", per_privilegio_reloj = " & opersona.PrivilegioReloj & _
                ", per_destino = " & opersona.Destino & _
                ", per_empresa_visita = ?" & _
                ", per_vencimiento1 = ?" & _
                ", per_vencimiento2 = ?" & _
                ", per_direccion = ?" & _
                ", per_telefono = ?" & _
                ", per_fechanacimiento = ?" & _
                ", per_horasfijas = " & opersona.HorasFijas & _
                ", per_clave_reloj = ?" & _
                ", per_mail = ?" & _
                ", per_pin_pendrive = " & opersona.pinPerDrive & ", per_cuil = ? where idpersona = " & opersona.IDPersona
            ' These 19 values follow the SET order, in which per_fecha_alta comes after
            ' per_primera_ultima. Reusing the insert's argument order here would put each date
            ' into the wrong column.
            pAsignarParametros(oCmdEq, opersona.Apellido, opersona.Nombre, opersona.NombreCorto, opersona.Legajo, opersona.InicioRotacion, opersona.Extras, opersona.SabadoIngles, opersona.PrimeraUltima, opersona.FechaAlta, opersona.FechaBaja, opersona.EmpresaVisita, opersona.VencimientoTarjeta, opersona.VencimientoVarios, opersona.Direccion, opersona.telefono, opersona.FechaNacimiento, opersona.ClaveReloj, opersona.Mail, opersona.cuil)

            oCmdEq.ExecuteNonQuery()
            iRetorno = 0

        Catch ex As OleDbException
            MessageBox.Show(ex.Message + " " + oCmdEq.CommandText)
            iRetorno = eDESCONOCIDO
        End Try

        Return iRetorno
    End Function

    ''' <summary>
    ''' Replaces the combo's items with the descripcion column of every row from sSeleccion. The
    ''' items are cleared before the Try, so after any failure the combo is left empty and an error
    ''' box names the control and the query.
    ''' </summary>
    Public Sub pCargarCombo(ByVal sSeleccion As String, ByVal oCombo As ComboBox, ByVal oCNX As OleDbConnection)
        Dim oCmd As New OleDbCommand
        Dim dr As OleDbDataReader

        oCombo.Items.Clear()
        oCmd.CommandText = sSeleccion
        oCmd.Connection = oCNX

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            dr = oCmd.ExecuteReader

            Do While dr.Read
                ' The query must expose a column named descripcion. Otherwise every call ends in
                ' the error box.
                oCombo.Items.Add(dr.Item("descripcion"))
            Loop

            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". cb: " & oCombo.Name & ". Query: " & sSeleccion, "Rutina pCargarCombo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as pCargarCombo for a toolbar combo, reporting only the message and the
    ''' command text on failure.
    ''' </summary>
    Public Sub pCargarComboTS(ByVal sSeleccion As String, ByVal oCombo As ToolStripComboBox, ByVal oCNX As OleDbConnection)
        Dim oCmd As New OleDbCommand
        Dim dr As OleDbDataReader

        oCombo.Items.Clear()

        Try
            oCmd.CommandText = sSeleccion
            oCmd.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If


            dr = oCmd.ExecuteReader
            Do While dr.Read
                oCombo.Items.Add(dr.Item("descripcion"))
            Loop
            dr.Close()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message + " cmd: " & oCmd.CommandText)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each ToolStripTextBox in the ToolStrips of the control and of its children its designed
    ''' size (the item's size once AutoSize is off) as the least size of its box, which Mono
    ''' otherwise lays out 0 pixels wide.
    ''' </summary>
    Public Sub pDimensionarTextosTS(ByVal oControl As Control)
        ' The walk is depth-first over Controls. A ToolStrip's items are not controls, so they are
        ' reached through its Items collection instead.
        For Each oHijo As Control In oControl.Controls
            If TypeOf oHijo Is ToolStrip Then
                For Each oItem As ToolStripItem In CType(oHijo, ToolStrip).Items
                    If TypeOf oItem Is ToolStripTextBox Then
                        ' AutoSize is turned off first so that the Size read on the next line is
                        ' the item's set size rather than one recomputed from its content.
                        oItem.AutoSize = False
                        CType(oItem, ToolStripTextBox).TextBox.MinimumSize = oItem.Size
                    End If
                Next
            End If
            ' The recursion runs for every child, ToolStrips included, so strips nested at any
            ' depth are handled.
            pDimensionarTextosTS(oHijo)
        Next
    End Sub

    ''' <summary>
    ''' The query that reads back the id generated last on this connection, as column sColumna.
    ''' </summary>
    Public Function fConsultaUltimoID(ByVal sColumna As String) As String
        ' PostgreSQL reads the last sequence value used in the session, and other engines read
        ' @@IDENTITY. Both refer to the connection's last insert, so the query must run on that
        ' same connection.
        If oSistemaCFG.tipoBD = bdPG Then Return "select lastval() as " & sColumna
        Return "select @@IDENTITY as " & sColumna
    End Function

    ''' <summary>
    ''' Runs sComando and returns the ID column of the last row read. It returns -1 when there are
    ''' no rows or when any exception occurs, after showing the query in an error box.
    ''' </summary>
    Public Function fBuscarID(ByVal sComando As String, ByVal ocnx As OleDbConnection) As Long

        Dim ocmd As New OleDbCommand
        Dim dr As OleDbDataReader

        fBuscarID = -1

        Try

            If ocnx.State = ConnectionState.Closed Then
                ocnx.Open()
            End If

            ocmd.Connection = ocnx
            ocmd.CommandText = sComando

            dr = ocmd.ExecuteReader
            Do While dr.Read
                ' The query must alias its id column as ID. A null value here raises an exception
                ' and is reported through the same error box.
                fBuscarID = dr.Item("ID")
            Loop
            dr.Close()

        Catch ex As Exception
            MessageBox.Show("Error = " + ex.Message + ". cmd: " + sComando, "Rutina fBuscarID", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Returns the Descripcion of the first row only, because the loop exits after one pass. It
    ''' returns an empty string when there is no row, when that value is null, or when any exception
    ''' occurs.
    ''' </summary>
    Public Function fBuscarDescripcion(ByVal sComando As String, ByVal oCNX As OleDbConnection) As String

        Dim oCmd As New OleDbCommand
        Dim dr As OleDbDataReader
        fBuscarDescripcion = ""

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            oCmd.Connection = oCNX
            oCmd.CommandText = sComando
            dr = oCmd.ExecuteReader
            Do While dr.Read
                If Not IsDBNull(dr.Item("Descripcion")) Then
                    fBuscarDescripcion = dr.Item("Descripcion")
                End If
                Exit Do
            Loop

            dr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

End Module
