' Imports attendance punches from a text file into the database and handles the processing panel
' of the main form. pLeerArchivo reads the configured file line by line and parses each line with
' fFormatearFichada. It looks up the person and the reader for each punch, inserts every punch
' that is not a duplicate into both fichadas and transacciones, and logs each line to a backup
' file before deleting the source and writing an audit record. The click handlers disable controls
' around the long-running calls to pLeerArchivo, pProcesar and pReprocesar, then re-enable them.
' Most remaining handlers set oAsistenciaCFG.Cambio, which btnGrabar_Click checks before saving.
Option Explicit On
Imports System.IO
Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing
Imports System.Management


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Archivos"

    ''' <summary>
    ''' Reads oComunicacionCFG.ArchivoLectura using the format code in FormatoArchivoLectura and
    ''' writes through oCNX. If the file is missing, the user may pick another file, and control
    ''' jumps back to jmp_lee_archivo with that path. If the user cancels, nothing is read or
    ''' changed.
    ''' </summary>
    Public Sub pLeerArchivo()
        Dim oStreamWriter As StreamWriter
        Dim oStreamReader As StreamReader
        Dim Linea As String
        Dim sArchivoBK As String
        ' A single cFichada variable is reassigned from the parser's result on every line, so no
        ' values carry over from the previous punch.
        Dim [oF] As New cFichada
        ' One command object serves both inserts for every line; its parameters are cleared before
        ' each statement is built.
        Dim Comando As New OleDbCommand
        Dim cantidadLeida As Integer
        Dim cantidadGrabada As Integer
        Dim cantidadDuplicada As Integer
        Dim cantidadErronea As Integer
        Dim Legajo As String
        Dim oOpenFileDialog1 As New OpenFileDialog()
        Dim Mensaje As String = ""

        ' The "hh" pattern is the 12-hour hour, so a run at 03:10 and one at 15:40 on the same day
        ' both produce the suffix "-03". Because the writer opens this file in append mode, both
        ' runs land in the same backup file.
        sArchivoBK = My.Application.Info.DirectoryPath & "\bk-" & Format(Now, "yyyyMMdd-hh") & ".txt"
        lblComEstado.Visible = True
        lblComInfo.Visible = True
        lblComComienzo.Visible = True
        lblComFin.Visible = True

