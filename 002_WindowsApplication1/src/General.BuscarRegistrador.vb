' Looks up device records ("registradores") in an OleDb database and builds cRegistrador objects
' from them. It also decides whether a schedule ("horario") is rotating from its type code, and
' fills ListViews with punch records or stations. The lookups open the connection they are given
' only when it is closed, and never close it. They report errors in a message box and still return
' whatever they have built so far. The two load routines rebuild the columns, clear the items, run
' caller-supplied SQL on the module connection oCNX, and shade a row gray whenever fEsImpar
' returns true for its zero-based index.
Imports WindowsApplication1.Funciones
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System
Imports System.Math


Partial Module General



#Region "Buscar"
    ''' <summary>
    ''' Buscar un registrador para devolver un objteto completo.
    ''' </summary>
    ''' <param name="ID">IDRegistrador</param>
    ''' <param name="cnx">Conexion</param>
    ''' <returns>Registrador</returns>
    Function fBuscarRegistrador(ByVal ID As Long, ByVal cnx As System.Data.OleDb.OleDbConnection) As cRegistrador
        ' If no row matches, the caller gets a fresh cRegistrador with only its defaults, and
        ' IDRegistrador stays unset because it is assigned inside the loop. If several rows match,
        ' the last row read wins.
        Dim cRelojes As New cRegistrador
        Dim oCmd As New System.Data.OleDb.OleDbCommand
        Dim r As System.Data.OleDb.OleDbDataReader
        oCmd.Connection = cnx
        ' The ID is concatenated into the SQL text, but because it is a Long only numeric text can
        ' reach the query.
        oCmd.CommandText = "select * from registradores where idreloj = " & ID

        Try
            ' The connection stays open after the call, so later calls on the same connection skip
            ' the Open.
            If cnx.State = ConnectionState.Closed Then cnx.Open()
            r = oCmd.ExecuteReader
            While r.Read
                cRelojes.IDRegistrador = ID
                ' Only the nullable columns are guarded. Columns such as rel_clave,
                ' rel_descripcion and rel_activo are assigned directly, so a DBNull in one of them
                ' raises an error that the Catch reports, leaving only the fields already read.
                If Not IsDBNull(r.Item("rel_archivo")) Then cRelojes.Archivo = r.Item("rel_archivo")
                If Not IsDBNull(r.Item("rel_modelo")) Then cRelojes.Modelo = r.Item("rel_modelo")
                cRelojes.Clave = r.Item("rel_clave")
                cRelojes.Descripcion = r.Item("rel_descripcion")
                If Not IsDBNull(r.Item("rel_serie")) Then cRelojes.serie = r.Item("rel_serie")
                If Not IsDBNull(r.Item("rel_velocidad")) Then cRelojes.Velocidad = r.Item("rel_velocidad")
                If Not IsDBNull(r.Item("rel_ip")) Then cRelojes.IP = r.Item("rel_ip")
                If Not IsDBNull(r.Item("rel_tcp")) Then cRelojes.TCP = r.Item("rel_tcp")
                If Not IsDBNull(r.Item("rel_tipo_comunicacion")) Then cRelojes.TipoComunicacion = r.Item("rel_tipo_comunicacion")
                cRelojes.Activo = r.Item("rel_activo")
                If Not IsDBNull(r.Item("rel_numero")) Then
                    ' Trim strips padding from the number. fBuscarRegistradorPorDES assigns the
                    ' same column without trimming.
                    cRelojes.Numero = Trim(r.Item("rel_numero"))
                End If
                If Not IsDBNull(r.Item("rel_estacion")) Then
                    cRelojes.Estacion = r.Item("rel_estacion")
                Else
                    ' -1 stands for "no station" when the column is null.
                    cRelojes.Estacion = -1
                End If
                If Not IsDBNull(r.Item("rel_estado")) Then
                    cRelojes.Estado = r.Item("rel_estado")
                Else
                    ' A null state becomes an empty string rather than staying unset.
                    cRelojes.Estado = ""
                End If
                cRelojes.EsLector = r.Item("rel_eslector")
                cRelojes.ControlAsistencia = r.Item("rel_controlasistencia")
                cRelojes.tipoAcceso = r.Item("rel_tipoAcceso")
                cRelojes.tiempoApertura = r.Item("rel_tiempoApertura")
                cRelojes.modoTarjeta = r.Item("rel_modoTarjeta")
                If Not IsDBNull(r.Item("rel_numeroSerie")) Then
                    cRelojes.numeroSerie = r.Item("rel_numeroSerie")
                Else
                    cRelojes.numeroSerie = ""
                End If
            End While
            r.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error en funcion Buscar Registrador", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            If r IsNot Nothing Then r.Close()
        End Try
        Return cRelojes
    End Function
    ''' <summary>
    ''' Buscar un registrador para devolver un objteto completo.
    ''' </summary>
    ''' <param name="DES">Descripcion del registrador</param>
    ''' <param name="cnx">Conexion</param>
    ''' <returns>Registrador</returns>
    Function fBuscarRegistradorPorDES(ByVal DES As String, ByVal cnx As System.Data.OleDb.OleDbConnection) As cRegistrador
        Dim cRegistrador As New cRegistrador
        Dim oCmd As New System.Data.OleDb.OleDbCommand
        Dim r As System.Data.OleDb.OleDbDataReader
        oCmd.Connection = cnx
        ' OleDb binds ? parameters by position, so the "@des" name is ignored. Wrapping the text
        ' in % matches it anywhere in the description. Rows come in descending idreloj order and
        ' each one overwrites the object, so the match with the lowest idreloj is returned: a
        ' search that matches IDs 7 and 3 yields ID 3.
        oCmd.CommandText = "select * from registradores where rel_descripcion like ? order by idreloj desc"
        oCmd.Parameters.AddWithValue("@des", "%" & DES & "%")

        Try
            If cnx.State = ConnectionState.Closed Then cnx.Open()
            r = oCmd.ExecuteReader
            While r.Read
                ' Unlike fBuscarRegistrador, IDRegistrador comes from the row rather than the
                ' argument.
                cRegistrador.Descripcion = r.Item("rel_descripcion")
                cRegistrador.IDRegistrador = r.Item("idreloj")
                If Not IsDBNull(r.Item("rel_archivo")) Then cRegistrador.Archivo = r.Item("rel_archivo")
                If Not IsDBNull(r.Item("rel_modelo")) Then cRegistrador.Modelo = r.Item("rel_modelo")
                cRegistrador.Clave = r.Item("rel_clave")
                If Not IsDBNull(r.Item("rel_serie")) Then cRegistrador.serie = r.Item("rel_serie")
                If Not IsDBNull(r.Item("rel_velocidad")) Then cRegistrador.Velocidad = r.Item("rel_velocidad")
                If Not IsDBNull(r.Item("rel_ip")) Then cRegistrador.IP = r.Item("rel_ip")
                If Not IsDBNull(r.Item("rel_tcp")) Then cRegistrador.TCP = r.Item("rel_tcp")
                If Not IsDBNull(r.Item("rel_tipo_comunicacion")) Then cRegistrador.TipoComunicacion = r.Item("rel_tipo_comunicacion")
                cRegistrador.Activo = r.Item("rel_activo")
                If Not IsDBNull(r.Item("rel_numero")) Then
                    cRegistrador.Numero = r.Item("rel_numero")
                End If
                If Not IsDBNull(r.Item("rel_estacion")) Then
                    cRegistrador.Estacion = r.Item("rel_estacion")
                Else
                    cRegistrador.Estacion = -1
                End If
                ' This lookup fills fewer fields than fBuscarRegistrador. Estado, tipoAcceso,
                ' tiempoApertura, modoTarjeta and numeroSerie keep their defaults.
                cRegistrador.EsLector = r.Item("rel_eslector")
                cRegistrador.ControlAsistencia = r.Item("rel_controlasistencia")
            End While
            r.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " " & oCmd.CommandText, "Error en funcion Buscar Registrador por descripcion.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            If r IsNot Nothing Then r.Close()
        End Try
        Return cRegistrador
    End Function
    ''' <summary>
    ''' Buscar si un horario es rotativo. 
    ''' </summary>
    ''' <param name="sHorario">Descripcionn del horario</param>
    ''' <returns>Booleano</returns>
    Function fEsRotativo(ByVal sHorario As String, CNX As OleDb.OleDbConnection) As Boolean
        Dim oCmd As New System.Data.OleDb.OleDbCommand
        Dim r As System.Data.OleDb.OleDbDataReader
        ' The default "2" is not a rotating code, so an unknown schedule or a failed query returns
        ' False.
        Dim iTipo As String = "2"

        oCmd.Connection = CNX
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            oCmd.CommandText = "select hor_tipo from horarios where hor_descripcion = ?"
            ' A Nothing description is sent as an empty string.
            oCmd.Parameters.AddWithValue("@hor", If(sHorario, ""))
            r = oCmd.ExecuteReader

            While r.Read
                ' hor_tipo is stored as text, so a numeric 5 becomes "5" for the comparison below.
                ' If several schedules share the description, the last row read decides.
                iTipo = r.Item("hor_tipo")
            End While

            r.Close()

        Catch e As Exception
            MessageBox.Show(e.Message, "Se ha producido un error ejecutando la funcion: fEsRotativo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

        ' Only type codes 4, 5 and 6 count as rotating.
        If iTipo = "5" Or iTipo = "6" Or iTipo = "4" Then
            fEsRotativo = True
        Else
            fEsRotativo = False
        End If

    End Function
#End Region

#Region "Cargar"
    ''' <summary>
    ''' sSeleccion must return idfichada, fichada_fecha, fichada_hora, fichada_numero,
    ''' fichada_registrador, per_apellido, per_nombre and fichada_estado, because each is read by
    ''' name below.
    ''' </summary>
    Sub pCargarRegistraciones(ByVal sSeleccion As String, ByVal lvRegistraciones As ListView)
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim r As System.Data.OleDb.OleDbDataReader

        lvRegistraciones.Columns.Clear()
        ' A width of 2 keeps the ID column in the item text while leaving it almost invisible.
        lvRegistraciones.Columns.Add("ID", 2, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Fecha", 70, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("Hora", 60, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("IdFichada", 70, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add("No Reloj", 60, HorizontalAlignment.Left)
        lvRegistraciones.Columns.Add(tPER, 230, HorizontalAlignment.Left)
        ' When sPRODUCTO equals pOpcom, the Procesada column is collapsed to width 2 in the same
        ' way.
        If sPRODUCTO = pOpcom Then
            lvRegistraciones.Columns.Add("Procesada", 2, HorizontalAlignment.Left)
        Else
            lvRegistraciones.Columns.Add("Procesada", 140, HorizontalAlignment.Left)
        End If
        lvRegistraciones.View = View.Details

        cmd.CommandText = sSeleccion
        cmd.Connection = oCNX

        ' The Open and ExecuteReader calls sit outside the Try, so their exceptions reach the
        ' caller. The Finally only closes the reader.
        If oCNX.State = ConnectionState.Closed Then oCNX.Open()
        lvRegistraciones.Items.Clear()
        r = cmd.ExecuteReader()
        Try

        Dim item As Integer = 0
        While r.Read
            Dim x As New ListViewItem
            x.Text = r.Item("idfichada")
            ' fichada_fecha is read as text in yyyymmdd form. Characters 7–8, 5–6 and 1–4 are
            ' rearranged into dd/mm/yyyy.
            x.SubItems.Add((Mid(r.Item("fichada_fecha"), 7, 2) & "/" & Mid(r.Item("fichada_fecha"), 5, 2) & "/" & Mid(r.Item("fichada_fecha"), 1, 4)))
            ' The stored hour is an integer that fHoraIntStr turns into display text.
            x.SubItems.Add(fHoraIntStr(CInt(r.Item("fichada_hora"))))
            x.SubItems.Add(r.Item("fichada_numero"))
            x.SubItems.Add(r.Item("fichada_registrador"))
            x.SubItems.Add(r.Item("per_apellido") & "," & r.Item("per_nombre"))
            x.SubItems.Add(r.Item("fichada_estado"))

            ' The item counter starts at 0 and counts added rows, so the shading follows display
            ' order, not the ID.
            If fEsImpar(item) Then
                x.BackColor = Color.LightGray
                x.SubItems(1).BackColor = Color.LightGray
                x.SubItems(2).BackColor = Color.LightGray
                x.SubItems(3).BackColor = Color.LightGray
                x.SubItems(4).BackColor = Color.LightGray
                x.SubItems(5).BackColor = Color.LightGray
                x.SubItems(6).BackColor = Color.LightGray
            End If
            lvRegistraciones.Items.Add(x)
            ' The counter advances only after the row is added, keeping it equal to the row's
            ' index.
            item = item + 1
        End While
        Finally
            r.Close()
        End Try

    End Sub
    ''' <summary>
    ''' sSeleccion must return idestacion and est_descripcion. Unlike pCargarRegistraciones, every
    ''' step here is inside the Try, so errors are shown with the SQL text instead of reaching the
    ''' caller.
    ''' </summary>
    Sub pCargarEstaciones(ByVal sSeleccion As String, ByVal lvEstacionesciones As ListView)
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim r As System.Data.OleDb.OleDbDataReader

        Try
            lvEstacionesciones.Columns.Clear()
            lvEstacionesciones.Columns.Add("ID", 40, HorizontalAlignment.Left)
            lvEstacionesciones.Columns.Add("Descripcion", 250, HorizontalAlignment.Left)

            lvEstacionesciones.View = View.Details

            cmd.CommandText = sSeleccion
            cmd.Connection = oCNX

            ' This routine shares oCNX with pCargarRegistraciones and leaves it open as well.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            lvEstacionesciones.Items.Clear()

            r = cmd.ExecuteReader()

            Dim item As Integer = 0
            While r.Read
                Dim x As New ListViewItem
                x.Text = r.Item("idestacion")
                x.SubItems.Add(r.Item("est_descripcion"))
                If fEsImpar(item) Then
                    x.BackColor = Color.LightGray
                    x.SubItems(1).BackColor = Color.LightGray
                End If
                lvEstacionesciones.Items.Add(x)
                item = item + 1
            End While
            r.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & " cmd: " & sSeleccion, "Rutina Cargar Estaciones", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The reader may already be closed by the normal path, so this Close matters only when
            ' an error interrupted reading.
            If r IsNot Nothing Then r.Close()
        End Try
    End Sub

#End Region
End Module
