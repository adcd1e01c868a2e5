' Loads one stored result record by its id from the resultados table into a new cResultado. It
' then loads that record's clock punches from fichadasresultado, orders them with
' Funciones.fOrdenarFichadas and returns the object. One OleDbCommand is reused for both queries,
' so the first reader has to be closed before the second query runs. The connection is opened only
' when it is closed, and it is never closed here. Errors are shown in a message box instead of
' being thrown, so the caller always gets an object back, possibly only partly filled.
Imports System.Data.OleDb
Partial Module modProsesamiento

    ''' <summary>
    ''' The result is returned even when no row matches ID. In that case the loop body never runs,
    ''' every property keeps what it had before the loop, and R.ID is not assigned by this method.
    ''' </summary>
    Public Function fBuscarResultado(ByVal ID As Long, ByVal cnx As OleDbConnection) As cResultado
        Dim R As New cResultado
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        ' The export-concept list is created before Inicializar runs. No code in this method adds
        ' items to it.
        R.lConceptosExpo = New List(Of cConceptoExpo)
        R.Inicializar()
        ' ID is a Long, so the concatenated text holds only digits and an optional minus sign. For
        ' example, ID 57 gives "select * from resultados where idresultado = 57".
        cmd.CommandText = "select * from resultados where idresultado = " & ID
        cmd.Connection = cnx
        Try
            ' Only a Closed connection is opened; an already open one is reused as is. The
            ' connection stays open when the method returns, so closing it is left to the caller.
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If
            dr = cmd.ExecuteReader
            ' Each row read assigns every mapped property. If several rows shared the id, the last
            ' row's values would be the ones kept.
            While dr.Read
                R.ID = ID
                ' Each nullable column is copied only when it is not DBNull. A null leaves the
                ' property with the value it had before the loop.
                If Not IsDBNull(dr("res_anore1")) Then
                    R.AnorE1 = dr.Item("res_anore1")
                End If
                If Not IsDBNull(dr("res_anore2")) Then
                    R.AnorE2 = dr.Item("res_anore2")
                End If
                If Not IsDBNull(dr("res_anors1")) Then
                    R.AnorS1 = dr.Item("res_anors1")
                End If
                If Not IsDBNull(dr("res_anors2")) Then
                    R.AnorS2 = dr.Item("res_anors2")
                End If
                If Not IsDBNull(dr("res_calculo")) Then
                    R.Calculo = dr.Item("res_calculo")
                End If
                If Not IsDBNull(dr("res_cantidad1")) Then
                    R.Cantidad1 = dr.Item("res_cantidad1")
                End If
                If Not IsDBNull(dr("res_cantidad2")) Then
                    R.Cantidad2 = dr.Item("res_cantidad2")
                End If
                If Not IsDBNull(dr("res_cantidad3")) Then
                    R.Cantidad3 = dr.Item("res_cantidad3")
                End If
                If Not IsDBNull(dr("res_concepto1")) Then
                    R.Concepto1 = dr.Item("res_concepto1")
                End If
                If Not IsDBNull(dr("res_concepto2")) Then
                    R.Concepto2 = dr.Item("res_concepto2")
                End If
                If Not IsDBNull(dr("res_concepto3")) Then
                    R.Concepto3 = dr.Item("res_concepto3")
                End If
                If Not IsDBNull(dr("res_e1")) Then
                    R.E1 = dr.Item("res_e1")
                End If
                If Not IsDBNull(dr("res_e2")) Then
                    R.E2 = dr.Item("res_e2")
                End If
                If Not IsDBNull(dr("res_entrada_tope")) Then
                    R.EntradaTope = dr.Item("res_entrada_tope")
                End If
                If Not IsDBNull(dr("res_cambio_dia")) Then
                    R.CambioDia = dr.Item("res_cambio_dia")
                End If
                If Not IsDBNull(dr("res_exe")) Then
                    R.ExE = dr.Item("res_exe")
                End If
                If Not IsDBNull(dr("res_exs")) Then
                    R.ExS = dr.Item("res_exs")
                End If
                If Not IsDBNull(dr("res_ext1")) Then
                    R.Ext1 = dr.Item("res_ext1")
                End If
                If Not IsDBNull(dr("res_ext2")) Then
                    R.Ext2 = dr.Item("res_ext2")
                End If
                If Not IsDBNull(dr("res_ext3")) Then
                    R.Ext3 = dr.Item("res_ext3")
                End If
                If Not IsDBNull(dr("res_fecha")) Then
                    R.Fecha = dr.Item("res_fecha")
                End If
                If Not IsDBNull(dr("res_idferiado")) Then
                    R.idFeriado = dr.Item("res_idferiado")
                End If
                If Not IsDBNull(dr("res_feriadoextras")) Then
                    R.FeriadoExtras = dr.Item("res_feriadoextras")
                End If
                If Not IsDBNull(dr("res_feriadonormales")) Then
                    R.FeriadoNormales = dr.Item("res_feriadonormales")
                End If
                If Not IsDBNull(dr("res_idpersona")) Then
                    R.idPersona = dr.Item("res_idpersona")
                End If
                If Not IsDBNull(dr("res_paue")) Then
                    R.PauE = dr.Item("res_paue")
                End If
                If Not IsDBNull(dr("res_paus")) Then
                    R.PauS = dr.Item("res_paus")
                End If
                If Not IsDBNull(dr("res_pausa_descontar")) Then
                    R.PausaDescontar = dr.Item("res_pausa_descontar")
                End If
                If Not IsDBNull(dr("res_paut")) Then
                    R.PauT = dr.Item("res_paut")
                End If
                If Not IsDBNull(dr("res_s1")) Then
                    R.S1 = dr.Item("res_s1")
                End If
                If Not IsDBNull(dr("res_s2")) Then
                    R.S2 = dr.Item("res_s2")
                End If
                If Not IsDBNull(dr("res_tipo_horario")) Then
                    R.TipoHorario = dr.Item("res_tipo_horario")
                End If
                If Not IsDBNull(dr("res_tole1")) Then
                    R.tolE1 = dr.Item("res_tole1")
                End If
                If Not IsDBNull(dr("res_tole2")) Then
                    R.tolE2 = dr.Item("res_tole2")
                End If
                If Not IsDBNull(dr("res_tols1")) Then
                    R.tolS1 = dr.Item("res_tols1")
                End If
                If Not IsDBNull(dr("res_tols2")) Then
                    R.tolS2 = dr.Item("res_tols2")
                End If
                If Not IsDBNull(dr("res_justificacion1")) Then
                    R.justificacion1 = dr.Item("res_justificacion1")
                End If
                If Not IsDBNull(dr("res_justificacion2")) Then
                    R.justificacion2 = dr.Item("res_justificacion2")
                End If
                If Not IsDBNull(dr("res_justificacion3")) Then
                    R.justificacion3 = dr.Item("res_justificacion3")
                End If
                If Not IsDBNull(dr("res_justificacion4")) Then
                    R.justificacion4 = dr.Item("res_justificacion4")
                End If
                ' Unlike the columns above, these flag columns get an explicit default when null.
                ' They default to "N", and the observation defaults to empty text.
                If Not IsDBNull(dr("res_autorizacion_extras")) Then
                    R.AutorizacionExtras = dr.Item("res_autorizacion_extras")
                Else
                    R.AutorizacionExtras = "N"
                End If
                If Not IsDBNull(dr("res_observacion")) Then
                    R.Observacion = dr.Item("res_observacion")
                Else
                    R.Observacion = ""
                End If
                If Not IsDBNull(dr("res_idhorario")) Then
                    R.idHorario = dr.Item("res_idhorario")
                End If
                If Not IsDBNull(dr("res_sabado_ingles")) Then
                    R.SabadoIngles = dr.Item("res_sabado_ingles")
                Else
                    R.SabadoIngles = "N"
                End If
                If Not IsDBNull(dr("res_primera_ultima")) Then
                    R.PrimeraUltima = dr.Item("res_primera_ultima")
                Else
                    R.PrimeraUltima = "N"
                End If
                If Not IsDBNull(dr("res_feriado_cruce_dia")) Then
                    R.FeriadoCruzaDia = dr.Item("res_feriado_cruce_dia")
                Else
                    R.FeriadoCruzaDia = "N"
                End If
                If Not IsDBNull(dr("res_feriado_manana")) Then
                    R.FeriadoManana = dr.Item("res_feriado_manana")
                Else
                    R.FeriadoManana = "N"
                End If
                ' res_tipo_horario is read here a second time. This later read sets the final
                ' value, and a null here sets "3" instead of keeping what the earlier read left.
                If Not IsDBNull(dr("res_tipo_horario")) Then
                    R.TipoHorario = dr.Item("res_tipo_horario")
                Else
                    R.TipoHorario = "3"
                End If
                If Not IsDBNull(dr("res_horasfijas")) Then
                    R.HorasFijas = dr.Item("res_horasfijas")
                End If
                If Not IsDBNull(dr("res_entradaminima")) Then
                    R.EntradaMinima = dr.Item("res_entradaminima")
                End If
            End While
            ' The first reader is closed here so the same command can execute again on this
            ' connection.
            dr.Close()
            ' Fichadas is replaced with a new list, so it holds only the punches returned by the
            ' query below.
            R.Fichadas = New List(Of cFichada)
            ' The filter uses R.ID, which the first loop set to ID only when a matching row was
            ' found.
            cmd.CommandText = "select * from fichadasresultado where idresultado = " & R.ID
            dr = cmd.ExecuteReader
            While dr.Read
                ' DoEvents lets the window process pending messages while punch rows are read. As
                ' a result, other UI event handlers can run in the middle of this load.
                Application.DoEvents()
                Dim F As New cFichada
                ' Both punch columns are read without a DBNull check. A null in either raises an
                ' exception that ends in the Catch block, with the list holding only the punches
                ' added so far.
                F.Fecha = dr.Item("fichada_res_fecha")
                F.Hora = dr.Item("fichada_res_hora")
                R.Fichadas.Add(F)
            End While
            dr.Close()
            ' Punches come back in whatever order the database returns them. fOrdenarFichadas's
            ' result replaces the list, so callers see it in that function's order.
            R.Fichadas = Funciones.fOrdenarFichadas(R.Fichadas)
        Catch ex As Exception
            ' A reader left open by the failure is closed here; the connection itself is not
            ' touched.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then
                dr.Close()
            End If
            ' Including the last CommandText in the message shows whether the failure came from
            ' the results query or the punches query.
            MessageBox.Show(ex.Message & ". Ultimo comando: " & cmd.CommandText, "Error en funcion fBuscarResultados.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' R is returned on every path, including after an error, so callers cannot tell a failure
        ' from a successful load by the return value alone.
        Return R
    End Function

End Module
