Imports System.Data.OleDb
Partial Module General

#Region "Variables de las tablas de la BD"


#End Region

#Region "Constantes Generales"

#End Region

#Region "Carga de datos de las tablas"
    ''' <summary>
    ''' Rebuilds the ten-column detail view and fills it with one row per record returned by the
    ''' caller's query sSeleccion. The query must return idreloj, rel_descripcion, rel_numero,
    ''' rel_modelo, rel_ip, rel_tcp, rel_serie, rel_velocidad, rel_archivo and rel_activo, because
    ''' each is read by name. There is no Try block here, so a failed open or query raises to the
    ''' caller.
    ''' </summary>
    Public Sub pCargarListaRegistradores(ByVal sSeleccion As String, ByVal lvRegistradores As ListView)
        Dim cm As New OleDbCommand


        ' Columns are cleared and re-added on every call, so the subitems added below must stay in
        ' this same order or the values land under the wrong headers.
        lvRegistradores.Columns.Clear()
        lvRegistradores.Columns.Add("ID", 40, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Descripcion", 90, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Numero", 50, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Modelo", 50, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Dir. IP", 60, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Puerto TCP", 70, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("COM", 40, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Velocidad", 50, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Archivo", 80, HorizontalAlignment.Left)
        lvRegistradores.Columns.Add("Activo", 50, HorizontalAlignment.Left)
        lvRegistradores.View = View.Details

        ' The command runs on the module-level connection oCNX, which is opened only when it is
        ' closed and otherwise reused as is.
        cm.CommandText = sSeleccion
        cm.Connection = oCNX

        If oCNX.State = ConnectionState.Closed Then
            oCNX.Open()
        End If

        ' Items are cleared before the reader opens, so the list is already empty if the query
        ' then fails.
        lvRegistradores.Items.Clear()

        ' i counts the rows added so far, starting at 0, and drives the alternating row colour
        ' below.
        Dim dr As OleDbDataReader = cm.ExecuteReader()
        Dim i As Integer = 0
        Do While dr.Read()
            Dim lvi As ListViewItem = New ListViewItem

            ' idreloj goes into the item text, which is column 0, with no DBNull check, unlike the
            ' text columns that follow.
            lvi.Text = dr("idreloj")

            ' Each nullable column adds an empty string for DBNull, so every row keeps exactly
            ' nine subitems and the colouring by index below stays in range.
            If Not IsDBNull(dr("rel_descripcion")) Then
                lvi.SubItems.Add(dr("rel_descripcion"))
            Else
                lvi.SubItems.Add("")
            End If

            If Not IsDBNull(dr("rel_numero")) Then
                lvi.SubItems.Add(dr("rel_numero"))
            Else
                lvi.SubItems.Add("")
            End If

            ' The model code goes through fTextoModelo rather than being shown raw, and rel_modelo
            ' is passed without a DBNull check.
            lvi.SubItems.Add(fTextoModelo(dr("rel_modelo")))

            If Not IsDBNull(dr("rel_ip")) Then
                lvi.SubItems.Add(dr("rel_ip"))
            Else
                lvi.SubItems.Add("")
            End If

            If Not IsDBNull(dr("rel_tcp")) Then
                lvi.SubItems.Add(dr("rel_tcp"))
            Else
                lvi.SubItems.Add("")
            End If

            ' rel_serie fills the "COM" column.
            If Not IsDBNull(dr("rel_serie")) Then
                lvi.SubItems.Add(dr("rel_serie"))
            Else
                lvi.SubItems.Add("")
            End If

            If Not IsDBNull(dr("rel_velocidad")) Then
                lvi.SubItems.Add(dr("rel_velocidad"))
            Else
                lvi.SubItems.Add("")
            End If

            If Not IsDBNull(dr("rel_archivo")) Then
                lvi.SubItems.Add(dr("rel_archivo"))
            Else
                lvi.SubItems.Add("")
            End If

            ' rel_activo is shown as "S" when it equals True and as "N" otherwise.
            If dr("rel_activo") = True Then
                lvi.SubItems.Add("S")
            Else
                lvi.SubItems.Add("N")
            End If

            ' Rows for which fEsImpar(i) holds are shaded light gray. Subitems 1 to 9 are coloured
            ' one by one because subitem 0 is the item text, coloured by lvi.BackColor. For
            ' example, i = 0 and i = 1 go to fEsImpar in that order, so shading depends on the row
            ' position and not on any data value.
            If fEsImpar(i) Then
                lvi.BackColor = Color.LightGray
                lvi.SubItems(1).BackColor = Color.LightGray
                lvi.SubItems(2).BackColor = Color.LightGray
                lvi.SubItems(3).BackColor = Color.LightGray
                lvi.SubItems(4).BackColor = Color.LightGray
                lvi.SubItems(5).BackColor = Color.LightGray
                lvi.SubItems(6).BackColor = Color.LightGray
                lvi.SubItems(7).BackColor = Color.LightGray
                lvi.SubItems(8).BackColor = Color.LightGray
                lvi.SubItems(9).BackColor = Color.LightGray

            End If

            lvRegistradores.Items.Add(lvi)
            i += 1

        Loop
        ' The reader is closed only after the loop completes normally, and the connection is left
        ' open for later calls.
        dr.Close()

    End Sub
    ''' <summary>
    ''' Fills a four-column detail view of users from the query sSeleccion, which must return
    ''' usuario_id, usuario_apellido, usuario_nombre and usuario_login. Unlike the recorder list,
    ''' any exception is caught and reported with a generic message box, so the caller never sees
    ''' the error and the list may hold only the rows read before it.
    ''' </summary>
    Public Sub pCargarListaUsuarios(ByVal sSeleccion As String, ByVal lvUsuarios As ListView)
        Dim cm As New OleDbCommand


        lvUsuarios.Columns.Clear()
        lvUsuarios.Columns.Add("ID", 40, HorizontalAlignment.Left)
        lvUsuarios.Columns.Add("Apellido", 130, HorizontalAlignment.Left)
        lvUsuarios.Columns.Add("Nombre", 130, HorizontalAlignment.Left)
        lvUsuarios.Columns.Add("Usuario", 200, HorizontalAlignment.Left)
        lvUsuarios.View = View.Details

        Try
            cm.CommandText = sSeleccion
            cm.Connection = oCNX

            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            lvUsuarios.Items.Clear()

            Dim dr As OleDbDataReader = cm.ExecuteReader()
            Dim i As Integer = 0

            Do While dr.Read()
                Dim lvi As ListViewItem = New ListViewItem
                ' usuario_id is not checked for DBNull, while the three text columns below fall
                ' back to an empty string.
                lvi.Text = dr("usuario_id")

                If Not IsDBNull(dr("usuario_apellido")) Then
                    lvi.SubItems.Add(dr("usuario_apellido"))
                Else
                    lvi.SubItems.Add("")
                End If
                If Not IsDBNull(dr("usuario_nombre")) Then
                    lvi.SubItems.Add(dr("usuario_nombre"))
                Else
                    lvi.SubItems.Add("")
                End If
                If Not IsDBNull(dr("usuario_login")) Then
                    lvi.SubItems.Add(dr("usuario_login"))
                Else
                    lvi.SubItems.Add("")
                End If

                ' Shading uses the same fEsImpar(i) test on the zero-based row index, colouring
                ' the item and subitems 1 to 3.
                If fEsImpar(i) Then
                    lvi.BackColor = Color.LightGray
                    lvi.SubItems(1).BackColor = Color.LightGray
                    lvi.SubItems(2).BackColor = Color.LightGray
                    lvi.SubItems(3).BackColor = Color.LightGray
                End If

                lvUsuarios.Items.Add(lvi)
                i += 1

            Loop
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("error en cargar usuarios")
        End Try

    End Sub

    ''' <summary>
    ''' Doubles every single quote so that the value stays inside a quoted SQL literal. For example,
    ''' it's becomes it''s, which the database reads back as it's. Every string field concatenated
    ''' into the statements below passes through here, while numeric fields are concatenated
    ''' directly.
    ''' </summary>
    Private Function fTextoSQL(ByVal sTexto As String) As String
        Return Replace(sTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Inserts a recorder after two duplicate checks and returns its new idreloj, or a negative
    ''' code: eDES for a duplicate description, eIP for a clash on IP and TCP port, eDESCONOCIDO for
    ''' an OleDb error. All statements run on the shared oCNX. Exceptions other than OleDbException
    ''' are not caught here.
    ''' </summary>
    Public Function fAltaRegistrador(ByVal CNX As OleDbConnection, ByVal Registrador As cRegistrador) As Integer
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader

        Dim iResultado As Integer = 0

        cm.Connection = oCNX

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If

            '1) Registrador duplicado por descripción
            cm.CommandText = "select * from registradores where rel_descripcion = '" & fTextoSQL(Registrador.Descripcion) & "'"
            dr = cm.ExecuteReader
            Do While dr.Read()
                iResultado = eDES '----> Registrador duplicado.
            Loop
            dr.Close()

            If iResultado < 0 Then
                fAltaRegistrador = iResultado
                Exit Function
            End If


            '2) Registrador duplicado por IP y TCP
            cm.CommandText = "select * from registradores where rel_ip = '" & fTextoSQL(Registrador.IP) & "' and rel_tcp = " & Registrador.TCP &
                " and not rel_modelo in ('4','5','6')"
            dr = cm.ExecuteReader

            Do While dr.Read()
                ' Only a matching row whose rel_tipo_comunicacion is 1 counts as a clash. A
                ' matching row of any other type is read but ignored.
                If dr("rel_tipo_comunicacion") = 1 Then 'Solo lector IP. Es decir, dispositivos de acceso
                    iResultado = eIP '-----------------------------> Registrador con la misma dirección IP y puerto TCP.
                End If
            Loop
            dr.Close()

            If iResultado < 0 Then
                fAltaRegistrador = iResultado
                Exit Function
            End If

            ' The two INSERT texts differ only in quoting. The bdSQL branch wraps Activo, EsLector
            ' and ControlAsistencia in quotes, while the other branch writes those three unquoted.
            ' The column list and value order must stay aligned in both branches.
            If oSistemaCFG.tipoBD = bdSQL Then
                cm.CommandText = "insert into registradores " &
                                   "(rel_descripcion, " &
                                    "rel_numero," &
                                    "rel_modelo, " &
                                   "rel_tipo_comunicacion, " &
                                   "rel_ip, " &
                                   "rel_tcp, " &
                                   "rel_serie, " &
                                   "rel_velocidad, " &
                                   "rel_archivo, " &
                                   "rel_clave, " &
                                   "rel_activo, rel_estacion, rel_estado, rel_eslector, rel_controlAsistencia, rel_tipoAcceso, rel_tiempoApertura, rel_modoTarjeta, rel_numeroSerie) " &
                                   " values ('" &
                                   fTextoSQL(Registrador.Descripcion) & "','" &
                                     fTextoSQL(Registrador.Numero) & "','" &
                                     fTextoSQL(Registrador.Modelo) & "','" &
                                     Registrador.TipoComunicacion & "','" &
                                     fTextoSQL(Registrador.IP) & "'," &
                                     Registrador.TCP & ",'" &
                                     fTextoSQL(Registrador.serie) & "'," &
                                     Registrador.Velocidad & ",'" &
                                     fTextoSQL(Registrador.Archivo) & "','" &
                                     fTextoSQL(Registrador.Clave) & "','" &
                                     Registrador.Activo & "'," & Registrador.Estacion & ", '" & fTextoSQL(Registrador.Estado) & "','" & Registrador.EsLector & "','" & Registrador.ControlAsistencia & "','" & fTextoSQL(Registrador.tipoAcceso) & "'," & Registrador.tiempoApertura & ",'" & fTextoSQL(Registrador.modoTarjeta) & "','" & fTextoSQL(Registrador.numeroSerie) & "')"
            Else
                cm.CommandText = "insert into registradores " &
                                   "(rel_descripcion, " &
                                    "rel_numero," &
                                    "rel_modelo, " &
                                   "rel_tipo_comunicacion, " &
                                   "rel_ip, " &
                                   "rel_tcp, " &
                                   "rel_serie, " &
                                   "rel_velocidad, " &
                                   "rel_archivo, " &
                                   "rel_clave, " &
                                   "rel_activo, rel_estacion, rel_estado, rel_eslector, rel_controlAsistencia, rel_tipoAcceso, rel_tiempoApertura, rel_modoTarjeta , rel_numeroSerie) " &
                                   "values ('" &
                                   fTextoSQL(Registrador.Descripcion) & "','" &
                                     fTextoSQL(Registrador.Numero) & "','" &
                                     fTextoSQL(Registrador.Modelo) & "','" &
                                     Registrador.TipoComunicacion & "','" &
                                     fTextoSQL(Registrador.IP) & "'," &
                                     Registrador.TCP & ",'" &
                                     fTextoSQL(Registrador.serie) & "'," &
                                     Registrador.Velocidad & ",'" &
                                     fTextoSQL(Registrador.Archivo) & "','" &
                                     fTextoSQL(Registrador.Clave) & "'," &
                                    Registrador.Activo & "," & Registrador.Estacion & ", '" & fTextoSQL(Registrador.Estado) & "'," & Registrador.EsLector & "," & Registrador.ControlAsistencia & ",'" & fTextoSQL(Registrador.tipoAcceso) & "'," & Registrador.tiempoApertura & ",'" & fTextoSQL(Registrador.modoTarjeta) & "','" & fTextoSQL(Registrador.numeroSerie) & "')"
            End If

            ' ExecuteNonQuery returns the number of rows affected, which replaces the 0 left by
            ' the passed checks.
            iResultado = cm.ExecuteNonQuery()

            ' On bdPG a negative count is treated as success so that the lookup of the new ID
            ' still runs.
            If iResultado < 0 And oSistemaCFG.tipoBD = bdPG Then
                iResultado = 0
            End If

            ' Description is unique after check 1, so looking it up finds the row just inserted.
            ' The loop keeps the last idreloj read. For example, one row inserted gives iResultado
            ' = 1, then a row with idreloj 27 is found and 27 is returned. If no row matched, the
            ' row count would be returned instead.
            If iResultado >= 0 Then 'Todo OK. Tenemos que buscar el ID del registrador
                cm.CommandText = "select * from registradores where rel_descripcion =  '" & fTextoSQL(Registrador.Descripcion) & "'"
                dr = cm.ExecuteReader

                Do While dr.Read()
                    iResultado = dr("idreloj")
                Loop
            End If
            dr.Close()

            fAltaRegistrador = iResultado


        Catch Err As OleDbException
            ' The error text and the failing SQL are both shown to the user, and eDESCONOCIDO is
            ' returned instead of an ID.
            iResultado = eDESCONOCIDO '------------------> error desconocido
            MessageBox.Show(Err.Message)
            MessageBox.Show(cm.CommandText)

            fAltaRegistrador = iResultado
        End Try

    End Function
    ''' <summary>
    ''' Updates the recorder identified by Registrador.IDRegistrador after the same two duplicate
    ''' checks as the insert, each excluding the recorder's own row. It returns 0 on success, or
    ''' eDES, eIP or eDESCONOCIDO. Like the insert, it runs on oCNX and catches only OleDbException.
    ''' </summary>
    Public Function fModificarRegistrador(ByVal CNX As OleDbConnection, ByVal Registrador As cRegistrador) As Integer
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader

        Dim iResultado As Integer = 0

        cm.Connection = oCNX

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            '1) Registrador duplicado por descripción
            cm.CommandText = "select * from registradores where rel_descripcion = '" &
                fTextoSQL(Registrador.Descripcion) & "' and not idreloj = " & Registrador.IDRegistrador
            dr = cm.ExecuteReader
            Do While dr.Read()
                iResultado = eDES '----> Registrador duplicado.
            Loop
            dr.Close()

            If iResultado < 0 Then
                fModificarRegistrador = iResultado
                Exit Function
            End If

            '2) Registrador duplicado por IP y TCP
            cm.CommandText = "select * from registradores where rel_ip = '" &
                            fTextoSQL(Registrador.IP) &
                            "' and rel_tcp = " & Registrador.TCP &
                            " and not idreloj = " & Registrador.IDRegistrador &
                            " and not rel_modelo in ('4','5','6')"
            ' Unlike the insert check, any matching row here sets eIP, whatever its
            ' rel_tipo_comunicacion. Models 4, 5 and 6 are still excluded.
            dr = cm.ExecuteReader

            Do While dr.Read()
                iResultado = eIP '-----------------------------> Registrador con la misma dirección IP y puerto TCP.
            Loop
            dr.Close()

            If iResultado < 0 Then
                fModificarRegistrador = iResultado
                Exit Function
            End If

            ' Number and IP are trimmed before saving, which the insert does not do. As in the
            ' insert, only the bdSQL branch quotes rel_activo, rel_eslector and
            ' rel_controlasistencia.
            If oSistemaCFG.tipoBD = bdSQL Then
                cm.CommandText = "update registradores " &
                           "set rel_descripcion = '" & fTextoSQL(Registrador.Descripcion) & "', " &
                            "rel_numero = '" & fTextoSQL(Trim(Registrador.Numero)) & "', " &
                            "rel_modelo = '" & fTextoSQL(Registrador.Modelo) & "', " &
                           "rel_tipo_comunicacion = '" & Registrador.TipoComunicacion & "', " &
                            "rel_ip = '" & fTextoSQL(Trim(Registrador.IP)) & "', " &
                            "rel_tcp = " & Registrador.TCP & ", " &
                            "rel_serie = '" & fTextoSQL(Registrador.serie) & "', " &
                            "rel_velocidad = " & Registrador.Velocidad & ", " &
                            "rel_clave = '" & fTextoSQL(Registrador.Clave) & "',   " &
                            "rel_archivo = '" & fTextoSQL(Registrador.Archivo) & "', " &
                            "rel_activo = '" & Registrador.Activo & "', " &
                            "rel_estacion = " & Registrador.Estacion & ",  " &
                            "rel_estado = '" & fTextoSQL(Registrador.Estado) & "', " &
                            "rel_eslector = '" & Registrador.EsLector & "', " &
                            "rel_controlasistencia = '" & Registrador.ControlAsistencia & "',  " &
                            "rel_tipoAcceso = '" & fTextoSQL(Registrador.tipoAcceso) & "', " &
                            "rel_tiempoApertura = " & Registrador.tiempoApertura & ", " &
                            "rel_modoTarjeta = '" & fTextoSQL(Registrador.modoTarjeta) & "', " &
                            "rel_numeroSerie = '" & fTextoSQL(Registrador.numeroSerie) & "' " &
                           "where idreloj = " & Registrador.IDRegistrador
            Else
                cm.CommandText = "update registradores " &
                           "set rel_descripcion = '" & fTextoSQL(Registrador.Descripcion) & "', " &
                            "rel_numero = '" & fTextoSQL(Trim(Registrador.Numero)) & "', " &
                            "rel_modelo = '" & fTextoSQL(Registrador.Modelo) & "', " &
                           "rel_tipo_comunicacion = '" & Registrador.TipoComunicacion & "', " &
                            "rel_ip = '" & fTextoSQL(Trim(Registrador.IP)) & "', " &
                            "rel_tcp = " & Registrador.TCP & ", " &
                            "rel_serie = '" & fTextoSQL(Registrador.serie) & "', " &
                            "rel_velocidad = " & Registrador.Velocidad & ", " &
                            "rel_clave = '" & fTextoSQL(Registrador.Clave) & "',   " &
                            "rel_archivo = '" & fTextoSQL(Registrador.Archivo) & "', " &
                            "rel_activo = " & Registrador.Activo & ", " &
                            "rel_estacion = " & Registrador.Estacion & ",  " &
                            "rel_estado = '" & fTextoSQL(Registrador.Estado) & "', " &
                            "rel_eslector = " & Registrador.EsLector & ", " &
                            "rel_controlasistencia = " & Registrador.ControlAsistencia & ",  " &
                            "rel_tipoAcceso = '" & fTextoSQL(Registrador.tipoAcceso) & "', " &
                            "rel_tiempoApertura = " & Registrador.tiempoApertura & ", " &
                            "rel_modoTarjeta = '" & fTextoSQL(Registrador.modoTarjeta) & "', " &
                            "rel_numeroSerie = '" & fTextoSQL(Registrador.numeroSerie) & "' " &
                           "where idreloj = " & Registrador.IDRegistrador

            End If

            ' An update that matches no row gives a count of 0 and is still reported as success.
            iResultado = cm.ExecuteNonQuery()

            ' A non-negative row count collapses to 0, so callers get 0 for success rather than
            ' the number of rows changed.
            If iResultado >= 0 Then
                iResultado = 0
            End If

            ' On bdPG a negative count from the provider is also mapped to 0. On other database
            ' types a negative count is returned unchanged.
            If iResultado < 0 And oSistemaCFG.tipoBD = bdPG Then
                iResultado = 0
            End If

            fModificarRegistrador = iResultado

        Catch Err As OleDbException
            ' Shows the error and the SQL text that failed, then returns eDESCONOCIDO.
            iResultado = eDESCONOCIDO '------------------> error desconocido
            MessageBox.Show("Rutina de modificar registrador. Error: " & Err.Message)
            MessageBox.Show(cm.CommandText)

            fModificarRegistrador = iResultado
        End Try

    End Function
#End Region

End Module
