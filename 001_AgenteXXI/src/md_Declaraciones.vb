Imports System.IO

Module md_Declaraciones

    'Constantes para controlar acceso a distintos motores de Base de Datos
    Public Const bdSQL As String = "msSQL"
    Public Const bdACC As String = "msACCESS"
    Public Const bdPG As String = "postreSQL"

    ''' <summary>
    ''' Output format codes are compared with com_formato_salida from cfgcomunicacion. In
    ''' FormatearFichada only frmCAS changes the record.
    ''' </summary>
    Public Const frmCRONOS As String = "C"
    Public Const frmPEN As String = "P"
    Public Const frmREGIS8 As String = "8"
    Public Const frmREGIS10 As String = "A"
    Public Const frmADBIOTEK As String = "X"
    Public Const frmSAP As String = "S"
    Public Const frmSAP1 As String = "1"
    Public Const frmNN As String = "N"
    Public Const frmZK2008 As String = "Z"
    Public Const frmSAP2 As String = "2"
    Public Const frmSOFTLAND As String = "T"
    Public Const frmRHPRO As String = "H"
    Public Const frmADESA As String = "D"
    Public Const frmPWA As String = "W"
    Public Const frmJPN As String = "J"
    Public Const frmNUC As String = "L"
    Public Const frmTMP2 As String = "M"
    Public Const frmCAS As String = "3"

    'Variables usadas en el envio de alertas por Mail
    Public EnviarMailAct As Boolean
    Public EnviarATSinCom As Boolean
    Public EnviarATFueHor As Boolean
    Public EnviarATFicErr As Boolean
    Public SMTP_Url As String
    Public SMTP_Puerto As Integer
    Public SMTP_Usuario As String
    Public SMTP_Clave As String
    Public SMTP_Destinatario As String
    Public SMTP_Remitente As String
    Public SMTP_SSL As Boolean

    'Variables para la conexión a la Base de Datos
    Public cnnGral As OleDb.OleDbConnection
    Public txnGral As OleDb.OleDbTransaction
    Public cmdGral As OleDb.OleDbCommand
    Public datCfgAcc As OleDb.OleDbDataAdapter
    Public dstCfgAcc As DataTable
    Public datCfgCom As OleDb.OleDbDataAdapter
    Public dstCfgCom As DataTable
    Public datEst As OleDb.OleDbDataAdapter
    Public dstEst As DataTable
    Public datUsu As OleDb.OleDbDataAdapter
    Public dstUsu As DataTable

    'Variables de sistema
    Public AgTitulo As String
    Public SQLQuery As String
    Public ArchBD As String

    ' VARIABLES GLOBALES ASOCIADAS A CONFIGURACION DE ACCESOS Y COMUNICACIONES
    ' -----------------------------
    Public SysTimeOut As Int16              'Tiempo en ms en que se cancela el intento de conexión con el reloj
    Public tmp_SysTimeOut As Int16           'Uso temporal de la variable SysTimeOut
    Public SysRetrys As Int16               'Cnt de reintentos en que se vuelve a conectar con el reloj
    Public ControlaDuplicadas As Boolean    'Controla o no eliminación de duplicadas
    Public LoteCmd As Int16                 'Lote de comando a transmitir en cada bloque
    Public SincroAuto As Boolean            'Sincronizar automáticamente la hora de los relojes conectados
    ''' <summary>
    ''' Byte range 0-255: a larger acc_difmax makes CByte throw in LeerCfg. The same applies to the
    ''' three SysET fields below.
    ''' </summary>
    Public SysDifMax As Byte                'Diferencia máxima de hora del servidor y reloj antes de sincronizar
    Public SysDebug As Boolean              'Si es TRUE permite capturar los datos recogidos de los relojes en un archivo por cada lectura
    Public SysETSinCom As Byte
    Public SysETFueHor As Byte
    Public SysETFicErr As Byte
    ' -----------------------------
    ' VARIABLES GLOBALES ASOCIADAS A ARCHIVO .INI
    ' -----------------------------
    Public AgEstacion As New Estacion
    Public sysFormatoFicchada As String
    ' -----------------------------
    Public sysAntiguedadLogs As Integer     'Parámetro que gestiona la antigüedad de los archivos de logs del sistema

    'Variable –Public- Sobre información del Registrador actual
    Public RelAct As New Reloj
    Public errBD As String = ""

    ' VARIABLE GLOBAL ASOCIADA CON USUARIO LOGEADO
    Public Login As Byte = 0

    'Clases que usa la aplicación
    Public Class Estacion
        ''' <summary>
        ''' Id -1 marks a station that has not been chosen or found yet. GrabarIni writes this value
        ''' to info.cfg as it stands.
        ''' </summary>
        Public Id As Integer = -1
        Public Descripcion As String = "[No definida]"
        Public tipoBD As String
        Public directorioBD As String
        Public servidorBD As String
        Public nombreBD As String
        Public usuarioBD As String
        Public claveBD As String
        Public anularINID As String
    End Class

    Public Class Reloj
        ''' <summary>
        ''' Id -1 is what buscarRegistrador returns for a registrador that was not found.
        ''' </summary>
        Public Id As Int16
        Public Nro As String
        Public Descripcion As String
        Public TipoCom As Int16
        Public Ip As String
        Public PuertoTCP As Integer
        Public PuertoCom As String
        Public Velocidad As String
        Public Archivo As String
        Public Modelo As String
    End Class

    ''' <summary>
    ''' Carga en memoria la configuración general del sistema, accesos
    ''' </summary>
    ''' <returns>[True] si se completa con éxito</returns>
    ''' <remarks>Se debe manejar el valor booleano para investigar conexiones fallidas y motivos</remarks>
    Public Function LeerCfg() As Boolean

        Try
            'Cargar variables de Configuración de Accesos
            datCfgAcc = New OleDb.OleDbDataAdapter("SELECT * FROM cfgAccesos", cnnGral)
            dstCfgAcc = New DataTable()
            datCfgAcc.Fill(dstCfgAcc)
        Catch ex As Exception
            ' After this message the End statement terminates the whole application at once.
            MsgBox("Se ha producido el siguiente error al intentar leer la configuración de accesos del programa: " & vbLf & vbLf & _
                   ex.Message & vbLf & vbLf & _
                   "Contáctese con soporte técnico.", _
                   CInt(MsgBoxStyle.Critical) + CInt(MsgBoxStyle.SystemModal), "Error leyendo configuración.")
            End
        End Try

        ' Only the first row of cfgAccesos is used, and the table must hold at least one row.
        ' These conversions sit outside the Try, so a missing row or an out-of-range value throws
        ' to the caller.
        SysTimeOut = CShort(dstCfgAcc.Rows(0).Item("acc_timeout"))
        SysRetrys = CShort(dstCfgAcc.Rows(0).Item("acc_reintentos"))
        ControlaDuplicadas = CBool(dstCfgAcc.Rows(0).Item("acc_duplicadas"))
        LoteCmd = CShort(dstCfgAcc.Rows(0).Item("acc_lotecomandos"))
        SincroAuto = CBool(dstCfgAcc.Rows(0).Item("acc_sincroauto"))
        SysDifMax = CByte(dstCfgAcc.Rows(0).Item("acc_difmax"))   'tomado de la configuracion anterior al campo adicional sincroauto
        SysDebug = CBool(dstCfgAcc.Rows(0).Item("acc_debug"))
        SysETSinCom = CByte(dstCfgAcc.Rows(0).Item("acc_ET_SinCom"))
        SysETFueHor = CByte(dstCfgAcc.Rows(0).Item("acc_ET_FueHor"))
        SysETFicErr = CByte(dstCfgAcc.Rows(0).Item("acc_ET_FicErr"))

        EnviarMailAct = CType(dstCfgAcc.Rows(0).Item("acc_Mail_Act"), Global.System.Boolean)
        EnviarATSinCom = CType(dstCfgAcc.Rows(0).Item("acc_mail_AT_SinCom"), Global.System.Boolean)
        EnviarATFueHor = CType(dstCfgAcc.Rows(0).Item("acc_mail_AT_FueHor"), Global.System.Boolean)
        EnviarATFicErr = CType(dstCfgAcc.Rows(0).Item("acc_mail_AT_FicErr"), Global.System.Boolean)
        SMTP_Url = CType(dstCfgAcc.Rows(0).Item("acc_SMTP_url"), Global.System.String)

        ' A NULL port leaves SMTP_Puerto at its previous value (0 on first load). The other SMTP
        ' columns have no null check, so they must hold a value.
        If Not IsDBNull(dstCfgAcc.Rows(0).Item("acc_SMTP_pto")) Then
            SMTP_Puerto = CInt(dstCfgAcc.Rows(0).Item("acc_SMTP_pto"))
        End If

        SMTP_Usuario = CStr(dstCfgAcc.Rows(0).Item("acc_SMTP_usu"))
        SMTP_Clave = CStr(dstCfgAcc.Rows(0).Item("acc_SMTP_psw"))
        SMTP_Destinatario = CStr(dstCfgAcc.Rows(0).Item("acc_SMTP_des"))
        SMTP_Remitente = CStr(dstCfgAcc.Rows(0).Item("acc_SMTP_rte"))
        SMTP_SSL = CBool(dstCfgAcc.Rows(0).Item("acc_SMTP_ssl"))

        Dim miComando As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        'Obtener formato de la ficchada
        sysFormatoFicchada = "C"
        Try
            miComando.Connection = cnnGral
            miComando.CommandText = "SELECT * FROM cfgcomunicacion"
            reader = miComando.ExecuteReader
            While reader.Read
                sysFormatoFicchada = CStr(reader("com_formato_salida"))
            End While
            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        End Try

        'Obtener antiguedad máxima de archivos de LOGs
        Try
            miComando.Connection = cnnGral
            miComando.CommandText = "SELECT * FROM cfggeneral"
            reader = miComando.ExecuteReader
            ' With several rows the last one wins. With no rows, sysAntiguedadLogs keeps its
            ' previous value (0 on first load).
            While reader.Read
                sysAntiguedadLogs = CInt(reader("diasDepuracion"))
            End While
            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            MessageBox.Show("error en cfgGeneral: " & ex.Message)
        End Try


        ' Always True. A failure while reading cfgAccesos ends the application before this point.
        Return True
    End Function

    ''' <summary>
    ''' Guarda en la BD la configuración general del sistema, accesos
    ''' </summary>
    ''' <returns>True si se completa con éxito</returns>
    Public Function GrabarCfg() As Boolean

        ' Access receives the Boolean values as bare True/False literals, while the other engines
        ' receive them quoted as 'True'/'False'. Numeric values are concatenated directly; only
        ' the five text fields go through parameters.
        If AgEstacion.tipoBD = bdACC Then
            SQLQuery = "UPDATE cfgAccesos SET acc_timeout = " & SysTimeOut & _
                           ", acc_reintentos = " & SysRetrys & _
                           ", acc_duplicadas = " & ControlaDuplicadas & _
                           ", acc_lotecomandos = " & LoteCmd & _
                           ", acc_sincroauto = " & SincroAuto & _
                           ", acc_difmax = " & SysDifMax & _
                           ", acc_debug = " & SysDebug & _
                           ", acc_ET_SinCom = " & SysETSinCom & _
                           ", acc_ET_FueHor = " & SysETFueHor & _
                           ", acc_ET_FicErr = " & SysETFicErr & _
                           ", acc_Mail_Act = " & EnviarMailAct & _
                           ", acc_mail_AT_SinCom = " & EnviarATSinCom & _
                           ", acc_mail_AT_FueHor = " & EnviarATFueHor & _
                           ", acc_mail_AT_FicErr = " & EnviarATFicErr & _
                           ", acc_SMTP_url = ?" & _
                           ", acc_SMTP_pto = " & SMTP_Puerto & _
                           ", acc_SMTP_usu = ?" & _
                           ", acc_SMTP_psw = ?" & _
                           ", acc_SMTP_rte = ?" & _
                           ", acc_SMTP_des = ?"
        Else
            SQLQuery = "UPDATE cfgAccesos SET acc_timeout = " & SysTimeOut & _
                                       ", acc_reintentos = " & SysRetrys & _
                                       ", acc_duplicadas = '" & ControlaDuplicadas & "'" & _
                                       ", acc_lotecomandos = " & LoteCmd & _
                                       ", acc_sincroauto = '" & SincroAuto & "'" & _
                                       ", acc_difmax = " & SysDifMax & _
                                       ", acc_debug = '" & SysDebug & "'" & _
                                       ", acc_ET_SinCom = " & SysETSinCom & _
                                       ", acc_ET_FueHor = " & SysETFueHor & _
                                       ", acc_ET_FicErr = " & SysETFicErr & _
                                       ", acc_Mail_Act = '" & EnviarMailAct & "'" & _
                                       ", acc_mail_AT_SinCom = '" & EnviarATSinCom & "'" & _
                                       ", acc_mail_AT_FueHor = '" & EnviarATFueHor & "'" & _
                                       ", acc_mail_AT_FicErr = '" & EnviarATFicErr & "'" & _
                                       ", acc_SMTP_url = ?" & _
                                       ", acc_SMTP_pto = " & SMTP_Puerto & _
                                       ", acc_SMTP_usu = ?" & _
                                       ", acc_SMTP_psw = ?" & _
                                       ", acc_SMTP_rte = ?" & _
                                       ", acc_SMTP_des = ?"



        End If
        ' The UPDATE has no WHERE clause, so every row of cfgAccesos receives these values.
        cmdGral = New OleDb.OleDbCommand(SQLQuery, cnnGral)
        ' OleDb binds parameters by position and ignores their names, so these five must stay in
        ' the order of the ? marks: url, usu, psw, rte, des. A Nothing value is sent as an empty
        ' string.
        cmdGral.Parameters.AddWithValue("@url", If(SMTP_Url, ""))
        cmdGral.Parameters.AddWithValue("@usu", If(SMTP_Usuario, ""))
        cmdGral.Parameters.AddWithValue("@psw", If(SMTP_Clave, ""))
        cmdGral.Parameters.AddWithValue("@rte", If(SMTP_Remitente, ""))
        cmdGral.Parameters.AddWithValue("@des", If(SMTP_Destinatario, ""))

        Try
            cmdGral.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error grabando configuracion de accesos")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Lectura del archivo de configuración para la inicialización del Programa
    ''' </summary>
    Public Function LeerIni() As Byte

        If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\info.cfg") Then

            ' When the file is missing, a default file is written with an Access database and
            ' station 1, and then it is read back below.
            Dim fich As New StreamWriter(My.Application.Info.DirectoryPath & "\info.cfg")
            fich.WriteLine("BaseDatos=C:\cronos\cronosxxi\CronosXXI.mdb")
            fich.WriteLine("Estacion=1")
            fich.WriteLine("tipoBD=msACCESS")
            fich.WriteLine("servidorBD=")
            fich.WriteLine("nombreBD=")
            fich.WriteLine("usuarioBD=")
            fich.WriteLine("claveBD=")
            fich.WriteLine("AnularINID=N")
            fich.Close()

        End If

        Try
            Dim Partes() As String = Nothing
            Dim Lector As StreamReader = Nothing
            ' The second argument lets a byte order mark, if present, choose the encoding.
            Lector = New StreamReader(Application.StartupPath & "\info.cfg", True)

            'Estableciendo Estación por defecto para ofrecerle al usuario
            AgEstacion.anularINID = "N"
            AgEstacion.Id = -1
            AgEstacion.tipoBD = bdACC
            AgEstacion.servidorBD = ""
            AgEstacion.nombreBD = ""
            AgEstacion.usuarioBD = ""
            AgEstacion.claveBD = ""

            Try
                Do While Not Lector.EndOfStream
                    ' The value is all the text after the first "=" ("claveBD=a=b" yields "a=b").
                    ' Keys are matched case-sensitively and unknown keys are ignored. A known key
                    ' with no "=" throws and makes the function return 2.
                    Partes = Split(Lector.ReadLine, "=", 2)
                    Select Case Partes(0)
                        Case "BaseDatos"
                            ArchBD = Partes(1)
                            AgEstacion.directorioBD = Partes(1)
                        Case "Estacion"
                            AgEstacion.Id = CInt(Partes(1))
                        Case "tipoBD"
                            AgEstacion.tipoBD = Partes(1)
                        Case "servidorBD"
                            AgEstacion.servidorBD = Partes(1)
                        Case "nombreBD"
                            AgEstacion.nombreBD = Partes(1)
                        Case "usuarioBD"
                            AgEstacion.usuarioBD = Partes(1)
                        Case "claveBD"
                            AgEstacion.claveBD = Partes(1)
                        Case "AnularINID"
                            AgEstacion.anularINID = Partes(1)
                    End Select

                Loop
            Finally
                Lector.Close()
            End Try
            ' Return codes: 0 means the file was read, 2 means it could not be read or parsed.
            Return 0 'Sin errores

        Catch ex As Exception
            MsgBox("Se ha producido el siguiente error leyendo archivo de inicio:" & vbLf & vbLf & ex.Message, _
                   CInt(MsgBoxStyle.Critical) + CInt(MsgBoxStyle.SystemModal), _
                   "Error de inicio")
            Return 2
        End Try
    End Function

    ''' <summary>
    ''' Escribe el archivo de inicio del programa con valores seleccionados en el acceso
    ''' </summary>
    ''' <param name="oEstacion">Capa de la Estación a registrar</param>
    Public Sub GrabarIni(ByVal oEstacion As Estacion)

        Try
            Dim Escritor As StreamWriter = Nothing
            ' Overwrites the whole file. The key names must stay identical to the Select Case
            ' labels in LeerIni, or the values will not be read back.
            Escritor = New StreamWriter(Application.StartupPath & "\info.cfg", False)
            Escritor.WriteLine("BaseDatos=" & oEstacion.directorioBD)
            Escritor.WriteLine("Estacion=" & oEstacion.Id)
            Escritor.WriteLine("tipoBD=" & oEstacion.tipoBD)
            Escritor.WriteLine("servidorBD=" & oEstacion.servidorBD)
            Escritor.WriteLine("nombreBD=" & oEstacion.nombreBD)
            Escritor.WriteLine("usuarioBD=" & oEstacion.usuarioBD)
            Escritor.WriteLine("claveBD=" & oEstacion.claveBD)
            Escritor.WriteLine("AnularINID=" & oEstacion.anularINID)
            Escritor.Close()

        Catch ex As Exception
            ' After this message the application terminates, so a config file that cannot be
            ' written stops start-up.
            MsgBox("Error al crear archivo de configuración:" & vbLf & vbLf & _
                   ex.Message, CInt(MsgBoxStyle.Critical) + CInt(MsgBoxStyle.SystemModal), "Error de inicio")
            End

        End Try

    End Sub
    ''' <summary>
    ''' Envia un email a través del protocolo SMTP, utilizando parámetros de cfg de la aplicación
    ''' </summary>
    ''' <param name="Asunto">Asunto del email</param>
    ''' <param name="Mensaje">Mensaje de texto a enviar</param>
    ''' <returns>"0" si el envío fue exitoso, mensaje de error en caso de fallo</returns>
    Public Function EnviarMail(ByVal Asunto As String, ByVal Mensaje As String) As String

        Dim Mail As New System.Net.Mail.MailMessage
        ' The addresses are built before the Try, so an empty or malformed sender or recipient
        ' throws to the caller and no message text is returned.
        Mail.From = New System.Net.Mail.MailAddress(SMTP_Remitente)
        Mail.Subject = Asunto
        Mail.To.Add(SMTP_Destinatario)
        Mail.Body = Mensaje

        Try
            Dim SmtpMail As New System.Net.Mail.SmtpClient
            SmtpMail.Host = SMTP_Url
            SmtpMail.Port = SMTP_Puerto
            SmtpMail.EnableSsl = SMTP_SSL
            SmtpMail.Credentials = New System.Net.NetworkCredential(SMTP_Usuario, SMTP_Clave)

            SmtpMail.Send(Mail)

            fr_Principal.LogArc("Enviando Mail: OK")
            fr_Principal.LogArc("Información adicional del mail:")
            fr_Principal.LogArc("        De: " & SMTP_Remitente)
            fr_Principal.LogArc("         A: " & SMTP_Destinatario)
            fr_Principal.LogArc("    Asunto: " & Asunto)
            fr_Principal.LogArc("   Mensaje: " & Mensaje)
            fr_Principal.LogArc("    Usando: " & SMTP_Url & ":" & SMTP_Puerto & "")

            ' "0" signals success. Any other return value is the exception text.
            Return "0"
        Catch ex As Exception
            Dim Remitente, Destinatario, SMTPServer, SMTPPort As String


            If SMTP_Remitente.Length > 0 Then
                Remitente = SMTP_Remitente
            Else
                Remitente = "sin remitente"
            End If
            If SMTP_Destinatario.Length > 0 Then
                Destinatario = SMTP_Destinatario
            Else
                Destinatario = "sin destinatario"
            End If
            If SMTP_Url.Length > 0 Then
                SMTPServer = SMTP_Url
            Else
                SMTPServer = "sin servidor smtp"
            End If
            If SMTP_Puerto.ToString.Length > 0 Then
                SMTPPort = SMTP_Puerto
            Else
                SMTPPort = "sin puerto"
            End If
            fr_Principal.LogArc("Enviando Mail: Error - " & ex.Message)
            fr_Principal.LogArc("Información adicional del mail:")
            fr_Principal.LogArc("        De: " & Remitente)
            fr_Principal.LogArc("         A: " & Destinatario)
            fr_Principal.LogArc("    Asunto: " & Asunto)
            fr_Principal.LogArc("    Usando: " & SMTPServer & ":" & SMTPPort)

            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Despliega una ventana de diálogo para localizar archivos de Base de Datos
    ''' </summary>
    ''' <returns>Directorio y nombre de la BD</returns>
    Public Function BuscarBD()

        'Configurar dlg_AbrirBD
        fr_Principal.dlg_AbrirBD.InitialDirectory = "C:\Cronos\CronosXXI"

        'Desplegar dlg_AbrirBD
        fr_Principal.dlg_AbrirBD.ShowDialog()
        'Retornar información obtenida
        Return fr_Principal.dlg_AbrirBD.FileName

    End Function

    ''' <summary>
    ''' Establece la conexión con la BD SQL
    ''' </summary>
    ''' <returns>[True] si se completa con éxito</returns>
    ''' <remarks>Se debe manejar el valor booleano para investigar conexiones fallidas y motivos</remarks>
    Public Function ConectarBD(ByRef oEstacion As Estacion,
                               ByRef errBD As String) As Boolean
        ' Any previous connection is closed and dropped first. Errors from Close, such as when
        ' cnnGral is Nothing, are ignored. Inside this function errBD is the ByRef parameter,
        ' which shadows the module-level field.
        Try
            cnnGral.Close()
            cnnGral = Nothing

        Catch
        End Try
        ' If tipoBD matches none of the three engine constants, no branch runs and the function
        ' returns False (the default Boolean) without setting errBD.
        If oEstacion.tipoBD = bdACC Then
            If oEstacion.directorioBD = "" Then
                errBD = "No se ha establecido ninguna base de datos"
                Return False
            Else
                cnnGral = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oEstacion.directorioBD)
                'ACTUAL: Intentar abrir directorio de Base de Datos
                Try
                    cnnGral.Open()
                    ' ArchBD is updated only after the Access file opens successfully.
                    ArchBD = oEstacion.directorioBD
                    fr_Principal.txt_InfoBD.Text = "Base de datos Access: " & ArchBD
                    Return True
                Catch ex As Exception
                    errBD = ex.Message
                    Return False
                End Try

            End If
        ElseIf oEstacion.tipoBD = bdSQL Then
            cnnGral = New OleDb.OleDbConnection("Provider=SQLOLEDB;Server=" & oEstacion.servidorBD & ";" & _
                                              "Database=" & oEstacion.nombreBD & ";" & _
                                              "Uid=" & oEstacion.usuarioBD & ";" & _
                                              "Pwd=" & oEstacion.claveBD & ";")
            'ACTUAL: Intentar abrir directorio de Base de Datos
            Try
                cnnGral.Open()
                fr_Principal.txt_InfoBD.Text = "Base de datos MS-SQL:  Server: " & oEstacion.servidorBD & " Base:" & oEstacion.nombreBD
                Return True
            Catch ex As Exception
                errBD = ex.Message
                Return False
            End Try

        ElseIf oEstacion.tipoBD = bdPG Then
            cnnGral = New OleDb.OleDbConnection("Provider=PostgreSQL OLE DB Provider;Data Source=" & oEstacion.servidorBD & ";" & _
                                              "LOcation=" & oEstacion.nombreBD & ";" & _
                                              "User ID=" & oEstacion.usuarioBD & ";" & _
                                              "password=" & oEstacion.claveBD & ";")
            'ACTUAL: Intentar abrir directorio de Base de Datos
            Try
                cnnGral.Open()
                fr_Principal.txt_InfoBD.Text = "Base de datos PostgreSQL:  Server: " & oEstacion.servidorBD & " Base:" & oEstacion.nombreBD
                Return True
            Catch ex As Exception
                errBD = ex.Message
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Obtiene la descripción de la Estación (Institución) que tiene Agente XXI
    ''' </summary>
    ''' <param name="idEstacion">Identificador de la Estación</param>
    ''' <returns>Cadena con la descripción de la Estación o Vacio si no la consigue</returns>
    Public Function ObtenerEstacionDescripcion(ByVal idEstacion As String) As String

        'Almacena el objeto DataAdapter que se utilizará
        Try
            datEst = New OleDb.OleDbDataAdapter("SELECT * " & _
                                                "FROM Estaciones " & _
                                                "WHERE idEstacion = ?", cnnGral)
            datEst.SelectCommand.Parameters.AddWithValue("@idEstacion", CInt(idEstacion))

            'Esto llena el objeto Dataset (prácticamente el mismo que un DataTable, conforme se necesite, posteriormente se modificará)
            dstEst = New DataTable
            datEst.Fill(dstEst)
        Catch ex As Exception
            MsgBox("Se ha producido el siguiente error al intentar obtener la descripción de la estación " & _
                   idEstacion & ": " & vbLf & vbLf & _
                   ex.Message & vbLf & vbLf & _
                   "Contáctese con soporte técnico.", _
                   CInt(MsgBoxStyle.Critical) + CInt(MsgBoxStyle.SystemModal), "Error leyendo estaciones.")
            ' An empty string means the query failed. "[No definida]" means no station has that
            ' Id. Callers can tell the two cases apart.
            Return ""
        End Try

        If dstEst.Rows.Count > 0 Then
            ' Only the first row is used if several stations share the Id.
            Return dstEst.Rows(0).Item("est_descripcion")
        Else
            Return "[No definida]"
        End If
    End Function

    ''' <summary>
    ''' Returns a Reloj with Id -1 when no registrador has this description. With duplicate
    ''' descriptions, the last row read wins. Archivo is never filled. Read errors are not caught
    ''' here.
    ''' </summary>
    Public Function buscarRegistrador(ByVal sDescripcion As String) As Reloj

        Dim oReloj As New Reloj
        oReloj.Id = -1
        'consultar por el registrador...

        Dim miComando As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        miComando.CommandText = "select * from registradores where rel_descripcion = ?"
        miComando.Parameters.AddWithValue("@descripcion", If(sDescripcion, ""))
        miComando.Connection = cnnGral
        reader = miComando.ExecuteReader
        Try

            While reader.Read

                ' CStr and CShort throw on NULL columns, so every field read here must hold a value.
                ' idreloj must also fit Int16 (-32768 to 32767).
                oReloj.Descripcion = CStr(reader("rel_descripcion")) : oReloj.Id = CShort(reader("idreloj"))
                oReloj.Modelo = CStr(reader("rel_modelo")) : oReloj.Ip = Trim(CStr(reader("rel_ip")))
                oReloj.Nro = Trim(CStr(reader("rel_numero"))) : oReloj.PuertoCom = CStr(reader("rel_serie"))
                oReloj.PuertoTCP = CInt(reader("rel_tcp")) : oReloj.TipoCom = CShort(reader("rel_tipo_comunicacion"))
                oReloj.Velocidad = CStr(reader("rel_velocidad"))

            End While
        Finally
            reader.Close()
        End Try
        Return oReloj

    End Function

    ''' <summary>
    ''' Obtine el Id de una Estación seleccionada en el menú por su descripción
    ''' </summary>
    ''' <param name="dsEstacion">Dato</param>
    ''' <remarks>Se utiliza cuando el equipo no está registrado y hay varias estaciones en la BD soportando el acceso al sistema</remarks>
    Public Function ObtenerEstacionId(ByVal dsEstacion As String) As Int32

        'Almacena el objeto DataAdapter que se utilizará
        Try
            datEst = New OleDb.OleDbDataAdapter("SELECT * " & _
                                                "FROM Estaciones " & _
                                                "WHERE est_descripcion = ?", cnnGral)
            datEst.SelectCommand.Parameters.AddWithValue("@descripcion", If(dsEstacion, ""))

            'Esto llena el objeto Dataset (prácticamente el mismo que un DataTable, conforme se necesite, posteriormente se modificará)
            dstEst = New DataTable
            datEst.Fill(dstEst)
        Catch ex As Exception
            MsgBox("Se ha producido el siguiente error al intentar obtener el Id de la estación " & _
                   dsEstacion & ": " & vbLf & vbLf & _
                   ex.Message & vbLf & vbLf & _
                   "Contáctese con soporte técnico.", _
                   CInt(MsgBoxStyle.Critical) + CInt(MsgBoxStyle.SystemModal), "Error leyendo estaciones.")
            ' -1 covers both a failed query and a description with no match. With duplicate
            ' descriptions, the first row wins.
            Return -1
        End Try

        If dstEst.Rows.Count > 0 Then
            Return dstEst.Rows(0).Item("idEstacion")
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Returns 0 without asking for a password when the Usuarios table is empty. Otherwise it shows
    ''' fr_Login modally and returns whatever that form left in Login.
    ''' </summary>
    Public Function CompruebaUsuario() As Byte

        datUsu = New OleDb.OleDbDataAdapter("SELECT * " & _
                                            "FROM Usuarios ", cnnGral)
        'Esto llena el objeto Dataset (prácticamente el mismo que un DataTable, conforme se necesite, posteriormente se modificará)
        dstUsu = New DataTable
        datUsu.Fill(dstUsu)

        If dstUsu.Rows.Count = 0 Then 'Si no tiene usuarios definidos, el sistema debe entrar sin pedir contraseña
            Return 0
        Else
            ' The user table is released before the dialog, because only its row count was needed
            ' here.
            dstUsu = Nothing
            datUsu = Nothing
            fr_Login.ShowDialog()
            Return Login
        End If

    End Function

    ''' <summary>
    ''' Modifica la señatura de la fichada para estandarizarla a la del Agente XXI de CRONOS
    ''' </summary>
    Function FormatearFichada(ByVal sFichada As String) As String

        Dim ficNew As String = ""
        Dim ficNro As String = ""
        Dim ficFch As String = ""
        Dim ficHor As String = ""
        Dim ficOper As String = ""
        Dim ficTipocta As String = ""
        Dim ficBase As String = ""

        ficNew = sFichada

        ' The input is read by fixed position: number 1-5, date pieces 7-8, 10-11 and 13-16, hour
        ' 18-22, type 24-25, operation 27-28. The characters at 6, 9, 12, 17, 23 and 26 are
        ' skipped as separators. A shorter input yields shorter or empty pieces.
        ficNro = Mid(sFichada, 1, 5)
        ficFch = Mid(sFichada, 7, 2) & Mid(sFichada, 10, 2) & Mid(sFichada, 13, 4)
        ficHor = Mid(sFichada, 18, 5)
        ficTipocta = Mid(sFichada, 24, 2)
        ficOper = Mid(sFichada, 27, 2)

        'Definiciones de acuerdo al formato de la IE
        ficBase = "1234567890123456789012"

        ' "C" is the value of frmCRONOS and the default from LeerCfg. It and every format other
        ' than frmCAS return the input unchanged.
        If sysFormatoFicchada = "C" Then
            ficNew = sFichada
        ElseIf sysFormatoFicchada = frmCAS Then
            ' Operation "11" maps to E and "21" maps to S. Any other code, including an empty one,
            ' maps to D.
            If ficOper = "11" Then
                ficOper = "E"
            ElseIf ficOper = "21" Then
                ficOper = "S"
            Else
                ficOper = "D"
            End If
            ' Worked example: number field "00042" becomes "0000000000000042" (16 digits) and type
            ' field "07" becomes "007". Output: number;8 date chars;5 hour
            ' chars;E/S/D;type;ficBase. A non-numeric number or type field makes CInt throw to the
            ' caller.
            ficNew = Format(CInt(ficNro), "0000000000000000") & ";" _
            & ficFch & ";" _
            & ficHor & ";" _
            & ficOper & ";" _
            & Format(CInt(ficTipocta), "000") & ";" _
            & ficBase
        End If
        Return ficNew
    End Function


End Module
