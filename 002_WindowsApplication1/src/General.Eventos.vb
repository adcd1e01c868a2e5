' Fills an events ListView from a query over fichada rows, loads fingerprint templates for one
' person, disables the cards of people whose expiry has passed, and checks the licence either from
' a file compared against the BIOS serial or from a Rockey dongle. Each event row is resolved to
' its person and registrador, then colored by event type. Expiry control queues a card-removal
' command for every registrador of the person's profile before clearing the person's card number.
' Both licence checks write into the shared oRockey and sPRODUCTO. The routines open the shared
' connection when it is closed and leave it open, and most report failures in message boxes
' instead of rethrowing.
Imports System.Management
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Threading
Imports System.Text

Partial Module General
#Region "Variables Generales"



#End Region

    ''' <summary>
    ''' The query in sComando must return the columns fichada_idpersona, fichada_idreloj,
    ''' fichada_evento, fichada_fecha, fichada_hora and fichada_numero. Each row becomes one item
    ''' with eight cells whose order must match the eight columns built below.
    ''' </summary>
    Sub pCargarListaEventos(ByVal sComando As String, ByRef oLista As System.Windows.Forms.ListView)
        Dim dr As OleDbDataReader
        Dim sTipoMSJ As String
        Dim oPersona As New persona
        Dim oRegistrador As New cRegistrador
        Dim oCMD As New OleDbCommand
        Dim nContador As Integer

        Try
            ' Columns and items are both cleared so that repeated calls rebuild the grid instead
            ' of appending a second set of columns.
            oLista.Columns.Clear()
            oLista.Clear()

            oLista.Columns.Add("Evento", 80, HorizontalAlignment.Left)
            oLista.Columns.Add("Fecha y hora", 120, HorizontalAlignment.Left)
            oLista.Columns.Add("Legajo / Documento", 120, HorizontalAlignment.Left)
            oLista.Columns.Add(tPER, 260, HorizontalAlignment.Left)
            oLista.Columns.Add("Tipo Persona", 100, HorizontalAlignment.Left)
            oLista.Columns.Add("Tarjeta", 70, HorizontalAlignment.Left)
            oLista.Columns.Add(ordREGISTRADOR, 100, HorizontalAlignment.Left)
            oLista.Columns.Add("Estado", 80, HorizontalAlignment.Left)

            oCMD.Connection = oCNX
            oCMD.CommandText = sComando

            ' The connection is opened only when closed, and it is left open afterwards for the
            ' other lookups that share it.
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            dr = oCMD.ExecuteReader

            nContador = 0
            While dr.Read
                If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                oPersona = fBuscarPersona(dr.Item("fichada_idpersona"), oCNX)

                ' A null reloj overwrites both fields of the reused oRegistrador, so text from the
                ' previous row cannot carry over into this one.
                If IsDBNull(dr.Item("fichada_idreloj")) Then
                    oRegistrador.Descripcion = "Desconocido"
                    oRegistrador.Estado = "Desconocido"
                Else
                    oRegistrador = fBuscarRegistrador(dr.Item("fichada_idreloj"), oCNX)
                End If


                ' AndAlso keeps DBNull from ever being compared with an empty string. Null and
                ' blank events both display as "Desconocido".
                If Not IsDBNull(dr.Item("fichada_evento")) AndAlso Not dr.Item("fichada_evento") = "" Then
                    sTipoMSJ = fTipoMsgEvento(dr.Item("fichada_evento"))
                Else
                    sTipoMSJ = "Desconocido"
                End If

                Dim lstItem As New ListViewItem

                lstItem.Text = sTipoMSJ
                ' fichada_fecha is read as a yyyyMMdd string. Characters 7–8, 5–6 and 1–4 are
                ' rearranged into dd/MM/yyyy, and the integer time from fHoraIntStr is appended.
                lstItem.SubItems.Add(Mid(dr.Item("fichada_fecha"), 7, 2) & "/" + Mid(dr.Item("fichada_fecha"), 5, 2) & "/" + Mid(dr.Item("fichada_fecha"), 1, 4) & " " & fHoraIntStr(dr.Item("fichada_hora")))
                lstItem.SubItems.Add(oPersona.Legajo)
                ' A negative IDPersona is how the returned persona signals that no person matched,
                ' so the name cell gets a placeholder instead.
                If oPersona.IDPersona >= 0 Then
                    lstItem.SubItems.Add(oPersona.Apellido & ", " & oPersona.Nombre)
                Else
                    lstItem.SubItems.Add("Evento sin persona asociada")
                End If

                lstItem.SubItems.Add(fTipoMsgPersona(oPersona.TipoPersona))
                lstItem.SubItems.Add(dr.Item("fichada_numero"))
                lstItem.SubItems.Add(oRegistrador.Descripcion)
                lstItem.SubItems.Add(fMsgEstado(oRegistrador.Estado))

                ' The highlight colors are applied cell by cell to sub-items 1 through 7, in step
                ' with the eight columns. Adding a column means extending each of these blocks.
                If sTipoMSJ = msgEI Or sTipoMSJ = msgSaI Then
                    lstItem.BackColor = Color.DarkOrange
                    lstItem.SubItems(1).BackColor = Color.DarkOrange
                    lstItem.SubItems(2).BackColor = Color.DarkOrange
                    lstItem.SubItems(3).BackColor = Color.DarkOrange
                    lstItem.SubItems(4).BackColor = Color.DarkOrange
                    lstItem.SubItems(5).BackColor = Color.DarkOrange
                    lstItem.SubItems(6).BackColor = Color.DarkOrange
                    lstItem.SubItems(7).BackColor = Color.DarkOrange

                    'Marcar de amarillo mensajes de Pausa Abierta / Forzada / Sin Uso
                ElseIf sTipoMSJ = msgPF Or sTipoMSJ = msgPA Or sTipoMSJ = msgPSU Then
                    lstItem.BackColor = Color.Yellow
                    lstItem.SubItems(1).BackColor = Color.Yellow
                    lstItem.SubItems(2).BackColor = Color.Yellow
                    lstItem.SubItems(3).BackColor = Color.Yellow
                    lstItem.SubItems(4).BackColor = Color.Yellow
                    lstItem.SubItems(5).BackColor = Color.Yellow
                    lstItem.SubItems(6).BackColor = Color.Yellow
                    lstItem.SubItems(7).BackColor = Color.Yellow
                ElseIf sTipoMSJ = msgASC Or sTipoMSJ = msgAFH Or sTipoMSJ = msgARE Then
                    lstItem.ForeColor = Color.White
                    lstItem.SubItems(1).ForeColor = Color.White
                    lstItem.SubItems(2).ForeColor = Color.White
                    lstItem.SubItems(3).ForeColor = Color.White
                    lstItem.SubItems(4).ForeColor = Color.White
                    lstItem.SubItems(5).ForeColor = Color.White
                    lstItem.SubItems(6).ForeColor = Color.White
                    lstItem.SubItems(7).ForeColor = Color.White

                    lstItem.BackColor = Color.Red
                    lstItem.SubItems(1).BackColor = Color.Red
                    lstItem.SubItems(2).BackColor = Color.Red
                    lstItem.SubItems(3).BackColor = Color.Red
                    lstItem.SubItems(4).BackColor = Color.Red
                    lstItem.SubItems(5).BackColor = Color.Red
                    lstItem.SubItems(6).BackColor = Color.Red
                    lstItem.SubItems(7).BackColor = Color.Red
                Else
                    ' nContador counts every row, highlighted ones included, so the gray striping
                    ' keeps its parity across colored rows. With rows 0, 1 and 2 unhighlighted,
                    ' only row 1 turns gray.
                    If fEsImpar(nContador) Then
                        lstItem.BackColor = Color.LightGray
                        lstItem.SubItems(1).BackColor = Color.LightGray
                        lstItem.SubItems(2).BackColor = Color.LightGray
                        lstItem.SubItems(3).BackColor = Color.LightGray
                        lstItem.SubItems(4).BackColor = Color.LightGray
                        lstItem.SubItems(5).BackColor = Color.LightGray
                        lstItem.SubItems(6).BackColor = Color.LightGray
                        lstItem.SubItems(7).BackColor = Color.LightGray
                    End If
                End If
                oLista.Items.Add(lstItem)
                nContador = nContador + 1
            End While
            dr.Close()
        Catch ex As Exception
            ' The reader is closed on error so the shared connection can run another command. The
            ' message includes the failing SQL text.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MessageBox.Show("Error: " & ex.Message & " cmd: " & sComando, "Rutina Cargar Lista Eventos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' tipoFP selects the table: "ZK" reads huellas, "FC" reads huellasfc and "FPVL" reads
    ''' huellasfpvl. Any other value runs no query and returns an empty list.
    ''' </summary>
    Function fBuscarHuellas(ByVal ID As Long, ByVal tipoFP As String, ByVal oCNX As OleDbConnection) As List(Of cHuella)
        Dim lstHuellas As New List(Of cHuella)
        Dim dr As OleDbDataReader
        Dim oHuella As cHuella
        Dim comando As New OleDbCommand

        Try
            comando.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            If tipoFP = "ZK" Then
                comando.CommandText = "select * from huellas where idpersona = " & ID
                dr = comando.ExecuteReader
                While dr.Read
                    oHuella = New cHuella
                    oHuella.Dedo = dr.Item("hue_dedo")
                    oHuella.Tmp = dr.Item("hue_tmp")
                    ' Only the ZK table supplies a size, and only when it is not null; otherwise
                    ' Tamano keeps the cHuella default.
                    If Not IsDBNull(dr.Item("hue_tamano")) Then
                        oHuella.Tamano = dr.Item("hue_tamano")
                    End If

                    lstHuellas.Add(oHuella)
                End While
                dr.Close()

            ElseIf tipoFP = "FC" Then
                comando.CommandText = "select * from huellasfc where idpersona = " & ID
                dr = comando.ExecuteReader
                While dr.Read
                    oHuella = New cHuella
                    oHuella.Dedo = dr.Item("hue_dedo")
                    oHuella.Tmp = dr.Item("hue_tmp")
                    lstHuellas.Add(oHuella)
                End While
                dr.Close()
            ElseIf tipoFP = "FPVL" Then
                comando.CommandText = "select * from huellasfpvl where idpersona = " & ID
                dr = comando.ExecuteReader
                While dr.Read
                    oHuella = New cHuella
                    oHuella.Dedo = dr.Item("hue_dedo")
                    oHuella.Tmp = dr.Item("hue_tmp")
                    lstHuellas.Add(oHuella)
                End While
                dr.Close()
            End If

        Catch ex As Exception
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MessageBox.Show("Se ha producido el error: " & ex.Message & ". cmd: " & comando.CommandText, "Rutnia fBuscarHuella", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The list is returned even after an error, so it may hold the rows read before the
        ' failure.
        Return lstHuellas
    End Function
    ''' <summary>
    ''' bConfirmacion asks the user before any change is made. bTimer decides when the summary box
    ''' appears. The main form's timer is switched off on entry and switched back on at every exit
    ''' point below.
    ''' </summary>
    Sub pControlVencimientos(ByVal CNX As OleDbConnection, ByVal bConfirmacion As Boolean, ByVal bTimer As Boolean)
        Dim FechaHoy As Date
        Dim dr1 As OleDbDataReader
        Dim dr2 As OleDbDataReader
        Dim cmd1 As New OleDbCommand
        Dim cmd2 As New OleDbCommand
        Dim comandosql As New OleDbCommand
        Dim strPersona As String
        Dim strComando As String
        Dim ContadorBajas As Integer = 0

        ' deshabilitar el timer durante la ejecucion de esta rutina
        frmPrincipal.TimerVencimientos.Enabled = False

        'actualizar tabla personas dejando sin numero de tarjeta a las personas vencidas siempre
        FechaHoy = Format(Now, "dd/MM/yyyy")
        ' The yyyyMMddHHmm text is the threshold for the string comparison in the query. The
        ' expiry columns must therefore use the same fixed-width format, so that any earlier
        ' moment sorts lower.
        strComando = Format(Now, "yyyyMMddHHmm")

        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmd1.Connection = CNX
            cmd2.Connection = CNX
            comandosql.Connection = CNX

            ' cargar personas a deshabilitar
            cmd1.CommandText = "select * from personas where  per_numero > 0 and per_idperfil > 0  and ((per_vencimiento1 < '" & strComando & "' and per_vencimiento1 > ' ') or  (per_vencimiento2 < '" & strComando & "' and per_vencimiento2 > ' '))"
            ' The query selects people with a card number and a profile whose first or second
            ' expiry is both earlier than now and greater than a blank space. The blank test
            ' leaves out empty expiries.
            dr1 = cmd1.ExecuteReader
            ' The prompt appears only when there is something to disable and confirmation was
            ' requested. Answering No closes the reader, re-enables the timer and leaves with
            ' nothing changed.
            If dr1.HasRows And bConfirmacion Then
                If MessageBox.Show("Hay personas con vencimientos caducos, desea ejecutar la inhabilitacion de tarjetas?", "Control de vencimientos.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    dr1.Close()
                    frmPrincipal.TimerVencimientos.Enabled = True
                    Exit Sub
                End If
            End If

            ' recorriendo personas a deshabilitar
            While dr1.Read
                ' buscar los registradores del perfil de la persona
                cmd2.CommandText = "select * from accesosrelperfilregistradoreshorarios where idperfil = " & dr1.Item("per_idperfil")
                dr2 = cmd2.ExecuteReader
                While dr2.Read
                    ' This oRegistrador is the module-level variable, not a local, so this loop
                    ' overwrites the value other routines in General see.
                    oRegistrador = fBuscarRegistrador(dr2.Item("idreloj"), CNX)
                    ' The command text is the registrador number, a literal "4", and the card
                    ' number formatted for that registrador's model.
                    strPersona = oRegistrador.Numero & "4" & fFormatearTarjetaChekin(dr1.Item("per_numero"), oRegistrador.Modelo)
                    ' One comandos row is queued per registrador linked to the person's profile.
                    ' The commands are stored in the table here, not sent to any device.
                    comandosql.CommandText = "INSERT INTO comandos " & _
                                            "(cmd_idreloj," & _
                                            "cmd_comando, " & _
                                            "cmd_descripcion) " & _
                                            "values" & _
                                            " (" & oRegistrador.IDRegistrador & ",'" & _
                                            strPersona & "','Baja tarjeta')"
                    comandosql.ExecuteNonQuery()
                End While
                dr2.Close()
                ' The card number is cleared after the commands are queued. A null per_numero
                ' fails the "> 0" test, so the same person is not picked up again on a later run.
                comandosql.CommandText = "UPDATE personas SET per_numero = null where idpersona = " & dr1.Item("idpersona")
                comandosql.ExecuteNonQuery()
                ' The counter counts people, not commands. A person whose profile has three
                ' registradores adds one.
                ContadorBajas = ContadorBajas + 1
            End While

            dr1.Close()
        Catch ex As Exception
            If dr2 IsNot Nothing AndAlso Not dr2.IsClosed Then dr2.Close()
            If dr1 IsNot Nothing AndAlso Not dr1.IsClosed Then dr1.Close()
            MessageBox.Show("error:  " & ex.Message)
        End Try
        ' Timer runs report only when someone was disabled. Manual runs always report, even a
        ' count of 0.
        If bTimer And ContadorBajas > 0 Then
            MessageBox.Show("Se actualizaron los vencimientos. " & ContadorBajas & " personas fueron deshabilitadas", "Control de vencimiento.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If Not bTimer Then
            MessageBox.Show("Se actualizaron los vencimientos. " & ContadorBajas & " personas fueron deshabilitadas", "Control de vencimiento.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        frmPrincipal.TimerVencimientos.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads a sLlaveProteccion structure from a file in the application folder and compares its
    ''' Serie with the BIOS serial. Only on a match is oRockey filled and True returned; a read
    ''' error returns False without a message.
    ''' </summary>
    Public Function fControlLlaveDigital() As Boolean
        Dim oLlave As sLlaveProteccion
        oLlave = Nothing

        Dim bConectada As Boolean = False

        Try
            ' Fixed file number 2 is used, so no other file may hold that number while this runs.
            FileOpen(2, My.Application.Info.DirectoryPath & "\CrystalDecisions.Shared.CrKinf.dll", OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
            FileGet(2, oLlave)
            FileClose(2)
        Catch ex As Exception
            Return False
        End Try

        If oLlave.Serie = Funciones.fGetBIOSserNo() Then
            bConectada = True
            oRockey.Serie = oLlave.Serie
            oRockey.Modulo = oLlave.Modulo
            ' A stored Fecha of 99999999 or 0 is turned into an empty string. Any other value is
            ' copied into oRockey.Fecha.
            If oLlave.Fecha = 99999999 Or oLlave.Fecha = 0 Then
                oRockey.Fecha = ""
            Else
                oRockey.Fecha = oLlave.Fecha
            End If
            oRockey.Legajos = oLlave.legajos
            sPRODUCTO = fProductoIntStr(oLlave.Modulo)
        End If
        Return bConectada
    End Function
    ''' <summary>
    ''' Queries a Rockey dongle through Rockey4ND, where a return of 0 counts as success. Each Func
    ''' 12 call puts a module number in P1 and reads P2 back; a nonzero P2 means the module is
    ''' present. The function returns True whenever no exception occurs, even if no module is found,
    ''' so callers must inspect oRockey.
    ''' </summary>
    Public Function fControlLlave(ByVal oCNX As OleDbConnection) As Boolean
        Dim k As New Rockey4NDClass.Rockey4ND
        Dim Res As UShort
        Dim port As UInteger
        Dim hid As UInteger
        Dim hid2 As UInteger
        Dim Func As UShort
        Dim P1, P2, P3, P4 As UShort
        Dim P1Opcom, P2Opcom As UShort
        Dim buf(1024) As Byte

        Dim oLlave As New cLlaveProteccion
        Try
            Dim i As System.UInt32 = 0
            '##############################################################################################
            ' OPEN
            Func = System.Convert.ToUInt16(1)
            P1 = System.Convert.ToUInt16(28944) ' FIRMAV6
            P2 = System.Convert.ToUInt16(48706) ' FIRMAV7
            P3 = 0
            P4 = 0
            P1Opcom = System.Convert.ToUInt16(33040)
            P2Opcom = System.Convert.ToUInt16(17086)

            ' The open call fills port, which becomes oRockey.Serie and, through i, the handle
            ' passed to the Func 3 call.
            If k.Rockey(Func, Res, port, hid2, P1, P2, P3, P4, buf) = 0 Then
                i = port

                oRockey.Serie = port

                '##############################################################################################
                ' FIND USER DEFINED PROGRAMS
                Func = 3

                If k.Rockey(Func, Res, i, hid2, P1, P2, P3, P4, buf) = 0 Then
                    '###########################################################
                    ' Control de Horarios anticipada
                    Func = 12
                    ' P2 is both an input and an output of each call, so its value after this call
                    ' is what the checks below test.
                    P1 = cptoAnticipada
                    k.Rockey(Func, Res, port, hid2, P1, P2, P3, P4, buf)
                    If P2 <> 0 Then
                        oRockey.Modulo = cptoAnticipada
                        oRockey.AsisXXI = True
                        oRockey.sProducto = pAsisXXI
                    End If

                    '###########################################################
                    ' Horas > 190
                    P1 = cptoPosibles
                    k.Rockey(Func, Res, port, hid2, P1, P2, P3, P4, buf)
                    If P2 <> 0 Then
                        oRockey.Modulo = cptoPosibles
                        oRockey.AsisXXI = True
                        oRockey.sProducto = pAsisXXI
                    End If

                    '###########################################################
                    ' Control_Jornada (Reemplazo ausencia)
                    P1 = 14
                    ' The module checks run in order, and a later hit overwrites Modulo and
                    ' sProducto set by an earlier one. If both the AsisXXI modules and 14 are
                    ' present, the product ends as pF22.
                    k.Rockey(Func, Res, port, hid2, P1, P2, P3, P4, buf)
                    If P2 <> 0 Then
                        oRockey.F22net = True
                        oRockey.Modulo = 14
                        oRockey.sProducto = pF22
                    End If


                    '###########################################################
                    '' Chekin XXI
                    P1 = 12
                    ' Chekin XXI combines with the product found so far. After AsisXXI it gives
                    ' 1213 and pAsisChekinXXI, after pF22 it gives 1214 and pF22ChekinXXI, and
                    ' otherwise it stays 12.
                    k.Rockey(Func, Res, port, hid2, P1, P2, P3, P4, buf)
                    If P2 <> 0 Then
                        If oRockey.sProducto = pAsisXXI Then
                            oRockey.Modulo = 1213
                            oRockey.sProducto = pAsisChekinXXI
                        ElseIf oRockey.sProducto = pF22 Then
                            oRockey.Modulo = 1214
                            oRockey.sProducto = pF22ChekinXXI
                        Else
                            oRockey.Modulo = 12
                            oRockey.sProducto = "Chekin XXI"
                        End If

                        oRockey.ChekinXXI = True
                    End If

                    ' ################################################################################
                    ' Leer Limite de Legajos
                    Func = 5
                    ' The read result is taken from the first three bytes of buf as characters. A
                    ' string that sorts below "0", such as one starting with a zero byte, gives a
                    ' limit of 0; otherwise the text is converted to Legajos.
                    P1 = 8
                    P2 = cptoPausaExceso
                    Dim nPos As Integer
                    If k.Rockey(Func, Res, port, hid2, P1, P2, P3, P4, buf) = 0 Then
                        Dim sL As String = System.Convert.ToChar(buf(0))
                        For nPos = 1 To 2
                            sL = sL + System.Convert.ToChar(buf(nPos))
                        Next
                        If sL < "0" Then
                            oRockey.Legajos = 0
                        Else
                            oRockey.Legajos = sL
                        End If
                    End If

                    ' leer fecha de vencimiento
                    Func = 5
                    ' Eight bytes from offset 0 are read as the expiry text. Anything sorting
                    ' below "0" is stored as "99999999".
                    P1 = 0
                    P2 = 8
                    If k.Rockey(Func, Res, port, hid2, P1, P2, P3, P4, buf) = 0 Then
                        Dim sV As String = System.Convert.ToChar(buf(0))
                        For nPos = 1 To 7
                            sV = sV + System.Convert.ToChar(buf(nPos))
                        Next
                        If sV < "0" Then
                            oRockey.Fecha = "99999999"
                        Else
                            oRockey.Fecha = sV
                        End If
                    End If
                    ' #################################################################################
                    k.Rockey(4, Res, port, hid2, P1, P2, P3, P4, buf)
                End If
            Else
                '' OPCOM XXI
                If k.Rockey(Func, Res, port, hid2, P1Opcom, P2Opcom, P3, P4, buf) <> 0 Then
                    oRockey.sProducto = pOpcom
                End If
            End If
            ' sPRODUCTO is copied from oRockey on every path without an exception. When nothing
            ' was detected, it takes whatever oRockey.sProducto already held.
            sPRODUCTO = oRockey.sProducto
        Catch ex As Exception
            ' Any exception from the dongle calls shows the full exception text and makes the
            ' check fail with False.
            MessageBox.Show("no se puede abrir la llave de proteccion (operacion open)" & ex.ToString)
            Return False
        End Try
        Return True
    End Function
End Module
