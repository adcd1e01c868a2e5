' Loads people and pending clock punches from an OLE DB database into in-memory lists, and
' declares the record types that carry per-person, per-date results and reprocess requests.
' CargarListaPersonas and CargarListaFichadas each build a fresh list on the cProcesamiento
' instance by reading rows through one OleDbDataReader. Both open the passed connection only if it
' is closed and leave it open for the caller. The punch query depends on the shared oSistemaCFG
' and oAsistenciaCFG settings, which must be loaded before it runs. Failures are handled
' differently: a person-load error is shown and swallowed, while a punch-load read error is shown
' and rethrown.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class cProcesamiento
    Public sFechaUltimoProceso As String
    Public sFechaPrimerFichada As String
    Public dFechaProcesamiento As Date
    Public dFechaActual As Date
    ''' <summary>
    ''' Replaced by a new list on every CargarListaPersonas call, so references taken earlier still
    ''' point to the previous contents.
    ''' </summary>
    Public ListaPersonas As List(Of persona)
    ''' <summary>
    ''' Also replaced on every CargarListaFichadas call; rows arrive ordered by fichada_fecha, then
    ''' fichada_hora.
    ''' </summary>
    Public ListaFichadas As List(Of cFichada)

    ''' <summary>
    ''' Reads every qualifying personas row into its own new persona, calling Inicializar first so
    ''' that NULL columns keep whatever Inicializar set; only FechaBaja and HorasFijas get explicit
    ''' fallbacks. Any exception is shown in a message box and not raised, so the caller cannot tell
    ''' a failed load from a short one, and ListaPersonas then holds the rows read before the
    ''' failure.
    ''' </summary>
    Public Sub CargarListaPersonas(ByVal CNX As OleDbConnection)
        Dim CMD As OleDbCommand = New OleDbCommand

        Dim dtr As OleDbDataReader = Nothing
        Dim sNumeracionFecha As String

        ListaPersonas = New List(Of persona)

        ' Rearranges today's dd/MM/yyyy text into yyyyMMdd: Mid from position 7 for 4 characters
        ' gives the year, from 4 for 2 the month, and from 1 for 2 the day. Eight-digit text in
        ' this order sorts the same way as the dates, which the <= comparison below relies on when
        ' per_fecha_alta is stored in the same form.
        sNumeracionFecha = Mid(Format(Now, "dd/MM/yyyy"), 7, 4) & Mid(Format(Now, "dd/MM/yyyy"), 4, 2) & Mid(Format(Now, "dd/MM/yyyy"), 1, 2)
        ListaPersonas.Clear()

        CMD.Connection = CNX
        ' Keeps people whose per_fecha_alta is on or before today and whose per_horario is not 0;
        ' a row with NULL per_horario is dropped as well, since NOT (NULL = 0) is not true in SQL.
        CMD.CommandText = "select * from personas where per_fecha_alta <= '" & sNumeracionFecha & "' and not per_horario = 0"


        Try
            ' Opens the connection only when it is closed; it is never closed here, so the caller
            ' owns its lifetime.
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If
            dtr = CMD.ExecuteReader
            Do While dtr.Read


                ' Lets the form process pending messages between rows so a long read does not
                ' freeze the window; any event handler run here sees ListaPersonas half filled.
                Application.DoEvents()
                Dim oPer As persona = New persona
                oPer.Inicializar()
                '+ La lectura de las personas se hace por aquí y no por procedimientos como se hacia en CronosXXI
                '+ porque esta clase se usa para procesar tarjetas en red federal y por lo tanto debe tomar las personas
                '+ de su respectiva base de datos, teniendo en cuenta que no va a estar conectado con el CronosXXI ver
                '+ nota en archivo CHANGELOG.TXT de la consola.

                If Not IsDBNull(dtr.Item("per_agrupacion1")) Then oPer.Agrupacion1 = CLng(dtr.Item("per_agrupacion1"))
                ' Only the three agrupacion columns go through CLng; the rest are assigned as
                ' Object and converted at run time to each property's type, so a value that cannot
                ' convert raises and ends the load in the Catch below.
                If Not IsDBNull(dtr.Item("per_agrupacion2")) Then oPer.Agrupacion2 = CLng(dtr.Item("per_agrupacion2"))
                If Not IsDBNull(dtr.Item("per_agrupacion3")) Then oPer.Agrupacion3 = CLng(dtr.Item("per_agrupacion3"))
                If Not IsDBNull(dtr.Item("per_apellido")) Then oPer.Apellido = dtr.Item("per_apellido")
                If Not IsDBNull(dtr.Item("per_categoria")) Then oPer.Categoria = dtr.Item("per_categoria")
                If Not IsDBNull(dtr.Item("per_extras")) Then oPer.Extras = dtr.Item("per_extras")
                If Not IsDBNull(dtr.Item("per_fecha_alta")) Then oPer.FechaAlta = dtr.Item("per_fecha_alta")
                If Not IsDBNull(dtr.Item("per_horario")) Then oPer.Horario = dtr.Item("per_horario")
                If Not IsDBNull(dtr.Item("per_numero")) Then oPer.IDEnroll = dtr.Item("per_numero")
                If Not IsDBNull(dtr.Item("idpersona")) Then oPer.IDPersona = dtr.Item("idpersona")
                If Not IsDBNull(dtr.Item("per_legajo")) Then oPer.Legajo = dtr.Item("per_legajo")
                If Not IsDBNull(dtr.Item("per_nombre")) Then oPer.Nombre = dtr.Item("per_nombre")
                If Not IsDBNull(dtr.Item("per_nombre_corto")) Then oPer.NombreCorto = dtr.Item("per_nombre_corto")
                If Not IsDBNull(dtr.Item("per_primera_ultima")) Then oPer.PrimeraUltima = dtr.Item("per_primera_ultima")
                If Not IsDBNull(dtr.Item("per_tarjeta")) Then oPer.Tarjeta = dtr.Item("per_tarjeta")
                If Not IsDBNull(dtr.Item("per_inicio_rotacion")) Then oPer.InicioRotacion = dtr.Item("per_inicio_rotacion")
                If Not IsDBNull(dtr.Item("per_sabado_ingles")) Then oPer.SabadoIngles = dtr.Item("per_sabado_ingles")
                ' A NULL per_fecha_baja becomes an empty string rather than the Inicializar
                ' default.
                If Not IsDBNull(dtr.Item("per_fecha_baja")) Then
                    oPer.FechaBaja = dtr.Item("per_fecha_baja")
                Else
                    oPer.FechaBaja = ""
                End If
                ' A NULL per_horasfijas becomes 0.
                If Not IsDBNull(dtr.Item("per_horasfijas")) Then
                    oPer.HorasFijas = dtr.Item("per_horasfijas")
                Else
                    oPer.HorasFijas = 0
                End If
                ListaPersonas.Add(oPer)


            Loop
            ' Closing here frees the reader on the normal path; the Finally closes it only when an
            ' exception left it open.
            dtr.Close()
        Catch ex As Exception
            MessageBox.Show("Error metodo CargarListaPersona de la clase Procesamiento = " & ex.Message)
        Finally
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then dtr.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Fills ListaFichadas with every fichadas row whose fichada_estado is 'N', whose
    ''' fichada_idpersona is above 0 and whose fichada_idReloj is flagged in registradores,
    ''' optionally limited to a fixed set of event codes. A read error is shown and then rethrown,
    ''' so unlike CargarListaPersonas the caller must handle it.
    ''' </summary>
    Public Sub CargarListaFichadas(ByVal CNX As OleDbConnection)
        Dim CMD As OleDbCommand = New OleDbCommand
        ListaFichadas = New List(Of cFichada)

        ListaFichadas.Clear()
        Dim dtr As OleDbDataReader = Nothing
        Dim sSQL As String
        Dim sFiltroE As String
        Dim sEventos As String

        ' The flag literal depends on the back end: SQL Server gets the quoted 'true', which it
        ' converts when comparing against a bit column, and every other back end gets the bare
        ' keyword true. Any tipoBD other than the exact text SQL-Server takes the second form.
        If oSistemaCFG.tipoBD = "SQL-Server" Then
            sEventos = "'true'"
        Else
            sEventos = "true"
        End If

        ' With CualquierEventoZK set, every event code passes; otherwise only the five listed
        ' fichada_evento values are kept, compared as text.
        If oAsistenciaCFG.CualquierEventoZK Then
            sFiltroE = ""
        Else
            sFiltroE = " AND fichada_evento in ('0','1','11','21','20')"
        End If

        ' With the event filter on and a non-SQL-Server back end, the WHERE reads fichada_estado =
        ' 'N' AND fichada_idpersona > 0 AND fichada_evento in (...) AND fichada_idReloj in (SELECT
        ' idreloj FROM registradores WHERE rel_controlasistencia = true). Ascending date, then
        ' time, order is what makes ListaFichadas chronological.
        sSQL = "SELECT * FROM fichadas " &
                 " WHERE fichada_estado = 'N'" &
                 " AND fichada_idpersona > 0 " & sFiltroE &
                 " AND fichada_idReloj in (SELECT idreloj FROM registradores " &
                 " WHERE rel_controlasistencia = " & sEventos & ")" &
                 " ORDER BY fichada_fecha asc, fichada_hora asc"

        Try
            CMD.Connection = CNX
            If CNX.State = ConnectionState.Closed Then
                CNX.Open()
            End If
        Catch ex As Exception
            ' An open failure is only shown, not raised, so control still reaches ExecuteReader
            ' below, whose failure is then shown and rethrown.
            MessageBox.Show("Errpr al abrir conexion: " & ex.Message, "Rutina CargarListaFichadas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        Try
            CMD.CommandText = sSQL
            dtr = CMD.ExecuteReader
            Do While dtr.Read
                Application.DoEvents()
                Dim oFich As New cFichada
                ' No DBNull checks are made here. A NULL in any column raises inside the loop,
                ' which ends the load; the error is shown and raised to the caller.
                oFich.id = dtr.Item("idfichada")
                oFich.Estado = dtr.Item("fichada_estado")
                oFich.Evento = dtr.Item("fichada_evento")
                oFich.Fecha = dtr.Item("fichada_fecha")
                oFich.Hora = dtr.Item("fichada_hora")
                oFich.id = dtr.Item("idfichada")
                oFich.Numero = dtr.Item("fichada_numero")
                oFich.Registrador = dtr.Item("fichada_registrador")
                oFich.idPersona = dtr.Item("fichada_idpersona")
                oFich.idReloj = dtr.Item("fichada_idreloj")
                ListaFichadas.Add(oFich)
            Loop
            dtr.Close()
        Catch ex As Exception
            ' The message includes the full SQL text, which shows which filters were applied.
            MessageBox.Show("Error: " & ex.Message & " CMD: " & CMD.CommandText, "Rutina CargarListaFichadas de la clase cProceso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rethrows the original exception with its stack intact; ListaFichadas keeps the rows
            ' read before the error.
            Throw
        Finally
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then dtr.Close()
        End Try

    End Sub
End Class
''' <summary>
''' Holds two integer totals, both 0 when created, with no behavior of its own.
''' </summary>
Public Class cSabadoIngles
    Public iTotal As Integer
    Public iTotalNocturno As Integer
