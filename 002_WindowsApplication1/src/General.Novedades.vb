' Loads categories, novelties and the people linked to a novelty into ListView grids, and inserts
' or updates rows in the categorias, novedades and estaciones tables through OleDb commands with
' positional ? parameters. Each list loader takes a SELECT built by the caller, rebuilds the
' column headers, and turns every reader row into a ListViewItem, showing nulls as blanks and
' shading alternate rows. The Alta and Editar functions share one pattern: an optional
' duplicate-description query, then a parameter clear, then the write on the same command object.
' They return 0 on success, eDES for a duplicate description, and eDESCONOCIDO after any caught
' exception, which is also shown in a message box. After an insert, the new id is written back
' into the object that was passed in.
Imports System.Data.OleDb
Partial Module General

    ''' <summary>
    ''' Adds one positional parameter as text: the value is concatenated onto an empty string, so
    ''' numbers, dates and Nothing all reach the provider as strings, with Nothing sent as an empty
    ''' string. OleDb ignores the "?" name and binds parameters by position only, so every caller
    ''' must add values in the exact order of the placeholders in its SQL.
    ''' </summary>
    Private Sub pAgregarParametro(ByVal ocmd As OleDbCommand, ByVal valor As Object)
        ocmd.Parameters.AddWithValue("?", "" & valor)
    End Sub

    ''' <summary>
    ''' Fills the list with nine columns from sSeleccion, run on the shared connection oCNX, which
    ''' is opened if closed and left open. The query must return idCategoria and the eight cat_
    ''' columns read below. A missing column or a failed query is caught and shown, and the headers
    ''' have already been rebuilt at that point.
    ''' </summary>
    Public Sub pCargarCategorias(ByVal sSeleccion As String, ByVal oLista As ListView)
        Dim nReg As OleDb.OleDbDataReader
        Dim otem As ListViewItem
        Dim nContador As Integer
        Dim ocmd As New OleDbCommand

        ' The headers are rebuilt on every call, so the same ListView can be reused for other
        ' grids. The order of Add calls fixes the subitem indexes used for shading further down.
        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 110, HorizontalAlignment.Left)
        oLista.Columns.Add("Aus", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("Ll.T", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("S.Ant", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("PSP", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("PauEx", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("PauHo", 50, HorizontalAlignment.Left)
        oLista.Columns.Add("T.Fer", 50, HorizontalAlignment.Left)
        oLista.View = View.Details

        ocmd.CommandText = sSeleccion
        ocmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            nReg = ocmd.ExecuteReader
            ' Items are cleared only once the reader has opened, so if the query fails the old
            ' rows remain under the new headers.
            oLista.Items.Clear()
            nContador = 0
            While (nReg.Read)
                otem = New ListViewItem
                ' With Option Strict off, the numeric id is converted implicitly to the item's
                ' text.
                otem.Text = nReg("idCategoria")
                If Not IsDBNull(nReg("cat_descripcion")) Then
                    otem.SubItems.Add(nReg("cat_descripcion"))
                Else
                    otem.SubItems.Add("")
                End If

                If Not IsDBNull(nReg("cat_ausencia")) Then
                    otem.SubItems.Add(nReg("cat_ausencia"))
                Else
                    otem.SubItems.Add("")
                End If

                If Not IsDBNull(nReg("cat_tarde")) Then
                    otem.SubItems.Add(nReg("cat_tarde"))
                Else
                    otem.SubItems.Add("")
                End If

                If Not IsDBNull(nReg("cat_anticipada")) Then
                    otem.SubItems.Add(nReg("cat_anticipada"))
                Else
                    otem.SubItems.Add("")
                End If

                If Not IsDBNull(nReg("cat_psp")) Then
                    otem.SubItems.Add(nReg("cat_psp"))
                Else
                    otem.SubItems.Add("")
                End If

                If Not IsDBNull(nReg("cat_pausa")) Then
                    otem.SubItems.Add(nReg("cat_pausa"))
                Else
                    otem.SubItems.Add("")
                End If

                ' This is the only column where a null is shown as "N" instead of a blank.
                If Not IsDBNull(nReg("cat_pausa_horario")) Then
                    otem.SubItems.Add(nReg("cat_pausa_horario"))
                Else
                    otem.SubItems.Add("N")
                End If

                If Not IsDBNull(nReg("cat_feriado")) Then
                    otem.SubItems.Add(nReg("cat_feriado"))
                Else
                    otem.SubItems.Add("")
                End If

                ' nContador is the zero-based row number. Rows for which fEsImpar returns true get
                ' a gray background on the item and on subitems 1 to 8, and the item text sits at
                ' index 0. A new column added above needs a matching line here.
                If (fEsImpar(nContador)) Then
                    otem.BackColor = Color.LightGray
                    otem.SubItems(1).BackColor = Color.LightGray
                    otem.SubItems(2).BackColor = Color.LightGray
                    otem.SubItems(3).BackColor = Color.LightGray
                    otem.SubItems(4).BackColor = Color.LightGray
                    otem.SubItems(5).BackColor = Color.LightGray
                    otem.SubItems(6).BackColor = Color.LightGray
                    otem.SubItems(7).BackColor = Color.LightGray
                    otem.SubItems(8).BackColor = Color.LightGray
                End If

                oLista.Items.Add(otem)
                nContador = nContador + 1
            End While
            nReg.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts a category unless another row already has the same description. The return value is
    ''' eDES for a duplicate, 0 on success and eDESCONOCIDO on any exception. On success
    ''' oCategoria.IDCategoria is filled by looking the row up again by its description.
    ''' </summary>
    Public Function fAltaCategoria(ByVal CNX As OleDb.OleDbConnection, ByVal oCategoria As cCatergoria) As Integer
        Dim ocmd As New OleDbCommand
        Dim nReg As OleDbDataReader
        Dim bPuede As Boolean

        ocmd.Connection = CNX
        bPuede = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            ocmd.CommandText = "select * from categorias where cat_descripcion = ?"
            pAgregarParametro(ocmd, oCategoria.Descripcion)
            nReg = ocmd.ExecuteReader()
            ' Any matching row marks a duplicate, so the later insert is skipped and the function
            ' keeps eDES as its result.
            While (nReg.Read)
                fAltaCategoria = eDES
                bPuede = False
            End While
            nReg.Close()
            ' The command object is reused, so the lookup parameter has to be cleared. If it
            ' stayed, the insert would receive ten values for its nine placeholders.
            ocmd.Parameters.Clear()
            If bPuede Then
                ocmd.CommandText = "insert into categorias (cat_descripcion, cat_ausencia, cat_tarde, cat_anticipada, " & _
                        " cat_psp, cat_pausa, cat_feriado, cat_franco, cat_pausa_horario) " & _
                        "values (?,?,?,?,?,?,?,?,?)"
                ' These values follow the insert column list in order: description, ausencia,
                ' tarde, anticipada, psp, pausa, feriado, franco, pausa_horario.
                pAgregarParametro(ocmd, oCategoria.Descripcion)
                pAgregarParametro(ocmd, oCategoria.ControlAusencia)
                pAgregarParametro(ocmd, oCategoria.ControlTarde)
                pAgregarParametro(ocmd, oCategoria.ControlAnticipado)
                pAgregarParametro(ocmd, oCategoria.ControlPSP)
                pAgregarParametro(ocmd, oCategoria.ControlPausa)
                pAgregarParametro(ocmd, oCategoria.ControlFeriado)
                pAgregarParametro(ocmd, oCategoria.ControlFranco)
                pAgregarParametro(ocmd, oCategoria.ControlPausaHorario)
                ocmd.ExecuteNonQuery()
                ocmd.Parameters.Clear()
                fAltaCategoria = 0
                ' The id is recovered through the description. This works because the duplicate
                ' check above keeps descriptions unique, and if several rows matched, the last one
                ' read would win.
                ocmd.CommandText = "select * from categorias  where cat_descripcion = ?"
                pAgregarParametro(ocmd, oCategoria.Descripcion)
                nReg = ocmd.ExecuteReader
                While (nReg.Read)
                    oCategoria.IDCategoria = nReg("idcategoria")
                End While
                nReg.Close()

            End If
        Catch ex As Exception
            fAltaCategoria = eDESCONOCIDO
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Updates a category unless another row with a different id already uses the new description.
    ''' The connection is not opened here, so the caller must pass one that is open; a closed one
    ''' ends in the Catch and returns eDESCONOCIDO. An update that matches no row still returns 0.
    ''' </summary>
    Public Function fEditarCategoria(ByVal CNX As OleDb.OleDbConnection, ByVal oCategoria As cCatergoria) As Integer
        Dim ocmd As New OleDbCommand
        Dim nReg As OleDbDataReader
        Dim bPuede As Boolean

        ocmd.Connection = CNX
        bPuede = True
        Try
            ' Excluding the category's own id lets a category keep its current description without
            ' being counted as its own duplicate.
            ocmd.CommandText = "select * from categorias where cat_descripcion  = ? and not idcategoria = ?"
            pAgregarParametro(ocmd, oCategoria.Descripcion)
            ' The id is added with AddWithValue directly rather than through pAgregarParametro, so
            ' it keeps its own type instead of being turned into text.
            ocmd.Parameters.AddWithValue("?", oCategoria.IDCategoria)
            nReg = ocmd.ExecuteReader()
            While (nReg.Read)
                fEditarCategoria = eDES
                bPuede = False
            End While
            nReg.Close()
            ocmd.Parameters.Clear()
            If bPuede Then
                ' In this statement cat_pausa_horario comes before cat_franco, which is the
                ' opposite of the insert, and the parameter lines below follow this order. The id
                ' goes last to match the where clause.
                ocmd.CommandText = "update categorias  set cat_descripcion = ?, cat_ausencia = ?, cat_tarde = " & _
                        "?, cat_anticipada = ?, cat_psp = ?, cat_pausa = " & _
                        "?, cat_feriado = ?, cat_pausa_horario = ?, cat_franco = ? where idcategoria = ?"
                pAgregarParametro(ocmd, oCategoria.Descripcion)
                pAgregarParametro(ocmd, oCategoria.ControlAusencia)
                pAgregarParametro(ocmd, oCategoria.ControlTarde)
                pAgregarParametro(ocmd, oCategoria.ControlAnticipado)
                pAgregarParametro(ocmd, oCategoria.ControlPSP)
                pAgregarParametro(ocmd, oCategoria.ControlPausa)
                pAgregarParametro(ocmd, oCategoria.ControlFeriado)
                pAgregarParametro(ocmd, oCategoria.ControlPausaHorario)
                pAgregarParametro(ocmd, oCategoria.ControlFranco)
                ocmd.Parameters.AddWithValue("?", oCategoria.IDCategoria)
                ocmd.ExecuteNonQuery()
                fEditarCategoria = 0

            End If
        Catch ex As Exception
            fEditarCategoria = eDESCONOCIDO
            MessageBox.Show(ex.Message & " " & ocmd.CommandText)
        End Try

    End Function
    ''' <summary>
    ''' Fills the list with twelve novelty columns from sSeleccion on oCNX. The query has to supply
    ''' the joined hor_descripcion and jus_descripcion as well as the nov_ columns, because the
    ''' Horario and justification columns show those descriptions. The justification header text
    ''' comes from msgJustificacion.
    ''' </summary>
    Public Sub pCargarNovedades(ByVal sSeleccion As String, ByVal oLista As ListView)
        Dim nReg As OleDb.OleDbDataReader
        Dim otem As ListViewItem
        Dim nContador As Integer
        Dim ocmd As New OleDbCommand

        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 120, HorizontalAlignment.Left)
        oLista.Columns.Add("Desde", 60, HorizontalAlignment.Left)
        oLista.Columns.Add("Hasta", 60, HorizontalAlignment.Left)
        oLista.Columns.Add("Tipo", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Afecta", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Horario", 60, HorizontalAlignment.Left)
        oLista.Columns.Add(msgJustificacion, 60, HorizontalAlignment.Left)
        oLista.Columns.Add("FPN", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("FPE", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("FCD", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Dias", 40, HorizontalAlignment.Left)
        oLista.View = View.Details

        ocmd.CommandText = sSeleccion
        ocmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            nReg = ocmd.ExecuteReader
            oLista.Items.Clear()
            nContador = 0
            While (nReg.Read)
                otem = New ListViewItem
                otem.Text = nReg("idnovedad")
                If Not IsDBNull(nReg("nov_descripcion")) Then
                    otem.SubItems.Add(nReg("nov_descripcion"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_desde")) Then
                    ' The null test reads nov_desde and the value reads nov_Desde. Both resolve to
                    ' the same field because the reader's lookup by name falls back to a
                    ' case-insensitive match.
                    otem.SubItems.Add(nReg("nov_Desde"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_hasta")) Then
                    otem.SubItems.Add(nReg("nov_hasta"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_tipo")) Then
                    otem.SubItems.Add(nReg("nov_tipo"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_afecta")) Then
                    otem.SubItems.Add(nReg("nov_afecta"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("hor_descripcion")) Then
                    otem.SubItems.Add(nReg("hor_descripcion"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("jus_descripcion")) Then
                    otem.SubItems.Add(nReg("jus_descripcion"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_fer_paga_normales")) Then
                    otem.SubItems.Add(nReg("nov_fer_paga_normales"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_fer_paga_Extras")) Then
                    otem.SubItems.Add(nReg("nov_fer_paga_Extras"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_fer_cruce_dia")) Then
                    otem.SubItems.Add(nReg("nov_fer_cruce_dia"))
                Else
                    otem.SubItems.Add("")
                End If
                If Not IsDBNull(nReg("nov_dias")) Then
                    otem.SubItems.Add(nReg("nov_dias"))
                Else
                    otem.SubItems.Add("")
                End If
                ' For rows where fEsImpar returns true, subitems 1 to 9 are shaded, plus the one
                ' at index cptoPausa. The item holds eleven subitems, numbered 1 to 11.
                If (fEsImpar(nContador)) Then
                    otem.BackColor = Color.LightGray
                    otem.SubItems(1).BackColor = Color.LightGray
                    otem.SubItems(2).BackColor = Color.LightGray
                    otem.SubItems(3).BackColor = Color.LightGray
                    otem.SubItems(4).BackColor = Color.LightGray
                    otem.SubItems(5).BackColor = Color.LightGray
                    otem.SubItems(6).BackColor = Color.LightGray
                    otem.SubItems(7).BackColor = Color.LightGray
                    otem.SubItems(8).BackColor = Color.LightGray
                    otem.SubItems(9).BackColor = Color.LightGray
                    otem.SubItems(cptoPausa).BackColor = Color.LightGray
                End If
                oLista.Items.Add(otem)
                nContador = nContador + 1
            End While
            nReg.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina pCargarNovedades", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a novelty with no duplicate check, because bPuede is never set to false. The result
    ''' is 0 on success and eDESCONOCIDO on any exception. That includes a failure in the id
    ''' read-back, in which case the row has already been inserted.
    ''' </summary>
    Public Function fAltaNovedad(ByVal CNX As OleDb.OleDbConnection, ByVal oNovedad As cNovedad) As Integer
        Dim ocmd As New OleDbCommand
        Dim nReg As OleDbDataReader
        Dim bPuede As Boolean

        ocmd.Connection = CNX
        bPuede = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If bPuede Then
                ocmd.CommandText = "insert into novedades (nov_descripcion, nov_desde, nov_hasta, nov_desdestr, nov_hastastr, nov_tipo, nov_afecta, nov_horario, nov_justificacion, " & _
                  " nov_fer_paga_normales, nov_fer_paga_extras, nov_fer_cruce_dia, nov_dias) " & _
                 " values (?,?,?,?,?,?,?,?,?," & _
                 "?,?,?,?)"
                ' There are thirteen values in placeholder order. Desde and Hasta are sent as text
                ' next to their DesdeStr and HastaStr forms.
                pAgregarParametro(ocmd, oNovedad.Descripcion)
                pAgregarParametro(ocmd, oNovedad.Desde)
                pAgregarParametro(ocmd, oNovedad.Hasta)
                pAgregarParametro(ocmd, oNovedad.DesdeStr)
                pAgregarParametro(ocmd, oNovedad.HastaStr)
                pAgregarParametro(ocmd, oNovedad.Tipo)
                pAgregarParametro(ocmd, oNovedad.Afecta)
                ' Horario and Justificacion bypass the text conversion and keep their own type
                ' when sent to the provider.
                ocmd.Parameters.AddWithValue("?", oNovedad.Horario)
                ocmd.Parameters.AddWithValue("?", oNovedad.Justificacion)
                pAgregarParametro(ocmd, oNovedad.FeriadoPagaNormales)
                pAgregarParametro(ocmd, oNovedad.FeriadoPagaExtras)
                pAgregarParametro(ocmd, oNovedad.FeriadoCruzaDia)
                pAgregarParametro(ocmd, oNovedad.Dias)
                ocmd.ExecuteNonQuery()
                ocmd.Parameters.Clear()
                fAltaNovedad = 0
                ' The new row's id is read back as the last id generated on this connection.
                ocmd.CommandText = fConsultaUltimoID("ID")
                nReg = ocmd.ExecuteReader
                While (nReg.Read)
                    oNovedad.IDNovedad = nReg("ID")
                End While
                nReg.Close()

            End If
        Catch ex As Exception
            fAltaNovedad = eDESCONOCIDO
            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Overwrites every column of the novelty whose id is oNovedad.IDNovedad. A missing id updates
    ''' nothing and still returns 0.
    ''' </summary>
    Public Function fEditarNovedad(ByVal CNX As OleDb.OleDbConnection, ByVal oNovedad As cNovedad) As Integer
        Dim ocmd As New OleDbCommand
        Dim nReg As OleDbDataReader
        Dim bPuede As Boolean

        ocmd.Connection = CNX
        bPuede = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If bPuede Then
                ' Here nov_fer_paga_extras comes before nov_fer_paga_normales, which is the
                ' reverse of the insert. The parameter lines follow this statement's order, so the
                ' two lists must be changed together.
                ocmd.CommandText = "update novedades set nov_descripcion = ?, nov_desde  = ?, nov_hasta = ?,nov_desdestr = ?,nov_hastastr = ?, nov_tipo = ?, nov_afecta = ?, nov_horario = ?, nov_justificacion = ? , nov_fer_paga_extras = ?" & _
                    ", nov_fer_paga_normales = ?, nov_fer_cruce_dia = ?, nov_dias = ? where idnovedad = ?"
                pAgregarParametro(ocmd, oNovedad.Descripcion)
                pAgregarParametro(ocmd, oNovedad.Desde)
                pAgregarParametro(ocmd, oNovedad.Hasta)
                pAgregarParametro(ocmd, oNovedad.DesdeStr)
                pAgregarParametro(ocmd, oNovedad.HastaStr)
                pAgregarParametro(ocmd, oNovedad.Tipo)
                pAgregarParametro(ocmd, oNovedad.Afecta)
                ocmd.Parameters.AddWithValue("?", oNovedad.Horario)
                ocmd.Parameters.AddWithValue("?", oNovedad.Justificacion)
                pAgregarParametro(ocmd, oNovedad.FeriadoPagaExtras)
                pAgregarParametro(ocmd, oNovedad.FeriadoPagaNormales)
                pAgregarParametro(ocmd, oNovedad.FeriadoCruzaDia)
                pAgregarParametro(ocmd, oNovedad.Dias)
                ' The id is added last to match the where clause, and it is kept in its own type
                ' rather than converted to text.
                ocmd.Parameters.AddWithValue("?", oNovedad.IDNovedad)
                ocmd.ExecuteNonQuery()
                fEditarNovedad = 0
            End If
        Catch ex As Exception
            fEditarNovedad = eDESCONOCIDO
            MessageBox.Show(ex.Message & " CMD: " & ocmd.CommandText)
        End Try
    End Function
    ''' <summary>
    ''' Inserts a station unless its description is already used, in which case it returns eDES. The
    ''' insert's row count decides success, and oEstacion.IDEstacion is then read back.
    ''' </summary>
    Public Function fAltaEstacion(ByVal CNX As OleDb.OleDbConnection, ByVal oEstacion As cEstacion) As Integer
        Dim ocmd As New OleDbCommand
        Dim nReg As OleDbDataReader
        Dim bPuede As Boolean

        ocmd.Connection = CNX
        bPuede = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            ocmd.CommandText = "select * from estaciones where est_descripcion = ?"
            pAgregarParametro(ocmd, oEstacion.Descripcion)
            nReg = ocmd.ExecuteReader()
            While (nReg.Read)
                fAltaEstacion = eDES
                bPuede = False
            End While
            nReg.Close()
            ocmd.Parameters.Clear()
            If bPuede Then
                ocmd.CommandText = "insert into estaciones (est_descripcion) values (?)"
                pAgregarParametro(ocmd, oEstacion.Descripcion)
                ' The row count from ExecuteNonQuery is held in the return value for a while. For
                ' example, 1 passes the >= 0 test and is replaced by 0.
                fAltaEstacion = ocmd.ExecuteNonQuery
                ocmd.Parameters.Clear()
                ' When the configured database is bdPG, a negative count is also accepted as
                ' success: -1 becomes 0. With any other database, -1 falls through to
                ' eDESCONOCIDO.
                If (fAltaEstacion < 0 And oSistemaCFG.tipoBD = bdPG) Then fAltaEstacion = 0
                If (fAltaEstacion >= 0) Then
                    fAltaEstacion = 0
                    ' The new row's id is read back as the last id generated on this connection.
                    ocmd.CommandText = fConsultaUltimoID("ID")
                    nReg = ocmd.ExecuteReader
                    While (nReg.Read)
                        oEstacion.IDEstacion = nReg("ID")
                    End While
                    nReg.Close()

                Else
                    fAltaEstacion = eDESCONOCIDO
                End If
            End If
        Catch ex As Exception
            fAltaEstacion = eDESCONOCIDO
            MessageBox.Show(ex.Message & " CMD: " & ocmd.CommandText, "Rutina fAltaEstacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Renames the station with id oEstacion.IDEstacion.
    ''' </summary>
    Public Function fEditarEstacion(ByVal CNX As OleDb.OleDbConnection, ByVal oEstacion As cEstacion) As Integer
        Dim ocmd As New OleDbCommand
        Dim nReg As OleDbDataReader
        Dim bPuede As Boolean

        ocmd.Connection = CNX
        bPuede = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If bPuede Then
                ocmd.CommandText = "update estaciones set est_descripcion = ? where idestacion = ?"
                pAgregarParametro(ocmd, oEstacion.Descripcion)
                ocmd.Parameters.AddWithValue("?", oEstacion.IDEstacion)
                fEditarEstacion = ocmd.ExecuteNonQuery
                ' A count above 0 means success. When the database type is bdPG, 0 or a negative
                ' count also counts as success. Otherwise, as when no row has that id, the result
                ' is eDESCONOCIDO.
                If (ocmd.ExecuteNonQuery > 0) Then
                    fEditarEstacion = 0
                ElseIf (oSistemaCFG.tipoBD = bdPG) Then
                    fEditarEstacion = 0
                Else
                    fEditarEstacion = eDESCONOCIDO
                End If
            End If
        Catch ex As Exception
            fEditarEstacion = eDESCONOCIDO
            MessageBox.Show(ex.Message & " ocmd: " & ocmd.CommandText, "Rutina fEditarEstacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Fills a two-column list of people from sComando on the connection given as ocnx. The query
    ''' must return ID, per_apellido and per_nombre, plus per_legajo when bGuardarLegajos is set.
    ''' </summary>
    Public Sub pCargarPersonasNovedad(ByVal sComando As String, ByVal ocnx As OleDbConnection, ByVal oLista As ListView, ByVal bGuardarLegajos As Boolean)
        Dim nReg As OleDbDataReader
        Dim oitem As ListViewItem
        Dim ocmd As New OleDbCommand
        Dim nContador As Integer
        ' When the flag is set, the shared oNovedad.LegajosAnteriores is reset to this prefix and
        ' then gets each legajo plus ";". For example, legajos 12 and 40 produce "Personas
        ' (legajos): 12;40;".
        If bGuardarLegajos Then oNovedad.LegajosAnteriores = "Personas (legajos): "
        ' Unlike the other loaders, this one clears the items before running the query, so a
        ' failed query leaves the list empty.
        oLista.Items.Clear()
        oLista.Columns.Clear()
        oLista.Columns.Add("ID", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Apellido, Nombre", 200, HorizontalAlignment.Left)
        oLista.View = View.Details
        ocmd.Connection = ocnx
        Try
            If ocnx.State = ConnectionState.Closed Then ocnx.Open()
            ocmd.CommandText = sComando
            nReg = ocmd.ExecuteReader
            nContador = 0
            While (nReg.Read)
                If bGuardarLegajos Then oNovedad.LegajosAnteriores += nReg("per_legajo") & ";"
                oitem = New ListViewItem
                oitem.Text = nReg("ID")
                ' The name is shown as "apellido, nombre" in a single subitem, so only subitem 1
                ' needs shading on the alternate rows.
                oitem.SubItems.Add(nReg("per_apellido") & ", " & nReg("per_nombre"))
                If (fEsImpar(nContador)) Then
                    oitem.BackColor = Color.LightGray
                    oitem.SubItems(1).BackColor = Color.LightGray
                End If
                oLista.Items.Add(oitem)
                nContador = nContador + 1
            End While
            nReg.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Module
