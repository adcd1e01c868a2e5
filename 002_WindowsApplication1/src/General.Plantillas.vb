' Reads and writes report settings through OleDb commands: it counts people, saves a report
' template from a cFiltroReporte, lists scheduled sends in a ListView and inserts a send from a
' cEnvioReporte. fGrabarPlantilla and fAltaEnvios first query the table by template name or
' description, and that result decides between insert and update or an early return, so the lookup
' must run before the write. Values reach the SQL in two ways: positional ? parameters added with
' pAgregarParametro, whose order must match the placeholders, and values concatenated straight
' into the statement text. fTotalPersonas and fGrabarPlantilla use the connection passed in,
' pCargarEnvios and fAltaEnvios use the module-level oCNX, and each opens its connection when it
' is closed and leaves it open.
Imports ADODB

Imports System.Data.OleDb
Imports System.Management

Partial Module General
#Region "Propiedades"

#End Region
    ''' <summary>
    ''' Returns the row count of personas, or 0 when opening, querying or reading fails, because the
    ''' result starts at 0 and the Catch swallows the exception without reporting it.
    ''' </summary>
    Public Function fTotalPersonas(ByVal CNX As OleDbConnection) As Integer
        Dim oCmd As New OleDbCommand
        Dim oDR As OleDbDataReader

        fTotalPersonas = 0

        Try
            oCmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            oCmd.CommandText = "select count (*) as CANTIDAD from personas"

            oDR = oCmd.ExecuteReader

            ' COUNT(*) yields a single row, so the loop assigns once; the lookup by "cantidad"
            ' still finds the CANTIDAD alias because OleDbDataReader falls back to a
            ' case-insensitive name match.
            Do While oDR.Read
                fTotalPersonas = oDR.Item("cantidad")
            Loop
            oDR.Close()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Adds the 19 filter values that fill the ? placeholders of the INSERT and UPDATE in
    ''' fGrabarPlantilla. OleDb binds parameters by position, not by name, so this order must follow
    ''' the placeholder order in those statements; adding, removing or moving a parameterized column
    ''' means changing both places. Persona, Visitado, Registrador, Justificacion and the S/N flags
    ''' are absent because they are written into the SQL text itself.
    ''' </summary>
    Private Sub pAgregarParametrosPlantilla(ByVal pCmd As OleDbCommand, ByVal pfiltro As cFiltroReporte)
        pAgregarParametro(pCmd, pfiltro.plantilla)
        pAgregarParametro(pCmd, pfiltro.TipoReporte)
        pAgregarParametro(pCmd, pfiltro.Nombre)
        pAgregarParametro(pCmd, pfiltro.apellido)
        pAgregarParametro(pCmd, pfiltro.Categoria)
        pAgregarParametro(pCmd, pfiltro.Agrupacion1)
        pAgregarParametro(pCmd, pfiltro.Agrupacion2)
        pAgregarParametro(pCmd, pfiltro.Agrupacion3)
        pAgregarParametro(pCmd, pfiltro.AgrupadoPor)
        pAgregarParametro(pCmd, pfiltro.Orden)
        pAgregarParametro(pCmd, pfiltro.FaltaJustificar)
        pAgregarParametro(pCmd, pfiltro.ArchivoExpo)
        pAgregarParametro(pCmd, pfiltro.FormatoExpo)
        pAgregarParametro(pCmd, pfiltro.TipoExpo)
        pAgregarParametro(pCmd, pfiltro.TipoPersona)
        pAgregarParametro(pCmd, pfiltro.TipoEvento)
        pAgregarParametro(pCmd, pfiltro.EmpresaVisita)
        pAgregarParametro(pCmd, pfiltro.FormatoHoras)
        pAgregarParametro(pCmd, pfiltro.Anormalidad)
    End Sub

    ''' <summary>
    ''' Saves the template named pfiltro.plantilla, updating the reportesPlantillas row with that
    ''' name when one exists and inserting a new row otherwise. Returns False after showing a
    ''' message when the write throws, and True otherwise.
    ''' </summary>
    Public Function fGrabarPlantilla(ByRef pfiltro As cFiltroReporte, ByVal pCNX As OleDbConnection) As Boolean

        Dim oCmd As New OleDbCommand
        Dim recExiste As Boolean = False

        ' Each Boolean option is stored as the text 'S' or 'N'; the default N is kept unless the
        ' matching pfiltro flag is True, so ExpoArchivo = True gives expoArchivo = 'S' in the
        ' statement.
        Dim sTotPar As String = "N"
        Dim sEXPOARC As String = "N"
        Dim sEXPOPant As String = "N"
        Dim sAgruExpo As String = "N"
        Dim sSaltoPag As String = "N"
        Dim sHoja As String = "N"
        Dim sForSimple As String = "N"
        Dim sAsisPro As String = "N"
        Dim sNoc As String = "N"
        Dim sPausas As String = "N"
        Dim sResHorCor As String = "N"
        Dim sResHoInfHelio As String = "N"
        Dim sPerHor As String = "N"
        Dim sPerFic As String = "N"

        If pfiltro.TotalParcial Then sTotPar = "S"
        If pfiltro.ExpoArchivo Then sEXPOARC = "S"
        If pfiltro.ExpoPantalla Then sEXPOPant = "S"
        If pfiltro.AgruparExpo Then sAgruExpo = "S"
        If pfiltro.SaltoPagina Then sSaltoPag = "S"
        If pfiltro.HojaLetter Then sHoja = "S"
        If pfiltro.FormatoSimple Then sForSimple = "S"
        If pfiltro.FormatoAsisPro Then sAsisPro = "S"
        If pfiltro.FichaInfNoc Then sNoc = "S"
        If pfiltro.FichaInfPausas Then sPausas = "S"
        If pfiltro.ResHoInfReducido Then sResHorCor = "S"
        If pfiltro.ResHoInfHelio Then sResHoInfHelio = "S"
        If pfiltro.personasConHorario Then sPerHor = "S"
        If pfiltro.personasConFichadas Then sPerFic = "S"
        If pfiltro.TotalParcial Then sTotPar = "S"

        Try
            ' A failure to open is swallowed here, and oCmd.Connection stays unset; the later
            ' commands then fail inside their own Try blocks and the insert path ends up returning
            ' False.
            If pCNX.State = ConnectionState.Closed Then pCNX.Open()
            oCmd.Connection = pCNX
        Catch ex As Exception

        End Try


        Try
            ' This lookup decides between insert and update. If it throws, recExiste stays False
            ' and the insert path is taken; any matching row, even several with the same name,
            ' sends the save to the update path.
            oCmd.CommandText = "select * from reportesPlantillas where plantilla = ?"
            oCmd.Parameters.Clear()
            pAgregarParametro(oCmd, pfiltro.plantilla)
            Dim reader As OleDbDataReader = oCmd.ExecuteReader
            If reader.HasRows Then
                recExiste = True
            End If
            reader.Close()
        Catch ex As Exception

        End Try

        If recExiste = False Then
            Try
                ' All three branches build the same statement text, so a change to the column list
                ' must be repeated in each. Persona, Visitado, Registrador and Justificacion are
                ' concatenated unquoted, the S/N strings are concatenated inside single quotes,
                ' and only the ? positions come from parameters.
                If oSistemaCFG.tipoBD = bdACC Then
                    oCmd.CommandText = "INSERT INTO reportesplantillas (plantilla, tipoReporte, nombre, apellido, categoria, agrupacion1," &
      " agrupacion2, agrupacion3, Persona, agrupadoPor, orden, totalParcial, faltaJustificar, expoArchivo, expoPantalla, archivoExpo," &
      " formatoExpo, tipoExpo, agruparExpo, saltoPagina, hojaLetter, formatoSimple, formatoAsisPro, tipoPersona, tipoEvento, visitado," &
      " empresaVisita, registrador, formatoHoras, fichainfNoc, fichainfPausas, resHoinfReducido, resHoinfHelio, justificacion, anormalidad," &
      " personasConHorario, personasConFichadas) " &
      "VALUES (" &
      "?,?,?,?,?,?," &
      "?,?," & pfiltro.Persona & ",?,?,'" & sTotPar & "',?,'" & sEXPOARC & "','" & sEXPOPant & "',?," &
      "?,?,'" & sAgruExpo & "','" & sSaltoPag & "','" & sHoja & "','" & sForSimple & "','" & sAsisPro & "',?,?," & pfiltro.Visitado & ",?," &
      "" & pfiltro.Registrador & ",?,'" & sNoc & "','" & sPausas & "','" & sResHorCor & "','" & sResHoInfHelio & "'," & pfiltro.Justificacion & ",?,'" & sPerHor & "','" & sPerFic & "')"

                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    oCmd.CommandText = "INSERT INTO reportesplantillas (plantilla, tipoReporte, nombre, apellido, categoria, agrupacion1," &
      " agrupacion2, agrupacion3, Persona, agrupadoPor, orden, totalParcial, faltaJustificar, expoArchivo, expoPantalla, archivoExpo," &
      " formatoExpo, tipoExpo, agruparExpo, saltoPagina, hojaLetter, formatoSimple, formatoAsisPro, tipoPersona, tipoEvento, visitado," &
      " empresaVisita, registrador, formatoHoras, fichainfNoc, fichainfPausas, resHoinfReducido, resHoinfHelio, justificacion, anormalidad," &
      " personasConHorario, personasConFichadas) " &
      "VALUES (" &
      "?,?,?,?,?,?," &
      "?,?," & pfiltro.Persona & ",?,?,'" & sTotPar & "',?,'" & sEXPOARC & "','" & sEXPOPant & "',?," &
      "?,?,'" & sAgruExpo & "','" & sSaltoPag & "','" & sHoja & "','" & sForSimple & "','" & sAsisPro & "',?,?," & pfiltro.Visitado & ",?," &
      "" & pfiltro.Registrador & ",?,'" & sNoc & "','" & sPausas & "','" & sResHorCor & "','" & sResHoInfHelio & "'," & pfiltro.Justificacion & ",?,'" & sPerHor & "','" & sPerFic & "')"

                Else
                    oCmd.CommandText = "INSERT INTO reportesplantillas (plantilla, tipoReporte, nombre, apellido, categoria, agrupacion1," &
     " agrupacion2, agrupacion3, Persona, agrupadoPor, orden, totalParcial, faltaJustificar, expoArchivo, expoPantalla, archivoExpo," &
     " formatoExpo, tipoExpo, agruparExpo, saltoPagina, hojaLetter, formatoSimple, formatoAsisPro, tipoPersona, tipoEvento, visitado," &
     " empresaVisita, registrador, formatoHoras, fichainfNoc, fichainfPausas, resHoinfReducido, resHoinfHelio, justificacion, anormalidad," &
     " personasConHorario, personasConFichadas) " &
     "VALUES (" &
     "?,?,?,?,?,?," &
     "?,?," & pfiltro.Persona & ",?,?,'" & sTotPar & "',?,'" & sEXPOARC & "','" & sEXPOPant & "',?," &
     "?,?,'" & sAgruExpo & "','" & sSaltoPag & "','" & sHoja & "','" & sForSimple & "','" & sAsisPro & "',?,?," & pfiltro.Visitado & ",?," &
     "" & pfiltro.Registrador & ",?,'" & sNoc & "','" & sPausas & "','" & sResHorCor & "','" & sResHoInfHelio & "'," & pfiltro.Justificacion & ",?,'" & sPerHor & "','" & sPerFic & "')"
                End If

                ' Clear drops the single parameter left from the existence check, so the 19 added
                ' next line up one-to-one with the 19 placeholders of the insert.
                oCmd.Parameters.Clear()
                pAgregarParametrosPlantilla(oCmd, pfiltro)

                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                ' Insert failures are shown with the failing command text and also written through
                ' fEscribirLog to a log file in the application directory before returning False.
                MessageBox.Show("Error al insertar la planitlla. Error: " & ex.Message & " - CMD: " & oCmd.CommandText, "Grabar reporte.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Call fEscribirLog(My.Application.Info.DirectoryPath & "\excepcion-grabarPlantilla.log.", "Error: " & ex.Message & ". CMD: " & oCmd.CommandText)
                Return False
            End Try
        Else
            Try
                If oSistemaCFG.tipoBD = bdACC Then
                    ' As with the insert, every database type gets the same text. SET plantilla =
                    ' ? receives the same pfiltro.plantilla used in the WHERE clause, so the row
                    ' keeps its name, and every row carrying that name is overwritten.
                    oCmd.CommandText = "UPDATE reportesplantillas set 
                                              plantilla = ?,
                                              tipoReporte = ?,
                                              nombre = ?, 
                                              apellido = ?,
                                              categoria = ?,
                                              agrupacion1 = ?,
                                              agrupacion2 = ?,
                                              agrupacion3 = ?,
                                              Persona = " & pfiltro.Persona & ",
                                              agrupadoPor = ?,
                                              orden = ?,
                                              totalParcial = '" & sTotPar & "',
                                              faltaJustificar = ?,
                                              expoArchivo = '" & sEXPOARC & "',
                                              expoPantalla = '" & sEXPOPant & "',
                                              archivoExpo = ?,
                                              formatoExpo = ?,
                                              tipoExpo = ?,
                                              agruparExpo = '" & sAgruExpo & "',
                                              saltoPagina = '" & sSaltoPag & "',
                                              hojaLetter = '" & sHoja & "',
                                              formatoSimple = '" & sForSimple & "',
                                              formatoAsisPro = '" & sAsisPro & "',
                                              tipoPersona = ?,
                                              tipoEvento = ?,
                                              visitado = " & pfiltro.Visitado & ",
                                              empresaVisita = ?,
                                              registrador = " & pfiltro.Registrador & ",
                                              formatoHoras = ?,
                                              fichainfNoc = '" & sNoc & "',
                                              fichainfPausas = '" & sPausas & "',
                                              resHoinfReducido = '" & sResHorCor & "',
                                              resHoinfHelio = '" & sResHoInfHelio & "',
                                              justificacion = " & pfiltro.Justificacion & ",
                                              anormalidad = ?,
                                              personasConHorario = '" & sPerHor & "',
                                              personasConFichadas = '" & sPerFic & "'
                                        WHERE plantilla = ?"

                ElseIf oSistemaCFG.tipoBD = bdPG Then
                    oCmd.CommandText = "UPDATE reportesplantillas set 
                                              plantilla = ?,
                                              tipoReporte = ?,
                                              nombre = ?, 
                                              apellido = ?,
                                              categoria = ?,
                                              agrupacion1 = ?,
                                              agrupacion2 = ?,
                                              agrupacion3 = ?,
                                              Persona = " & pfiltro.Persona & ",
                                              agrupadoPor = ?,
                                              orden = ?,
                                              totalParcial = '" & sTotPar & "',
                                              faltaJustificar = ?,
                                              expoArchivo = '" & sEXPOARC & "',
                                              expoPantalla = '" & sEXPOPant & "',
                                              archivoExpo = ?,
                                              formatoExpo = ?,
                                              tipoExpo = ?,
                                              agruparExpo = '" & sAgruExpo & "',
                                              saltoPagina = '" & sSaltoPag & "',
                                              hojaLetter = '" & sHoja & "',
                                              formatoSimple = '" & sForSimple & "',
                                              formatoAsisPro = '" & sAsisPro & "',
                                              tipoPersona = ?,
                                              tipoEvento = ?,
                                              visitado = " & pfiltro.Visitado & ",
                                              empresaVisita = ?,
                                              registrador = " & pfiltro.Registrador & ",
                                              formatoHoras = ?,
                                              fichainfNoc = '" & sNoc & "',
                                              fichainfPausas = '" & sPausas & "',
                                              resHoinfReducido = '" & sResHorCor & "',
                                              resHoinfHelio = '" & sResHoInfHelio & "',
                                              justificacion = " & pfiltro.Justificacion & ",
                                              anormalidad = ?,
                                              personasConHorario = '" & sPerHor & "',
                                              personasConFichadas = '" & sPerFic & "'
                                        WHERE plantilla = ?"
                Else
                    oCmd.CommandText = "UPDATE reportesplantillas set 
                                              plantilla = ?,
                                              tipoReporte = ?,
                                              nombre = ?, 
                                              apellido = ?,
                                              categoria = ?,
                                              agrupacion1 = ?,
                                              agrupacion2 = ?,
                                              agrupacion3 = ?,
                                              Persona = " & pfiltro.Persona & ",
                                              agrupadoPor = ?,
                                              orden = ?,
                                              totalParcial = '" & sTotPar & "',
                                              faltaJustificar = ?,
                                              expoArchivo = '" & sEXPOARC & "',
                                              expoPantalla = '" & sEXPOPant & "',
                                              archivoExpo = ?,
                                              formatoExpo = ?,
                                              tipoExpo = ?,
                                              agruparExpo = '" & sAgruExpo & "',
                                              saltoPagina = '" & sSaltoPag & "',
                                              hojaLetter = '" & sHoja & "',
                                              formatoSimple = '" & sForSimple & "',
                                              formatoAsisPro = '" & sAsisPro & "',
                                              tipoPersona = ?,
                                              tipoEvento = ?,
                                              visitado = " & pfiltro.Visitado & ",
                                              empresaVisita = ?,
                                              registrador = " & pfiltro.Registrador & ",
                                              formatoHoras = ?,
                                              fichainfNoc = '" & sNoc & "',
                                              fichainfPausas = '" & sPausas & "',
                                              resHoinfReducido = '" & sResHorCor & "',
                                              resHoinfHelio = '" & sResHoInfHelio & "',
                                              justificacion = " & pfiltro.Justificacion & ",
                                              anormalidad = ?,
                                              personasConHorario = '" & sPerHor & "',
                                              personasConFichadas = '" & sPerFic & "'
                                        WHERE plantilla = ?"
                End If
                ' The update needs 20 parameters: the 19 SET placeholders from
                ' pAgregarParametrosPlantilla, then plantilla again for the WHERE clause, which is
                ' the last ? in the text.
                oCmd.Parameters.Clear()
                pAgregarParametrosPlantilla(oCmd, pfiltro)
                pAgregarParametro(oCmd, pfiltro.plantilla)
                oCmd.ExecuteNonQuery()
            Catch ex As Exception
                ' Unlike the insert path, an update failure is only shown in a message box, with
                ' no log entry.
                MessageBox.Show("Error al actualizar la planitlla. Error: " & ex.Message & " - CMD: " & oCmd.CommandText, "Grabar reporte.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try
        End If

        ' Returns True when the insert or update succeeds. Failures are reported through the
        ' message boxes and the log and return False.
        Return True

    End Function

    ''' <summary>
    ''' Runs the caller's complete SQL sSeleccion on oCNX and rebuilds lvEnvios as a two-column
    ''' Details list; the result set must contain idenvio and descripcion columns. On error the
    ''' reader is closed if still open and the message is shown together with the SQL.
    ''' </summary>
    Public Sub pCargarEnvios(ByVal sSeleccion As String, ByVal lvEnvios As System.Windows.Forms.ListView)
        Dim oCMD As New OleDbCommand
        Dim objADORs As OleDbDataReader = Nothing
        Dim ListItem As System.Windows.Forms.ListViewItem

        Try

            ' Columns are cleared and added again on every call, so repeated loads don't stack
            ' duplicate headers.
            lvEnvios.Columns.Clear()
            lvEnvios.Columns.Add("ID", 40, HorizontalAlignment.Left)
            lvEnvios.Columns.Add("Descripcion", 250, HorizontalAlignment.Left)
            lvEnvios.View = View.Details

            oCMD.CommandText = sSeleccion
            oCMD.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            lvEnvios.Items.Clear()

            objADORs = oCMD.ExecuteReader()
            ' i counts loaded rows from 0 and drives the alternating shading: rows where
            ' fEsImpar(i) is True get LightGray on both the item and its description subitem.
            Dim i As Integer = 0
            Do While (objADORs.Read())
                ListItem = New System.Windows.Forms.ListViewItem()
                ' A DBNull idenvio cannot convert to text, so it ends the load in the Catch and
                ' keeps only the rows already added.
                ListItem.Text = objADORs.Item("idenvio")
                ListItem.SubItems.Add(objADORs.Item("descripcion"))
                If fEsImpar(i) Then
                    ListItem.BackColor = Color.LightGray
                    ListItem.SubItems(1).BackColor = Color.LightGray
                End If
                lvEnvios.Items.Add(ListItem)
                i = i + 1
            Loop
            objADORs.Close()
        Catch ex As Exception
            If objADORs IsNot Nothing AndAlso Not objADORs.IsClosed Then objADORs.Close()
            MessageBox.Show(ex.Message & " cmd: " & sSeleccion, "Rutina Cargar Envios", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Inserts a scheduled send into reportesEnvios and returns its idenvio, read back by
    ''' description after the insert; all commands run on the module-level oCNX. A negative result
    ''' comes back when the description already exists and eDES is negative, or as eDESCONOCIDO
    ''' after an OleDbException; exceptions of other types propagate to the caller.
    ''' </summary>
    Public Function fAltaEnvios(ByVal CNX As OleDbConnection, ByVal pEnvioReporte As cEnvioReporte) As Integer
        Dim oCmd As New OleDbCommand
        Dim MiDR As OleDbDataReader
        Dim IdExistente As Integer

        IdExistente = 0
        oCmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

            oCmd.CommandText = "select * from reportesEnvios where descripcion = ?"
            oCmd.Parameters.Clear()
            pAgregarParametro(oCmd, pEnvioReporte.Descripcion)
            MiDR = oCmd.ExecuteReader
            ' Any row with the same description sets IdExistente to eDES; the early return below
            ' fires only when that value is negative, otherwise the insert still goes ahead.
            Do While MiDR.Read
                IdExistente = eDES
            Loop
            MiDR.Close()

            If IdExistente < 0 Then
                fAltaEnvios = IdExistente
                Exit Function
            End If

            ' Access and PostgreSQL get mesAnterior and the weekday fields unquoted, while other
            ' database types get them wrapped in quotes as text. Only descripcion and mail are
            ' parameters, matching the first and last ? in the statement, so they are added in
            ' that order.
            If oSistemaCFG.tipoBD = bdACC Or oSistemaCFG.tipoBD = bdPG Then
                oCmd.CommandText = "insert into reportesEnvios (descripcion, idPlantilla, diaEnvio, mesAnterior,
                                    lunes, martes, miercoles, jueves, viernes, sabado, domingo, diasDesde, 
                                    diasHasta, horaEnvio, mail) " &
                                    " values " &
                                    "(?," & pEnvioReporte.plantilla & "," & pEnvioReporte.diaEnvio1 & "," & pEnvioReporte.mesAnterior & "," & pEnvioReporte.lunes &
                                    "," & pEnvioReporte.martes & "," & pEnvioReporte.miercoles & "," & pEnvioReporte.jueves & "," & pEnvioReporte.viernes & "," & pEnvioReporte.sabado &
                                    "," & pEnvioReporte.domingo & "," & pEnvioReporte.diasDesde & "," & pEnvioReporte.diasHasta & "," & pEnvioReporte.horaEnvio & ",?)"
            Else
                oCmd.CommandText = "insert into reportesEnvios (descripcion, idPlantilla, diaEnvio, mesAnterior,
                                    lunes, martes, miercoles, jueves, viernes, sabado, domingo, diasDesde, 
                                    diasHasta, horaEnvio, mail) " &
                                    " values " &
                                    "(?," & pEnvioReporte.plantilla & "," & pEnvioReporte.diaEnvio1 & ",'" & pEnvioReporte.mesAnterior & "','" & pEnvioReporte.lunes &
                                    "','" & pEnvioReporte.martes & "','" & pEnvioReporte.miercoles & "','" & pEnvioReporte.jueves & "','" & pEnvioReporte.viernes & "','" & pEnvioReporte.sabado &
                                    "','" & pEnvioReporte.domingo & "'," & pEnvioReporte.diasDesde & "," & pEnvioReporte.diasHasta & "," & pEnvioReporte.horaEnvio & ",?)"
            End If

            oCmd.Parameters.Clear()
            pAgregarParametro(oCmd, pEnvioReporte.Descripcion)
            pAgregarParametro(oCmd, pEnvioReporte.email)

            ' ExecuteNonQuery returns the affected row count, not an id; the count only decides
            ' whether the id is looked up next.
            IdExistente = oCmd.ExecuteNonQuery()

            ' A negative count from PostgreSQL is treated as 0 so the id lookup still runs; for
            ' other database types a negative count skips the lookup and is returned as it stands.
            If IdExistente < 0 And oSistemaCFG.tipoBD = bdPG Then
                IdExistente = 0
            End If

            '------- ULTIMA PERSONA ------
            If IdExistente >= 0 Then
                ' The id is found by description, so if several rows share it, the idenvio of the
                ' last row read is the one returned.
                oCmd.CommandText = "select * from reportesEnvios where descripcion =  ?"
                oCmd.Parameters.Clear()
                pAgregarParametro(oCmd, pEnvioReporte.Descripcion)
                MiDR = oCmd.ExecuteReader
                Do While MiDR.Read
                    IdExistente = MiDR.Item("idenvio")
                Loop
            End If
            ' Closes the reader from the id lookup, or closes the earlier existence-check reader
            ' again when the lookup was skipped.
            MiDR.Close()

            fAltaEnvios = IdExistente

        Catch ex As OleDbException
            ' Only OleDbException is caught here; the message and then the failing SQL are shown
            ' in two boxes, and eDESCONOCIDO becomes the result.
            IdExistente = eDESCONOCIDO
            MessageBox.Show("Rutina INSERT reportesEnvio. Detalle: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(oCmd.CommandText)
            fAltaEnvios = IdExistente
        End Try

    End Function

End Module
