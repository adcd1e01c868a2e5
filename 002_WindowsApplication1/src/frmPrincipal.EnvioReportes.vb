' Each time timerReportes fires, this code reads every scheduled-report rule from the
' reportesEnvios table and decides whether the rule is due. When it is due, the code builds the
' report through the rule's template and delivers the file by mail, and also by FTP when that is
' configured. A rule is due when three things hold: its last-send date is earlier than today, the
' current minute of the day has reached its send time, and either its day of month or today's
' weekday flag matches. The rule's last-send date moves to today only after pEnviarMail or the FTP
' upload succeeds, so an undelivered rule is tried again on later ticks. The form-level connection
' oCNX serves both the reading and the update, and each decision is written to logs under the LOGS
' folder.
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each rule's outcome is logged with the reason it was sent or skipped. A failed rule leaves
    ''' its last-send date unchanged, so it is retried automatically on the next tick.
    ''' </summary>
    Private Sub timerReportes_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerReportes.Tick

        'tomo las regglas de verificacion
        ' 1) Se verifica el dia, una regla se cprre con ambos dias
        Dim oRs As OleDbDataReader = Nothing
        Dim oCmd As New OleDbCommand
        Dim oCmd2 As New OleDbCommand
        Dim sSql As String = ""
        Dim bEjecutar As Boolean = False
        ' oEnvio and oPlantilla are reused for every row, and each field read at the top of the
        ' loop is overwritten before the rule is evaluated.
        Dim oEnvio As New cEnvioReporte
        Dim oPlantilla As New cFiltroReporte
        Dim sDebug As String = ""
        ' Placeholder value; it is replaced with the current minute of the day inside the loop
        ' before any use.
        Dim iHorEnv As Integer = -9999
        Dim sMsgErr As String = ""
        Dim sArchivoGenerado As String = ""

        oEnvio.inicializarEnvio()
        oPlantilla.Inicializar()
        ' The timer stays off while rules are processed, so a slow report or mail cannot cause
        ' overlapping ticks. The Finally block switches it back on even after an exception.
        timerReportes.Enabled = False
        Dim sAsunto As String = "SoldaRex - Envio automatico de reporte"
        ' Rules with the oldest last-send date come first, so the most overdue ones are handled
        ' first within a tick.
        sSql = "select * from reportesEnvios order by ultimoenvio"

        oCmd.Connection = oCNX
        oCmd2.Connection = oCNX
        oCmd.CommandText = sSql
        Dim strMsg As String
        Dim sPuntoSistema As String = ""
        Dim sDirLog As String = My.Application.Info.DirectoryPath & "\LOGS\generarReportes.log"
        Dim sMsg As String = ""

        Try
            fEscribirLog(sDirLog, sMsg)
            ' The connection is shared with the rest of the form. It is opened only when closed,
            ' and it is left open when the tick ends.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            ' sDebug records the last stage reached, and the exception log includes it to show
            ' where processing stopped.
            sDebug = "antes ejecutrar cmd reader"
            oRs = oCmd.ExecuteReader
            If oRs.HasRows Then
                Do While oRs.Read
                    ' strMsg is reset for each row, so the generated file name is appended to the
                    ' mail body only once per rule.
                    strMsg = "Reporte generado"
                    sDebug = "antes asignar datos a envio"
                    'asigno las variables
                    oEnvio.Descripcion = oRs.Item("descripcion")
                    oEnvio.diaEnvio1 = oRs.Item("diaenvio")
                    oEnvio.diasDesde = oRs.Item("diasDesde")
                    oEnvio.diasHasta = oRs.Item("diasHasta")
                    oEnvio.domingo = oRs.Item("domingo")
                    oEnvio.lunes = oRs.Item("lunes")
                    oEnvio.martes = oRs.Item("martes")
                    oEnvio.miercoles = oRs.Item("miercoles")
                    oEnvio.jueves = oRs.Item("jueves")
                    oEnvio.viernes = oRs.Item("viernes")
                    sDebug = "antes de sabado"
                    oEnvio.sabado = oRs.Item("sabado")
                    oEnvio.email = oRs.Item("mail")
                    oEnvio.horaEnvio = oRs.Item("horaEnvio")
                    oEnvio.idEnvio = oRs.Item("idenvio")
                    oEnvio.mesAnterior = oRs.Item("mesAnterior")
                    oEnvio.plantilla = oRs.Item("idPlantilla")

                    If IsDBNull(oRs.Item("ultimoEnvio")) = True Then
                        ' A rule that has never been sent gets an early fixed date. That date is
                        ' below today, so the rule qualifies as soon as its hour and day
                        ' conditions match.
                        oEnvio.ultimoEnvio = "20200101"
                    Else
                        oEnvio.ultimoEnvio = oRs.Item("ultimoEnvio")
                    End If
                    sDebug = "antes de evaluar si envia o no"
                    bEjecutar = False
                    sMsgErr = "no es el dia de semana."
                    ' Minutes since midnight, compared against horaEnvio in the same unit. For
                    ' example, at 14:30 the value is 14*60+30 = 870, so a rule with horaEnvio 840
                    ' is due and one with 900 is not yet.
                    iHorEnv = (Now.Hour * 60) + Now.Minute
                    'verifico si se ejecuta la regla por dia, por si me piden otro critero
                    If oEnvio.ultimoEnvio < Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") And iHorEnv >= oEnvio.horaEnvio Then
                        'verifico el critero de envio
                        If oEnvio.diaEnvio1 > 0 Then
                            'es por dia
                            'asigno el dia de envio, para luego poder ver si por dia de la semana debe enviarse o no, sPuntoSistema
                            sPuntoSistema = " Dia de envio: " & oEnvio.diaEnvio1
                            ' A positive diaEnvio1 is a day of the month. A value larger than the
                            ' current month's length, such as 31 in a 30-day month, never matches,
                            ' so that month is skipped.
                            If oEnvio.diaEnvio1 = Now.Day Then
                                bEjecutar = True
                            Else
                                'no es el dia correcto
                                sMsgErr = " Dia de envio: " & oEnvio.diaEnvio1 & ", no es la fecha correcta"
                            End If
                        Else
                            'por dia de la semana
                            sPuntoSistema = " por dia de semana: " & Now.DayOfWeek.ToString & ", "
                            ' The message is set in advance and only used if no weekday flag below
                            ' matches.
                            sMsgErr = " Envio por dia de semana, no es el dia correcto. Hoy es: " & Now.DayOfWeek.ToString
                            'tengo que verificar el dia actual y el valor de esos dias.
                            If Now.DayOfWeek = DayOfWeek.Monday And oEnvio.lunes Then bEjecutar = True
                            If Now.DayOfWeek = DayOfWeek.Tuesday And oEnvio.martes Then bEjecutar = True
                            If Now.DayOfWeek = DayOfWeek.Wednesday And oEnvio.miercoles Then bEjecutar = True
                            If Now.DayOfWeek = DayOfWeek.Thursday And oEnvio.jueves Then bEjecutar = True
                            If Now.DayOfWeek = DayOfWeek.Friday And oEnvio.viernes Then bEjecutar = True
                            If Now.DayOfWeek = DayOfWeek.Saturday And oEnvio.sabado Then bEjecutar = True
                            If Now.DayOfWeek = DayOfWeek.Sunday And oEnvio.domingo Then bEjecutar = True
                        End If

                        'si corresponde enviar
                        If bEjecutar = True Then
                            'vamos a disparar el reporte
                            sDebug = "antes buscar plantilla"
                            ' The looked-up template replaces oPlantilla. An idPlantilla of 0 or
                            ' less means no template was found. In that case nothing is generated
                            ' or logged, and the rule stays pending.
                            oPlantilla = General.fBuscarPlantilla(oEnvio.plantilla, oCNX)

                            If oPlantilla.idPlantilla > 0 Then
                                'proceso el mes anterior
                                If oEnvio.mesAnterior Then
                                    ' This runs before Desde and Hasta are computed below, so
                                    ' anything it changes on oEnvio is already in place when
                                    ' diasDesde and diasHasta are read.
                                    oEnvio.AplicarMesAnterior()
                                End If
                                ' The range is counted back from today and stored as yyyyMMdd. For
                                ' example, diasDesde 7 and diasHasta 1 cover from a week ago to
                                ' yesterday, and 0 means today.
                                oPlantilla.Desde = Format(Now.AddDays(oEnvio.diasDesde * -1), "yyyyMMdd")
                                oPlantilla.Hasta = Format(Now.AddDays(oEnvio.diasHasta * -1), "yyyyMMdd")

                                sDirLog = My.Application.Info.DirectoryPath & "\LOGS\generarReportes.log"
                                sMsg = "Se debe enviar reporte: " & oEnvio.Descripcion & " - Ultimo envio: " & fFechaIntStr(oEnvio.ultimoEnvio) & ". Condiciones: " & sPuntoSistema & " Hora de envio: " & fHoraIntStr(oEnvio.horaEnvio)
                                fEscribirLog(sDirLog, sMsg)
                                sDebug = "antes de generar reporte"
                                ' An empty result means no file was produced. No delivery is
                                ' attempted, and the rule remains due on later ticks.
                                sArchivoGenerado = pGenerarReporte(oPlantilla, oCNX)
                                'no siempre se hace el reporte
                                If sArchivoGenerado <> "" Then
                                    sDebug = "despues de generar reporte"
                                    strMsg = strMsg & " " & sArchivoGenerado
                                    Dim bEntregado As Boolean = pEnviarMail(sArchivoGenerado, oEnvio.email, sAsunto, strMsg, oAccesosCFG.SMTPServer, oAccesosCFG.SMTPPuerto, oAccesosCFG.SMTPUsuario, oAccesosCFG.SMTPClave, oAccesosCFG.SMTPssl)
                                    'Envio por FTP el reporte, como el archivo de fichadas
                                    If oComunicacionCFG.EnvioFTP = tSI Then
                                        ' An FTP success counts as delivery even when the mail
                                        ' failed. An FTP failure does not undo a successful mail.
                                        sMsg = EnviarArchivoFTP(sArchivoGenerado, oComunicacionCFG)
                                        If sMsg = "OK" Then bEntregado = True
                                        If sMsg = "OK" Then sMsg = "Envio del archivo " & sArchivoGenerado & " por FTP con exito" Else sMsg = "Error en el envio FTP. Detalle: " & sMsg
                                        fEscribirLog(sDirLog, sMsg)
                                    End If
                                    ' Only a report delivered by mail or by FTP marks the rule as
                                    ' sent today; otherwise the next tick tries it again.
                                    If Not bEntregado Then Continue Do
                                    'actualizo la fecha 
                                    oEnvio.ultimoEnvio = Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00")
                                    sDebug = "antes de actualizar ultimo envio"
                                    oCmd2.CommandText = "update reportesenvios set ultimoenvio = ? where idenvio = ?"
                                    ' The command object is reused for every rule, so earlier
                                    ' parameters must be removed. OleDb binds ? placeholders by
                                    ' position, so the date must be added before the id whatever
                                    ' names are used.
                                    oCmd2.Parameters.Clear()
                                    oCmd2.Parameters.Add("@ultimoenvio", OleDbType.VarChar).Value = oEnvio.ultimoEnvio
                                    oCmd2.Parameters.Add("@idenvio", OleDbType.Integer).Value = oEnvio.idEnvio
                                    ' The last-send date is written only after delivery succeeded,
                                    ' so it records what actually went out today.
                                    If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                                    oCmd2.ExecuteNonQuery()
                                    sDirLog = My.Application.Info.DirectoryPath & "\LOGS\generarReportes.log"
                                    sMsg = "Se hizo el envio del reporte: " & oEnvio.Descripcion & " - Ultimo envio: " & fFechaIntStr(oEnvio.ultimoEnvio) & ". Condiciones: " & sPuntoSistema & " Hora de envio: " & fHoraIntStr(oEnvio.horaEnvio)
                                    fEscribirLog(sDirLog, sMsg)

                                End If
                            End If

                        Else
                            'no corresponde enviar
                            sDirLog = My.Application.Info.DirectoryPath & "\LOGS\generarReportes.log"
                            sMsg = "No corresponde enviar, " & sMsgErr & " - Envio: " & oEnvio.Descripcion & " - Ultimo envio: " & fFechaIntStr(oEnvio.ultimoEnvio) & " - hora envio: " & fHoraIntStr(oEnvio.horaEnvio)
                            fEscribirLog(sDirLog, sMsg)

                        End If
                    Else
                        'no corrresponde el envio o fue enviado
                        sDirLog = My.Application.Info.DirectoryPath & "\LOGS\generarReportes.log"
                        sMsg = "No corresponde el envio o fue enviado previamente. Envio: " & oEnvio.Descripcion & " - Ultimo envio: " & fFechaIntStr(oEnvio.ultimoEnvio) & " - hora envio: " & fHoraIntStr(oEnvio.horaEnvio)
                        fEscribirLog(sDirLog, sMsg)
                    End If
                Loop
            Else
                'no hay envios
                sDirLog = My.Application.Info.DirectoryPath & "\LOGS\generarReportes.log"
                sMsg = "No hay envios."
                fEscribirLog(sDirLog, sMsg)
            End If
            ' Any exception within the loop jumps straight to Catch, which abandons the remaining
            ' rules for this tick. Those rules are picked up again on the next tick.
            oRs.Close()
        Catch ex As Exception
            sDirLog = My.Application.Info.DirectoryPath & "\LOGS\generarReportes.log"
            ' oEnvio still holds the fields of the rule being processed when the exception
            ' occurred. That rule is logged in the general report log, and a second entry with the
            ' sDebug stage goes to a dedicated exception log.
            sMsg = " - Excepcion al procesar. Envio: " & oEnvio.Descripcion & " - Ultimo envio: " & oEnvio.ultimoEnvio & " - hora envio: " & oEnvio.horaEnvio & " - Excepcion: " & ex.Message
            fEscribirLog(sDirLog, sMsg)
            sDirLog = My.Application.Info.DirectoryPath & "\LOGS\ExcepcionTimerReportes.log"
            sMsg = " - Envio: " & oEnvio.Descripcion & " - Estado de rutina: " & sDebug & " - Error: " & ex.Message
            fEscribirLog(sDirLog, sMsg)
        Finally
            ' This closes the reader when an exception skipped the normal Close above.
            If oRs IsNot Nothing AndAlso Not oRs.IsClosed Then oRs.Close()
            timerReportes.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the mail was accepted by the server.
    ''' </summary>
    Public Function pEnviarMail(ByVal sArhivo As String, ByVal sMail As String, ByVal sAsunto As String, ByVal sMensaje As String, _
    ByVal sServidor As String, ByVal sPuerto As String, ByVal sUser As String, ByVal sClave As String, ByVal bSSL As Boolean) As Boolean
        ' The function builds one message carrying the file as an attachment and sends it through
        ' the given SMTP settings. Any failure, including a missing file or a non-numeric port, is
        ' caught and logged, and the function returns False.
        Dim SmtpServer As SmtpClient = Nothing
        Dim correo As MailMessage = Nothing
        Dim attachment As System.Net.Mail.Attachment
        Dim sMsg As String

        pEnviarMail = False
        Try
            correo = New MailMessage()
            ' The sender address is fixed and does not depend on the rule or the configuration.
            correo.From = New MailAddress("noResponder@reportes.example")
            correo.Subject = sAsunto
            ' MailAddressCollection.Add accepts a comma-separated list, so a rule's mail field may
            ' name several recipients. A malformed address throws here, before any sending.
            correo.To.Add(sMail)
            correo.Body = sMensaje


            ' The attachment opens the file at the given path. Disposing the message in Finally
            ' releases that file again.
            attachment = New System.Net.Mail.Attachment(sArhivo)
            correo.Attachments.Add(attachment)

            SmtpServer = New SmtpClient()
            SmtpServer.Host = sServidor
            ' sPuerto is a String converted implicitly to the Integer port. A value that cannot
            ' convert throws and ends in Catch.
            SmtpServer.Port = sPuerto
            SmtpServer.EnableSsl = bSSL
            SmtpServer.Credentials = New System.Net.NetworkCredential(sUser, sClave)
            SmtpServer.Send(correo)
            pEnviarMail = True
            ' The success log is written only after Send returns without an exception. Its file
            ' name carries the current date in yyyyMMdd form, giving one log per day.
            Dim sDirLog As String = My.Application.Info.DirectoryPath & "\LOGS\envioMail-" & Now.Year.ToString & Format(Now.Month, "00") & Format(Now.Day, "00") & ".log"
            sMsg = "Se envio por mail el archivo: " & sArhivo
            fEscribirLog(sDirLog, sMsg)

        Catch ex As Exception
            Dim sDirLog As String = My.Application.Info.DirectoryPath & "\LOGS\excepcion.enviarMail-" & Now.Year.ToString & Format(Now.Month, "00") & Format(Now.Day, "00") & ".log"
            sMsg = "Error: " & ex.Message
            fEscribirLog(sDirLog, sMsg)
            sDirLog = My.Application.Info.DirectoryPath & "\LOGS\excepcion.enviarMail-" & Now.Year.ToString & Format(Now.Month, "00") & Format(Now.Day, "00") & ".log"
            ' The logged server details come from oAccesosCFG, not from the parameters; the timer
            ' passes those same settings. The password is masked.
            sMsg = "smtp srv: " & oAccesosCFG.SMTPServer & "smtp pto: " & oAccesosCFG.SMTPPuerto & "smto usr: " & oAccesosCFG.SMTPUsuario & "smtp psw: " & "****" & "mail: " & sMail & "asunto: " & _
                    sAsunto & "mensj: " & sMensaje
            fEscribirLog(sDirLog, sMsg)
        Finally
            If correo IsNot Nothing Then correo.Dispose()
            ' Both objects are disposed whether sending succeeded or failed, which closes the SMTP
            ' connection and the attached file.
            If SmtpServer IsNot Nothing Then SmtpServer.Dispose()
        End Try
    End Function

End Class
