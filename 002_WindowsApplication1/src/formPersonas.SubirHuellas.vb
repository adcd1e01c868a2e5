Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Imports WindowsApplication1.FuncionesZK

Partial Public Class formPersonas


    ''' <summary>
    ''' Uploads each checked person to each checked clock, and can also write user.dat and a
    ''' template file for USB transfer. Every step is written to upload.log, which is overwritten on
    ''' each run, and to a monthly log that is appended to.
    ''' </summary>
    Private Sub btnSubirHuellas_Click(sender As System.Object, e As System.EventArgs) Handles btnSubirHuellas.Click
        ' One SDK object serves every model "1" and "2" clock in the run. It is connected at the
        ' start of each such clock and disconnected after that clock's person loop, so the same
        ' instance is reused clock after clock.
        Dim axCZKEM1 As New zkemkeeper.CZKEM
        Dim fHuella As New cHuella
        Dim idwErrorCode As New Integer
        ' Set once before any loop. It is the progress share for one person on one clock, or for
        ' one person in pen-drive mode. The bar adds either this whole share or its per-template
        ' slices.
        Dim iPorcentajePersona As Integer
        ' The per-template slice of the person's share. It is reset to 0 for each person, and 0 at
        ' the end of the person loop means the whole share is added in one step.
        Dim iPorcentajeHuella As Integer = 0
        Dim sFingerHuella As String
        Dim iIndiceHCSeleccionado As Integer

        Dim i As Integer
        Dim j As Integer
        Dim loHCSelected As System.Collections.Generic.List(Of cHuella)
        Dim iIndicePersona As Integer
        Dim iIndiceRegistrador As Integer
        Dim msg As String
        Dim psNombre1 As String = ""
        Dim psPassword1 As String = ""
        Dim sTexto As String = ""
        Dim psCardNumber As String
        Dim aPlantilla() As String


        ' A Long because card numbers can exceed the Int32 range. On models "8" and "A" it may be
        ' rewritten to a negative value, and it is reloaded from oPersona.Tarjeta for every
        ' person, so that rewrite does not carry over.
        Dim lCardNumber As Long
        ' Shared across people and clocks. It is set by the Select Case mapping on models "7", "8"
        ' and "A", and by SSR_GetUserInfo on model "2". Every later face, finger and card call on
        ' those models sends whatever value it holds at that moment.
        Dim Privilege As Integer
        ' Receives the enabled state read by SSR_GetUserInfo. The following SSR_SetUserInfo passes
        ' True rather than this value.
        Dim EnabledFlag As Boolean = True
        Dim idwFingerIndex As Integer
        Dim idwTemplateData As String

        Dim bResult As Boolean


        'variables FORHEAD
        Dim IdEnroll As Integer
        ' The person's enroll number as text. It is assigned from oPersona.IDEnroll for each
        ' person and passed to the SSR_, template, face and SetEnrollData calls.
        Dim Direccion As String
        ' Communication password of the clock being processed. It goes to SetCommPassword on
        ' models "1" and "2" and to ConnectTcpip on model "7".
        Dim clave As Integer
        Dim Puerto As Integer
        ' Serial port number resolved from the clock's serie field by fNumeroPuerto. Only serial
        ' connections use it.
        Dim serieE As Integer
        ' TCP port of the clock. It is used by Connect_Net, ConnectTcpip and SetIPAddress.
        Dim TCPE As Integer
        ' Baud rate for serial connections, converted from Velocidad with CInt.
        Dim velocidadE As Integer
        ' Reset to False for each clock and set only by a connect call. If it stays False, the
        ' whole clock is skipped and only a failure line is logged.
        Dim bconexion As Boolean
        Dim aRostro() As Integer
        ' Counts faces sent without error. It starts at 0 and is never reset, so the totals logged
        ' per clock include every earlier clock of the run.
        Dim cRostro As Integer
        ' Index used while parsing "+"-separated template and face strings into valor or values.
        Dim cFingers As Integer
        Dim sRutaRostro As String
        ' Receives the last error code from GetLastError. Finger failures log it together with
        ' fDescripcionErrorCode.
        Dim valTrans As Integer
        ' Finger counters. They are reset for each connected clock and reported in the
        ' end-of-clock summary.
        Dim iHuellasOk As Integer
        Dim iHuellasNO As Integer
        ' Counts user records written. In pen-drive mode it counts records added to user.dat, and
        ' for clocks it counts successful user-info calls.
        Dim iPersonasOk As Integer
#Region "variables y funciones para la fPVL"
        Dim pin, enabled, Size, templateSize As Integer
        ' The last Integer argument of every SetEnrollData1 and SetEnrollData call. In the
        ' user-info step it holds the numeric clock password, in the card step the card number,
        ' and the face and finger calls send whatever it last held.
        Dim AdminV As Integer

        ' Passed only as the third argument of SetUserFaceStr on model "2".
        Dim iCantHuellas As Integer = 50
        ' Holds the ZK template text of the current finger for models "1" and "2".
        Dim template As String
        ' valor has 6918 Integer slots (0 to 6917). Face data fills slots 0 to 6916 and finger
        ' data fills slots 0 to 353. SetEnrollData1 reads this array through pinned_array, not by
        ' value, so whatever valor holds when the call runs is what gets sent.
        Dim valor(6917) As Integer
        ' Pinning keeps valor at a fixed address, so pinned_array stays valid for every
        ' SetEnrollData1 call in this method even if the garbage collector runs in between.
        Dim pinned_handle As GCHandle = GCHandle.Alloc(valor, GCHandleType.Pinned)
        ' The address of valor's first slot. It is given to every upSBXPC.SetEnrollData1 call, and
        ' it stays valid until pinned_handle.Free runs at fin or on an early exit.
        Dim pinned_array As IntPtr = pinned_handle.AddrOfPinnedObject()
        ' values has 356 Integer slots (0 to 355). Finger templates fill slots 0 to 353. It is
        ' wrapped in a VariantWrapper for each upFPClock.SetEnrollData call, including the user
        ' and card calls.
        Dim values(355) As Integer
        ' A reused holder for the COM arguments. It is wrapped around either the values array or
        ' the display name just before each upFPClock or upSBXPC call that takes it.
        Dim vParametro As Object


#End Region
        Dim tamano As Integer
        Dim huella As String
        Dim dedo As Integer
        Dim valido As Integer
        ' Both writers receive almost the same lines. The exception text from the pen-drive block,
        ' the photo-size error and the end-of-clock summary go only to sw.
        Dim sw As StreamWriter
        Dim swinfo As StreamWriter
        Dim huellaName As String
        Dim huellaNameFC As String
        Dim iAzalPin As Integer
        Dim iCant As Integer
        ' Copy of the person's enroll number, passed as the last argument of SetSSRUserInfoToDat
        ' when user.dat is built.
        Dim idUserFpVL As Integer
        ' The PIN used in both pen-drive files for the current person. It comes from pinPerDrive,
        ' not from IDEnroll.
        Dim iPos As Integer
        Dim iCantHuellasGraba As Integer

        ' The wait cursor is set before anything else. Each exit path below sets it back to
        ' Default.
        Me.Cursor = Cursors.WaitCursor

        ' Opening the logs is the only step guarded before the main work, because every later step
        ' writes to sw and swinfo.
        Try

            ' The LOGS folder is created next to the executable if it is missing. If opening the
            ' logs fails, a message is shown and the upload does not start.
            If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\LOGS") = False Then IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\LOGS")
            ' The path is built from the executable's folder, so the log does not depend on the
            ' working directory.
            sw = New StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\upload.log", False)
            ' The month is zero-padded, so month 3 gives "upload-<year>.03.log". This file is
            ' opened for append and accumulates across runs in the same month.
            swinfo = New StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\upload-" & Now.Year.ToString & "." & Format(Now.Month, "00") & ".log", True)
            ' A blank line separates this run from earlier runs in the monthly log.
            swinfo.WriteLine()

        Catch ex As Exception
            ' The exception text is shown as is. Either writer may already be open when the second
            ' one fails, so each is closed only if it was assigned.
            MessageBox.Show(ex.Message)
            If sw IsNot Nothing Then sw.Close()
            If swinfo IsNot Nothing Then swinfo.Close()
            ' Every exit before fin must free the pinned handle itself, otherwise valor would stay
            ' pinned after the method returns.
            pinned_handle.Free()
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        ' With BASE64 set to 1, the string-based template and face calls on axCZKEM1 exchange
        ' their data as Base64 text.
        axCZKEM1.BASE64 = 1
        ' The log link is hidden during the run and shown at fin, once both files are closed.
        lblLog.Visible = False

        psPassword1 = ""

        msg = ""
        bResult = True

        ' Each early exit repeats the cleanup done at fin (closing both logs, freeing the handle
        ' and restoring the cursor) because Exit Sub skips fin.
        If lvPersonas.CheckedItems.Count = 0 Then MessageBox.Show("No ha seleccionado ninguna persona para subir huellas.", "Subir huellas a los registradores", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : sw.Close() : swinfo.Close() : pinned_handle.Free() : Me.Cursor = Cursors.Default : Exit Sub
        ' Clocks are only required when the pen-drive option is off.
        If lvRegistradores.CheckedItems.Count = 0 And chkPenDrive.Checked = False Then MessageBox.Show("No ha seleccionado ningun registrador a donde subir las huellas.", "Subir huellas a los registradores", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : sw.Close() : swinfo.Close() : pinned_handle.Free() : Me.Cursor = Cursors.Default : Exit Sub

        ' In clock mode every person is processed once per clock, so the divisor is the product of
        ' both checked counts.
        If chkPenDrive.Checked = False Then
            ' This is the progress share for each person on each clock, rounded to a whole number.
            ' For example, 3 clocks and 4 people give 100/12 = 8.33, which becomes 8. With more
            ' than 200 pairs the share rounds to 0.
            iPorcentajePersona = 100 / (lvRegistradores.CheckedItems.Count * lvPersonas.CheckedItems.Count)
        Else
            ' Each person counts once. VB rounds the Double quotient to the nearest even whole
            ' number on a tie, so 3 people give 33, and 8 people give 100/8 = 12.5, which becomes
            ' 12.
            iPorcentajePersona = 100 / (lvPersonas.CheckedItems.Count)
        End If

        ' The bar starts at 0. Increments are capped at Maximum, and fin sets it to 100.
        pgProgreso.Value = 0

        ' The start line is written to both logs, and its text depends on the destination.
        If chkPenDrive.Checked = False Then
            sw.WriteLine(Now & " - Comienza la subida de huellas. Destino registradores.")
            swinfo.WriteLine(Now & " - Comienza la subida de huellas al registrador.")
            lblInfo.Text = oRegistrador.Descripcion & "Comienzo de la subida de huellas al registrador."
        Else
            sw.WriteLine(Now & " - Comienzo la subida de huellas. Destino PEN DRIVE.")
            swinfo.WriteLine(Now & " - Comienzo la subida de huellas. Destino PEN DRIVE.")
            lblInfo.Text = "Comienzo de la subida de huellas a archivo PEN DRIVE."
        End If
        ' Refresh repaints the label right away, since the loops below keep the UI thread busy.
        lblInfo.Refresh()

        ' This Try covers only the pen-drive branch. An exception there is logged and jumps to
        ' fin, which also skips the clock loop.
        Try
            If chkPenDrive.Checked = True Then
                ' Shared across people to build the 72-byte user records through
                ' SetSSRUserInfoToDat.
                Dim oPenZK As New Structs.UDisk
                Dim nCountPersonas As Integer
                ' User records are packed back to back into this buffer before being trimmed and
                ' written.
                Dim aDataUser() As Byte
                ' An Object array that collects the template bytes of every person in order.
                Dim aDataHuella() As Object = Nothing
                ' Two dialogs choose the destination paths. The default names are user.dat and
                ' template.
                Dim sfdUser As New SaveFileDialog
                Dim sfdTemplate As New SaveFileDialog

                'cantidad de personas a editar
                nCountPersonas = lvPersonas.CheckedItems.Count

                ' Each user record is exactly 72 bytes. For example, 5 checked people reserve 360
                ' bytes.
                ReDim aDataUser((nCountPersonas * 72) - 1)
                ' This reserves room for 10 templates of up to 16 KB per person. For example, 5
                ' people give 819200 slots. The bytes are stored boxed as Object and copied back
                ' into a Byte array before the file is written.
                ReDim aDataHuella((nCountPersonas * 10 * 16 * 1024) - 1)

                sfdUser.Filter = "user(*.dat) Then|*.dat"
                sfdUser.FileName = "user.dat"
                ' Template files are saved with the .fp10.1 extension.
                sfdTemplate.Filter = "template(*.fp10.1)|*.fp10.1"
                sfdTemplate.FileName = "template"
                ' Because And does not short-circuit, the template dialog opens even after the
                ' user dialog is cancelled. Nothing is written unless both dialogs return OK.
                If sfdUser.ShowDialog = Windows.Forms.DialogResult.OK And sfdTemplate.ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' iPosUser is the write offset in aDataUser. It advances by 72 for each
                    ' record, and its final value is the length of user.dat.
                    Dim iPosUser As Integer = 0
                    ' iPosHuella is the write offset in aDataHuella, and iTotalHuellas grows by
                    ' the same amounts. With two templates of 500 and 600 bytes both end at 1100.
                    Dim iPosHuella As Integer = 0
                    ' The counters restart for the pen-drive run and are reported in the log only
                    ' through the per-step lines.
                    iHuellasOk = 0
                    iHuellasNO = 0
                    iPersonasOk = 0
                    Dim iTotalHuellas As Integer = 0

                    'LEO LAS HUELLAS DE UNA PERSONA
                    For Iperd As Integer = 0 To lvPersonas.CheckedItems.Count - 1
                        ' DoEvents lets the form repaint and handle messages between people.
                        Application.DoEvents()
                        ' Reset so that a person without ZK templates receives the whole share at
                        ' the end of this iteration.
                        iPorcentajeHuella = 0
                        'leo una persona
                        oPersona = fBuscarPersona(lvPersonas.CheckedItems.Item(Iperd).Text, oCNX)
                        ' If there is no short name, the first 20 characters of "Apellido, Nombre"
                        ' are used.
                        If oPersona.NombreCorto.Length = 0 Then oPersona.NombreCorto = Mid(oPersona.Apellido & ", " & oPersona.Nombre, 1, 20)
                        ' All three template sets are loaded so the log line shows their counts.
                        ' Only the ZK set goes into the pen-drive template file.
                        oPersona.Huellas = fBuscarHuellas(oPersona.IDPersona, "ZK", oCNX)
                        oPersona.huellasFPVL = fBuscarHuellas(oPersona.IDPersona, "FPVL", oCNX)
                        oPersona.huellasFC = fBuscarHuellas(oPersona.IDPersona, "FC", oCNX)
                        iCant = oPersona.Huellas.Count

                        sw.WriteLine()
                        swinfo.WriteLine()
                        ' The same person line goes to both logs, and the label shows a shorter
                        ' version.
                        sw.WriteLine(" >> IdEnroll " & oPersona.IDEnroll & ". Persona (" & oPersona.IDPersona & "): " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & ". Cant. de huellas ZK: " & oPersona.Huellas.Count & ". Cant. de huellas FC: " & oPersona.huellasFC.Count & ". Cant. de huellas VL: " & oPersona.huellasFPVL.Count)
                        swinfo.WriteLine(" >> IdEnroll " & oPersona.IDEnroll & ". Persona (" & oPersona.IDPersona & "): " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & ". Cant. de huellas ZK: " & oPersona.Huellas.Count & ". Cant. de huellas FC: " & oPersona.huellasFC.Count & ". Cant. de huellas VL: " & oPersona.huellasFPVL.Count)
                        lblInfo.Text = "IdEnroll " & oPersona.IDEnroll & ". Persona (" & oPersona.IDPersona & "): " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & ". Cant. de huellas: " & oPersona.Huellas.Count
                        lblInfo.Refresh()

                        idUserFpVL = oPersona.IDEnroll
                        aPlantilla = Nothing
                        ' The short name is given to fRellenarDatoPenZK with width 24 and the
                        ' password with width 8 before being stored in the record.
                        psNombre1 = fRellenarDatoPenZK(oPersona.NombreCorto, 24)
                        ' The card number from the person, passed to SetSSRUserInfoToDat as a
                        ' Long.
                        lCardNumber = oPersona.Tarjeta
                        ' The raw clock privilege. The mapping used for models 7, 8 and A is not
                        ' applied in pen-drive mode.
                        Privilege = oPersona.PrivilegioReloj
                        ' The clock password for the record. It is taken as stored, without the
                        ' "0" substitution used for clocks.
                        psPassword1 = fRellenarDatoPenZK(oPersona.ClaveReloj, 8)
                        ' Every record is written with enabled = 1.
                        enabled = 1
                        ' An empty string given to fRellenarDatoPenZK with width 4 and passed as
                        ' the card-text argument.
                        psCardNumber = fRellenarDatoPenZK("", 4)
                        ' pinPerDrive is the PIN written into both files. With a value of 0 or
                        ' less the user record is still written, but no templates are added for
                        ' that person.
                        iPos = oPersona.pinPerDrive


                        'LA INFO DE USUARIO
                        If chkInfoUsuario.Checked = True Then
                            ' A fresh 72-byte buffer for each person, matching the record size
                            ' reserved per person in aDataUser.
                            Dim aDataTemp(71) As Byte
                            ' Fills aDataTemp with the record for PIN iPos. iPos is written even
                            ' when it is 0 or less.
                            oPenZK.SetSSRUserInfoToDat(aDataTemp, iPos, _
                                                        Privilege, _
                                                        psPassword1, _
                                                        psNombre1, _
                                                        lCardNumber, _
                                                        enabled, _
                                                        psCardNumber, idUserFpVL)
                            ' The 72-byte record filled for this person is appended at the next
                            ' free position.
                            Array.Copy(aDataTemp, 0, aDataUser, iPosUser, 72)
                            ' The buffer is dropped after copying, and the next person gets a new
                            ' one.
                            aDataTemp = Nothing

                            ' The offset moves one record ahead. Templates are only gathered
                            ' inside this branch, so with chkInfoUsuario off neither file receives
                            ' data.
                            iPosUser += 72

                            sw.WriteLine(" >> - Datos usuarios OK ")
                            swinfo.WriteLine(" >> - Datos usuarios OK ")
                            lblInfo.Text = "Datos usuarios OK "
                            lblInfo.Refresh()
                            ' Counts people whose record was added to user.dat.
                            iPersonasOk += 1

                            'LA O LAS HUELLAS
                            If iPos > 0 Then
                                ' Templates are added only when the finger option is checked and
                                ' the person has ZK templates.
                                If chkHuella.Checked = True Then
                                    If oPersona.Huellas.Count > 0 Then
                                        swinfo.WriteLine(" >> huellas")
                                        ' A new UDisk is created for each person to convert
                                        ' templates into the pen-drive format.
                                        Dim objUploadFP As New Structs.UDisk
                                        Dim Tmpdata As New cHuella
                                        Dim Fingerdata() As Byte = Nothing
                                        For Each Tmpdata In oPersona.Huellas
                                            ' The stored size decides how many converted bytes are
                                            ' copied into the buffer.
                                            Dim TmpLength As Integer = Tmpdata.Tamano
                                            Dim Fingerindex As Integer = Tmpdata.Dedo
                                            ' The value 1 is passed as the flag argument for every
                                            ' template.
                                            Dim flag As Integer = 1
                                            Dim Tmptmpdata As String = Tmpdata.Tmp
                                            ' Cleared so that SetTmp10ToFp10 supplies a new array
                                            ' for this template instead of reusing the previous
                                            ' one.
                                            Fingerdata = Nothing

                                            ' Converts the stored template text into bytes tagged
                                            ' with the PIN iPos and the finger index.
                                            objUploadFP.SetTmp10ToFp10(Fingerdata, TmpLength, iPos, Fingerindex, flag, Tmptmpdata)
                                            ' TmpLength comes from the stored Tamano. If it is
                                            ' larger than what SetTmp10ToFp10 returned, or if the
                                            ' buffer is full, Array.Copy throws. The Catch then
                                            ' jumps to fin, and neither file is written.
                                            Array.Copy(Fingerdata, 0, aDataHuella, iPosHuella, TmpLength)
                                            ' Both positions advance together, so the next
                                            ' template is appended directly after this one.
                                            iPosHuella += TmpLength
                                            iTotalHuellas += TmpLength

                                            sw.WriteLine(" >> - Huella " & oPersona.IDEnroll & " dedo " & Tmpdata.Dedo & " = OK. " & " (tamano: " & TmpLength & ")")
                                            swinfo.WriteLine(" >> - Huella " & oPersona.IDEnroll & " dedo " & Tmpdata.Dedo & " = OK. " & " (tamano: " & TmpLength & ")")
                                            lblInfo.Text = "Huella " & oPersona.IDEnroll & " dedo " & Tmpdata.Dedo & " = OK. " & " (tamano: " & TmpLength & ")"
                                            lblInfo.Refresh()
                                            ' Counts templates added to the pen-drive file.
                                            iHuellasOk += 1
                                        Next
                                    End If
                                End If
                            Else
                                sw.WriteLine(" >> - Esta persona no tiene huellas o las que tiene, tienen un formato distinto de penDrive")
                                swinfo.WriteLine(" >> - Esta persona no tiene huellas o las que tiene, tienen un formato distinto de penDrive")
                            End If
                        End If
                        ' In pen-drive mode the bar only moves here. A person who has ZK templates
                        ' gets a non-zero iPorcentajeHuella, so their share is not added.
                        If oPersona.Huellas.Count > 0 Then
                            ' The quotient is only compared with 0 below. For example, a share of
                            ' 33 with 2 templates gives 16.5, which becomes 16.
                            iPorcentajeHuella = iPorcentajePersona / oPersona.Huellas.Count
                        End If

                        ' Math.Min keeps the bar within Maximum even after the rounded shares add
                        ' up past it.
                        If iPorcentajeHuella = 0 Then pgProgreso.Value = Math.Min(pgProgreso.Maximum, pgProgreso.Value + iPorcentajePersona) : pgProgreso.Refresh()
                    Next

                    ' This trims the buffer to the bytes actually used. When no record was added,
                    ' iPosUser is 0, so aUserDat is empty and a zero-length user.dat is written.
                    Dim aUserDat(iPosUser - 1) As Byte
                    ' Copies the used bytes from the start of aDataUser. For example, 3 records
                    ' copy 216 bytes.
                    Array.Copy(aDataUser, aUserDat, iPosUser)
                    ' WriteAllBytes replaces any existing file at the chosen path.
                    File.WriteAllBytes(sfdUser.FileName, aUserDat)
                    sw.WriteLine()
                    swinfo.WriteLine()
                    sw.WriteLine(" >> Archivo usuarios " & sfdUser.FileName & " = OK")
                    swinfo.WriteLine(" >> Archivo usuarios " & sfdUser.FileName & " = OK")

                    ' The same trimming applies to the template file. With no templates, an empty
                    ' file is written.
                    Dim aDatas(iTotalHuellas - 1) As Byte
                    ' Array.Copy unboxes each Object element into the Byte array. Every slot below
                    ' iTotalHuellas was filled from a Byte array, so each element is a boxed Byte.
                    Array.Copy(aDataHuella, aDatas, iTotalHuellas)
                    ' Written after user.dat, so an exception while writing this file can leave
                    ' user.dat written without its template file.
                    File.WriteAllBytes(sfdTemplate.FileName, aDatas)

                    sw.WriteLine(" >> Archivo huellas " & sfdTemplate.FileName & " = OK")
                    swinfo.WriteLine(" >> Archivo huellas " & sfdTemplate.FileName & " = OK")

                End If
                ' This label is shown even when a dialog was cancelled and nothing was written.
                lblInfo.Text = "Fin subida de huellas a archivo PEN DRIVE."
                lblInfo.Refresh()
            End If
        Catch ex As Exception
            ' The exception text goes only to upload.log.
            sw.WriteLine(Now & " - " & ex.Message)
            ' Skips the clock loop entirely and goes to the shared ending.
            GoTo fin
        End Try

        'DESTINO ES EL REGISTRADOR
        For i = 0 To lvRegistradores.CheckedItems.Count - 1 ' recorro los registradores de la lista
            ' The clock loop is not guarded by chkPenDrive. In pen-drive mode any checked clocks
            ' are processed here after the files are written, and oRegistrador is replaced with
            ' each clock loaded.
            oRegistrador = fBuscarRegistrador(lvRegistradores.CheckedItems.Item(i).Text, oCNX) 'Cargo el registrador
            ' fTextoModelo turns the model code into the text shown in the log and the label.
            sw.WriteLine(" > Registrador " & oRegistrador.Descripcion & ". Mod: " & fTextoModelo(oRegistrador.Modelo))
            swinfo.WriteLine(" > Registrador " & oRegistrador.Descripcion & ". Mod: " & fTextoModelo(oRegistrador.Modelo))
            lblInfo.Text = "Registrador " & oRegistrador.Descripcion & ". Mod: " & fTextoModelo(oRegistrador.Modelo)
            lblInfo.Refresh()
            ' Read before connecting because the model "1" and "2" password step and the model "7"
            ' TCP connection both need it.
            clave = oRegistrador.Clave

            'Me conecto y deshabilito el equipo

            serieE = fNumeroPuerto(oRegistrador.serie)
            ' Holds the clock's Numero, not a person's ID. It is the first argument of almost
            ' every SDK call below, while the person is identified by Direccion or
            ' oPersona.IDEnroll.
            IdEnroll = oRegistrador.Numero
            TCPE = oRegistrador.TCP
            ' CInt conversion of the stored speed. A non-numeric value throws here, outside any
            ' Try.
            velocidadE = CInt(oRegistrador.Velocidad)

            ' Each branch below assigns this flag. A model code that matches no branch keeps it
            ' False.
            bconexion = False
            ' Models "1" and "2" go through axCZKEM1, model "7" through upSBXPC, and models "8"
            ' and "A" through upFPClock. Any other model code stays unconnected and is logged as a
            ' connection failure.
            If oRegistrador.Modelo = "1" Or oRegistrador.Modelo = "2" Then

                ' The communication password is set before connecting. If it fails, Exit For stops
                ' the whole clock loop, so the remaining clocks are skipped.
                If axCZKEM1.SetCommPassword(clave) = False Then
                    ' The error is logged and shown. Exit For then leaves the clock loop and goes
                    ' straight to fin.
                    sw.WriteLine(" >> Error al establecer la clave de comunicacion del registrador.")
                    swinfo.WriteLine(" >> Error al establecer la clave de comunicacion del registrador.")
                    lblInfo.Text = "Error al establecer la clave de comunicacion del registrador."
                    lblInfo.Refresh()
                    Exit For
                End If

                ' TipoComunicacion 0 is serial, 1 is TCP, and any other value is USB.
                If oRegistrador.TipoComunicacion = 0 Then
                    'Puerto serie
                    bconexion = axCZKEM1.Connect_Com(serieE, IdEnroll, velocidadE)
                ElseIf oRegistrador.TipoComunicacion = 1 Then
                    'TCP
                    bconexion = axCZKEM1.Connect_Net(oRegistrador.IP, TCPE)
                Else
                    'USB
                    bconexion = axCZKEM1.Connect_USB(IdEnroll)
                End If
            ElseIf oRegistrador.Modelo = "7" Then
                ' DotNET is called on upSBXPC before each model "7" connection.
                upSBXPC.DotNET()
                ' Model 7 only handles 0 and 1. Any other value leaves bconexion False.
                If oRegistrador.TipoComunicacion = 0 Then
                    ' Serial connection with the clock number, port and baud rate.
                    bconexion = upSBXPC.ConnectSerial(IdEnroll, serieE, velocidadE)
                ElseIf oRegistrador.TipoComunicacion = 1 Then
                    ' The IP is trimmed before use, and the clock password goes with the TCP
                    ' connection.
                    bconexion = upSBXPC.ConnectTcpip(IdEnroll, Trim(oRegistrador.IP), TCPE, clave)
                End If
            ElseIf oRegistrador.Modelo() = "8" Or oRegistrador.Modelo() = "A" Then
                'FPVL
                If upFPClock.SetIPAddress(oRegistrador.IP, _
                                           TCPE, _
                                           oRegistrador.Clave) = True Then
                    ' Models "8" and "A" always go through SetIPAddress and OpenCommPort.
                    ' TipoComunicacion is not consulted for them.
                    bconexion = upFPClock.OpenCommPort(IdEnroll)
                Else
                    bconexion = False
                End If
            End If

            ' Everything up to the disconnect runs only for a connected clock.
            If bconexion = True Then
                ' Only the finger counters are reset for each clock. iPersonasOk and cRostro keep
                ' adding up across clocks, so the summary line shows running totals.
                iHuellasNO = 0
                iHuellasOk = 0

                ' Each SDK takes its own disable value: 0 for upFPClock and upSBXPC, and False for
                ' axCZKEM1. The matching enable calls after the person loop use -1 and True.
                If oRegistrador.Modelo = "8" Or oRegistrador.Modelo = "A" Then
                    upFPClock.EnableDevice(IdEnroll, 0)
                ElseIf oRegistrador.Modelo <> "7" Then
                    ' The clock is disabled during the upload and enabled again after the person
                    ' loop.
                    axCZKEM1.EnableDevice(IdEnroll, False)
                Else
                    upSBXPC.EnableDevice(IdEnroll, 0)
                End If
                'LEO LAS HUELLAS DE UNA PERSONA
                For Iperd As Integer = 0 To lvPersonas.CheckedItems.Count - 1
                    ' Keeps the form responsive between people on each clock.
                    Application.DoEvents()
                    ' Reset so each person either splits the share across templates or adds it
                    ' whole at the end.
                    iPorcentajeHuella = 0
                    'leo una persona
                    oPersona = fBuscarPersona(lvPersonas.CheckedItems.Item(Iperd).Text, oCNX)

                    ' Templates are queried again for each person on every clock, so each clock
                    ' receives what the database holds at that moment.
                    oPersona.Huellas = fBuscarHuellas(oPersona.IDPersona, "ZK", oCNX)
                    oPersona.huellasFPVL = fBuscarHuellas(oPersona.IDPersona, "FPVL", oCNX)
                    oPersona.huellasFC = fBuscarHuellas(oPersona.IDPersona, "FC", oCNX)
                    ' The SSR_ and upSBXPC or upFPClock calls take the enroll number as this text
                    ' value rather than as an Integer.
                    Direccion = oPersona.IDEnroll

                    ' An empty clock password becomes "0" so the later Integer conversion on
                    ' models 7, 8 and A has a value to convert.
                    If oPersona.ClaveReloj.Length > 0 Then
                        ' psPassword1 is overwritten for each person. On model "2" the card step
                        ' can replace it again with the value read from the clock.
                        psPassword1 = oPersona.ClaveReloj
                    Else
                        psPassword1 = "0"
                    End If
                    ' Reloaded for each person, so a card rewritten for models "8" or "A" does not
                    ' affect the next person.
                    lCardNumber = oPersona.Tarjeta
                    ' The card as text, used by SetStrCardNumber on model "2".
                    sTexto = oPersona.Tarjeta.ToString
                    sw.WriteLine()
                    swinfo.WriteLine()
                    ' Written to both logs for every person on every clock.
                    sw.WriteLine(" >> IdEnroll " & oPersona.IDEnroll & ". Persona (" & oPersona.IDPersona & "): " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & ". Cant. de huellas ZK: " & oPersona.Huellas.Count & ". Cant. de huellas FC: " & oPersona.huellasFC.Count & ". Cant. de huellas VL: " & oPersona.huellasFPVL.Count)
                    swinfo.WriteLine(" >> IdEnroll " & oPersona.IDEnroll & ". Persona (" & oPersona.IDPersona & "): " & oPersona.Apellido & " " & oPersona.Nombre & ". Display: " & oPersona.NombreCorto & ". Cant. de huellas ZK: " & oPersona.Huellas.Count & ". Cant. de huellas FC: " & oPersona.huellasFC.Count & ". Cant. de huellas VL: " & oPersona.huellasFPVL.Count)

                    ' The share is split only when at least one set is non-empty. Otherwise
                    ' iPorcentajeHuella stays 0 and the whole share is added at the end.
                    If oPersona.Huellas.Count > 0 Or _
                        oPersona.huellasFC.Count > 0 Or _
                        oPersona.huellasFPVL.Count > 0 Then
                        ' The person's share is split across all their templates. For example, a
                        ' share of 8 with 3 templates gives 8/3 = 2.67, which rounds to 3 per
                        ' template.
                        iPorcentajeHuella = iPorcentajePersona / (oPersona.Huellas.Count + oPersona.huellasFC.Count + oPersona.huellasFPVL.Count)
                    End If

                    ' A name of one character or less is rebuilt as "Nombre,Apellido", and any
                    ' name is then cut to 20 characters.
                    If oPersona.NombreCorto.Length <= 1 Then oPersona.NombreCorto = Trim(oPersona.Nombre) & "," & Trim(oPersona.Apellido)

                    ' Models "1" and "2" receive the cut name, and models "7", "8" and "A" receive
                    ' it through SetUserName. For example, "Gonzalez Fernandez, Mariana" keeps its
                    ' first 20 characters.
                    If oPersona.NombreCorto.Length > 20 Then oPersona.NombreCorto = Mid(oPersona.NombreCorto, 1, 20)
                    '-------------------------------------------------------------------------------------------------------------------
                    'Me conecto, verifico y borro la info del usuario
                    If chkInfoUsuario.Checked = True Then
                        ' Model "1" uses the Integer enroll number with SetUserInfo. Model "2"
                        ' uses the string SSR_ variant with Direccion.
                        If oRegistrador.Modelo() = "1" Then
                            ' Model "1" receives the person as an Integer enroll number with
                            ' enabled set to True.
                            If axCZKEM1.SetUserInfo(IdEnroll, _
                                                    oPersona.IDEnroll, _
                                                     oPersona.NombreCorto, _
                                                    psPassword1, _
                                                    oPersona.PrivilegioReloj, _
                                                    True) = True Then
                                lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                    ", idenroll " & oPersona.IDEnroll & " info usuairo OK"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo info de usuario OK.")
                                swinfo.WriteLine(" >>> Subiendo info de usuario OK.")
                                ' Counted once per clock, so one person uploaded to 3 clocks adds
                                ' 3.
                                iPersonasOk += 1
                            Else
                                lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                    ", idenroll " & oPersona.IDEnroll & " info usuairo ERROR"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo info de usuario ERROR")
                                swinfo.WriteLine(" >>> Subiendo info de usuario ERROR")
                            End If
                        ElseIf oRegistrador.Modelo() = "2" Then
                            ' The string enroll number goes to the SSR_ call, and the enabled flag
                            ' is sent as True.
                            If axCZKEM1.SSR_SetUserInfo(IdEnroll, _
                                                        Direccion, _
                                                        oPersona.NombreCorto, _
                                                        psPassword1, _
                                                        oPersona.PrivilegioReloj, _
                                                        True) = True Then
                                ' RefreshData makes the clock apply the data just written.
                                axCZKEM1.RefreshData(IdEnroll)
                                lblInfo.Text = oRegistrador.Descripcion & ".. " & oPersona.NombreCorto & _
                                    ", idenroll  " & oPersona.IDEnroll & " info usuairo OK"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                ' Counted only when SSR_SetUserInfo succeeds, even if RefreshData
                                ' did nothing.
                                iPersonasOk += 1
                            Else
                                lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                    ", idenroll " & oPersona.IDEnroll & " info usuairo ERROR"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                            End If
                        ElseIf oRegistrador.Modelo() = "7" Then
                            ' Clock privilege 3 becomes 1, 1 and 2 both become 2, and 0 stays 0.
                            ' Any other value leaves Privilege as it was for the previous person.
                            ' This user-info call sends the raw PrivilegioReloj, while the mapped
                            ' Privilege goes with the face, finger and card calls that follow.
                            Select Case oPersona.PrivilegioReloj
                                Case 3
                                    Privilege = 1
                                Case 1
                                    Privilege = 2
                                Case 0
                                    Privilege = 0
                                Case 2
                                    Privilege = 2
                            End Select
                            ' The password is converted implicitly from String to Integer. On
                            ' models 7, 8 and A it must therefore be numeric, which is why an
                            ' empty password was replaced by "0" earlier.
                            AdminV = psPassword1
                            ' The user record is sent with 10 in the argument where finger calls
                            ' pass the finger index and card calls pass 11. valor is sent through
                            ' pinned_array with whatever it currently holds.
                            If upSBXPC.SetEnrollData1(IdEnroll, _
                                                        Direccion, _
                                                        10, _
                                                        oPersona.PrivilegioReloj, _
                                                        pinned_array, _
                                                        AdminV) = True Then
                                lblInfo.Text = oRegistrador.Descripcion & ".. " & oPersona.NombreCorto & _
                                                    ", idenroll  " & oPersona.IDEnroll & " info usuairo OK"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                iPersonasOk += 1
                            Else
                                lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                    ", idenroll " & oPersona.IDEnroll & " info usuairo ERROR"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                            End If
                            ' The display name is sent on its own, after the user-info call and
                            ' whatever that call returned.
                            psNombre1 = oPersona.NombreCorto
                            ' The name goes through a VariantWrapper so the COM call receives it
                            ' as a VARIANT.
                            vParametro = New VariantWrapper(psNombre1)
                            ' The clock number is passed in both the second and fourth positions,
                            ' with 0 first and Direccion third.
                            If upSBXPC.SetUserName(0, IdEnroll, Direccion, IdEnroll, vParametro) = True Then
                                sw.WriteLine(" >>> Subiendo nombre display OK")
                                swinfo.WriteLine(" >>> Subiendo nombre display OK")
                            Else
                                sw.WriteLine(" >>> Subiendo nombre display ERROR")
                                swinfo.WriteLine(" >>> Subiendo nombre display ERROR")
                            End If
                        ElseIf oRegistrador.Modelo() = "8" Then
                            ' The mapping matches model "7", but model "8" sends the mapped
                            ' Privilege with the user data instead of the raw value.
                            Select Case oPersona.PrivilegioReloj
                                Case 3
                                    Privilege = 1
                                Case 1
                                    Privilege = 2
                                Case 0
                                    Privilege = 0
                                Case 2
                                    Privilege = 2
                            End Select
                            AdminV = psPassword1
                            ' values is wrapped as it stands. It is not cleared between people, so
                            ' it still holds any template parsed earlier in the run.
                            vParametro = New VariantWrapper(values)
                            ' Sent with 10 in the backup-number position, like the model "7" user
                            ' record.
                            If upFPClock.SetEnrollData(IdEnroll,
                                                        Direccion, _
                                                        IdEnroll, _
                                                        10, _
                                                        Privilege, _
                                                        vParametro, _
                                                        AdminV) = True Then
                                lblInfo.Text = oRegistrador.Descripcion & ".. " & oPersona.NombreCorto & _
                                    ", idenroll  " & oPersona.IDEnroll & " info usuairo OK"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                iPersonasOk += 1
                                ' On models "8" and "A" the display name is sent only after the
                                ' user data succeeded.
                                psNombre1 = oPersona.NombreCorto
                                vParametro = New VariantWrapper(psNombre1)
                                ' Only a failure is logged for the name on these models.
                                If upFPClock.SetUserName(0, IdEnroll, Direccion, IdEnroll, vParametro) = False Then
                                    sw.WriteLine(" >>> ERROR nombre display")
                                    swinfo.WriteLine(" >>> ERROR Nombre display")
                                End If
                            Else
                                lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                    ", idenroll " & oPersona.IDEnroll & " info usuairo ERROR"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                            End If
                        ElseIf oRegistrador.Modelo() = "A" Then
                            ' Model "A" runs the same privilege mapping and user-data sequence as
                            ' model "8".
                            Select Case oPersona.PrivilegioReloj
                                Case 3
                                    Privilege = 1
                                Case 1
                                    Privilege = 2
                                Case 0
                                    Privilege = 0
                                Case 2
                                    Privilege = 2
                            End Select
                            AdminV = psPassword1
                            vParametro = New VariantWrapper(values)
                            ' The same call and argument layout as model "8".
                            If upFPClock.SetEnrollData(IdEnroll, _
                                                        Direccion, _
                                                        IdEnroll, _
                                                        10, _
                                                        Privilege, _
                                                        vParametro, _
                                                        AdminV) = True Then

                                lblInfo.Text = oRegistrador.Descripcion & ".. " & oPersona.NombreCorto & _
                                    ", idenroll  " & oPersona.IDEnroll & " info usuairo OK"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. OK")
                                iPersonasOk += 1
                                ' The name is sent only when SetEnrollData succeeded.
                                psNombre1 = oPersona.NombreCorto
                                vParametro = New VariantWrapper(psNombre1)
                                If upFPClock.SetUserName(0, IdEnroll, Direccion, IdEnroll, vParametro) = False Then
                                    sw.WriteLine(" >>> ERROR nombre display")
                                    swinfo.WriteLine(" >>> ERROR Nombre display")
                                End If

                            Else
                                lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                    ", idenroll " & oPersona.IDEnroll & " info usuairo ERROR"
                                lblInfo.Refresh()
                                sw.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                                swinfo.WriteLine(" >>> Subiendo informacion de usuario. ERROR")
                            End If
                        End If

                        ' RefreshData on axCZKEM1 runs after the user-info step for every model,
                        ' including those connected through upSBXPC or upFPClock.
                        axCZKEM1.RefreshData(IdEnroll)
                        'subo el rostro
                        If chkCaras.Checked = True Then
                            ' Any of the three face lengths opens this branch. Each model then
                            ' checks its own data: iFaceLen and sFaceTmp for "2", iFaceLenFC for
                            ' "7", and a photo or sFaceTmpVL for "A".
                            If oPersona.iFaceLen > 0 Or oPersona.iFaceLenVL > 0 Or oPersona.iFaceLenFC > 0 Then
                                ' Faces are sent only to models "2", "7" and "A". Models "1" and
                                ' "8" receive no face even when the option is checked.
                                If oRegistrador.Modelo() = "2" Then
                                    'rostro
                                    Try
                                        ' The return value is not read, so the OK line is written
                                        ' whenever the call does not throw.
                                        axCZKEM1.SetUserFaceStr(IdEnroll, _
                                                            Direccion, _
                                                            iCantHuellas, _
                                                            oPersona.sFaceTmp, _
                                                            oPersona.iFaceLen)
                                        sw.WriteLine(" >>> Subiendo ROSTRO OK")
                                        swinfo.WriteLine(" >>> Subiendo ROSTRO OK")
                                        ' cRostro is only incremented, never reset, so it counts
                                        ' faces across every clock in the run.
                                        cRostro += 1
                                    Catch ex As Exception
                                        sw.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                        swinfo.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                    End Try
                                ElseIf oRegistrador.Modelo() = "7" Then
                                    'rostro
                                    If oPersona.iFaceLenFC = 6917 Then
                                        ' Only an FC face of exactly 6917 values is sent. Any
                                        ' other length is skipped without a log line.
                                        Dim sTemplatesFaces() As String
                                        ' The face template is stored as decimal integers
                                        ' separated by "+". There must be at least 6917 pieces. An
                                        ' empty piece leaves the value already in that slot of
                                        ' valor unchanged.
                                        sTemplatesFaces = Split(oPersona.sFaceTmpFC, "+")
                                        ' Restarts the slot index at 0 for this face.
                                        cFingers = 0
                                        ' This fills slots 0 to 6916. Slot 6917 of valor is never
                                        ' written.
                                        Do Until cFingers = 6917
                                            ' CInt accepts the text of any whole number in Int32
                                            ' range. Non-numeric text throws, and no Try surrounds
                                            ' this part.
                                            If sTemplatesFaces(cFingers).Length > 0 Then valor(cFingers) = CInt(sTemplatesFaces(cFingers))
                                            cFingers += 1
                                        Loop
                                        ' Sent with 17 in the backup-number position, together
                                        ' with the mapped Privilege and the current AdminV.
                                        If upSBXPC.SetEnrollData1(IdEnroll, _
                                                                    Direccion, _
                                                                    17, _
                                                                    Privilege, _
                                                                    pinned_array, _
                                                                    AdminV) = True Then
                                            sw.WriteLine(" >>> Subiendo ROSTRO OK")
                                            swinfo.WriteLine(" >>> Subiendo ROSTRO OK")
                                            ' A face counts only when SetEnrollData1 returns True.
                                            cRostro += 1
                                        Else
                                            ' The error code is read into valTrans, but this log
                                            ' line only carries the fixed message.
                                            upSBXPC.GetLastError(valTrans)
                                            sw.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                            swinfo.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                        End If
                                    End If
                                ElseIf oRegistrador.Modelo() = "A" Then
                                    ' Starting at Zero lets Finally tell whether the buffer was
                                    ' allocated before an exception.
                                    Dim handle As IntPtr = IntPtr.Zero
                                    Try
                                        ' This is a 400800-byte unmanaged buffer. The photo or
                                        ' template bytes are copied into it and passed to
                                        ' SetEnrollPhotoCS by address.
                                        handle = Runtime.InteropServices.Marshal.AllocHGlobal(400800)
                                        ' A photo file named after IDPersona takes priority. The
                                        ' VL face template is only used when no such file exists.
                                        sRutaRostro = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona.IDPersona & ".jpg"
                                        ' The photo path matches the one pMostrarPersona uses to
                                        ' show the person's photo.
                                        If File.Exists(sRutaRostro) Then
                                            ' Only files smaller than 90162 bytes are sent. Larger
                                            ' photos are logged as a size error and no template
                                            ' fallback is tried.
                                            If My.Computer.FileSystem.GetFileInfo(sRutaRostro).Length < 90162 Then
                                                ' The photo is read whole. The size check above
                                                ' keeps it within the 400800-byte buffer.
                                                Dim MyData() As Byte = File.ReadAllBytes(sRutaRostro)
                                                ' Copies the photo bytes to the start of the
                                                ' unmanaged buffer.
                                                Runtime.InteropServices.Marshal.Copy(MyData, 0, handle, MyData.Length)
                                                ' This call takes the clock's Numero and the Integer
                                                ' IDEnroll, not Direccion, plus the byte count of
                                                ' the data in the buffer.
                                                If upFPClock.SetEnrollPhotoCS(oRegistrador.Numero, oPersona.IDEnroll, MyData.Length, handle) = True Then
                                                    sw.WriteLine(" >>> Subiendo ROSTRO imagen OK")
                                                    swinfo.WriteLine(" >>> Subiendo ROSTRO imagen OK")
                                                    cRostro += 1
                                                Else
                                                    upFPClock.GetLastError(valTrans)
                                                    sw.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                                    swinfo.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                                End If

                                            Else
                                                ' Only upload.log records the size error. The limit
                                                ' is a file length below 90162 bytes.
                                                sw.WriteLine(" >>> Subiendo ROSTRO VL por imagen ERROR de tamaña. Tamaño maximo 90 kb.")
                                            End If
                                        ElseIf oPersona.sFaceTmpVL.Length > 0 Then


                                            ' MyData holds iFaceLenVL bytes. sFaceTmpVL must split
                                            ' into at least that many "+"-separated pieces, and
                                            ' each piece must be a number from 0 to 255 for CByte
                                            ' to accept it.
                                            Dim MyData(oPersona.iFaceLenVL - 1) As Byte
                                            ' The VL face text is split on "+" into one piece per
                                            ' byte.
                                            Dim sTemplatesFaces() As String
                                            Dim i2 As Integer
                                            sTemplatesFaces = Split(oPersona.sFaceTmpVL, "+")

                                            ' Only the first iFaceLenVL pieces are read. Any extra
                                            ' pieces are ignored.
                                            For i2 = 0 To oPersona.iFaceLenVL - 1
                                                If sTemplatesFaces(i2).Length > 0 Then
                                                    ' CByte throws on values outside 0 to 255. The
                                                    ' exception is caught below and shown in a message
                                                    ' box.
                                                    MyData(i2) = CByte(sTemplatesFaces(i2))
                                                End If
                                            Next
                                            ' Copies iFaceLenVL bytes to the buffer. A length
                                            ' above 400800 would overrun it, and this branch does
                                            ' not check that.
                                            Runtime.InteropServices.Marshal.Copy(MyData, 0, handle, MyData.Length)
                                            If upFPClock.SetEnrollPhotoCS(oRegistrador.Numero, oPersona.IDEnroll, MyData.Length, handle) = True Then
                                                sw.WriteLine(" >>> Subiendo ROSTRO template OK")
                                                swinfo.WriteLine(" >>> Subiendo ROSTRO template OK")
                                                cRostro += 1
                                            Else
                                                upFPClock.GetLastError(valTrans)
                                                sw.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                                swinfo.WriteLine(" >>> Subiendo ROSTRO ERROR. Posiblemente el reloj no admita esta funcionalidad")
                                            End If

                                        Else
                                            sw.WriteLine(" >>> No hay rostro para subir")
                                            swinfo.WriteLine(" >>> No hay rostro para subir")
                                        End If
                                    Catch ex As Exception
                                        ' The message is shown, Finally frees the buffer, and the
                                        ' person loop goes on with fingers and cards.
                                        MessageBox.Show(ex.Message)
                                    Finally
                                        ' The unmanaged buffer is freed for each person whatever
                                        ' happened, since it is allocated again on the next pass.
                                        If handle <> IntPtr.Zero Then Runtime.InteropServices.Marshal.FreeHGlobal(handle)
                                    End Try
                                End If
                            End If
                        End If

                        ' Finger upload is independent of the face step and runs whether or not a
                        ' face was sent.
                        If chkHuella.Checked = True Then
                            ' Each model branch walks its own template list, and only that list's
                            ' templates move the bar.
                            If oRegistrador.Modelo() = "1" Then
                                For j = 0 To oPersona.Huellas.Count - 1 'Recorro las huellas que tenga la persona y existan en reloj
                                    Application.DoEvents()
                                    ' The stored ZK template text is sent as is. axCZKEM1.BASE64
                                    ' was set to 1 at the start.
                                    template = oPersona.Huellas.Item(j).Tmp

                                    ' chkBWViejos picks SetUserTmpStr for older black-and-white
                                    ' clocks instead of SetUserTmpExStr.
                                    If chkBWViejos.Checked = True Then
                                        ' The older call takes only the finger index and the
                                        ' template, with no flag argument.
                                        If axCZKEM1.SetUserTmpStr(IdEnroll, _
                                                                      Direccion, _
                                                                      oPersona.Huellas.Item(j).Dedo, _
                                                                      template) = True Then
                                            lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.Huellas.Item(j).Dedo & " OK"
                                            lblInfo.Refresh()
                                            iHuellasOk += 1
                                            sw.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " OK.")
                                            swinfo.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " OK.")
                                        Else
                                            lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.Huellas.Item(j).Dedo & " ERROR"
                                            lblInfo.Refresh()
                                            iHuellasNO += 1
                                            ' The code is read after the failed call and logged
                                            ' with its description from fDescripcionErrorCode.
                                            axCZKEM1.GetLastError(valTrans)
                                            sw.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                            swinfo.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                        End If
                                    Else
                                        ' The flag argument is 1 for every template.
                                        If axCZKEM1.SetUserTmpExStr(IdEnroll, _
                                                                      Direccion, _
                                                                      oPersona.Huellas.Item(j).Dedo, _
                                                                      1, _
                                                                      template) = True Then
                                            lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.Huellas.Item(j).Dedo & " OK"
                                            lblInfo.Refresh()
                                            iHuellasOk += 1
                                            ' Both branches write "B&W" in the log. Only the SDK
                                            ' call differs.
                                            sw.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " OK.")
                                            swinfo.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " OK.")
                                        Else
                                            lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.Huellas.Item(j).Dedo & " ERROR"
                                            lblInfo.Refresh()
                                            iHuellasNO += 1
                                            axCZKEM1.GetLastError(valTrans)
                                            sw.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                            swinfo.WriteLine(" >>>>> B&W Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                        End If
                                    End If

                                    ' The bar moves by the per-template slice. For example, a
                                    ' share of 8 with 2 ZK and 2 FPVL templates gives 2 per
                                    ' template, so on this model only the 2 ZK templates move it,
                                    ' by 4 in all.
                                    pgProgreso.Value = Math.Min(pgProgreso.Maximum, pgProgreso.Value + iPorcentajeHuella)
                                    pgProgreso.Refresh()
                                Next

                            ElseIf oRegistrador.Modelo() = "2" Then
                                ' Model "2" walks the ZK templates as well, but identifies the
                                ' person by Direccion through the SSR_ calls.
                                For j = 0 To oPersona.Huellas.Count - 1
                                    Application.DoEvents()
                                    ' Taken from the ZK list, the same source as model "1".
                                    template = oPersona.Huellas.Item(j).Tmp

                                    ' The user record is written again before every template. If
                                    ' that write fails, the template is not sent and is counted as
                                    ' not uploaded.
                                    If axCZKEM1.SSR_SetUserInfo(IdEnroll, _
                                                                Direccion, _
                                                                oPersona.NombreCorto, _
                                                                psPassword1, _
                                                                oPersona.PrivilegioReloj, _
                                                                True) = True Then


                                        ' Sent only after SSR_SetUserInfo has succeeded for this
                                        ' template.
                                        If axCZKEM1.SetUserTmpExStr(IdEnroll, _
                                                                      Direccion, _
                                                                      oPersona.Huellas.Item(j).Dedo, _
                                                                      1, _
                                                                      template) = True Then
                                            lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.Huellas.Item(j).Dedo & " OK"
                                            lblInfo.Refresh()
                                            ' Counted only when both the user-info call and the
                                            ' template call return True.
                                            iHuellasOk += 1
                                            sw.WriteLine(" >>>> Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " OK.")
                                            swinfo.WriteLine(" >>>> Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " OK.")
                                        Else
                                            lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.Huellas.Item(j).Dedo & " ERROR"
                                            lblInfo.Refresh()
                                            iHuellasNO += 1
                                            axCZKEM1.GetLastError(valTrans)
                                            sw.WriteLine(" >>>> Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                            swinfo.WriteLine(" >>>> Subiendo huella " & oPersona.Huellas.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                        End If
                                    Else
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                                ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.Huellas.Item(j).Dedo & " ERROR"
                                        lblInfo.Refresh()
                                        ' A failed user write counts the template as not uploaded.
                                        ' The error code is read after the log line.
                                        iHuellasNO += 1
                                        sw.WriteLine(" >>>> Subiendo huella (info user) " & oPersona.Huellas.Item(j).Dedo & " ERROR.")
                                        swinfo.WriteLine(" >>>> Subiendo huella (info user) " & oPersona.Huellas.Item(j).Dedo & " ERROR.")
                                        ' The code is written on its own log line after the
                                        ' failure line.
                                        axCZKEM1.GetLastError(valTrans)
                                        sw.WriteLine(valTrans & " " & fDescripcionErrorCode(valTrans))
                                        swinfo.WriteLine(valTrans & " " & fDescripcionErrorCode(valTrans))
                                    End If

                                    ' The bar moves once per template, whether it succeeded or
                                    ' failed.
                                    pgProgreso.Value = Math.Min(pgProgreso.Maximum, pgProgreso.Value + iPorcentajeHuella)
                                    pgProgreso.Refresh()
                                Next
                            ElseIf oRegistrador.Modelo() = "7" Then
                                ' Each model reads its own template set: ZK for "1" and "2", FC
                                ' for "7", and FPVL for "8" and "A".
                                For j = 0 To oPersona.huellasFC.Count - 1
                                    ' Each FC template is split on "+" into at least 354 decimal
                                    ' pieces.
                                    Dim sTemplatesFaces() As String
                                    sTemplatesFaces = Split(oPersona.huellasFC.Item(j).Tmp, "+")
                                    ' Restarts the slot index for this template.
                                    cFingers = 0
                                    Do Until cFingers = 354
                                        ' Slots 354 and above are not touched here, so they keep
                                        ' whatever an earlier face upload wrote into valor. An
                                        ' empty piece also keeps the old value in its slot. The
                                        ' template must split into at least 354 pieces, or the
                                        ' index goes out of range.
                                        If sTemplatesFaces(cFingers).Length > 0 Then valor(cFingers) = CInt(sTemplatesFaces(cFingers))
                                        cFingers += 1
                                    Loop
                                    'HUELLA ZK
                                    If upSBXPC.SetEnrollData1(IdEnroll, _
                                                                Direccion, _
                                                                oPersona.huellasFC.Item(j).Dedo, _
                                                                Privilege, _
                                                                pinned_array, _
                                                                AdminV) = True Then
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.huellasFC.Item(j).Dedo & " OK"
                                        lblInfo.Refresh()
                                        ' Counted only when SetEnrollData1 returns True. The bar
                                        ' does not move inside this loop.
                                        iHuellasOk += 1
                                        sw.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFC.Item(j).Dedo & " OK.")
                                        swinfo.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFC.Item(j).Dedo & " OK.")
                                    Else
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.huellasFC.Item(j).Dedo & " ERROR"
                                        lblInfo.Refresh()
                                        iHuellasNO += 1
                                        upSBXPC.GetLastError(valTrans)
                                        sw.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFC.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                        swinfo.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFC.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                    End If
                                Next
                            ElseIf oRegistrador.Modelo() = "8" Or oRegistrador.Modelo() = "A" Then
                                ' Models "8" and "A" read the FPVL set, with the same 354-value
                                ' layout as model "7", but parse into values rather than valor.
                                For j = 0 To oPersona.huellasFPVL.Count - 1
                                    Dim sTemplatesFaces() As String
                                    ' The template must split into at least 354 pieces, or
                                    ' indexing throws, and no Try surrounds this loop.
                                    sTemplatesFaces = Split(oPersona.huellasFPVL.Item(j).Tmp, "+")
                                    cFingers = 0
                                    Do Until cFingers = 354
                                        ' Slots 354 and 355 of values are never written. An empty
                                        ' piece leaves the value from an earlier template in its
                                        ' slot.
                                        If sTemplatesFaces(cFingers).Length > 0 Then values(cFingers) = CInt(sTemplatesFaces(cFingers))
                                        cFingers += 1
                                    Loop
                                    'HUELLA VL
                                    vParametro = New VariantWrapper(values)
                                    ' The finger index goes in the backup-number position, and
                                    ' values is passed through the VariantWrapper built just
                                    ' before.
                                    If upFPClock.SetEnrollData(IdEnroll, _
                                                                Direccion, _
                                                                IdEnroll, _
                                                                oPersona.huellasFPVL.Item(j).Dedo, _
                                                                Privilege, _
                                                                vParametro, _
                                                                AdminV) = True Then
                                        ' No progress step happens inside this loop either, so on
                                        ' models "7", "8" and "A" a person with templates adds
                                        ' nothing to the bar.
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.huellasFPVL.Item(j).Dedo & " OK"
                                        lblInfo.Refresh()
                                        iHuellasOk += 1
                                        sw.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFPVL.Item(j).Dedo & " OK.")
                                        swinfo.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFPVL.Item(j).Dedo & " OK.")
                                    Else
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", dedo: " & oPersona.huellasFPVL.Item(j).Dedo & " ERROR"
                                        lblInfo.Refresh()
                                        iHuellasNO += 1
                                        upFPClock.GetLastError(valTrans)
                                        sw.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFPVL.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                        swinfo.WriteLine(" >>>> Subiendo huella " & oPersona.huellasFPVL.Item(j).Dedo & " ERROR: " & valTrans & " " & fDescripcionErrorCode(valTrans))
                                    End If
                                Next
                            End If
                        End If
                        ''''''''''''''''''''''''''''
                        '' TRJETAS
                        ''''''''''''''''''''''''''''
                        If chkTarjetas.Checked = True Then
                            ' Card upload needs the user-info option. It sits inside the
                            ' chkInfoUsuario branch.
                            If oRegistrador.Modelo() = "1" Then
                                ' On this model the card travels with the user record.
                                ' CardNumber(0) is set on the SDK object just before SetUserInfo,
                                ' and that call stores it with the user.
                                If axCZKEM1.GetUserInfo(IdEnroll, _
                                                            oPersona.IDEnroll, _
                                                            psNombre1, _
                                                            psPassword1, _
                                                            oPersona.PrivilegioReloj, _
                                                            True) = True Then
                                    ' The card read from the clock is replaced right away by the
                                    ' stored card of the person.
                                    lCardNumber = axCZKEM1.CardNumber(0)
                                    lCardNumber = oPersona.Tarjeta
                                    axCZKEM1.CardNumber(0) = lCardNumber
                                Else
                                    lblInfo.Text = " >> Error get info mBW"
                                    lblInfo.Refresh()
                                    sw.WriteLine(" >>> Obteniendo informacion de usuario. ERROR")
                                    swinfo.WriteLine(" >>> Obteniendo informacion de usuario. ERROR")
                                End If

                                ' The user is written again. This call is what sends the card
                                ' placed in CardNumber(0), and it is made even if GetUserInfo
                                ' failed.
                                If axCZKEM1.SetUserInfo(IdEnroll, _
                                                        oPersona.IDEnroll, _
                                                        oPersona.NombreCorto, _
                                                        psPassword1, _
                                                        oPersona.PrivilegioReloj, _
                                                        True) = True Then
                                    lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                        ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " OK"
                                    lblInfo.Refresh()
                                    sw.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & " OK")
                                    swinfo.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & " OK")
                                Else
                                    lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " ERROR"
                                    lblInfo.Refresh()
                                    sw.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & " ERROR")
                                    swinfo.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & " ERROR")
                                End If
                                '------------------------------------------------------------------------------------------------

                            ElseIf oRegistrador.Modelo() = "2" Then
                                ' The current name, password and privilege are read back from the
                                ' clock. The same values are then written again with the new card
                                ' string, so only the card changes. This overwrites psNombre1,
                                ' psPassword1 and Privilege.
                                If axCZKEM1.SSR_GetUserInfo(IdEnroll, Direccion, psNombre1, psPassword1, Privilege, EnabledFlag) = True Then
                                    ' The card text must be set before SSR_SetUserInfo, because
                                    ' that call is what stores it with the user.
                                    axCZKEM1.SetStrCardNumber(sTexto)

                                    ' The values read from the clock are written back with True as
                                    ' the enabled flag, so only the card text changes.
                                    If axCZKEM1.SSR_SetUserInfo(IdEnroll, Direccion, psNombre1, psPassword1, Privilege, True) = True Then

                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " OK"
                                        lblInfo.Refresh()
                                        sw.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". OK")
                                        swinfo.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". OK")
                                    Else
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " ERROR"
                                        lblInfo.Refresh()
                                        sw.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". ERORR")
                                        swinfo.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". ERORR")
                                    End If
                                    ' Runs only after a successful read, whatever the write
                                    ' returned.
                                    axCZKEM1.RefreshData(IdEnroll)
                                Else
                                    ' A failed read means no card is sent. Only the log records
                                    ' it, and the label keeps its earlier text.
                                    sw.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". ERORR")
                                    swinfo.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". ERORR")
                                End If
                            ElseIf oRegistrador.Modelo() = "7" Then
                                ' Assigning the Long card number to the Integer AdminV is a
                                ' checked conversion, so on this model a card above 2147483647
                                ' is not sent and is logged as an error.
                                If lCardNumber <= Integer.MaxValue Then AdminV = lCardNumber
                                If lCardNumber <= Integer.MaxValue AndAlso upSBXPC.SetEnrollData1(IdEnroll, _
                                                            Direccion, _
                                                            11, _
                                                            Privilege, _
                                                            pinned_array, _
                                                            AdminV) = True Then
                                    lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                         ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " OK"
                                    lblInfo.Refresh()
                                    sw.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". OK")
                                    swinfo.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". OK")
                                Else
                                    lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                        ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " ERROR"
                                    lblInfo.Refresh()
                                    sw.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". ERORR")
                                    swinfo.WriteLine(" >>> Subiendo tarjeta " & lCardNumber & ". ERORR++")
                                End If
                            ElseIf oRegistrador.Modelo() = "8" Or oRegistrador.Modelo() = "A" Then
                                ' Cards must be below 2^32. A value above 2147483647 is turned
                                ' into the negative Int32 with the same 32 bits so it fits AdminV.
                                ' For example, 3000000000 becomes 3000000000 - 4294967296 =
                                ' -1294967296.
                                If lCardNumber < 4294967296 Then
                                    If lCardNumber > 2147483647 Then lCardNumber = lCardNumber - 4294967296

                                    ' After the rewrite the value lies between -2147483648 and
                                    ' 2147483647, so the Long-to-Integer assignment cannot
                                    ' overflow.
                                    AdminV = lCardNumber
                                    ' values is wrapped with whatever template data it holds from
                                    ' earlier. The card travels in AdminV under backup number 11.
                                    vParametro = New VariantWrapper(values)
                                    If upFPClock.SetEnrollData(IdEnroll, _
                                                            Direccion, _
                                                            IdEnroll, _
                                                            11, _
                                                            Privilege, _
                                                            vParametro, _
                                                            AdminV) = True Then
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " OK"
                                        lblInfo.Refresh()
                                        ' The log shows the stored card number, while the label
                                        ' above shows the possibly rewritten lCardNumber.
                                        sw.WriteLine(" >>> Subiendo tarjeta " & oPersona.Tarjeta & ". OK")
                                        swinfo.WriteLine(" >>> Subiendo tarjeta " & oPersona.Tarjeta & ". OK")
                                    Else
                                        lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                            ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " ERROR"
                                        lblInfo.Refresh()
                                        sw.WriteLine(" >>> Subiendo tarjeta " & oPersona.Tarjeta & ". ERORR")
                                        swinfo.WriteLine(" >>> Subiendo tarjeta " & oPersona.Tarjeta & ". ERORR")
                                    End If
                                Else
                                    lblInfo.Text = oRegistrador.Descripcion & " .. " & oPersona.NombreCorto & _
                                        ", idenroll " & oPersona.IDEnroll & ", Tarjeta: " & lCardNumber & " ERROR"
                                    lblInfo.Refresh()
                                    ' Cards of 4294967296 or more are not sent, and this error is
                                    ' logged.
                                    sw.WriteLine(" >>> Subiendo tarjeta " & oPersona.Tarjeta & ". Error: Excede el rango de valores permitido, maximo valor posible = 4294967295")
                                    swinfo.WriteLine(" >>> Subiendo tarjeta " & oPersona.Tarjeta & ". Error: Excede el rango de valores permitido, maximo valor posible = 4294967295")
                                End If
                            End If
                        End If
                    End If
                    'actualizo el progreso
                    If iPorcentajeHuella = 0 Then pgProgreso.Value = Math.Min(pgProgreso.Maximum, pgProgreso.Value + iPorcentajePersona) : pgProgreso.Refresh()
                Next
                ' Each SDK re-enables its clock and disconnects after the person loop. The order
                ' matches the disable step, which ran before the loop.
                If oRegistrador.Modelo() = "2" Or oRegistrador.Modelo() = "1" Then
                    ' True undoes the EnableDevice False set before the person loop.
                    axCZKEM1.EnableDevice(IdEnroll, True)
                    axCZKEM1.Disconnect()
                ElseIf oRegistrador.Modelo() = "7" Then
                    ' -1 re-enables the clock, undoing the 0 sent before the loop.
                    upSBXPC.EnableDevice(IdEnroll, -1)
                    upSBXPC.Disconnect()
                    sw.WriteLine(" >> Desconectado ok")
                    swinfo.WriteLine(" >> Desconectado ok")
                ElseIf oRegistrador.Modelo() = "8" Or oRegistrador.Modelo() = "A" Then
                    ' Same re-enable value as model "7", followed by closing the port opened with
                    ' OpenCommPort.
                    upFPClock.EnableDevice(IdEnroll, -1)
                    upFPClock.CloseCommPort()
                    sw.WriteLine(" >> Desconectado ok")
                    swinfo.WriteLine(" >> Desconectado ok")
                End If
            Else
                ' The clock is skipped and the summary below is still written with the counters as
                ' they stood.
                sw.WriteLine(" >> No se pudo establecer la comunicacion con el registrador.")
                swinfo.WriteLine(" >> No se pudo establecer la comunicacion con el registrador.")
            End If

            ' The per-clock summary goes only to upload.log. iPersonasOk and cRostro are running
            ' totals, and the finger counts belong to this clock.
            sw.WriteLine(" > FIN registrador " & oRegistrador.Descripcion & _
                         ". Personas subidas: " & iPersonasOk & _
                         ". Huellas subidas: " & iHuellasOk & _
                         ". Huellas NO subidas = " & iHuellasNO & _
                         ". Rostros: " & cRostro)
            ' The label shows the same figures after each clock, so at the end it holds the last
            ' clock's summary.
            lblInfo.Text = ". Personas " & iPersonasOk & _
                                ". Huellas ok: " & iHuellasOk & _
                                ". Huellas eror = " & iHuellasNO & _
                                ". Rostros: " & cRostro

            ' A blank line separates clocks in both logs.
            sw.WriteLine()
            swinfo.WriteLine()
        Next
' This point is also reached from the pen-drive Catch. The logs are always closed here, and the
' bar is set to 100 whatever happened.
fin:
        ' Every path that reaches fin writes the closing line with the current time to both logs.
        sw.WriteLine()
        sw.WriteLine(Now & " - Fin de subida de huellas.")
        swinfo.WriteLine(Now & " - Fin de subida de huellas.")

        ' Closing flushes both log files so they can be opened as soon as lblLog is shown.
        sw.Close()
        ' Both writers are closed here on every path that reaches fin.
        swinfo.Close()
        ' Unpins valor once per run. Early exits before fin free it themselves, and none free it
        ' twice.
        pinned_handle.Free()
        ' The log link appears only after both files are flushed and closed.
        lblLog.Visible = True
        ' The bar is set to 100 whether or not the upload succeeded.
        pgProgreso.Value = 100
        ' Restores the cursor set at the start of the method.
        Me.Cursor = Cursors.Default
    End Sub

End Class