' Re-entry point used after the user picks a file in the dialog further down.
jmp_lee_archivo:

        If File.Exists(oComunicacionCFG.ArchivoLectura) Then


            oStreamReader = New StreamReader(oComunicacionCFG.ArchivoLectura)
            ' Opened with append = True, so earlier runs that map to the same hourly name are
            ' kept.
            oStreamWriter = New StreamWriter(sArchivoBK, True)

            cantidadLeida = 0
            cantidadGrabada = 0
            cantidadDuplicada = 0
            cantidadErronea = 0

            lblComEstado.Text = "Leyendo esde archivo ... "
            lblComComienzo.Text = "Comienzo: " & Now

            Do While Not oStreamReader.EndOfStream
                ' Pumps pending UI messages so the status labels repaint during long files;
                ' btnLeer_Click disables the launching controls so this cannot start the import
                ' again.
                My.Application.DoEvents()

                Linea = oStreamReader.ReadLine
                cantidadLeida = cantidadLeida + 1

                ' The parser returns a new cFichada; a negative id is the signal for a line it
                ' could not parse.
                [oF] = fFormatearFichada(Linea, oComunicacionCFG.FormatoArchivoLectura)

                lblComInfo.Text = "Fichada: " & [oF].Fecha & " " & [oF].Hora & " " & [oF].Numero & " " & [oF].Registrador & " " & [oF].Evento

                ' Unparsed lines are copied to the backup with the Fecha value the parser
                ' returned, counted as erroneous, and never reach the database.
                If [oF].id < 0 Then
                    oStreamWriter.WriteLine(Linea & " error= " & [oF].Fecha)
                    cantidadErronea = cantidadErronea + 1
                Else
                    Try
                        ' CLng throws when Numero is not numeric, which sends the line to the
                        ' Catch block below instead of inserting it.
                        [oF].idPersona = fBuscarID("select idpersona as id from personas where per_numero = " & CLng([oF].Numero), oCNX)
                        'CAMBIO RARISIMO ME DEJABA EL RELOJ EL 0
                        If oSistemaCFG.tipoBD = "PostgreSQL" Or oSistemaCFG.tipoBD = "SQL-Server" Then
                            ' rel_numero is compared as an integer, so a punch with Registrador
                            ' "01" (CInt gives 1) matches a stored rel_numero of "1" or "001".
                            ' PostgreSQL and SQL Server get CAST syntax; any other database type
                            ' gets the Cint function.
                            [oF].idReloj = fBuscarID("select idreloj as id from registradores where cast (rel_numero as int) = " & CInt([oF].Registrador), oCNX)
                        Else
                            [oF].idReloj = fBuscarID("select idreloj as id from registradores where Cint(rel_numero) = " & CInt([oF].Registrador), oCNX)
                        End If

                        ' When the reader is found, the punch takes the reader number exactly as
                        ' stored, so fichadas rows carry the registered spelling rather than the
                        ' file's.
                        If [oF].idReloj > 0 Then
                            [oF].Registrador = fBuscarDescripcion(" select rel_numero as descripcion from registradores where idreloj = " & [oF].idReloj, oCNX)
                        End If

                        ' Legajo starts as the punch number and is replaced by the person's
                        ' per_legajo when the person was found. If that value is not numeric (for
                        ' example "A12" or empty), it falls back to the punch number, such as
                        ' "123".
                        Legajo = [oF].Numero
                        If [oF].idPersona > 0 Then
                            Legajo = fBuscarDescripcion("select per_legajo as descripcion from personas where idpersona = " & [oF].idPersona, oCNX)
                        End If
                        If Not IsNumeric(Legajo) Then
                            Legajo = [oF].Numero
                        End If

                        Comando.Connection = oCNX
                        ' The lookups above receive oCNX themselves; the connection is reopened
                        ' here if it is closed, because ExecuteNonQuery needs it open.
                        If oCNX.State = ConnectionState.Closed Then
                            oCNX.Open()
                        End If

                        ' Duplicate detection is delegated to fControlFichadaDuplicada. Duplicates
                        ' are logged with a suffix and counted, and nothing is inserted for them.
                        If Not fControlFichadaDuplicada([oF], oCNX) Then
                            ' OleDb binds "?" placeholders by position and ignores the parameter
                            ' names, so the AddWithValue calls must follow the column order
                            ' exactly. New rows start with estado 'N'.
                            Comando.CommandText = "insert into fichadas (fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_evento, fichada_estado, fichada_idpersona,fichada_idreloj) values (?,?,?,?,?,'N',?,?)"
                            Comando.Parameters.Clear()
                            Comando.Parameters.AddWithValue("@fecha", [oF].Fecha)
                            Comando.Parameters.AddWithValue("@hora", [oF].Hora)
                            Comando.Parameters.AddWithValue("@numero", [oF].Numero)
                            Comando.Parameters.AddWithValue("@registrador", [oF].Registrador)
                            Comando.Parameters.AddWithValue("@evento", [oF].Evento)
                            Comando.Parameters.AddWithValue("@idpersona", [oF].idPersona)
                            Comando.Parameters.AddWithValue("@idreloj", [oF].idReloj)
                            Comando.ExecuteNonQuery()

                            ' The line is counted as written and copied to the backup as soon as
                            ' the fichadas row exists, before the transacciones insert runs.
                            cantidadGrabada = cantidadGrabada + 1
                            oStreamWriter.WriteLine(Linea)
                            ' This second insert uses the string forms FechaSTR and HoraSTR and
                            ' the resolved Legajo, and the Evento value fills idES. No transaction
                            ' wraps the two inserts, so if this one throws, the fichadas row
                            ' remains and the line also gets an error entry.
                            Comando.CommandText = "insert into transacciones (fecha, hora, legajo,  idReloj, idES) values (?,?,?,?,?)"
                            Comando.Parameters.Clear()
                            Comando.Parameters.AddWithValue("@fecha", [oF].FechaSTR)
                            Comando.Parameters.AddWithValue("@hora", [oF].HoraSTR)
                            Comando.Parameters.AddWithValue("@legajo", Legajo)
                            Comando.Parameters.AddWithValue("@idreloj", [oF].idReloj)
                            Comando.Parameters.AddWithValue("@evento", [oF].Evento)

                            Comando.ExecuteNonQuery()


                        Else
                            oStreamWriter.WriteLine(Linea & " fichada ducplicada: ")
                            cantidadDuplicada = cantidadDuplicada + 1
                        End If
                    Catch ex As Exception
                        ' A failure is written to the backup and shown in two blocking message
                        ' boxes, the error and then the SQL text. The loop then continues with the
                        ' next line.
                        oStreamWriter.WriteLine(Linea & "Error: " & ex.Message)
                        MessageBox.Show("Error al grabar un registro. Error: " & ex.Message, "Rutina Lecutra de registros desde archivo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        MessageBox.Show(Comando.CommandText)
                    End Try
                End If
            Loop
            ' Both streams are closed before the source is deleted so the file is not held open.
            oStreamWriter.Close()
            oStreamReader.Close()

            ' The source file is deleted whenever the backup exists, whatever the error count.
            ' Every line, including failed and duplicate ones, survives in the backup.
            If My.Computer.FileSystem.FileExists(sArchivoBK) Then
                My.Computer.FileSystem.DeleteFile(oComunicacionCFG.ArchivoLectura)
            End If

            lblComFin.Text = "Fin:       " & Now
            ' The same summary text is shown to the user and stored in the audit record.
            Mensaje = "Registros leidos: " & cantidadLeida & ", grabados: " & cantidadGrabada & ". Duplicados: " & cantidadDuplicada & ". Erroneos: " & cantidadErronea
            MessageBox.Show(Mensaje, "Fin de lectura.", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The audit record's Antes field holds the input file and the format description, and
            ' Despues holds the result counts and the backup path.
            fGrabarAuditoria(New cAuditoria With {.Usuario = oUsuarioLogueado.id, .Fecha = Now, .Funcion = "LeerArchivo",
                 .Antes = "Arch: " & oComunicacionCFG.ArchivoLectura & ", Fmto: " & fTipoMsgFormato(oComunicacionCFG.FormatoArchivoLectura),
                 .Despues = "Res: " & Mensaje & ", Bck: " & sArchivoBK,
                 .Operacion = "Alta"
                }, oCNX, "pLeerArchivo")

        Else
            If MessageBox.Show("No se encuentra el archivo buscado por defecto. Desea buscarlo ud. mismo? ", "Error al leer archivo", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                oOpenFileDialog1.Filter =
                "Archivos de texto (*.txt)|*.txt| Archivos cronos (*.cro)|*.cro| Archivos DAT (*.dat)|*.dat| Todos los archivos (*.*)|*.*"
                ' FilterIndex is 1-based: 2 selects *.cro for format "C", and 3 selects *.dat for
                ' every other format.
                If oComunicacionCFG.FormatoArchivoLectura = "C" Then
                    oOpenFileDialog1.FilterIndex = 2
                Else
                    oOpenFileDialog1.FilterIndex = 3
                End If

                If oOpenFileDialog1.ShowDialog() = DialogResult.OK Then
                    ' The chosen path replaces the configured one, so later runs start from it as
                    ' well.
                    oComunicacionCFG.ArchivoLectura = oOpenFileDialog1.FileName
                    GoTo jmp_lee_archivo
                End If
            End If
        End If

    End Sub

#End Region

    Private Sub ToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)

    End Sub

#Region "Eventos Control Seleccion Rellotjes"

    ''' <summary>
    ''' Marks the communication settings as changed, not the attendance settings.
    ''' </summary>
    Private Sub iiMinutosDuplicado_ValueChanged(sender As Object, e As EventArgs) Handles iiMinutosDuplicado.ValueChanged
        oComunicacionCFG.Cambio = True

    End Sub

#End Region

#Region "Evento NOCTURNAS"


    ''' <summary>
    ''' Unchecking shows the "__:__" mask in both fields and disables them; checking enables them
    ''' and fills default values. Setting the text raises the TextChanged handlers below, which set
    ''' oAsistenciaCFG.Cambio.
    ''' </summary>
    Private Sub chkNocturnas_CheckedChanged(sender As Object, e As EventArgs) Handles chkNocturnas.CheckedChanged
        If chkNocturnas.Checked = False Then
            txtNocturnasDesde.Enabled = False
            txtNocturnasDesde.Text = "__:__"
            txtNocturnasHasta.Text = "__:__"
            txtNocturnasHasta.Enabled = False
        Else
            txtNocturnasDesde.Enabled = True
            txtNocturnasDesde.Text = "22:00"
            txtNocturnasHasta.Text = "06+00"
            txtNocturnasHasta.Enabled = True
        End If
        oAsistenciaCFG.Nocturnas = chkNocturnas.Checked
    End Sub

#End Region

#Region "Grabar Asistencia CFG"

    ''' <summary>
    ''' Saves only when some handler has flagged a change since the last save.
    ''' </summary>
    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click

        If oAsistenciaCFG.Cambio = True Then
            pGrabarAsistenciaCFG(True, True)
        End If
    End Sub

#End Region

    Private Sub btnConceptos_Click(sender As Object, e As EventArgs) Handles btnConceptos.Click
        formConceptos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the processes panel and hides the other six. Users whose PermisoProcesos equals pVIEW
    ''' see the panel disabled. For the "F22 Net" product the automatic-processing group is hidden
    ''' and the title changes.
    ''' </summary>
    Private Sub btnProcesos_Click(sender As Object, e As EventArgs) Handles btnProcesos.Click
        panelSistemaCFG.Visible = False
        panelComunicacionCFG.Visible = False
        panelLogin.Visible = False
        panelAsistenciaCFG.Visible = False
        panelAccesosCFG.Visible = False
        panelProcesos.Visible = True
        panelMonitoreo.Visible = False

        If oUsuarioLogueado.PermisoProcesos = pVIEW Then
            panelProcesos.Enabled = False
        Else
            panelProcesos.Enabled = True
        End If

        If sPRODUCTO = "F22 Net" Then
            grupoProcesarAutomatico.Visible = False
            lblTituloProcesos.Text = "Tareas de procesamiento"
        End If
    End Sub

    ''' <summary>
    ''' The import runs on the UI thread, so the launching controls are disabled for its whole
    ''' duration and re-enabled afterwards.
    ''' </summary>
    Private Sub btnLeer_Click(sender As Object, e As EventArgs) Handles btnLeerArchivo.Click
        btnLeerArchivo.Enabled = False
        grupoOperacionesAsistencia.Enabled = False

        Cursor = Cursors.WaitCursor
        pLeerArchivo()
        Cursor = Cursors.Default


        btnLeerArchivo.Enabled = True
        grupoOperacionesAsistencia.Enabled = True

    End Sub

    ''' <summary>
    ''' Refresh is called explicitly because pProcesar blocks the UI thread, so the labels would not
    ''' repaint otherwise. Exit, configuration and the main menu stay disabled until processing
    ''' returns.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        pbProcesando.Visible = True

        lblInfo.Text = ""
        lblInfo.Visible = True
        lblStart.Visible = True
        lblEnd.Text = ""
        lblEnd.Visible = True

        lblProcesando.Text = "Procesando ..."
        lblProcesando.Refresh()
        lblProcesando.Visible = True
        lblStart.Text = "Comenzo: " & Now
        lblStart.Refresh()
        lblStart.Visible = True
        btnProcesar.Enabled = False
        btnLeerArchivo.Enabled = False
        lblSalir.Enabled = False
        btnSistemaCfg.Enabled = False
        ButtonItem3.Enabled = False
        pInHabilitarMenuPrincipal()

        ' Clocks are read before processing only when LeerRelojAlProcesar is "S", so newly
        ' collected punches are included in the run.
        If oAsistenciaCFG.LeerRelojAlProcesar = "S" Then
            pLeerRelojes(oComunicacionCFG.Estacion)
        End If
        pProcesar()


        pbProcesando.Visible = False
        lblProcesando.Text = "Proceso finalizado"
        lblEnd.Text = "Termino: " & Now
        btnProcesar.Enabled = True
        btnLeerArchivo.Enabled = True
        lblSalir.Enabled = True
        btnSistemaCfg.Enabled = True
        ButtonItem3.Enabled = True

        pHabilitarMenuPrincipal()

    End Sub

    Private Sub btnProcesosGuardar_Click(sender As Object, e As EventArgs) Handles btnProcesosGuardar.Click
        pGrabarAsistenciaCFG(True, True)

    End Sub

    ''' <summary>
    ''' Refuses to start while oAsistenciaCFG.ProcesoEnEjecucion is set. Otherwise it builds a
    ''' cReproceso from the date range and option checkboxes and passes it to pReprocesar.
    ''' </summary>
    Private Sub btnReprocesar_Click(sender As Object, e As EventArgs) Handles btnReprocesar.Click
        Dim [oR] As New cReproceso

        If oAsistenciaCFG.ProcesoEnEjecucion Then
            MessageBox.Show("Hay un proceso en ejecucion. Reintente cuando este termine.", "No se puede reprocesar", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Inicializar runs first so the values assigned below are the last ones written to the
            ' object.
            [oR].Inicializar()
            [oR].Desde = dtiReprocesarDesde.Value
            [oR].Hasta = dtiReprocesarHasta.Value
            [oR].Horario = chkHorarioMMD.Checked
            [oR].Fichadas = chkFichadasMMD.Checked
            [oR].Justificaciones = chkJustificacionesMMD.Checked
            [oR].ProcesoOriginal = chkProcesarCero.Checked
            [oR].Feriado = chkFeriado.Checked
            pbProcesando.Visible = True

            lblInfo.Visible = False
            lblStart.Visible = True
            lblEnd.Text = ""
            lblEnd.Visible = True
            lblProcesando.Visible = True
            lblProcesando.Text = "Reprocesando ..."
            lblStart.Text = "Comenzo: " & Now
            btnProcesar.Enabled = False
            btnLeerArchivo.Enabled = False

            btnLeerArchivo.Enabled = False
            btnProcesar.Enabled = False
            btnReprocesar.Enabled = False

            pReprocesar([oR])

            pbProcesando.Visible = False
            lblProcesando.Text = "Reproceso finalizado"
            lblEnd.Text = "Termino: " & Now
            btnProcesar.Enabled = True
            btnLeerArchivo.Enabled = True

            btnLeerArchivo.Enabled = True
            btnProcesar.Enabled = True

            btnReprocesar.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' "Process original" and the partial options exclude each other. Checking this box clears the
    ''' others and disables the end date. Clearing them does not loop back, because their handlers
    ''' react only when a box becomes checked.
    ''' </summary>
    Private Sub chkProcesarCero_CheckedChanged(sender As Object, e As EventArgs) Handles chkProcesarCero.CheckedChanged
        If chkProcesarCero.Checked = True Then
            chkHorarioMMD.Checked = False
            chkFichadasMMD.Checked = False
            chkJustificacionesMMD.Checked = False
            dtiReprocesarHasta.Enabled = False
            chkFeriado.Checked = False
        Else
            dtiReprocesarHasta.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Checking any partial option clears "process original"; the Justificaciones, Fichadas and
    ''' Feriado handlers below follow the same rule.
    ''' </summary>
    Private Sub chkHorarioMMD_CheckedChanged(sender As Object, e As EventArgs) Handles chkHorarioMMD.CheckedChanged
        If chkHorarioMMD.Checked = True Then
            chkProcesarCero.Checked = False
        End If
    End Sub

    Private Sub chkJustificacionesMMD_CheckedChanged(sender As Object, e As EventArgs) Handles chkJustificacionesMMD.CheckedChanged
        If chkJustificacionesMMD.Checked = True Then
            chkProcesarCero.Checked = False
        End If
    End Sub

    Private Sub chkFichadasMMD_CheckedChanged(sender As Object, e As EventArgs) Handles chkFichadasMMD.CheckedChanged
        If chkFichadasMMD.Checked = True Then
            chkProcesarCero.Checked = False
        End If
    End Sub

    Private Sub chkFeriado_CheckedChanged(sender As Object, e As EventArgs) Handles chkFeriado.CheckedChanged
        If chkFeriado.Checked = True Then
            chkProcesarCero.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' On leaving the field, its text is normalized through fMascaraHora; the Hasta field and the
    ''' overtime limit fields below work the same way.
    ''' </summary>
    Private Sub txtAutomaticoDesde_LostFocus(sender As Object, e As EventArgs) Handles txtAutomaticoDesde.LostFocus
        txtAutomaticoDesde.Text = fMascaraHora(txtAutomaticoDesde.Text)
    End Sub





    Private Sub txtAutomaticoHasta_LostFocus(sender As Object, e As EventArgs) Handles txtAutomaticoHasta.LostFocus
        txtAutomaticoHasta.Text = fMascaraHora(txtAutomaticoHasta.Text)
    End Sub


    Private Sub txtExtrasMaximo_LostFocus(sender As Object, e As EventArgs) Handles txtExtrasMaximo.LostFocus
        txtExtrasMaximo.Text = fMascaraHora(txtExtrasMaximo.Text)
    End Sub

    Private Sub txtExtrasMinimo_LostFocus(sender As Object, e As EventArgs) Handles txtExtrasMinimo.LostFocus
        txtExtrasMinimo.Text = fMascaraHora(txtExtrasMinimo.Text)
    End Sub

    ''' <summary>
    ''' Enabling automatic processing fills a default 08:00 to 18:00 window and selects the start
    ''' field so it can be overwritten at once.
    ''' </summary>
    Private Sub chkProcesoAutomatico_CheckedChanged(sender As Object, e As EventArgs) Handles chkProcesoAutomatico.CheckedChanged
        oAsistenciaCFG.Cambio = True
        If chkProcesoAutomatico.Checked = True Then
            txtAutomaticoDesde.Text = "08:00"
            txtAutomaticoHasta.Text = "18:00"

            txtAutomaticoDesde.Select()
            txtAutomaticoDesde.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Each edit of these settings flags the attendance configuration as unsaved so btnGrabar_Click
    ''' will persist it.
    ''' </summary>
    Private Sub txtAutomaticoDesde_TextChanged(sender As Object, e As EventArgs) Handles txtAutomaticoDesde.TextChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub txtAutomaticoHasta_TextChanged(sender As Object, e As EventArgs) Handles txtAutomaticoHasta.TextChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub cbAutomaticoFrecuenciaTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAutomaticoFrecuenciaTipo.SelectedIndexChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub txtAutomaticoFrecuenciaCantidad_TextChanged(sender As Object, e As EventArgs) Handles txtAutomaticoFrecuenciaCantidad.TextChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub txtBusqueda_TextChanged(sender As Object, e As EventArgs) Handles txtBusqueda.TextChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub cbSabadoInglesConcepto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSabadoInglesConcepto.SelectedIndexChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub txtNocturnasHasta_TextChanged(sender As Object, e As EventArgs) Handles txtNocturnasHasta.TextChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub txtNocturnasDesde_TextChanged(sender As Object, e As EventArgs) Handles txtNocturnasDesde.TextChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    Private Sub txtExtrasMaximo_TextChanged(sender As Object, e As EventArgs) Handles txtExtrasMaximo.TextChanged
        oAsistenciaCFG.Cambio = True

    End Sub

    Private Sub txtExtrasMinimo_TextChanged(sender As Object, e As EventArgs) Handles txtExtrasMinimo.TextChanged
        oAsistenciaCFG.Cambio = True

    End Sub

    ''' <summary>
    ''' Changing the number of legajo digits also sets CambioLegajos, separate from the general
    ''' change flag.
    ''' </summary>
    Private Sub txtDigitosLegajo_TextChanged(sender As Object, e As EventArgs) Handles txtDigitosLegajo.TextChanged
        oAsistenciaCFG.Cambio = True
        oAsistenciaCFG.CambioLegajos = True
    End Sub

    Private Sub txtSabadoInglesInicio_TextChanged(sender As Object, e As EventArgs) Handles txtSabadoInglesInicio.TextChanged
        oAsistenciaCFG.Cambio = True

    End Sub


    ''' <summary>
    ''' Lets the user choose the input file, suggesting regis.cro with the .cro filter. The path
    ''' goes to both the textbox and the communication configuration.
    ''' </summary>
    Private Sub ButtonX1_Click_1(sender As Object, e As EventArgs) Handles ButtonX1.Click
        OpenFileDialog1.Filter =
            "Archivos de texto (*.txt)|*.txt| Archivos cronos (*.cro)|*.cro| Todos los archivos (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 2

        OpenFileDialog1.FileName = "regis.cro"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtArchivo.Text = OpenFileDialog1.FileName
            oComunicacionCFG.ArchivoLectura = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub btnMantenimiento_Click(sender As Object, e As EventArgs) Handles btnMantenimiento.Click
        FormDepurar.ShowDialog()
    End Sub

    ''' <summary>
    ''' Maps the combo's display text to the one-character format code used by the parser; for
    ''' example "PEN-ZK" becomes "P". Matching is exact, so any text not listed leaves the previous
    ''' code unchanged.
    ''' </summary>
    Private Sub cbFormato_TextChanged(sender As Object, e As EventArgs) Handles cbFormato.TextChanged
        If cbFormato.Text = "CRONOS" Then
            oComunicacionCFG.FormatoArchivoLectura = "C"
            Exit Sub
        End If
        If cbFormato.Text = "PEN-ZK" Then
            oComunicacionCFG.FormatoArchivoLectura = "P"
            Exit Sub
        End If
        If cbFormato.Text = "PEN CRONOS FC" Then
            oComunicacionCFG.FormatoArchivoLectura = "R"
            Exit Sub
        End If
        If cbFormato.Text = "PEN CRONOS FP" Then
            oComunicacionCFG.FormatoArchivoLectura = "F"
            Exit Sub
        End If
        If cbFormato.Text = "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee" Then
            oComunicacionCFG.FormatoArchivoLectura = "8"
            Exit Sub
        End If
        If cbFormato.Text = "REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee" Then
            oComunicacionCFG.FormatoArchivoLectura = "A"
            Exit Sub
        End If
        If cbFormato.Text = "REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr" Then
            oComunicacionCFG.FormatoArchivoLectura = "N"
            Exit Sub
        End If
        If cbFormato.Text = "REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e" Then
            oComunicacionCFG.FormatoArchivoLectura = "4"
            Exit Sub
        End If
        If cbFormato.Text = "CRONOS con eventos 20, 21 y 99" Then
            oComunicacionCFG.FormatoArchivoLectura = "I"
            Exit Sub
        End If
        If cbFormato.Text = "Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll" Then
            oComunicacionCFG.FormatoArchivoLectura = "O"
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Copies the discriminate flag straight into the configuration and marks it unsaved.
    ''' </summary>
    Private Sub chkNocturnasDiscriminar_CheckedChanged(sender As Object, e As EventArgs) Handles chkNocturnasDiscriminar.CheckedChanged
        oAsistenciaCFG.NocturnasDiscriminar = chkNocturnasDiscriminar.Checked
        oAsistenciaCFG.Cambio = True

    End Sub

    Private Sub chkLeerReloj_CheckedChanged(sender As Object, e As EventArgs) Handles chkLeerReloj.CheckedChanged
        oAsistenciaCFG.Cambio = True
    End Sub

    ''' <summary>
    ''' Opens the stations dialog modally; this form waits until it closes.
    ''' </summary>
    Private Sub btnComunicacionEstaciones_Click(sender As Object, e As EventArgs) Handles btnComunicacionEstaciones.Click
        FormEstaciones.ShowDialog()
    End Sub



End Class