End Class
''' <summary>
''' One result record tied to an idPersona and a Fecha, holding schedule settings, its punches in
''' Fichadas, and many counters; call Inicializar before filling it.
''' </summary>
Public Class cResultado
    Public Cambio As Boolean
    Public CambioFichadas As Boolean
    Public CambioHorario As Boolean
    Public CambioJustificaciones As Boolean
    Public CambioOtros As Boolean
    Public ErrorFichada As Boolean
    Public ID As Long
    Public Fecha As String
    Public idPersona As Long
    Public AutorizacionExtras As String
    Public idHorario As Long
    Public TipoHorario As String
    Public Calculo As String
    Public tolE1 As Integer
    Public tolS1 As Integer
    Public tolE2 As Integer
    Public tolS2 As Integer
    Public PausaPagaExtras As String
    Public PausaDescontar As String
    Public CambioDia As Integer
    Public E1 As Integer
    Public E2 As Integer
    Public S1 As Integer
    Public S2 As Integer
    Public ExE As Integer
    Public ExS As Integer
    Public PauE As Integer
    Public PauS As Integer
    Public PauT As Integer
    Public Ext1 As Long
    Public Ext2 As Long
    Public Ext3 As Long
    Public Cantidad1 As Integer
    Public Cantidad2 As Integer
    Public Cantidad3 As Integer
    Public Concepto1 As Long
    Public Concepto2 As Long
    Public Concepto3 As Long
    Public EntradaTope As Integer
    Public EntradaMinima As Integer
    Public idFeriado As Long
    Public FeriadoExtras As String
    Public FeriadoNormales As String
    Public AnorE1 As String
    Public AnorE2 As String
    Public AnorS1 As String
    Public AnorS2 As String
    Public justificacion1 As Long
    Public justificacion2 As Long
    Public justificacion3 As Long
    Public justificacion4 As Long
    Public Fichadas As List(Of cFichada)
    Public Entrada1 As Integer
    Public Salida1 As Integer
    Public Entrada2 As Integer
    Public Salida2 As Integer
    Public Observacion As String
    Public PrimeraUltima As String
    Public SabadoIngles As String
    Public AuditoriaAntes As String
    Public AuditoriaDespues As String
    Public FeriadoCruzaDia As String
    Public FeriadoManana As String
    Public HorasFijas As Integer
    Public hPausa As Integer
    Public hPausaSabadoIngles As Integer
    Public hPausaNocturnas As Integer
    Public hPausaExceso As Integer
    Public vPausaExceso As Integer
    Public vPausaFueraHora As Integer
    Public hAnormalidad1 As Integer
    Public hAnormalidad2 As Integer
    Public hAnormalidad3 As Integer
    Public hAnormalidad4 As Integer
    Public hTarde As Integer
    Public vTarde As Integer
    Public hAnticipado As Integer
    Public vAnticipado As Integer
    Public hAusente As Integer
    Public dAusente As Integer
    Public hNormales As Integer
    Public dTrabajados As Integer
    Public hExtrasAntes As Integer
    Public hExtrasIntermedias As Integer
    Public hExtrasPosteriores As Integer
    Public hPosibles As Integer
    Public hReales As Integer
    Public hConcepto1 As Integer
    Public hConcepto2 As Integer
    Public hConcepto3 As Integer
    Public hExtrasId3 As Integer
    Public hExtrasId4 As Integer
    Public hExtrasId5 As Integer
    Public hFeriado As Integer
    Public hFeriadoNocturnas As Integer
    Public dFeriados As Integer
    Public hNocturnas As Integer
    Public hNocturnasNormales As Integer
    Public hNocturnasExtrasAntes As Integer
    Public hNocturnasExtrasIntermedias As Integer
    Public hNocturnasExtrasPosteriores As Integer
    Public hNocturnasExtrasId3 As Integer
    Public hNocturnasExtrasId4 As Integer
    Public hNocturnasExtrasId5 As Integer
    Public hNocturnasCpto1 As Integer
    Public hNocturnasCpto2 As Integer
    Public hNocturnasCpto3 As Integer
    Public hSabadoIngles As Integer
    Public hSabadoInglesNocturnas As Integer
    Public hDescuento As Integer
    Public cPremio As Integer
    ''' <summary>
    ''' Not created by this class: it must be assigned before Inicializar runs, and Inicializar
    ''' keeps its entries and only zeroes each valor.
    ''' </summary>
    Public lConceptosExpo As List(Of cConceptoExpo)
    ''' <summary>
    ''' Resets the record to its empty state: ids and concepts to -1, time slots, quantities and
    ''' limits to -9999, yes/no text fields to "N", other text to "", counters to 0, and every
    ''' change flag to False. Code that tests for an unset value must compare against these same
    ''' constants. HorasFijas and lConceptosExpo itself are not reassigned, so they keep their
    ''' previous values.
    ''' </summary>
    Public Sub Inicializar()
        ID = -1
        Fecha = ""
        idPersona = -1
        AutorizacionExtras = "N"
        idHorario = -1
        TipoHorario = ""
        Calculo = ""
        tolE1 = 0
        tolS1 = 0
        tolE2 = 0
        tolS2 = 0
        PausaPagaExtras = "N"
        PausaDescontar = "N"
        CambioDia = -9999
        E1 = -9999
        E2 = -9999
        S1 = -9999
        S2 = -9999
        ExE = -9999
        ExS = -9999
        PauE = -9999
        PauS = -9999
        PauT = -9999
        Ext1 = -1
        Ext2 = -1
        Ext3 = -1
        Cantidad1 = -9999
        Cantidad2 = -9999
        Cantidad3 = -9999
        Concepto1 = -1
        Concepto2 = -1
        Concepto3 = -1
        EntradaTope = -9999
        EntradaMinima = -9999
        idFeriado = -1
        FeriadoExtras = "N"
        FeriadoNormales = "N"
        AnorE1 = ""
        AnorE2 = ""
        AnorS1 = ""
        AnorS2 = ""
        justificacion1 = -1
        justificacion2 = -1
        justificacion3 = -1
        justificacion4 = -1
        Entrada1 = -9999
        Salida1 = -9999
        Entrada2 = -9999
        Salida2 = -9999
        SabadoIngles = "N"
        PrimeraUltima = "N"
        hPausa = 0
        hPausaNocturnas = 0
        hPausaSabadoIngles = 0
        hPausaExceso = 0
        vPausaExceso = 0
        vPausaFueraHora = 0
        hNormales = 0
        dTrabajados = 0
        hExtrasAntes = 0
        hExtrasIntermedias = 0
        hExtrasPosteriores = 0
        hPosibles = 0
        hConcepto1 = 0
        hConcepto2 = 0
        hConcepto3 = 0
        hExtrasId3 = 0
        hExtrasId4 = 0
        hExtrasId5 = 0
        hFeriado = 0
        hFeriadoNocturnas = 0
        dFeriados = 0
        hNocturnas = 0
        hNocturnasNormales = 0
        hNocturnasExtrasAntes = 0
        hNocturnasExtrasIntermedias = 0
        hNocturnasExtrasPosteriores = 0
        hNocturnasExtrasId3 = 0
        hNocturnasExtrasId4 = 0
        hNocturnasExtrasId5 = 0
        hNocturnasCpto1 = 0
        hNocturnasCpto2 = 0
        hNocturnasCpto3 = 0
        hSabadoIngles = 0
        hSabadoInglesNocturnas = 0
        hDescuento = 0
        hReales = 0
        hTarde = 0
        hAnticipado = 0
        hAusente = 0
        dAusente = 0
        vTarde = 0
        vAnticipado = 0
        hAnormalidad1 = 0
        hAnormalidad2 = 0
        hAnormalidad3 = 0
        hAnormalidad4 = 0
        cPremio = 0
        Observacion = ""
        Dim i As Integer
        ' Throws NullReferenceException when lConceptosExpo is Nothing, since Count is read first;
        ' an empty list runs the loop zero times.
        For i = 0 To lConceptosExpo.Count - 1
            lConceptosExpo(i).valor = 0
        Next
        ' A new list rather than Clear, so any list obtained from Fichadas before the reset still
        ' holds the old punches.
        Fichadas = New List(Of cFichada)
        FeriadoCruzaDia = "N"
        FeriadoManana = "N"
        AuditoriaAntes = ""
        AuditoriaDespues = ""
        Cambio = False
        CambioFichadas = False
        CambioJustificaciones = False
        CambioHorario = False
        CambioOtros = False
        ErrorFichada = False
    End Sub
End Class
''' <summary>
''' One reprocess request: a Desde to Hasta range, several Boolean options, and the Personas ids as
''' Long values.
''' </summary>
Public Class cReproceso
        Public Desde As Date
        Public Hasta As Date
        Public Horario As Boolean
        Public Justificaciones As Boolean
        Public Fichadas As Boolean
        Public ProcesoOriginal As Boolean
        Public Feriado As Boolean
        Public Personas As List(Of Long)
        ''' <summary>
        ''' Sets both ends of the range to the current time, read twice so Hasta may be a few ticks
        ''' after Desde, clears every option and gives an empty Personas list.
        ''' </summary>
        Public Sub Inicializar()
            Desde = Now
            Hasta = Now
            Horario = False
            Justificaciones = False
            Fichadas = False
            ProcesoOriginal = False
            Feriado = False
            Personas = New List(Of Long)
        End Sub
    End Class
