''' <summary>
''' Configuration form that shows the agent's global settings, validates and saves them, switches
''' the database connection and sends a test mail. CargarParametrosCfg copies the shared globals
''' (AgEstacion, the Sys* values, the mail flags and the SMTP_* values) into the controls and
''' reloads the station list through cnnGral. Grabar runs the reverse path: it validates each
''' numeric box, writes every control back into those globals, then calls GrabarCfg and GrabarIni.
''' Cancel and a failed connection attempt rebuild the globals in the order LeerIni, ConectarBD,
''' LeerCfg and then refill the controls, so unsaved edits are discarded. The radio buttons and
''' txt_BD write into AgEstacion as soon as they change, while the server, base, user and password
''' fields reach AgEstacion only when Grabar runs.
''' </summary>
Public Class fr_Config
    ''' <summary>
    ''' Load only mirrors the current globals into the controls; nothing is written here.
    ''' </summary>
    Private Sub fr_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarParametrosCfg()
    End Sub

    Private Sub btn_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Salir.Click
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Cancel restores the stored state: the ini refills AgEstacion, the connection is rebuilt
        ' from it, and LeerCfg runs after ConectarBD so it reads through the restored connection
        ' before the controls are refilled.
        LeerIni()
        ' errBD receives any connection error text; the Boolean result is not checked here.
        ConectarBD(AgEstacion, errBD)
        LeerCfg()
        CargarParametrosCfg()
    End Sub

    Private Sub btn_Grabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Grabar.Click
        ' AndAlso stops at the first failing box, so the user sees one message and focus lands on
        ' that field; nothing is saved unless all eight pass. The limits are inclusive, for
        ' example 0 to 60 for Diferencia Máxima and 0 to 65535 for the SMTP port.
        If ValidarTexto(txt_TimeOut, "TimeOut", 255, 0) AndAlso _
            ValidarTexto(txt_Retrys, "Reintentos", 255, 0) AndAlso _
            ValidarTexto(txt_LoteCmd, "Lote de Comandos", 10000, 0) AndAlso _
            ValidarTexto(txt_DifMax, "Diferencia Máxima", 60, 0) AndAlso _
            ValidarTexto(txt_ET_Sincom, "Sin Comunicación", 255, 0) AndAlso _
            ValidarTexto(txt_ET_FueHor, "Fuera de Hora", 255, 0) AndAlso _
            ValidarTexto(txt_ET_FicErr, "Fichadas Erróneas", 255, 0) AndAlso _
            ValidarTexto(txt_SMTP_Port, "Puerto SMTP", 65535, 0) Then

            ' An empty combo stores the Id -1 and "[No definida]", the same values btn_ConectarBD
            ' sets after switching database.
            If cmb_Estacion.Text = "" Then
                AgEstacion.Descripcion = "[No definida]"
                AgEstacion.Id = -1
            Else
                AgEstacion.Descripcion = cmb_Estacion.Text
                ' The Id is looked up by the station's description text.
                AgEstacion.Id = ObtenerEstacionId(cmb_Estacion.Text)
            End If
            ' If no radio button is checked, tipoBD keeps its previous value.
            If optAccess.Checked Then AgEstacion.tipoBD = "msACCESS"
            If optSQL.Checked Then AgEstacion.tipoBD = "msSQL"
            If optPG.Checked Then AgEstacion.tipoBD = "postreSQL"
            AgEstacion.servidorBD = txtServidorSQL.Text
            AgEstacion.nombreBD = txtBaseSQL.Text
            AgEstacion.usuarioBD = txtUsuarioSQL.Text
            AgEstacion.claveBD = txtClaveSQL.Text
            AgEstacion.directorioBD = txt_BD.Text
            ' These CInt calls always parse, because ValidarTexto already required numeric text
            ' within range. A decimal such as "2.5" still passes validation, and CInt rounds it to
            ' even, so it is stored as 2.
            SysTimeOut = CInt(txt_TimeOut.Text)
            SysRetrys = CInt(txt_Retrys.Text)
            ControlaDuplicadas = chk_Duplicadas.Checked
            LoteCmd = CInt(txt_LoteCmd.Text)
            SincroAuto = chk_SincroAuto.Checked
            SysDifMax = CInt(txt_DifMax.Text)
            SysDebug = chk_Debug.Checked
            SysETSinCom = CInt(txt_ET_Sincom.Text)
            SysETFueHor = CInt(txt_ET_FueHor.Text)
            SysETFicErr = CInt(txt_ET_FicErr.Text)
            EnviarMailAct = chk_EnviarMail.Checked
            EnviarATSinCom = chk_Mail_ET_Sincom.Checked
            EnviarATFueHor = chk_Mail_ET_FueHor.Checked
            EnviarATFicErr = chk_Mail_ET_FicErr.Checked
            SMTP_Url = txt_SMTP_Url.Text
            SMTP_Puerto = CInt(txt_SMTP_Port.Text)
            SMTP_Usuario = txt_SMTP_Usu.Text
            SMTP_Clave = txt_SMTP_Psw.Text
            SMTP_Remitente = txt_SMTP_Rte.Text
            SMTP_Destinatario = txt_SMTP_Des.Text
            ' The config is saved first, then the station and connection data go to the ini, and
            ' the main window title is refreshed with the station name.
            GrabarCfg()
            GrabarIni(AgEstacion)
            fr_Principal.Text = AgTitulo & " - Estación: " & AgEstacion.Descripcion
        End If
    End Sub

    ''' <summary>
    ''' The SMTP server, port, user and password boxes stay enabled whether mail is on or off; only
    ''' the sender, recipient, per-alert boxes and test button follow the checkbox.
    ''' </summary>
    Private Sub chk_EnviarMail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_EnviarMail.CheckedChanged
        If chk_EnviarMail.Checked Then
            txt_SMTP_Rte.Enabled = True
            txt_SMTP_Des.Enabled = True
            chk_Mail_ET_Sincom.Enabled = True
            chk_Mail_ET_FueHor.Enabled = True
            chk_Mail_ET_FicErr.Enabled = True
            btn_TestMail.Enabled = True
        Else
            txt_SMTP_Rte.Enabled = False
            txt_SMTP_Des.Enabled = False
            chk_Mail_ET_Sincom.Enabled = False
            chk_Mail_ET_FueHor.Enabled = False
            chk_Mail_ET_FicErr.Enabled = False
            btn_TestMail.Enabled = False
        End If
    End Sub

    Private Sub btn_TestMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TestMail.Click
        'Enviar MAIL
        Dim ResultadoSMTP As String
        ' A result of "0" means the send succeeded; any other string is shown to the user as the
        ' error text.
        ResultadoSMTP = EnviarMail("Agente XXI - Mail de Pueba", "Este es un mail de prueba del Agente XXI")
        If ResultadoSMTP = "0" Then
            ' The message names the global SMTP_Destinatario, so an unsaved edit in txt_SMTP_Des
            ' does not appear in it.
            MsgBox("El mail se ha enviado con éxito." & vbLf & _
                            "Compruebe la bandeja de entrada de " & SMTP_Destinatario, MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Prueba de envío de mail")
        Else
            MsgBox("No se ha podido enviar el mail de prueba a " & SMTP_Destinatario & vbLf & "Error: " & ResultadoSMTP, MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Prueba de envío de mail")
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the text is numeric and lies between ValMin and ValMax inclusive.
    ''' Otherwise it shows a message and focuses the box. The Integer results 0 and 1 convert to
    ''' False and True.
    ''' </summary>
    Function ValidarTexto(ByVal Control As TextBox, ByVal Parametro As String, ByVal ValMax As Integer, ByVal ValMin As Integer) As Boolean
        If Not IsNumeric(Control.Text) Then
            MsgBox("El parámetro " & Parametro & " debe ser un número entero.", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error de validación")
            Control.Focus()
            Return 0
        ElseIf CDbl(Control.Text) > ValMax Or CDbl(Control.Text) < ValMin Then
            MsgBox("El valor del parámetro " & Parametro & " debe estar entre " & ValMin & " y " & ValMax & ".", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error de validación")
            Control.Focus()
            Return 0
        Else
            Return 1
        End If

    End Function

    ''' <summary>
    ''' Shared refill routine, called from Load, from Cancel and after every connection attempt.
    ''' Besides filling the controls, it also sets which controls are enabled and reselects the
    ''' current station.
    ''' </summary>
    Sub CargarParametrosCfg()

        txt_BD.Text = ArchBD
        txt_TimeOut.Text = SysTimeOut
        txt_Retrys.Text = SysRetrys
        chk_Duplicadas.Checked = ControlaDuplicadas
        txt_LoteCmd.Text = LoteCmd
        chk_SincroAuto.Checked = SincroAuto
        txt_DifMax.Text = SysDifMax
        chk_Debug.Checked = SysDebug
        txt_ET_Sincom.Text = SysETSinCom
        txt_ET_FueHor.Text = SysETFueHor
        txt_ET_FicErr.Text = SysETFicErr
        chk_EnviarMail.Checked = EnviarMailAct
        chk_Mail_ET_Sincom.Checked = EnviarATSinCom
        chk_Mail_ET_FueHor.Checked = EnviarATFueHor
        chk_Mail_ET_FicErr.Checked = EnviarATFicErr
        txt_SMTP_Url.Text = SMTP_Url
        txt_SMTP_Port.Text = SMTP_Puerto
        txt_SMTP_Usu.Text = SMTP_Usuario
        txt_SMTP_Psw.Text = SMTP_Clave
        txt_SMTP_Rte.Text = SMTP_Remitente
        txt_SMTP_Des.Text = SMTP_Destinatario

        ' Mirrors the enabling done by chk_EnviarMail_CheckedChanged, without touching
        ' btn_TestMail.
        If chk_EnviarMail.Checked Then
            txt_SMTP_Rte.Enabled = True
            txt_SMTP_Des.Enabled = True
            chk_Mail_ET_Sincom.Enabled = True
            chk_Mail_ET_FueHor.Enabled = True
            chk_Mail_ET_FicErr.Enabled = True
        Else
            txt_SMTP_Rte.Enabled = False
            txt_SMTP_Des.Enabled = False
            chk_Mail_ET_Sincom.Enabled = False
            chk_Mail_ET_FueHor.Enabled = False
            chk_Mail_ET_FicErr.Enabled = False
        End If

        ' A tipoBD value outside these three strings matches no branch, so the radio buttons and
        ' the enabled state are left as they were.
        If AgEstacion.tipoBD = "msACCESS" Then
            optAccess.Checked = True
            optSQL.Checked = False
            txtBaseSQL.Enabled = False
            txtServidorSQL.Enabled = False
            txtUsuarioSQL.Enabled = False
            txtClaveSQL.Enabled = False
            txt_BD.Enabled = True
            btn_BuscarBD.Enabled = True
        ElseIf AgEstacion.tipoBD = "msSQL" Then
            optSQL.Checked = True
            txtBaseSQL.Enabled = True
            txtServidorSQL.Enabled = True
            txtUsuarioSQL.Enabled = True
            txtClaveSQL.Enabled = True
            txt_BD.Enabled = False
            btn_BuscarBD.Enabled = False

        ElseIf AgEstacion.tipoBD = "postreSQL" Then
            optPG.Checked = True
            txtBaseSQL.Enabled = True
            txtServidorSQL.Enabled = True
            txtUsuarioSQL.Enabled = True
            txtClaveSQL.Enabled = True
            txt_BD.Enabled = False
            btn_BuscarBD.Enabled = False
        End If

        txtServidorSQL.Text = AgEstacion.servidorBD
        txtBaseSQL.Text = AgEstacion.nombreBD
        txtUsuarioSQL.Text = AgEstacion.usuarioBD
        txtClaveSQL.Text = AgEstacion.claveBD


        ' anularINID is only displayed; this form never edits it.
        lblINID.Text = "Anular INID: " & AgEstacion.anularINID

        'Buscar Estaciones'
        Try
            ' The station list is read from the Estaciones table through cnnGral every time the
            ' form is refilled. If the read fails, a message is shown and execution continues with
            ' dstEst.
            datEst = New OleDb.OleDbDataAdapter("SELECT * FROM Estaciones", cnnGral)
            dstEst = New DataTable
            datEst.Fill(dstEst)
        Catch ex As Exception
            MsgBox("Se ha producido el siguiente error al intentar leer las estaciones: " & vbLf & vbLf & ex.Message & vbLf & vbLf & "Contáctese con soporte técnico.", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error leyendo estaciones.")
        End Try

        cmb_Estacion.Items.Clear()
        Dim pe As Short = 0
        ' pe ends as the index of the last row whose raw description equals the current station.
        ' If no row matches, pe stays 0 and the first station is selected. The combo shows trimmed
        ' text, but the comparison uses the untrimmed column value.
        For i As Short = 0 To dstEst.Rows.Count - 1
            cmb_Estacion.Items.Add(Trim(dstEst.Rows(i).Item("est_descripcion")))
            If dstEst.Rows(i).Item("est_descripcion") = AgEstacion.Descripcion Then pe = i
        Next
        'fin buscar estaciones'

        If cmb_Estacion.Items.Count > 0 Then cmb_Estacion.SelectedItem = cmb_Estacion.Items(pe)
        fr_Principal.Text = AgTitulo & " - Estación: " & AgEstacion.Descripcion

    End Sub

    Private Sub btn_BuscarBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BuscarBD.Click
        txt_BD.Text = BuscarBD()
    End Sub

    ''' <summary>
    ''' Connects using AgEstacion as it stands. tipoBD and directorioBD already track the radio
    ''' buttons and txt_BD, but the server, base, user and password fields hold their values from
    ''' the last save or ini read.
    ''' </summary>
    Private Sub btn_ConectarBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ConectarBD.Click
        Dim errConex As String = ""
        If Not ConectarBD(AgEstacion, errConex) Then
            MsgBox("Se ha producido el siguiente error al intentar conectarse a " & txt_BD.Text & ": " & vbLf & vbLf & errConex, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error conectando a la base de datos")
            ' On failure, the previous connection is restored from the ini and the controls are
            ' refilled.
            LeerIni()
            ConectarBD(AgEstacion, errConex)
            CargarParametrosCfg()
        Else
            ' On success, ArchBD takes the typed path, config is read from the new database, and
            ' the station is reset to undefined until the user picks one.
            ArchBD = txt_BD.Text
            LeerCfg()
            AgEstacion.Id = -1
            AgEstacion.Descripcion = "[No definida]"

            If AgEstacion.tipoBD = "msACCESS" Then
                MsgBox("La conexión con la base de datos " & ArchBD & " ha sido exitosa!" & vbLf & vbLf & "Debe identificarse para poder continuar.", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Conexión con Base de Datos")
            Else
                MsgBox("La conexión con la base de datos " & AgEstacion.nombreBD & _
                       " en el servidor: " & AgEstacion.servidorBD & _
                       " ha sido exitosa!" & vbLf & vbLf & _
                       "Debe identificarse para poder continuar.", _
                       MsgBoxStyle.Information + MsgBoxStyle.SystemModal, _
                       "Conexión con Base de Datos")

            End If

            ' CompruebaUsuario's result decides the next step: 0 unlocks the editing controls, 1
            ' locks them, and 2 reverts to the previous database in the same order Cancel uses.
            ' Any other value leaves the controls as they are.
            Select Case CompruebaUsuario()
                Case 0
                    btn_Cancel.Enabled = True
                    btn_Grabar.Enabled = True
                    pnl_Config.Enabled = True
                Case Is = 1
                    btn_Cancel.Enabled = False
                    btn_Grabar.Enabled = False
                    pnl_Config.Enabled = False
                Case 2
                    MsgBox("No puede continuar conectado a la base de datos " & ArchBD & " sin identificarse!" & vbLf & vbLf & "El Agente volverá a conectarse con la base de datos anterior.", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Fallo en la identiciación")
                    LeerIni()
                    ConectarBD(AgEstacion, errConex)
                    LeerCfg()
            End Select
            ' The controls are refilled whatever the identification result, so they match
            ' whichever database is now connected.
            CargarParametrosCfg()

            ' The main form's database label is updated for the three known types only.
            If AgEstacion.tipoBD = "msACCESS" Then
                fr_Principal.txt_InfoBD.Text = "Base de datos Access: " & ArchBD

            ElseIf AgEstacion.tipoBD = "msSQL" Then
                fr_Principal.txt_InfoBD.Text = "Base de datos MS SQL Server: servidor: " & _
                    AgEstacion.servidorBD & _
                     ", base: " & AgEstacion.nombreBD
            ElseIf AgEstacion.tipoBD = "postreSQL" Then
                fr_Principal.txt_InfoBD.Text = "Base de datos PostgreSQL: servidor: " & _
                    AgEstacion.servidorBD & _
                     ", base: " & AgEstacion.nombreBD
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking this option only disables the file controls; the option being checked sets the
    ''' new tipoBD.
    ''' </summary>
    Private Sub optAccess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAccess.CheckedChanged
        If optAccess.Checked Then
            txt_BD.Enabled = True
            btn_BuscarBD.Enabled = True
            AgEstacion.tipoBD = "msACCESS"
        Else
            txt_BD.Enabled = False
            btn_BuscarBD.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This handler checks both server options so the server fields stay enabled when the selection
    ''' moves between SQL Server and PostgreSQL.
    ''' </summary>
    Private Sub optSQL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSQL.CheckedChanged
        If optSQL.Checked Or optPG.Checked Then
            txtServidorSQL.Enabled = True
            txtBaseSQL.Enabled = True
            txtUsuarioSQL.Enabled = True
            txtClaveSQL.Enabled = True
            AgEstacion.tipoBD = "msSQL"
        Else
            txtServidorSQL.Enabled = False
            txtBaseSQL.Enabled = False
            txtUsuarioSQL.Enabled = False
            txtClaveSQL.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps directorioBD in step with every edit, so btn_ConectarBD uses the typed path without a
    ''' save.
    ''' </summary>
    Private Sub txt_BD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_BD.TextChanged
        AgEstacion.directorioBD = txt_BD.Text
    End Sub

    Private Sub optPG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPG.CheckedChanged
        If optSQL.Checked Or optPG.Checked Then
            txtServidorSQL.Enabled = True
            txtBaseSQL.Enabled = True
            txtUsuarioSQL.Enabled = True
            txtClaveSQL.Enabled = True
            AgEstacion.tipoBD = "postreSQL"
        Else
            txtServidorSQL.Enabled = False
            txtBaseSQL.Enabled = False
            txtUsuarioSQL.Enabled = False
            txtClaveSQL.Enabled = False
        End If
    End Sub
End Class
