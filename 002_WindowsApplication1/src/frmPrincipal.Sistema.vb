' Holds the main form's system-configuration handlers, which save settings to both a local file
' and the database. The save button checks the form's input, then copies the form's controls into
' the shared oSistemaCFG and oAccesosCFG objects. It then writes info.cfg through fGrabarInfoCFG
' and reopens the shared oCNX connection for the chosen engine. Last, it updates the cfggeneral
' and cfgAccesos tables and records an audit entry. Smaller handlers open dialogs, browse for the
' Access file, close the form, and switch the visible configuration panel.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes info.cfg from oSistemaCFG and oComunicacionCFG. StreamWriter replaces the file
    ''' completely, so every key is written on each save, in the order pInicializarAplicacion reads
    ''' them. Shows the error and returns False when the file can't be written.
    ''' </summary>
    Public Function fGrabarInfoCFG() As Boolean
        Dim f As System.IO.StreamWriter
        Dim ruta As String
        Try
            ruta = My.Application.Info.DirectoryPath + "\info.cfg"
            f = New StreamWriter(ruta)
            f.WriteLine("BaseDatos=" + oSistemaCFG.DirBaseDatos)
            f.WriteLine("Estacion=" + oSistemaCFG.Estacion)
            f.WriteLine("serverCC=" + oSistemaCFG.serverCC)
            f.WriteLine("motorCC=" + oSistemaCFG.motorCC)
            f.WriteLine("passCC=" + oSistemaCFG.passCC)
            f.WriteLine("userCC=" + oSistemaCFG.userCC)
            f.WriteLine("bdCC=" + oSistemaCFG.bdCC)
            f.WriteLine("MantenimientoBD=" + If(oSistemaCFG.CompactarBase, "S", "N"))
            f.WriteLine("Webcam=" + If(oSistemaCFG.WebCam, "S", "N"))
            f.WriteLine("ServidorBD=" + oSistemaCFG.servidorBD)
            f.WriteLine("UsuarioBD=" + oSistemaCFG.usuarioBD)
            f.WriteLine("ClaveBD=" + oSistemaCFG.claveBD)
            f.WriteLine("nombreBD=" + oSistemaCFG.nombreBD)
            f.WriteLine("tipoBD=" + oSistemaCFG.tipoBD)
            ' modoAgente and the SalirApp line below come from oComunicacionCFG rather than
            ' oSistemaCFG, so saving here also records whatever communication settings are
            ' currently loaded. Like the other flags, they are written as S or N.
            If oComunicacionCFG.modoAgente = True Then
                f.WriteLine("modoAgente=S")
            Else
                f.WriteLine("modoAgente=N")
            End If
            f.WriteLine("camaraScanner=" + oSistemaCFG.camaraScanner)
            f.WriteLine("camaraFoto=" + oSistemaCFG.camaraFoto)
            If oComunicacionCFG.CerrarAutomatico = True Then
                f.WriteLine("SalirApp=S")
            Else
                f.WriteLine("SAlirApp=N")
            End If
            f.WriteLine("dirFotos=" + oSistemaCFG.dirFotos)

            f.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error al grabar archivo de configuracion inicial.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Any Exit Sub taken before fGrabarInfoCFG leaves both info.cfg and the database untouched. A
    ''' failure after that point only sets hayError, and later steps still run.
    ''' </summary>
    Private Sub btnGrabarCFGSistema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabarCFGSistema.Click
        Dim COMANDO As New OleDbCommand
        Dim mdgfot As String
        Dim oAuditoria As New cAuditoria
        Dim hayError As Boolean = False

        ' Only the Access engine needs a local file. For SQL-Server and PostgreSQL, the path box
        ' is not checked.
        If rbAccess.Checked = True Then
            If My.Computer.FileSystem.FileExists(txtDirBaseDatos.Text) = False Then
                MessageBox.Show("No existe la base " + txtDirBaseDatos.Text + ". Verifique", "Directorio de base de datos Access", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        If chkSincronizarAtt.Checked = True Then
            If My.Computer.FileSystem.FileExists(txtBDAtt.Text) = False Then
                MessageBox.Show("No existe la base " + txtBDAtt.Text + ". Verifique", "Base de datos Attendance", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Requires the four SMTP fields to be either all empty or all filled. For example, with a
        ' server entered and the port empty, the first group is True (server length > 0) and the
        ' second is True (port length <= 0), so the warning appears. With all four empty, the
        ' first group is False and the check passes.
        If (txtSMTPServidor.Text.Length > 0 Or txtSMTPPuerto.Text.Length > 0 Or txtSMTPUsuario.Text.Length > 0 Or txtSMTPClave.Text.Length > 0) AndAlso (txtSMTPServidor.Text.Length <= 0 Or txtSMTPPuerto.Text.Length <= 0 Or txtSMTPUsuario.Text.Length <= 0 Or txtSMTPClave.Text.Length <= 0) Then
            MessageBox.Show("Datos de SMTP incompletos, o no carga ningun dato o carga todos. Verifique", "Grabacion datos de sistema, carga de SMTP", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSMTPServidor.Select()
            txtSMTPServidor.SelectAll()
            Exit Sub
        End If

        ' The "before" snapshot must be taken here, before the form values overwrite oSistemaCFG
        ' and oAccesosCFG. Otherwise Antes would equal Despues.
        If oSistemaCFG.CambioCFG = True Then
            oAuditoria.Usuario = oUsuarioLogueado.id
            oAuditoria.Fecha = Now
            oAuditoria.Funcion = "CFG General"
            oAuditoria.Antes = "DirBD: " + oSistemaCFG.DirBaseDatos + "; Emp:" + oSistemaCFG.Empresa + "; CUIT:" + oSistemaCFG.CUIT + "; MantBD:" + CStr(oSistemaCFG.CompactarBase) + "; WebC:" + CStr(oSistemaCFG.WebCam) + "; SincATT:" + CStr(oSistemaCFG.SincronizarAtt) + "; DirBDatt:" + oSistemaCFG.DirbaseDatosAtt + "; TipoBD:" + oSistemaCFG.tipoBD + "; SrvBD:" + oSistemaCFG.servidorBD + "; NmbBD:" + oSistemaCFG.nombreBD + "; UsuBD:" + oSistemaCFG.usuarioBD + "; dirFotos:" + oSistemaCFG.dirFotos + "; SrvSMTP:" + oAccesosCFG.SMTPServer + "; PtoSMTP:" + oAccesosCFG.SMTPPuerto + "; sslSMTP:" + CStr(oAccesosCFG.SMTPssl) + "; usuSMTP:" + oAccesosCFG.SMTPUsuario
        End If

        oSistemaCFG.DirBaseDatos = txtDirBaseDatos.Text
        oSistemaCFG.DirbaseDatosAtt = txtBDAtt.Text
        oSistemaCFG.Empresa = txtEmpresa.Text
        oSistemaCFG.CUIT = txtCUIT.Text
        oSistemaCFG.CompactarBase = chkMantenerBD.Checked
        oSistemaCFG.WebCam = chkWebCam.Checked
        oSistemaCFG.SincronizarAtt = chkSincronizarAtt.Checked

        ' tipoBD keeps its previous value if none of the three radio buttons is checked.
        If rbAccess.Checked = True Then
            oSistemaCFG.tipoBD = "Access"
        End If

        If rbMSSQL.Checked = True Then
            oSistemaCFG.tipoBD = "SQL-Server"
        End If

        If rbPG.Checked = True Then
            oSistemaCFG.tipoBD = "PostgreSQL"
        End If

        oSistemaCFG.servidorBD = txtServidorBD.Text
        oSistemaCFG.nombreBD = txtBD.Text
        oSistemaCFG.usuarioBD = txtUsuarioBD.Text
        oSistemaCFG.claveBD = txtClaveBD.Text
        oSistemaCFG.camaraScanner = cbCamarasCFG.Text
        oSistemaCFG.camaraFoto = cbCamarasFotoCFG.Text
        oSistemaCFG.dirFotos = txtFotos.Text

        If chkMantenerBD.Checked = True Then
            oSistemaCFG.CompactarBase = True
        Else
            oSistemaCFG.CompactarBase = False
        End If

        If chkWebCam.Checked = True Then
            oSistemaCFG.WebCam = True
        Else
            oSistemaCFG.WebCam = False
        End If

        If chkSincronizarAtt.Checked = True Then
            oSistemaCFG.SincronizarAtt = True
        Else
            oSistemaCFG.SincronizarAtt = False
        End If

        ' Copies silueta.gif from the application folder into the folder fRuta returns for the
        ' database path. Any failure is ignored, including the destination already existing, since
        ' CopyFile without overwrite throws in that case.
        If oSistemaCFG.tipoBD = "Access" Then
            mdgfot = fRuta(txtDirBaseDatos.Text)
            Try
                My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath + "\silueta.gif", mdgfot + "\silueta.gif")
            Catch ex As Exception

            End Try
        End If

        oAccesosCFG.SMTPServer = txtSMTPServidor.Text
        ' The port is only replaced when text was entered. Given the all-or-none check above, an
        ' empty port means every SMTP field is empty, and the previous port value is kept.
        If txtSMTPPuerto.Text.Length > 0 Then oAccesosCFG.SMTPPuerto = txtSMTPPuerto.Text
        oAccesosCFG.SMTPUsuario = txtSMTPUsuario.Text
        oAccesosCFG.SMTPClave = txtSMTPClave.Text
        oAccesosCFG.SMTPssl = chkSMTPssl.Checked

        If oSistemaCFG.CambioCFG = True Then
            oAuditoria.Despues = "DirBD: " + oSistemaCFG.DirBaseDatos + "; Emp:" + oSistemaCFG.Empresa + "; CUIT:" + oSistemaCFG.CUIT + "; MantBD:" + CStr(oSistemaCFG.CompactarBase) + "; WebC:" + CStr(oSistemaCFG.WebCam) + "; SincATT:" + CStr(oSistemaCFG.SincronizarAtt) + "; DirBDatt:" + oSistemaCFG.DirbaseDatosAtt + "; TipoBD:" + oSistemaCFG.tipoBD + "; SrvBD:" + oSistemaCFG.servidorBD + "; NmbBD:" + oSistemaCFG.nombreBD + "; UsuBD:" + oSistemaCFG.usuarioBD + "; dirFotos:" + oSistemaCFG.dirFotos + "; SrvSMTP:" + oAccesosCFG.SMTPServer + "; PtoSMTP:" + oAccesosCFG.SMTPPuerto + "; sslSMTP:" + CStr(oAccesosCFG.SMTPssl) + "; usuSMTP:" + oAccesosCFG.SMTPUsuario
        End If

        ' The outcome of the file write only affects whether the success message is shown. The
        ' database update still goes ahead.
        If Not fGrabarInfoCFG() Then hayError = True

        Try
            ' OleDbConnection does not allow ConnectionString to change while the connection is
            ' open, so the connection is closed first.
            If oCNX.State = ConnectionState.Open Then oCNX.Close()

            Select Case oSistemaCFG.tipoBD
                Case "Access"
                    oCNX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + oSistemaCFG.DirBaseDatos + ";"
                Case "SQL-Server"
                    oCNX.ConnectionString = "Provider=SQLOLEDB;Server=" + oSistemaCFG.servidorBD + ";Database=" + oSistemaCFG.nombreBD + ";Uid=" + oSistemaCFG.usuarioBD + ";Pwd=" + oSistemaCFG.claveBD + ";"
                Case "PostgreSQL"
                    oCNX.ConnectionString = "Provider=PostgreSQL OLE DB Provider;" + "Data Source=" + oSistemaCFG.servidorBD + ";location=" + oSistemaCFG.nombreBD + ";User ID=" + oSistemaCFG.usuarioBD + ";password=" + oSistemaCFG.claveBD + ";"
                ' An unrecognised tipoBD leaves the previous connection string in place, and Open
                ' then reconnects to the old target.
                Case Else
            End Select

            oCNX.Open()
            COMANDO.Connection = oCNX
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error abriendo conexion de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            hayError = True
            ' Leaving here skips the table updates, the audit record and the CambioCFG reset. A
            ' later save will therefore still produce an audit entry.
            Exit Sub
        End Try

        Try
            COMANDO.Parameters.Clear()
            If oSistemaCFG.tipoBD = "SQL-Server" Then
                COMANDO.CommandText = "update cfggeneral set empresa  = ?, cuit = ?"
            Else
                COMANDO.CommandText = "update cfggeneral set empresa  = ?, cuit = ?"
            End If
            ' OleDb binds "?" placeholders by position, not by name. The AddWithValue calls must
            ' follow the order of the placeholders in CommandText.
            COMANDO.Parameters.AddWithValue("?", oSistemaCFG.Empresa)
            COMANDO.Parameters.AddWithValue("?", oSistemaCFG.CUIT)
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            COMANDO.ExecuteNonQuery()
        Catch ex As OleDbException
            MessageBox.Show("Error: " + ex.Message + ". CMD: " + COMANDO.CommandText, "Error grabando datos en tabla cfgGeneral", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            hayError = True
        End Try

        Try
            COMANDO.Parameters.Clear()
            If oSistemaCFG.tipoBD = "SQL-Server" Then
                ' The SSL flag is inserted into the SQL as CStr of a Boolean ("True"/"False"). For
                ' SQL-Server it is quoted as a string literal; for the other engines it is placed
                ' bare.
                COMANDO.CommandText = "UPDATE cfgAccesos SET acc_smtp_url = ?, acc_smtp_pto = ?, acc_smtp_usu = ?, acc_smtp_ssl = '" + CStr(oAccesosCFG.SMTPssl) + "', acc_smtp_psw = ?"
            Else
                COMANDO.CommandText = "UPDATE cfgAccesos SET acc_smtp_url = ?, acc_smtp_pto = ?, acc_smtp_usu = ?, acc_smtp_ssl = " + CStr(oAccesosCFG.SMTPssl) + ", acc_smtp_psw = ?"
            End If
            COMANDO.Parameters.AddWithValue("?", oAccesosCFG.SMTPServer)
            ' The If(x, "") form substitutes an empty string when SMTPPuerto is Nothing, so the
            ' parameter always receives a value.
            COMANDO.Parameters.AddWithValue("?", If(oAccesosCFG.SMTPPuerto, ""))
            COMANDO.Parameters.AddWithValue("?", oAccesosCFG.SMTPUsuario)
            COMANDO.Parameters.AddWithValue("?", oAccesosCFG.SMTPClave)
            COMANDO.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error de base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            hayError = True
        End Try

        ' The audit is written whether or not the table updates failed. Resetting CambioCFG means
        ' the next save is only audited if something sets the flag again.
        If oSistemaCFG.CambioCFG = True Then
            fGrabarAuditoria(oAuditoria, oCNX, "btnGrabarCFGSistema")
            oSistemaCFG.CambioCFG = False
        End If

        If hayError = False Then
            MessageBox.Show("Grabacion de datos de sistema exitosa.", "Grabacion datos de sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnAuditoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuditoria.Click
        FormAuditoria.ShowDialog()
    End Sub

    Private Sub btnRegistros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistros.Click
        formRegistraciones.ShowDialog()
    End Sub

    Private Sub txtFin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFin.LostFocus
        ' Reformats the typed text through fMascaraHora when the field loses focus.
        txtFin.Text = fMascaraHora(txtFin.Text)
    End Sub

    Private Sub btnBuscarBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarBD.Click
        Dim fd As New OpenFileDialog
        Dim ibd As Integer

        fd.Filter = "Archivos base de datos Access (*.mdb)|*.mdb| Todos los archivos (*.*)|*.*"
        fd.FilterIndex = 1
        ' Starts the dialog on the currently configured database path.
        fd.FileName = txtDirBaseDatos.Text

        ibd = fd.ShowDialog
        If ibd Then
            txtDirBaseDatos.Text = fd.FileName
        End If

    End Sub

    ''' <summary>
    ''' Shared by three controls. The shared connection is closed before the form closes so it is
    ''' not left open.
    ''' </summary>
    Private Sub lblSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSalir.Click, ButtonItem3.Click, btnCerrar.Click
        If oCNX.State = ConnectionState.Open Then oCNX.Close()
        Me.Close()
    End Sub

#Region "Acceso a configuracion"
    Private Sub btnAsistenciaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsistenciaCfg.Click
        ' The product name chooses the behaviour. For the three Asis variants, configuration is
        ' shown inline in a panel; for the two F22 variants, it opens a modal dialog. Any other
        ' product does nothing.
        If sPRODUCTO = "Asis WP" Or sPRODUCTO = "Asis XXI" Or sPRODUCTO = "Asis / Chekin XXI" Then
            ' Hides the other panels so only the attendance configuration is visible, and shows
            ' the save label.
            panelSistemaCFG.Visible = False
            panelComunicacionCFG.Visible = False
            panelLogin.Visible = False
            panelAsistenciaCFG.Visible = True
            panelProcesos.Visible = False
            panelAccesosCFG.Visible = False
            panelMonitoreo.Visible = False
            lblGrabar.Visible = True

            If oUsuarioLogueado.PermisoAsistenciaCfg = pVIEW Then
                panelAsistenciaCFG.Enabled = False ' Solo acceso de lectura sobre configuracione de Asistencia.
            Else
                panelAsistenciaCFG.Enabled = True
            End If
        ElseIf sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            FormParametrosF22.ShowDialog()
        End If

    End Sub
#End Region

End Class
