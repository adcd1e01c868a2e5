' Startup logic for the main form. On load, it can run a license-cleanup mode, sizes the panels,
' creates the LOGS and FOTOS folders and loads the saved settings into the controls. It then
' checks the license expiry and adapts the form to the active product name. For Access it can
' compact the database, and then it opens the shared oCNX connection. After that it loads the
' configuration, combo lists and camera devices. Last, it either starts unattended agent
' monitoring or shows the login panel. If the connection fails, it jumps past all
' database-dependent setup straight to the agent-mode check.
Imports System.IO
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports WindowsApplication1.ClsSbx2000
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Net.Mail
Imports ADODB
Imports Microsoft.Win32
Imports System.Management

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. Many later steps depend on the globals oSistemaCFG and
    ''' oComunicacionCFG, which must be filled by pInicializarAplicacion before they are read.
    ''' </summary>
    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oCmd As New OleDbCommand
        Dim iPos As Integer
        ' Passing "licencias" as the first argument turns this run into a license-cleanup run.
        ' Argument 0 is the executable path, so the length must exceed 1 before index 1 is read.
        If System.Environment.GetCommandLineArgs.Length > 1 Then
            If System.Environment.GetCommandLineArgs(1).ToString = "licencias" Then
                MessageBox.Show("se borraran las licencias comerciales de la aplicacion", "Gestion de licencias", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    ' If the delete throws, for example because access is denied, the message
                    ' shown says no commercial licenses are active.
                    File.Delete(My.Application.Info.DirectoryPath & "\CrystalDecisions.Shared.CrKinf.dll")
                    MessageBox.Show("se han borrado con exito las licencias comerciales de la aplicacion", "Gestion de licencias", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Catch ex As Exception
                    MessageBox.Show("No hay licencias comerciales activas.", "Gestion de licencias", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
                'intento borrar todas las licencias de la aplicacion
                For Each archivo As String In Directory.GetFiles(My.Application.Info.DirectoryPath)
                    ' InStr works on the full path returned by GetFiles, so any file whose path
                    ' contains ".dat" anywhere is deleted, not only files ending in it.
                    iPos = InStr(archivo, ".dat")
                    ' A file that cannot be deleted is skipped silently, so the loop goes on with
                    ' the remaining files.
                    Try
                        If iPos > 0 Then
                            File.Delete(archivo)
                        End If
                    Catch ex As Exception
                    End Try
                Next
                ' Close is requested here, but the statements after it in this handler still
                ' execute.
                Me.Close()
            End If
        End If

        ' The main menu starts disabled so nothing can be used before login or agent mode is set
        ' up.
        pInHabilitarMenuPrincipal()
        ' Every other panel copies panelSistemaCFG's width and height. All panels therefore occupy
        ' the same area, and the height comes from panelSistemaCFG's designer value.
        panelSistemaCFG.Width = 822
        panelComunicacionCFG.Width = panelSistemaCFG.Width
        panelComunicacionCFG.Height = panelSistemaCFG.Height
        panelMonitoreo.Width = panelSistemaCFG.Width
        panelMonitoreo.Height = panelSistemaCFG.Height
        panelLogin.Width = panelSistemaCFG.Width
        panelLogin.Height = panelSistemaCFG.Height
        panelAsistenciaCFG.Height = panelSistemaCFG.Height
        panelAsistenciaCFG.Width = panelSistemaCFG.Width
        panelProcesos.Width = panelSistemaCFG.Width
        panelProcesos.Height = panelSistemaCFG.Height
        panelAccesosCFG.Height = panelSistemaCFG.Height
        panelAccesosCFG.Width = panelSistemaCFG.Width

        ' Failure to create LOGS is ignored, so startup continues even without that folder.
        Try
            If Not Directory.Exists(My.Application.Info.DirectoryPath & "\LOGS") Then
                Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\LOGS")
            End If
        Catch ex As Exception

        End Try

        'creo la carpeta de fotos si no existe
        Try
            If Not Directory.Exists(My.Application.Info.DirectoryPath & "\FOTOS") Then
                Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\FOTOS")
            End If
        Catch ex As Exception

        End Try

        ' Must run before the reads below, because it is what fills oSistemaCFG and
        ' oComunicacionCFG.
        Call pInicializarAplicacion()

        'sistema cfg
        txtDirBaseDatos.Text = oSistemaCFG.DirBaseDatos
        chkMantenerBD.Checked = oSistemaCFG.CompactarBase
        chkWebCam.Checked = oSistemaCFG.WebCam
        ' If tipoBD matches none of the three names, no database radio button is checked.
        If oSistemaCFG.tipoBD = "Access" Then rbAccess.Checked = True
        If oSistemaCFG.tipoBD = "SQL-Server" Then rbMSSQL.Checked = True
        If oSistemaCFG.tipoBD = "PostgreSQL" Then rbPG.Checked = True

        txtServidorBD.Text = oSistemaCFG.servidorBD
        txtUsuarioBD.Text = oSistemaCFG.usuarioBD
        txtClaveBD.Text = oSistemaCFG.claveBD
        txtBD.Text = oSistemaCFG.nombreBD

        chkModoAgente.Checked = oComunicacionCFG.modoAgente
        chkCerrar.Checked = oComunicacionCFG.CerrarAutomatico

        ' License expiry is checked only when fControlLlaveDigital returns True. Otherwise the
        ' product name is forced to the communications-only variant at the Else branch.
        If fControlLlaveDigital() Then
            ' Fecha is compared as text against a yyyyMMdd string. That works as a date comparison
            ' because both are eight-digit, year-first strings. The Fecha > "0" test keeps values
            ' at or below "0" out of every expiry check, so they never count as expired.
            If oRockey.Fecha <= Format(Now(), "yyyyMMdd") And oRockey.Fecha > "0" Then
                If MessageBox.Show("La licencia del programa " & sPRODUCTO & " esta vencida. Se abrira una pantalla para gestionar la renovacion, desea continuar ?", "Plataforma SoldaRex. Control de licencia", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                    FormLicencia.ShowDialog()
                End If
                ' The form closes whether or not the user chose to open the renewal dialog.
                Me.Close()
            Else
                ' Within 15 days of expiry, a passive warning goes in the label. Within 5 days,
                ' the next check also shows a modal box, so both warnings appear.
                If oRockey.Fecha <= Format(Now().AddDays(15), "yyyyMMdd") And oRockey.Fecha > "0" Then
                    ' Mid picks characters 7–8, 5–6 and 1–4 of the yyyyMMdd value, which rebuilds
                    ' it as dd/MM/yyyy for display.
                    lblVencimiento.Text = "La licencia del programa " & sPRODUCTO & " esta proxima a vencer. Vencimiento:  " & Mid(oRockey.Fecha, 7, 2) & "/" & Mid(oRockey.Fecha, 5, 2) & "/" & Mid(oRockey.Fecha, 1, 4) & ". Pongase en contacto con su proveedor."
                End If
                If oRockey.Fecha <= Format(Now().AddDays(5), "yyyyMMdd") And oRockey.Fecha > "0" Then
                    MessageBox.Show("La licencia del programa " & sPRODUCTO & " esta proxima a vencer. Vencimiento: " & Mid(oRockey.Fecha, 7, 2) & "/" & Mid(oRockey.Fecha, 5, 2) & "/" & Mid(oRockey.Fecha, 1, 4) & ". Pongase en contacto con su proveedor.", "Plataforma SoldaRex. Control de licencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Else
            ' With no valid key, the product is fixed to the name handled by the first branch
            ' below.
            sPRODUCTO = "Opcom XXI"
        End If

        ' The database-server label stays visible only for the agent product.
        If sPRODUCTO <> "Agente CCZK" Then
            lblServerBD.Visible = False
        End If

        ' Each branch sets the window caption, shows only that product's logo picture box, chooses
        ' which menu groups are visible or expanded and turns the timers on or off. The agent
        ' product's branch is empty, so that product keeps the designer layout.
        If sPRODUCTO = "Opcom XXI" Then
            Me.Text = "Opcom XXI - Gestion de comunicacion para modelos ZK. Version: " & Application.ProductVersion & "           " & "(CRONOS SAIC.  Web: www.cronos.example. Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = False
            pbAsisWP.Visible = False
            pbF22Net.Visible = False
            pbChekinXXI.Visible = False
            pbOpcomXXI.Visible = True
            pbVisitas.Visible = False
            ebgASIS.Visible = False
            ebgChekinXXI.Visible = False
            ebgASIS.Expanded = False
            ebgCOM.Expanded = True
            ebgSIS.Expanded = True
            ebgPER.Expanded = True
            ' The processing timer and its status labels are off here because this variant does no
            ' attendance processing.
            TimerProceso.Enabled = False
            lblTituloEstadoProceso.Visible = False
            lblProcesando.Visible = False
            lblInfo.Visible = False
            lblStart.Visible = False
            lblEnd.Visible = False

        ElseIf sPRODUCTO = "Agente CCZK" Then
        ElseIf sPRODUCTO = "Asis XXI" Then
            Me.Text = "Asis XXI - Sistema de Tiempo y Asistencia v. " & Application.ProductVersion & "        " & "(CRONOS SAIC. Web: www.cronos.example. Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = True
            pbAsisWP.Visible = False
            pbOpcomXXI.Visible = False
            pbF22Net.Visible = False
            pbChekinXXI.Visible = False
            pbVisitas.Visible = False
            ebgASIS.Visible = True
            ebgASIS.Expanded = True
            ebgPER.Expanded = True
            ebgCOM.Expanded = False
            ebgSIS.Expanded = False
            ebgChekinXXI.Expanded = False
            TimerProceso.Enabled = True
            ' A positive Legajos value from the key replaces the caption with the LITE caption.
            If oRockey.Legajos > 0 Then
                Me.Text = "Asis XXI LITE - Sistema de Tiempo y Asistencia v. " & Application.ProductVersion & "   " & "(CRONOS SAIC. Web: www.cronos.example. Mesa de ayuda: soporte@dalterex.example)"
            End If
        ElseIf sPRODUCTO = "Asis WP" Then
            Me.Text = "Asis WP - Sistema de Tiempo y Asistencia v. " & Application.ProductVersion & "         " & "(CRONOS SAIC.  Web: www.cronos.example.  Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = False
            pbAsisWP.Visible = True
            pbOpcomXXI.Visible = False
            pbChekinXXI.Visible = False
            pbVisitas.Visible = False
            ebgASIS.Visible = True
            pbF22Net.Visible = False
            ebgChekinXXI.Visible = False
            ebgASIS.Expanded = True
            ebgCOM.Expanded = False
            ebgSIS.Expanded = False
        ElseIf sPRODUCTO = "F22 Net" Then
            Me.Text = "F22net - Sistema de Tiempo y Asistencia v. " & Application.ProductVersion & "    " & "(CRONOS SAIC.  Web: www.cronos.example.  Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = False
            pbAsisWP.Visible = False
            pbOpcomXXI.Visible = False
            pbF22Net.Visible = True
            pbChekinXXI.Visible = False
            pbVisitas.Visible = False
            ebgASIS.Visible = True
            ebgChekinXXI.Visible = False
            ' This variant hides the concepts, justifications, categories and news buttons, along
            ' with the justifications check box.
            btnConceptos.Visible = False
            btnJustificacionesAbm.Visible = False
            btnCategorias.Visible = False
            btnNovedades.Visible = False
            ebgASIS.Expanded = True
            ebgCOM.Expanded = False
            ebgSIS.Expanded = False
            ebgPER.Expanded = True
            ebgChekinXXI.Expanded = False
            chkJustificacionesMMD.Visible = False
        ElseIf sPRODUCTO = "Chekin XXI" Then
            Me.Text = "Chekin XXI - Sistema de Control de accesos v. " & Application.ProductVersion & "    " & "(CRONOS SAIC.  Web: www.cronos.example.  Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = False
            pbAsisWP.Visible = False
            pbOpcomXXI.Visible = False
            pbF22Net.Visible = False
            pbChekinXXI.Visible = True
            pbVisitas.Visible = False
            ebgASIS.Visible = False
            ebgChekinXXI.Visible = True
            ebgCOM.Expanded = False
            ebgSIS.Expanded = False
            ebgPER.Expanded = True
            ebgChekinXXI.Expanded = True
            TimerProceso.Enabled = False
            ' The status title is blanked rather than hidden, so the label keeps its place but
            ' shows nothing.
            lblTituloEstadoProceso.Text = ""
        ElseIf sPRODUCTO = "Visitas XXI" Then
            Me.Text = "Visitas XXI - Sistema de gestion de visitas. Version: " & Application.ProductVersion & "           " & "(CRONOS SAIC.  Web: www.cronos.example. Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = False
            pbAsisWP.Visible = False
            pbF22Net.Visible = False
            pbChekinXXI.Visible = False
            pbOpcomXXI.Visible = False
            pbVisitas.Visible = True
            ebgSIS.Expanded = True
            ebgCOM.Visible = False
            ebgPER.Expanded = True
            ' This variant reuses the people and access groups, renaming them for groups and
            ' visits. It hides most access-control and processing buttons, disables the SMTP box
            ' and runs TimerVencimientos instead of TimerProceso.
            ebgPER.Text = "Grupos"
            ebgASIS.Visible = False
            ebgChekinXXI.Visible = True
            ebgChekinXXI.Expanded = True
            ebgChekinXXI.Text = "Gestion de Visitas"
            gbSMTP.Enabled = False
            btnProcesar.Visible = False
            btnLeerArchivo.Visible = False
            btnPersonasGrupos.Text = "ABM Grupos"
            btnPersonasAbm.Visible = False
            btnSincro.Visible = False
            btnAccesosABMAccesos.Visible = False
            btnAccesosABMHorarios.Visible = False
            btnAccesosABMNotificaciones.Visible = False
            btnAccesosABMPerfiles.Visible = False
            btnAccesosCFG.Visible = False
            btnOperaciones.Visible = False
            lblTituloEstadoProceso.Visible = False
            lblProcesando.Visible = False
            lblInfo.Visible = False
            lblStart.Visible = False
            lblEnd.Visible = False
            TimerVencimientos.Enabled = True
            TimerProceso.Enabled = False
        ElseIf sPRODUCTO = "Asis / Chekin XXI" Then
            Me.Text = "SoldaRex - Sistema de Control de Asistencia y Accesos v. " & Application.ProductVersion & "    " & "(CRONOS SAIC.  Web: www.cronos.example.  Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = False
            ' The combined variants show two logos at once, the attendance one and the access one,
            ' through the second picture boxes.
            pbAsisXXI2.Visible = True
            pbAsisWP.Visible = False
            pbOpcomXXI.Visible = False
            pbF22Net.Visible = False
            pbChekinXXI.Visible = True
            pbVisitas.Visible = False
            ebgASIS.Visible = True
            ebgChekinXXI.Visible = True
            ebgCOM.Expanded = False
            ebgSIS.Expanded = False
            ebgPER.Expanded = False
            ebgASIS.Expanded = True
            ebgChekinXXI.Expanded = False
        ElseIf sPRODUCTO = "F22net / Chekin XXI" Then
            Me.Text = "SoldaRex - Sistema de Control de Asistencia y Accesos v. " & Application.ProductVersion & "    " & "(CRONOS SAIC.  Web: www.cronos.example.  Mesa de ayuda: soporte@dalterex.example)"
            pbAsisXXI.Visible = False
            pbAsisXXI2.Visible = False
            pbAsisWP.Visible = False
            pbOpcomXXI.Visible = False
            pbF22Net.Visible = False
            pbF22net2.Visible = True
            pbChekinXXI.Visible = True
            pbVisitas.Visible = False
            ebgASIS.Visible = True
            ebgChekinXXI.Visible = True
            ' Like the single F22 variant, the combined one hides the concepts, justifications,
            ' categories and news buttons.
            btnConceptos.Visible = False
            btnJustificacionesAbm.Visible = False
            btnCategorias.Visible = False
            btnNovedades.Visible = False
            ebgCOM.Expanded = False
            ebgSIS.Expanded = False
            ebgPER.Expanded = False
            ebgASIS.Expanded = True
            ebgChekinXXI.Expanded = False
        End If

        ' Compaction runs only for Access, and only when the user enabled it.
        If oSistemaCFG.CompactarBase And oSistemaCFG.tipoBD = "Access" Then
            ' Tracks whether the original file is gone yet. If the copy itself fails, the original
            ' is untouched and no restore is attempted.
            Dim bOriginalBorrado As Boolean = False
            Try

                ' Overwrite is True, so a backup left from an earlier run is replaced by the
                ' current database.
                File.Copy(oSistemaCFG.DirBaseDatos, My.Application.Info.DirectoryPath & "\basebk.mdb", True)
                File.Delete(oSistemaCFG.DirBaseDatos)
                bOriginalBorrado = True
                Dim jro As New JRO.JetEngine
                ' This compacts from the backup into the original path. Engine Type=5 writes the
                ' Jet 4.0 file format. If it fails after the original was deleted, the backup is
                ' copied back to the original path.
                jro.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\basebk.mdb", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirBaseDatos & ";Jet OLEDB:Engine Type=5")
            Catch ex As Exception
                ' Only a failure after the delete triggers the restore. A failure during the
                ' restore is ignored, so startup continues either way.
                If bOriginalBorrado Then
                    Try
                        File.Copy(My.Application.Info.DirectoryPath & "\basebk.mdb", oSistemaCFG.DirBaseDatos, True)
                    Catch ex2 As Exception
                    End Try
                End If
            End Try
        End If

        Try
            ' oCNX is the connection shared by the rest of the form, and it is recreated on every
            ' load.
            oCNX = New OleDbConnection
            ' The provider string follows tipoBD. If it matches none of the three names, no
            ' connection string is set and Open fails into the same error handler.
            If oSistemaCFG.tipoBD = "Access" Then
                oCNX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oSistemaCFG.DirBaseDatos & ";"
            ElseIf oSistemaCFG.tipoBD = "SQL-Server" Then
                oCNX.ConnectionString = "Provider=SQLOLEDB;Server=" & oSistemaCFG.servidorBD & ";Database=" & oSistemaCFG.nombreBD & ";Uid=" & oSistemaCFG.usuarioBD & ";Pwd=" & oSistemaCFG.claveBD & ";"
            ElseIf oSistemaCFG.tipoBD = "PostgreSQL" Then
                oCNX.ConnectionString = "Provider=PostgreSQL OLE DB Provider;Data Source=" & oSistemaCFG.servidorBD & ";location=" & oSistemaCFG.nombreBD & ";User ID=" & oSistemaCFG.usuarioBD & ";password=" & oSistemaCFG.claveBD & ";"
            End If
            oCNX.Open()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al conectarse a la base de datos. Error: " & ex.Message & ". Por favor verifique los datos de conexion y vuelva a intentar.", "Error de conexion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On a connection failure only the system configuration panel is left visible, so the
            ' user can correct the database settings.
            Call pOcultarPaneles()
            panelSistemaCFG.Visible = True
            ' The jump skips config loading, the combo lists and camera detection, which all need
            ' a working connection.
            GoTo ControlModoAgente
        End Try

        ' The station text is set before its list is loaded at the cbEstaciones fill below. The
        ' saved value shows even if it is not in the table.
        cbEstaciones.Text = oSistemaCFG.Estacion
        ' Loads the remaining stored configuration through the now-open shared connection.
        Call pLeerCFG(oCNX, True, True, True, True, True, True)

        'formatos de la pestaña tratamiento de informacion Opcom
        cbFormato.Items.Clear()
        ' Each list is cleared first, so a repeated load does not duplicate entries. Each item's
        ' text after "=" shows the field layout of that import format.
        cbFormato.Items.Add("CRONOS")
        cbFormato.Items.Add("PEN-ZK")
        cbFormato.Items.Add("PEN CRONOS FC")
        cbFormato.Items.Add("PEN CRONOS FP")
        cbFormato.Items.Add("REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee")
        cbFormato.Items.Add("REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee")
        cbFormato.Items.Add("REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr")
        cbFormato.Items.Add("REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e")
        cbFormato.Items.Add("ZK-2008")
        cbFormato.Items.Add("AdBioTek")
        cbFormato.Items.Add("RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr")
        cbFormato.Items.Add("NUCLEUS = ttttt;dd/mm/aaaa;hh:mm;rrrrr;00")
        cbFormato.Items.Add("CAS  tttttttttttttttt,ddmmaaaa,hh:mm,E,rrr,cks(32)")
        cbFormato.Items.Add("TEMPUS-II = tttt <TAB> nombre <TAB> aaaa-MM-dd hh:mm:ss <TAB> r")
        cbFormato.Items.Add("Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll")

        'formato de la pestaña tratamiento de informacion Asistencia
        cbFormatoSalida.Items.Clear()
        ' Output formats are a separate list from the import formats, though several layouts
        ' appear in both.
        cbFormatoSalida.Items.Add("CRONOS")
        cbFormatoSalida.Items.Add("REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee")
        cbFormatoSalida.Items.Add("REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee")
        cbFormatoSalida.Items.Add("SAP LAN = NNNNNNNNnnnnnnnnAAAAmmDDhhmmAAAAmmDDhhmm00P eeRRR")
        cbFormatoSalida.Items.Add("SAP CC = tttttttttt dd/mm/aaaa hh:mm rrrrr ee")
        cbFormatoSalida.Items.Add("SAP DALBETEC = eeeRRRRddMMaaaaHHmmSSddMMaaaaHHmmSSttttttttLLLLLLLL")
        cbFormatoSalida.Items.Add("SOFTLAND = e;nnnnn;aaaaMMdd;hhMM")
        cbFormatoSalida.Items.Add("RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr")
        cbFormatoSalida.Items.Add("ADESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e")
        cbFormatoSalida.Items.Add("PWA = tttttttt dd-mm-aaaa hh:mm E")
        cbFormatoSalida.Items.Add("REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr")
        cbFormatoSalida.Items.Add("REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e")
        cbFormatoSalida.Items.Add("JPNorton = tttttttttt dd/mm/aaaa hh:mm E   rrr")
        cbFormatoSalida.Items.Add("NUCLEUS = ttttt;dd/mm/aaaa;hh:mm;rrrrr;00")
        cbFormatoSalida.Items.Add("CAS  tttttttttttttttt,ddmmaaaa,hh:mm,E,rrr,cks(32)")
        cbFormatoSalida.Items.Add("Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll")

        ' The default reprocessing range is the last 24 hours, ending now.
        dtiReprocesarDesde.Value = Now.AddDays(-1)
        dtiReprocesarHasta.Value = Now


        cbFrecuenciaTipo.Items.Clear()
        cbFrecuenciaTipo.Items.Add("Minutos")
        cbFrecuenciaTipo.Items.Add("Horas")

        cbAutomaticoFrecuenciaTipo.Items.Clear()
        cbAutomaticoFrecuenciaTipo.Items.Add("Minutos")
        cbAutomaticoFrecuenciaTipo.Items.Add("Horas")

        ' Stations come from the estaciones table in name order, and "Sin Estacion" is always
        ' appended as the last choice.
        Call pCargarCombo("select est_descripcion as descripcion from estaciones order by est_descripcion", cbEstaciones, oCNX)
        cbEstaciones.Items.Add("Sin Estacion")

        '  CALENDARIO TRATAMIENTO
        chkFichadasMMD.Checked = True
        chkJustificacionesMMD.Checked = True
        chkProcesarCero.Checked = False
        chkHorarioMMD.Checked = True
        chkFeriado.Checked = True

        ' Fills the visitor profile choices from accesosPerfiles, ordered by description.
        Call pCargarCombo("select per_descripcion as descripcion from accesosPerfiles order by per_descripcion", cbPerfilVisitas, oCNX)

        ' Lists every DirectShow video input device. The same device names fill both the
        ' scanner-camera and photo-camera combos, in the same order.
        FUENTES = New FilterInfoCollection(FilterCategory.VideoInputDevice)
        If FUENTES.Count > 0 Then
            For i = 0 To FUENTES.Count - 1
                cbCamarasCFG.Items.Add(FUENTES(i).Name.ToString)
                cbCamarasFotoCFG.Items.Add(FUENTES(i).Name.ToString)
            Next
        End If

        '        CONTROL CAMARAS CFG
        cbCamarasCFG.Text = oSistemaCFG.camaraScanner
        cbCamarasFotoCFG.Text = oSistemaCFG.camaraFoto
        'FIN CONTROL DE CAMARAS

ControlModoAgente:
        ' In agent mode login is skipped entirely. The monitoring panel opens with no session and
        ' TimerComunicacion drives the scheduled communication.
        If oComunicacionCFG.modoAgente = True Then
            panelLogin.Visible = False
            lblComEstado.Text = "MODO AGENTE ACTIVO"
            lblInicio.Text = "Inicio: " & oComunicacionCFG.Inicio
            lblFin.Text = "Fin: " & oComunicacionCFG.Fin
            lblFrecuencia.Text = "Frecuencia: " & oComunicacionCFG.FrecuenciaCantidad
            ' FrecuenciaTipo is matched against the tMIN, tHORA and tSEG constants. Any other
            ' value leaves the label with just the number.
            If oComunicacionCFG.FrecuenciaTipo = tMIN Then
                lblFrecuencia.Text += " minutos"
            ElseIf oComunicacionCFG.FrecuenciaTipo = tHORA Then
                lblFrecuencia.Text += " horas"
            ElseIf oComunicacionCFG.FrecuenciaTipo = tSEG Then
                lblFrecuencia.Text += " segundos"
            End If
            ' In automatic mode the start button is disabled and the first run time is computed
            ' here.
            If oComunicacionCFG.Automatico = True Then
                btnIniciar.Enabled = False
                Dim sHora As String
                ' The formatted string is 16 characters long, and Mid from position 12 for 5
                ' characters extracts the HH:mm part. For example, at 14:30 it gives "14:30".
                sHora = Mid(Format(Now, "dd/MM/yyyy HH:mm"), 12, 5)
                ' The check is made on values converted by fHoraStrInt. With Inicio "08:00" and
                ' Fin "18:00", a start at 14:30 falls inside the window, so the first run is set 5
                ' seconds from now as HH:mm:ss. A start at 20:00 falls outside it, so the first
                ' run waits for Inicio, "08:00".
                If fHoraStrInt(sHora) >= fHoraStrInt(oComunicacionCFG.Inicio) And fHoraStrInt(sHora) <= fHoraStrInt(oComunicacionCFG.Fin) Then
                    oComunicacionCFG.HoraEjecucion = Mid(Format(Now.AddSeconds(5), "dd/MM/yyyy HH:mm:ss"), 12, 8)
                Else
                    oComunicacionCFG.HoraEjecucion = oComunicacionCFG.Inicio
                End If
            End If

            ' When Automatico is False, HoraEjecucion is not recalculated here and shows whatever
            ' value it already had.
            lblComProximaEjecucion.Text = "Proxima Ejecucion: " & oComunicacionCFG.HoraEjecucion

            lblUsuario.Text = "No ha iniciado sesion"
            panelMonitoreo.Visible = True
            TimerComunicacion.Enabled = True
        Else
            ' Outside agent mode the login panel is shown and focus goes to the user name box.
            panelLogin.Visible = True
            txtUsuario.Select()
        End If
    End Sub

End Class
