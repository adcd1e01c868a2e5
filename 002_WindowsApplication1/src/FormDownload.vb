' Reads the users enrolled on a time clock, or listed in a pen-drive user.dat file, into
' lvPersonasNuevas, then imports the checked rows into the personas table with their fingerprint
' and face templates, or deletes them from the device. General.oRegistrador.Modelo picks the
' device object: oRegZK for "1" and "2", dwnSBXPC for "7", dwnFPClock for "8" and "A". A
' registrador must be selected first; btnNavegar or btnUpload then fills the list and sets
' lblConectado to "Conectado", the flag that btnDescargar and btnBorrarPersona require and that
' their normal runs reset to "Desconectado". The lblReloj text "Registrador: PEN DRIVE" switches
' btnDescargar to reading templates from a file.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports MaquinaEstado
Public Class FormDownload

    ''' <summary>
    ''' COM object used for every device call when General.oRegistrador.Modelo is "8" or "A";
    ''' btnNavegar opens it with SetIPAddress followed by OpenCommPort, and the exit, download and
    ''' delete handlers close it with CloseCommPort.
    ''' </summary>
    Private dwnFPClock As New FP_CLOCKLib.FP_CLOCK
    ''' <summary>
    ''' Device object for models "1" and "2". Its BASE64 property is set to 1 before template or
    ''' delete calls, and btnBorrarPersona calls its Disconnect at the very end whatever the model.
    ''' </summary>
    Private oRegZK As New zkemkeeper.CZKEM

    ''' <summary>
    ''' ListView.Sort reorders the items using the sorting the list view is already configured with;
    ''' the clicked column in e is not read, so every header click applies the same ordering.
    ''' </summary>
    Private Sub lvPersonasNuevas_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvPersonasNuevas.ColumnClick
        Me.lvPersonasNuevas.Sort()
    End Sub

    ''' <summary>
    ''' Locks every panel and the four action buttons before long device or file work that runs on
    ''' the UI thread, so the user cannot start a second operation in the middle of one.
    ''' </summary>
    Public Sub pInhabilitarControles()
        PanelPersonasNuevas.Enabled = False
        panelRegistradores.Enabled = False
        panelParametros.Enabled = False
        panelEstado.Enabled = False

        btnNavegar.Enabled = False
        btnUpload.Enabled = False
        btnDescargar.Enabled = False
        btnBorrarPersona.Enabled = False


        ' Refresh repaints the disabled state at once; the device calls that follow block the
        ' message loop, so without it the panels would still look enabled until the operation
        ' ended.
        PanelPersonasNuevas.Refresh()
        panelRegistradores.Refresh()
        panelParametros.Refresh()
        panelEstado.Refresh()
        panelBotonera.Refresh()

    End Sub
    Private Sub pHabilitarControlesEdicion()

    End Sub
    ''' <summary>
    ''' Re-enables the panels and action buttons only when the logged-in user's PermisoDownload
    ''' equals pABM; for any other permission the controls keep their state, which after
    ''' pInhabilitarControles means disabled. Every long operation ends with this call, so the
    ''' permission test is repeated each time.
    ''' </summary>
    Public Sub pHabilitarControles()
        If General.oUsuarioLogueado.PermisoDownload = pABM Then
            PanelPersonasNuevas.Enabled = True
            panelRegistradores.Enabled = True
            panelParametros.Enabled = True
            panelEstado.Enabled = True

            btnNavegar.Enabled = True
            btnUpload.Enabled = True
            btnDescargar.Enabled = True
            btnBorrarPersona.Enabled = True
        End If


        ' Focus goes back to the user list, and the panels are repainted even when the permission
        ' test left them disabled.
        Me.lvPersonasNuevas.Select()
        PanelPersonasNuevas.Refresh()
        panelRegistradores.Refresh()
        panelParametros.Refresh()
        panelEstado.Refresh()
        panelBotonera.Refresh()

    End Sub

    Private Sub FormDownload_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Prepares the form: clears the status labels, loads the registradores, sets the default
    ''' options and, through the disable-then-enable pair, lets the user's permission decide which
    ''' controls start enabled.
    ''' </summary>
    Private Sub FormDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblEstado.Text = ""
        lblEstado1.Text = ""
        lblReloj.Text = ""


        ' Only rel_modelo values "1", "2", "7", "8" and "A" are listed, the model codes that the
        ' connect, read, download and delete branches of this form handle. Rows come ordered by
        ' description, and column 0 holds idreloj, which pSeleccionarRegistrador reads back.
        pCargarListaRegistradoresDwn("select idreloj, rel_descripcion from registradores where rel_modelo in('1','2','7','8','A') order by rel_descripcion", Me.lvRegistradores)
        ' Checking chkInformacion fires its CheckedChanged handler, which unchecks chkHuellas.
        ' chkInformacion decides whether btnDescargar refreshes user data before saving, and
        ' chkSobreescribir whether people already in the database are processed again.
        chkInformacion.Checked = True     'Descarga de info
        chkSobreescribir.Checked = True

        Me.lblLog.Visible = False
        Me.pbProgreso.Visible = True
        Me.pbProgreso.Value = 0

        ' Disabling first and then enabling means the final state depends only on the permission
        ' test in pHabilitarControles.
        pInhabilitarControles()
        pHabilitarControles()
        ' With no item focused yet, pSeleccionarRegistrador falls back to index 0, so the first
        ' registrador in description order becomes General.oRegistrador.
        If Me.lvRegistradores.Items.Count > 0 Then
            pSeleccionarRegistrador()

        End If

        ' The finger-count choices run from 0 to 10 and only models "7", "8" and "A" read them in
        ' btnDescargar. 0 means no fixed count: fingers are read until the first one that fails. A
        ' value N stops the loop once finger index N-1 has been tried.
        cbCantidadHuellas.Items.Clear()
        cbCantidadHuellas.Items.Add("0")
        cbCantidadHuellas.Items.Add("1")
        cbCantidadHuellas.Items.Add("2")
        cbCantidadHuellas.Items.Add("3")
        cbCantidadHuellas.Items.Add("4")
        cbCantidadHuellas.Items.Add("5")
        cbCantidadHuellas.Items.Add("6")
        cbCantidadHuellas.Items.Add("7")
        cbCantidadHuellas.Items.Add("8")
        cbCantidadHuellas.Items.Add("9")
        cbCantidadHuellas.Items.Add("10")

        cbCantidadHuellas.Text = "0"
    End Sub
    ''' <summary>
    ''' Queries huellas for this idpersona and finger and returns True when at least one such row
    ''' exists; it returns False when none exists and also when the query throws, after showing the
    ''' error with the command text. The connection is opened if closed and left open for the
    ''' caller.
    ''' </summary>
    Public Function fHuellaNueva(ByVal idPersona As Long, ByVal idHuella As Integer, ByVal oCNX As OleDbConnection) As Boolean
        Dim oCmd As New OleDbCommand
        Dim oReader As OleDbDataReader

        Dim bHuellaNueva As Boolean = False
        Try
            oCmd.Connection = oCNX
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()

            ' hue_dedo is compared as text, matching the quoted finger number that btnDescargar
            ' inserts, while idpersona is compared as a number.
            oCmd.CommandText = "select * from huellas where idpersona = " & idPersona & " and hue_dedo = '" & idHuella & "'"

            oReader = oCmd.ExecuteReader
            ' Any returned row sets the result; the number of rows does not matter.
            While oReader.Read
                bHuellaNueva = True
            End While
            oReader.Close()

        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & ".  CMD= " & oCmd.CommandText, "Rutina fHuellaNueva", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bHuellaNueva
    End Function

    ''' <summary>
    ''' After the new registrador is loaded, the finger-count controls are enabled only for models
    ''' "7", "8" and "A", since only their branches in btnDescargar consult cbCantidadHuellas.
    ''' </summary>
    Private Sub lvRegistradores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvRegistradores.SelectedIndexChanged

        pSeleccionarRegistrador()
        If General.oRegistrador.Modelo = "7" Or General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
            cbCantidadHuellas.Enabled = True
            lblCantidadHuellas.Enabled = True
            lblInfoCantidadHuellas.Enabled = True
        Else
            cbCantidadHuellas.Enabled = False
            lblCantidadHuellas.Enabled = False
            lblInfoCantidadHuellas.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Makes the highlighted row of lvRegistradores the current registrador: its idreloj text goes
    ''' into General.oRegistrador.IDRegistrador, and General.oRegistrador is then replaced by the
    ''' full record from fBuscarRegistrador. The user list is cleared because it belonged to the
    ''' previous device. An empty registrador list leaves General.oRegistrador untouched.
    ''' </summary>
    Public Sub pSeleccionarRegistrador()
        Dim iRegistrador As Integer
        Dim clickeado As Boolean = True
        Dim i As Integer

        If Me.lvRegistradores.Items.Count > 0 Then

            If clickeado Then
                ' FocusedItem is Nothing until some row has had focus, so reading Index raises
                ' NullReferenceException and the handler falls back to the first row.
                Try
                    iRegistrador = Me.lvRegistradores.FocusedItem.Index
                Catch ex As System.NullReferenceException

                    iRegistrador = 0
                End Try
            Else 'buscando el indice
                For i = 0 To Me.lvRegistradores.Items.Count - 1

                    If CDbl(Me.lvRegistradores.Items(i).Text) = General.oPersona.IDPersona Then
                        iRegistrador = Me.lvRegistradores.Items(i).Index
                        Me.lvRegistradores.Items(iRegistrador).Selected = True
                    End If
                Next

            End If

            General.oRegistrador.IDRegistrador = Me.lvRegistradores.Items(iRegistrador).Text
            General.oRegistrador = General.fBuscarRegistrador(General.oRegistrador.IDRegistrador, General.oCNX)

            Me.lvPersonasNuevas.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Connects to the selected registrador and lists its enrolled users. Any earlier connection on
    ''' the three device objects is dropped first, then the object for the model connects with the
    ''' stored password, port, number, speed, IP and TCP port. Each user becomes a row whose columns
    ''' are, in order, enroll id, name, privilege label, card or lIDEnroll, sTmp or iFullFG, and an
    ''' empty sClave; btnDescargar reads those columns back by position.
    ''' </summary>
    Private Sub btnNavegar_Click(sender As Object, e As EventArgs) Handles btnNavegar.Click
        Dim iCodigoReg As Integer
        Dim iError As Integer
        Dim iIndex As Integer

        Dim iPrivilegio As Integer
        Dim sIndex, sTmp, sTarjeta, sClave As String

        Dim iPassword As Integer
        ' navegacion.log is overwritten on each navigation and closed before every Exit Sub and at
        ' the end.
        Dim oStreamWriter As System.IO.StreamWriter = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\navegacion.log", False)

        Dim lNumero As Long
        Dim lIDEnroll As Long, iTmpLen As Long
        Dim iFullFG As Integer
        Dim iFullIndex, iEnrollNo, iBackupNumber As Integer
        Dim bHabilitado As Boolean
        Dim iTmpVar() As VariantType
        Dim vTmpVar As Object

        Dim sDwnNombreCorto As String

        Dim Listitem As ListViewItem

        'ZK Registradores
        Dim bRegistradorConectado As Boolean

        ' An IDRegistrador of 0 or less means no registrador has been selected, so nothing is
        ' attempted.
        If General.oRegistrador.IDRegistrador <= 0 Then
            MessageBox.Show("Debe seleccionar un registrador")
            oStreamWriter.Close()
            Exit Sub
        End If


        ' When a previous navigation left a connection, all three device objects are released,
        ' each in its own Try so an error from an object that was never connected does not stop
        ' the others or the new connection.
        If Me.lblConectado.Text = "Conectado" Then
            Try
                Me.dwnSBXPC.Disconnect()
            Catch ex As Exception

            End Try

            Try
                Me.oRegZK.Disconnect()
            Catch ex As Exception

            End Try
            Try
                Me.dwnFPClock.CloseCommPort()
            Catch ex As Exception

            End Try
        End If


        Me.lblReloj.Text = "Registrador: " + General.oRegistrador.Descripcion

        Me.lblReloj.Refresh()
        Me.lblEstado.Text = "Leyendo registrador ..."
        Me.lblEstado.Refresh()
        ' Controls stay locked from here until pHabilitarControles runs, on the early exit below
        ' or at the end.
        Me.pInhabilitarControles()

        sDwnNombreCorto = "" : sTmp = "" : sClave = ""


        Me.Cursor = Cursors.WaitCursor

        ' Connection parameters come from General.oRegistrador: Clave becomes the communication
        ' password, Numero the machine number, Funciones.fNumeroPuerto turns serie into the serial
        ' port number, and Velocidad and TCP give the speed and the network port.
        iPassword = CInt(General.oRegistrador.Clave)
        lNumero = CInt(General.oRegistrador.Numero)
        iCodigoReg = Funciones.fNumeroPuerto(General.oRegistrador.serie)
        Dim iSpeed As Integer = CInt(General.oRegistrador.Velocidad)
        Dim iTCP As Integer = General.oRegistrador.TCP

        bRegistradorConectado = False

        ' Models "1" and "2" need the communication password set before any connect call; if
        ' SetCommPassword fails the handler restores the cursor and controls and stops without
        ' connecting.
        If General.oRegistrador.Modelo = "1" Or General.oRegistrador.Modelo = "2" Then

            If Not Me.oRegZK.SetCommPassword(iPassword) Then
                MsgBox("Error de datos, no se puede establecer la clave de comunicacion")
                oStreamWriter.Close()
                pHabilitarControles()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' TipoComunicacion picks the link: tSERIE uses the serial port, machine number and
            ' speed, tETH uses the trimmed IP and TCP port, and any other value is treated as USB
            ' with the machine number.
            If General.oRegistrador.TipoComunicacion = tSERIE Then
                bRegistradorConectado = Me.oRegZK.Connect_Com(iCodigoReg, CInt(lNumero), iSpeed)
            ElseIf General.oRegistrador.TipoComunicacion = tETH Then
                bRegistradorConectado = Me.oRegZK.Connect_Net(Trim(General.oRegistrador.IP), iTCP)
            Else
                bRegistradorConectado = Me.oRegZK.Connect_USB(lNumero)
            End If

        Else
            ' Model "7" connects over TCP/IP with the password in one call. Models "8" and "A"
            ' first pass IP, port and password to SetIPAddress and open the port only if that
            ' succeeded; any other model leaves bRegistradorConectado False and ends in the error
            ' message below.
            If General.oRegistrador.Modelo = "7" Then
                bRegistradorConectado = Me.dwnSBXPC.ConnectTcpip(CInt(lNumero), Trim(General.oRegistrador.IP), iTCP, iPassword)

            ElseIf General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
                If Me.dwnFPClock.SetIPAddress(Trim(General.oRegistrador.IP), iTCP, CInt(General.oRegistrador.Clave)) Then
                    bRegistradorConectado = Me.dwnFPClock.OpenCommPort(CInt(lNumero))
                End If
            End If
        End If


        Try

            ' lblConectado's text is the connection flag the download and delete handlers check,
            ' so it is set only after a successful connect.
            If bRegistradorConectado Then
                Me.lblConectado.Text = "Conectado"
                Me.lblConectado.ForeColor = Color.DarkGreen
                Me.lblConectado.Refresh()

                Me.lvPersonasNuevas.View = View.Details
                Me.lvPersonasNuevas.Items.Clear()

                ' ReadAllUserID loads the user table into the device object; the GetAllUserInfo,
                ' SSR_GetAllUserInfo and GetAllUserID loops below then return one entry per call
                ' until they return False.
                If General.oRegistrador.Modelo = "1" Or General.oRegistrador.Modelo = "2" Then
                    iError = Me.oRegZK.ReadAllUserID(CInt(lNumero))
                ElseIf General.oRegistrador.Modelo = "7" Then
                    ' dwnSBXPC.DotNET is called before the model "7" reads here, and again before
                    ' the download loop in btnDescargar.
                    Me.dwnSBXPC.DotNET()
                    iError = Me.dwnSBXPC.ReadAllUserID(CInt(lNumero))
                ElseIf General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
                    iError = Me.dwnFPClock.ReadAllUserID(CInt(lNumero))
                End If

                ' iError receives ReadAllUserID's result as an Integer; any nonzero value passes
                ' this test, so a Boolean True (-1) does. False, or a model no branch matched,
                ' leaves 0 and no rows are added.
                If iError Then

                    If General.oRegistrador.Modelo = "1" Then
                        ' Model "1" walks users by integer index, and the card is fetched with
                        ' GetStrCardNumber right after each user record. The fourth output, sTmp,
                        ' ends up in column 4, which btnDescargar reads as ClaveReloj.
                        While Me.oRegZK.GetAllUserInfo(CInt(lNumero), iFullIndex, sDwnNombreCorto, sTmp, iPrivilegio, bHabilitado)

                            Me.oRegZK.GetStrCardNumber(sTarjeta)

                            Listitem = New ListViewItem
                            Listitem.Text = iFullIndex

                            ' A user with no stored name is shown under its enroll id, so column 1
                            ' is never empty; btnDescargar copies this column into NombreCorto.
                            If sDwnNombreCorto = "" Then
                                Listitem.SubItems.Add(iFullIndex)
                            Else
                                Listitem.SubItems.Add(Trim(sDwnNombreCorto))
                            End If

                            ' For models "1" and "2", privileges 0 to 3 map to Fichador,
                            ' Enrolador, Administrador and Supervisor; btnDescargar turns the
                            ' label back into a number with fMsgTipoEnroll.
                            If iPrivilegio = 0 Then
                                Listitem.SubItems.Add("Fichador")
                            ElseIf iPrivilegio = 1 Then
                                Listitem.SubItems.Add("Enrolador")
                            ElseIf iPrivilegio = 2 Then
                                Listitem.SubItems.Add("Administrador")
                            ElseIf iPrivilegio = 3 Then
                                Listitem.SubItems.Add("Supervisor")
                            End If
                            ' Column 3 is the card, column 4 the sTmp value and column 5 sClave,
                            ' which is always empty here, so btnDescargar stores -1 as pinPerDrive
                            ' for rows read from a device.
                            Listitem.SubItems.Add(sTarjeta)          'interface 1
                            Listitem.SubItems.Add(sTmp)              'interface 1
                            Listitem.SubItems.Add(sClave)
                            Me.lvPersonasNuevas.Items.Add(Listitem)
                        End While
                    ElseIf General.oRegistrador.Modelo = "2" Then
                        sIndex = ""

                        ' Model "2" uses the SSR calls, which identify users by a string enroll
                        ' id; sIndex starts empty and is filled by each call.
                        While Me.oRegZK.SSR_GetAllUserInfo(CInt(lNumero), sIndex, sDwnNombreCorto, sTmp, iPrivilegio, bHabilitado)

                            Me.oRegZK.GetStrCardNumber(sTarjeta)

                            Listitem = New ListViewItem
                            Listitem.Text = sIndex

                            If sDwnNombreCorto = "" Then
                                Listitem.SubItems.Add(sIndex)
                            Else
                                Listitem.SubItems.Add(Trim(sDwnNombreCorto))
                            End If

                            If iPrivilegio = 0 Then
                                Listitem.SubItems.Add("Fichador")
                            ElseIf iPrivilegio = 1 Then
                                Listitem.SubItems.Add("Enrolador")
                            ElseIf iPrivilegio = 2 Then
                                Listitem.SubItems.Add("Administrador")
                            ElseIf iPrivilegio = 3 Then
                                Listitem.SubItems.Add("Supervisor")
                            End If
                            Listitem.SubItems.Add(sTarjeta)          'interface 1
                            Listitem.SubItems.Add(sTmp)              'interface 1
                            Listitem.SubItems.Add(sClave)
                            Me.lvPersonasNuevas.Items.Add(Listitem)
                        End While

                    ElseIf General.oRegistrador.Modelo = "7" Then
                        ' GetAllUserID can return the same user once per enrolled record, so
                        ' iIndex keeps the last id added and a row is created only when the id
                        ' changes. Starting at -1 guarantees the first user is added; only
                        ' consecutive repeats are skipped.
                        iIndex = -1
                        While Me.dwnSBXPC.GetAllUserID(CInt(lNumero), iFullIndex, iEnrollNo, iBackupNumber, iPrivilegio, bHabilitado)
                            ' Reset before every entry so a value from the previous user cannot
                            ' appear in this user's row when a call leaves its output untouched.
                            lIDEnroll = 0 : iFullFG = 0 : sDwnNombreCorto = ""
                            If iIndex <> iFullIndex Then
                                ' Two GetEnrollData1 calls with codes 11 and 10 fill the values
                                ' shown in columns 3 and 4: lIDEnroll comes from the first call's
                                ' last argument and iFullFG from the second's.
                                Me.dwnSBXPC.GetEnrollData1(CInt(lNumero), iFullIndex, 11, iPrivilegio, iFullFG, lIDEnroll)
                                Me.dwnSBXPC.GetEnrollData1(CInt(lNumero), iFullIndex, 10, iPrivilegio, iTmpLen, iFullFG)
                                Me.dwnSBXPC.GetUserName1(CInt(lNumero), iFullIndex, sDwnNombreCorto)
                                Listitem = New ListViewItem
                                Listitem.Text = iFullIndex

                                If sDwnNombreCorto = "" Then
                                    Listitem.SubItems.Add(iFullIndex)
                                Else
                                    Listitem.SubItems.Add(Trim(sDwnNombreCorto))
                                End If

                                ' Model "7" uses its own label table: 0 and 3 both show Fichador,
                                ' 1 Supervisor, 2 Enrolador.
                                If iPrivilegio = 0 Then
                                    Listitem.SubItems.Add("Fichador")

                                ElseIf iPrivilegio = 1 Then
                                    Listitem.SubItems.Add("Supervisor")
                                ElseIf iPrivilegio = 2 Then
                                    Listitem.SubItems.Add("Enrolador")
                                ElseIf iPrivilegio = 3 Then
                                    Listitem.SubItems.Add("Fichador")
                                End If

                                Listitem.SubItems.Add(lIDEnroll)               'interface 1
                                Listitem.SubItems.Add(iFullFG)              'interface 1
                                Listitem.SubItems.Add(sClave)
                                Me.lvPersonasNuevas.Items.Add(Listitem)
                                iIndex = iFullIndex
                            End If
                        End While

                    ElseIf General.oRegistrador.Modelo = "8" Then
                        ' For model "8", lista is created empty for each navigation, and
                        ' Funciones.fAgregarLista decides, from the id and lista, whether this
                        ' entry produces a row.
                        Dim lista As New List(Of cPersonaEnrolada)
                        While Me.dwnFPClock.GetAllUserID(CInt(lNumero), iFullIndex, iEnrollNo, iBackupNumber, iPrivilegio, bHabilitado)
                            If Funciones.fAgregarLista(iFullIndex, lista) Then

                                ' The two GetEnrollData calls with codes 11 and 10 fill lIDEnroll
                                ' and iFullFG, which become columns 3 and 4.
                                Me.dwnFPClock.GetEnrollData(CInt(lNumero), iFullIndex, CInt(lNumero), 11, iPrivilegio, iTmpVar, lIDEnroll)
                                Me.dwnFPClock.GetEnrollData(CInt(lNumero), iFullIndex, CInt(lNumero), 10, iPrivilegio, iTmpVar, iFullFG)

                                ' The name is passed in a VariantWrapper so COM interop sends it
                                ' as a VARIANT by reference; the value written back by GetUserName
                                ' is read with ToString.
                                vTmpVar = New VariantWrapper(sDwnNombreCorto)
                                Me.dwnFPClock.GetUserName(0, CInt(lNumero), iFullIndex, CInt(lNumero), vTmpVar)
                                sDwnNombreCorto = vTmpVar.ToString()

                                Listitem = New ListViewItem
                                Listitem.Text = iFullIndex

                                If sDwnNombreCorto = "" Then
                                    Listitem.SubItems.Add(iFullIndex)
                                Else
                                    Listitem.SubItems.Add(Trim(sDwnNombreCorto))
                                End If

                                If iPrivilegio = 0 Then
                                    Listitem.SubItems.Add("Fichador")

                                ElseIf iPrivilegio = 1 Then
                                    Listitem.SubItems.Add("Supervisor")
                                ElseIf iPrivilegio = 2 Then
                                    Listitem.SubItems.Add("Enrolador")
                                ElseIf iPrivilegio = 3 Then
                                    Listitem.SubItems.Add("Fichador")
                                End If
                                ' A negative lIDEnroll is read as the signed form of an unsigned
                                ' 32-bit value, and adding 2^32 shows the unsigned number: -1
                                ' becomes 4294967295 and -2147483648 becomes 2147483648, while
                                ' zero and positive values are left alone.
                                If lIDEnroll < 0 Then
                                    lIDEnroll = lIDEnroll + 4294967296
                                End If
                                Listitem.SubItems.Add(lIDEnroll)               'interface
                                Listitem.SubItems.Add(iFullFG)              'interface 
                                Listitem.SubItems.Add(sClave)
                                Me.lvPersonasNuevas.Items.Add(Listitem)
                            End If
                            ' Cleared after each entry, including skipped ones, so the next user
                            ' starts from zero values and an empty name.
                            lIDEnroll = 0 : iFullFG = 0 : sDwnNombreCorto = ""
                        End While
                    ElseIf General.oRegistrador.Modelo = "A" Then
                        ' Model "A" follows the same path as "8", except that the name column
                        ' falls back to the enroll id when GetUserName returns False, and
                        ' privilege 3 shows Supervisor instead of Fichador.
                        Dim lista As New List(Of cPersonaEnrolada)
                        While Me.dwnFPClock.GetAllUserID(CInt(lNumero), iFullIndex, iEnrollNo, iBackupNumber, iPrivilegio, bHabilitado)
                            If Funciones.fAgregarLista(iFullIndex, lista) Then
                                Listitem = New ListViewItem
                                Listitem.Text = iFullIndex
                                Me.dwnFPClock.GetEnrollData(CInt(lNumero), iFullIndex, CInt(lNumero), 11, iPrivilegio, iTmpVar, lIDEnroll)
                                Me.dwnFPClock.GetEnrollData(CInt(lNumero), iFullIndex, CInt(lNumero), 10, iPrivilegio, iTmpVar, iFullFG)

                                vTmpVar = New VariantWrapper(sDwnNombreCorto)
                                If Me.dwnFPClock.GetUserName(0, CInt(lNumero), iFullIndex, CInt(lNumero), vTmpVar) Then
                                    sDwnNombreCorto = vTmpVar.ToString()
                                    Listitem.SubItems.Add(Trim(sDwnNombreCorto))

                                Else
                                    Listitem.SubItems.Add(iFullIndex)
                                End If

                                If iPrivilegio = 0 Then
                                    Listitem.SubItems.Add("Fichador")

                                ElseIf iPrivilegio = 1 Then
                                    Listitem.SubItems.Add("Supervisor")
                                ElseIf iPrivilegio = 2 Then
                                    Listitem.SubItems.Add("Enrolador")
                                ElseIf iPrivilegio = 3 Then
                                    Listitem.SubItems.Add("Supervisor")
                                End If
                                If lIDEnroll < 0 Then
                                    lIDEnroll = lIDEnroll + 4294967296
                                End If
                                Listitem.SubItems.Add(lIDEnroll)               'interface
                                Listitem.SubItems.Add(iFullFG)              'interface 
                                Listitem.SubItems.Add(sClave)
                                Me.lvPersonasNuevas.Items.Add(Listitem)
                            End If
                            lIDEnroll = 0 : iFullFG = 0 : sDwnNombreCorto = ""
                        End While
                    End If
                End If
            Else
                ' A failed connection leaves lblConectado unchanged and does not touch the list.
                MsgBox("no se pudo comunicar con el registrador, verifique los parametros y vuelva a intentar.")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        oStreamWriter.Close()

        Me.lblEstado.Text = "Fin de lectura del registrador"
        ' The count is the number of rows added, which for models "7", "8" and "A" excludes the
        ' repeated entries skipped above.
        Me.lblEstado1.Text = "Cantidad de personas leidos: " & Me.lvPersonasNuevas.Items.Count
        Me.lblEstado.Refresh()
        Me.lblEstado1.Refresh()

        pHabilitarControles()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ToolStripLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripLabel1.Click
        Dim i As Integer

        For i = 0 To Me.lvPersonasNuevas.Items.Count - 1
            Me.lvPersonasNuevas.Items(i).Checked = True
        Next
    End Sub

    Private Sub ToolStripLabel5_Click(sender As Object, e As EventArgs) Handles ToolStripLabel5.Click
        Dim i As Integer

        For i = 0 To Me.lvPersonasNuevas.Items.Count - 1
            Me.lvPersonasNuevas.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Loads General.oPersona for the focused row: its enroll id is stored in IDEnroll and the
    ''' whole object is then replaced by fBuscarPersonaIdEnroll's result. Without a focused item the
    ''' first row is used, as in pSeleccionarRegistrador.
    ''' </summary>
    Private Sub lvPersonasNuevas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPersonasNuevas.SelectedIndexChanged

        Dim iPersona As Integer
        Dim clickeado As Boolean = True
        Dim i As Integer

        If Me.lvPersonasNuevas.Items.Count > 0 Then

            If clickeado Then
                Try
                    iPersona = Me.lvPersonasNuevas.FocusedItem.Index
                Catch ex As System.NullReferenceException

                    iPersona = 0
                End Try
            Else 'buscando el indice
                For i = 0 To Me.lvPersonasNuevas.Items.Count - 1

                    If CDbl(Me.lvPersonasNuevas.Items(i).Text) = General.oPersona.IDPersona Then
                        iPersona = Me.lvPersonasNuevas.Items(i).Index
                        Me.lvPersonasNuevas.Items(iPersona).Selected = True
                    End If
                Next

            End If

            General.oPersona.IDEnroll = Me.lvPersonasNuevas.Items(iPersona).Text
            General.oPersona = General.fBuscarPersonaIdEnroll(General.oPersona.IDEnroll, General.oCNX)

        End If
    End Sub

    ''' <summary>
    ''' Checks only the rows whose enroll id has no person in the database, where
    ''' fBuscarPersonaIdEnroll returns IDPersona -1, and unchecks the rest, so a following download
    ''' imports just new people. General.oPersona is overwritten on every row and ends holding the
    ''' last row's lookup.
    ''' </summary>
    Private Sub ToolStripLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripLabel4.Click
        Dim i As Integer

        For i = 0 To Me.lvPersonasNuevas.Items.Count - 1
            General.oPersona.IDEnroll = Me.lvPersonasNuevas.Items(i).Text

            General.oPersona = General.fBuscarPersonaIdEnroll(General.oPersona.IDEnroll, General.oCNX)
            If General.oPersona.IDPersona = -1 Then
                Me.lvPersonasNuevas.Items(i).Checked = True
            Else
                Me.lvPersonasNuevas.Items(i).Checked = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Marks the form as disconnected, releases the device object for the current model and closes.
    ''' Models other than "1", "2" and "7" fall to dwnFPClock.CloseCommPort, and any error while
    ''' disconnecting is ignored so the form always closes.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click

        Me.lblConectado.Text = "No conectado"
        Me.lblConectado.ForeColor = Color.DarkRed


        Try
            If General.oRegistrador.Modelo = "7" Then
                Me.dwnSBXPC.Disconnect()
            ElseIf General.oRegistrador.Modelo = "2" Or General.oRegistrador.Modelo = "1" Then
                Me.oRegZK.Disconnect()
            Else

                Me.dwnFPClock.CloseCommPort()
            End If
        Catch ex As Exception

        End Try
        Me.lvPersonasNuevas.Items.Clear()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Imports every checked row into the database. For each person it builds a persona from the
    ''' row's columns, optionally refreshes name, password and card from the device, reads a face
    ''' template for models "2", "7" and "A", inserts or updates the personas row, and then stores
    ''' fingerprint templates read from the device or from the chosen fp10.1 file. Progress goes to
    ''' two logs, and the device is disconnected at the end.
    ''' </summary>
    Private Sub btnDescargar_Click(sender As Object, e As EventArgs) Handles btnDescargar.Click
        Dim i As Integer
        Dim j As Integer
        Dim oPersona As New persona
        Dim oPersona2 As persona

        Dim bRegistradorConectado As Boolean

        Dim oStreamWriter As System.IO.StreamWriter
        Dim sNombreCorto, sClave, sTarjeta As String        'interface 1
        Dim iPrivilegio As Integer
        Dim iTmpLen As Integer                                      'interface 1
        Dim sIDEnroll As String                                     'interface 1
        Dim sTmp As String                                          'interface 1
        Dim iTmpsPerLeidas, iHuellasLeidas, iRostrosLeidos As Integer
        Dim sDescripcionTmp As String = "huellas"                   'interface 3
        Dim iHuellasEscritas As Integer
        Dim iError As Integer
        Dim iCodigoReg As Integer
        Dim iPenId As Integer
        Dim iFacidx As Integer
        Dim iClaveEnroll As Integer

        Dim oCmd As New OleDbCommand

        Dim DedoHuella As Integer                                      'interface 1
        Dim bHabilitado As Boolean                                  'interface 2

        Dim iHuellasPersona As Integer
        Dim uDisk As New Structs.UDisk

        Dim OpenFileDialog As Windows.Forms.OpenFileDialog
        Dim sArchivoHuellas As String = ""
        Dim FS As FileStream
        Dim ReadedBuf As Byte()
        Dim iLargoArchivo As Integer
        Dim iPos As Integer
        Dim pos As Integer
        Dim BufferLen As Integer
        Dim SingleDataBuf As Byte()

        'Variables para imagenes faciales
        Dim iFaceLen, iFaceLenFC, iFaceLenVL As Integer
        Dim sFaceTmp As String
        ' iFaceTmp has 6918 Integer slots and iPenFaceTmp 356, since VB array bounds are
        ' inclusive. iFaceTmp receives model "7" face and fingerprint data through a raw pointer,
        ' so it is pinned below.
        Dim iFaceTmp(6917) As Integer
        Dim iPenFaceTmp(355) As Integer                               'interface 3
        ' Pinning keeps the garbage collector from moving iFaceTmp while dwnSBXPC.GetEnrollData1
        ' writes through pFaceTmp. Each early Exit Sub frees the handle, the loop frees it when
        ' done, and the final IsAllocated check covers the exception path without freeing twice.
        Dim hFaceTmp As GCHandle = GCHandle.Alloc(iFaceTmp, GCHandleType.Pinned)
        Dim pFaceTmp As IntPtr = hFaceTmp.AddrOfPinnedObject()         'interface 3

        Dim lIDEnroll As Long
        Dim iFullFG As Integer
        Dim bytes() As Byte
        sClave = "" : sNombreCorto = "" : sTarjeta = "" : sTmp = "" : sFaceTmp = ""

        ' No rows means the registrador was never navigated, so there is nothing to import.
        If Me.lvPersonasNuevas.Items.Count = 0 Then
            MessageBox.Show("No hay personas para descargar. Tal vez no ha navegado el registrador.", "Descarga desde el registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            hFaceTmp.Free()
            Exit Sub
        End If

        If Me.lvPersonasNuevas.CheckedItems.Count = 0 Then
            MessageBox.Show("Debe seleccinar las personas que desea descargar.", "Descarga desde el registrador", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            hFaceTmp.Free()
            Exit Sub
        End If

        ' The download is refused while General.oComunicacionCFG.ComunicacionEnEjecucion is True;
        ' the message asks the user to stop it first.
        If General.oComunicacionCFG.ComunicacionEnEjecucion Then
            MessageBox.Show("Esta activa la comunicacion, debe detenerla para poder realizar la descarga de huellas.", "Descarga de huellas", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            hFaceTmp.Free()
            Exit Sub
        End If

        ' In pen-drive mode, set by btnUpload, fingerprints come from a template file rather than
        ' the device; the path chosen here is opened for each person in the file branch of the
        ' loop.
        If Me.lblReloj.Text = "Registrador: PEN DRIVE" Then
            OpenFileDialog = New System.Windows.Forms.OpenFileDialog
            OpenFileDialog.Title = "Seleccione el archivo de huellas descargado en el PEN DRIVE"
            OpenFileDialog.Filter = "template(*.fp10.1)|*.fp10.1"
            OpenFileDialog.FileName = "template.fp10.1"

            If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                sArchivoHuellas = OpenFileDialog.FileName
            End If

        End If


        pInhabilitarControles()
        Me.Cursor = Cursors.WaitCursor

        ' Model "7" gets the same DotNET call here as before the reads in btnNavegar.
        If General.oRegistrador.Modelo = "7" Then
            Me.dwnSBXPC.DotNET()
        End If
        Me.pbProgreso.Visible = True
        Me.pbProgreso.Value = 0

        ' The per-person progress step is 100 divided by the checked count; VB's / yields a Double
        ' that is rounded to Integer with banker's rounding. For 3 people the step is 33, for 8 it
        ' is 12 (12.5 rounds to even), and from 200 people on it is 0. Math.Min caps the bar, and
        ' it is set to 100 at the end anyway.
        Dim iPasoPbProgreso As Integer
        If Me.lvPersonasNuevas.CheckedItems.Count > 0 Then
            iPasoPbProgreso = 100 / Me.lvPersonasNuevas.CheckedItems.Count
        Else
            iPasoPbProgreso = 100
        End If


        Me.lblEstado.Text = "Descargando personas seleccionadas . . ."
        Me.lblEstado.Refresh()
        Me.lblEstado1.Text = ""
        Me.lblEstado.Refresh()
        Me.lblEstado1.Refresh()

        'Abro el archivo de log  
        oStreamWriter = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\descarga.log", False)
        oStreamWriter.WriteLine(Now.DayOfWeek() & " " & Now & " Comienzo de la descarga")
        oStreamWriter.WriteLine()
        Dim streamLog As System.IO.StreamWriter
        ' Besides descarga.log, which is overwritten each run and opened by lblLog, every run is
        ' appended to a monthly file; Format(Now.Month, "00") pads the month, so month 3 gives
        ' descarga-<year>03.log.
        streamLog = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\" & "descarga" & "-" & CStr(Now.Year) & Format(Now.Month, "00") & ".log", True)
        streamLog.WriteLine()
        streamLog.WriteLine(Now.DayOfWeek() & " " & Now & " Comienzo de la descarga")
        streamLog.WriteLine()

        ' For models "1" and "2" BASE64 is set to 1 before any template call in the loop, so every
        ' string template read in this run uses the same setting.
        If General.oRegistrador.Modelo = "2" Or General.oRegistrador.Modelo = "1" Then   'Base64
            Me.oRegZK.BASE64 = 1
        End If

        ' chkSobreescribir is read once here and applies to every person in the run.
        Dim bSobreescribir As Boolean = Me.chkSobreescribir.Checked
        Dim bMostrarDatosCompletos As Boolean = True


        bRegistradorConectado = False

        ' The connection is taken from lblConectado's text, not queried from the device; btnUpload
        ' sets the same text, which lets pen-drive mode through.
        If Me.lblConectado.Text = "Conectado" Then

            bRegistradorConectado = True

        End If
        Try

            If bRegistradorConectado Then
                ' iTmpsPerLeidas counts processed people, iHuellasLeidas templates read,
                ' iHuellasEscritas templates stored and iRostrosLeidos faces read; they feed the
                ' final message and log line.
                iTmpsPerLeidas = 0 : iHuellasEscritas = 0 : iHuellasLeidas = 0
                iRostrosLeidos = 0 : iHuellasPersona = 0

                For i = 0 To Me.lvPersonasNuevas.CheckedItems.Count - 1


                    ' oPersona is one object reused for every row, so the face fields and name are
                    ' cleared first; otherwise a face template read for the previous person would
                    ' be written to this one's record.
                    oPersona.iFaceLen = 0 : oPersona.iFaceLenFC = 0 : oPersona.iFaceLenVL = 0
                    oPersona.sFaceTmp = "" : oPersona.sFaceTmpFC = "" : oPersona.sFaceTmpVL = ""
                    oPersona.NombreCorto = ""
                    ' The name comes from column 1 after Trim and fSacarApostrofe; a blank column
                    ' leaves NombreCorto empty.
                    If Trim(Me.lvPersonasNuevas.CheckedItems(i).SubItems(1).Text).Length > 0 Then
                        oPersona.NombreCorto = fSacarApostrofe(Trim(Me.lvPersonasNuevas.CheckedItems(i).SubItems(1).Text))
                    End If

                    ' The enroll id is kept in three forms for the different calls: Long in
                    ' oPersona.IDEnroll, Integer in iPenId and String in sIDEnroll. CLng throws on
                    ' non-numeric text, which the outer Catch reports.
                    oPersona.IDEnroll = CLng(Me.lvPersonasNuevas.CheckedItems(i).Text)
                    iPenId = oPersona.IDEnroll
                    sIDEnroll = oPersona.IDEnroll
                    oStreamWriter.WriteLine(" > Descargado idEnrol: " & oPersona.IDEnroll & ". Nombre corto:" & oPersona.NombreCorto)
                    streamLog.WriteLine(" > Descargado idEnrol: " & oPersona.IDEnroll & ". Nombre corto" & oPersona.NombreCorto)

                    ' Columns are read by position as btnNavegar or btnUpload wrote them: column 2
                    ' goes through fMsgTipoEnroll into PrivilegioReloj, column 3 becomes the card
                    ' with CLng, and column 4 the password.
                    oPersona.PrivilegioReloj = fMsgTipoEnroll(Me.lvPersonasNuevas.CheckedItems(i).SubItems(2).Text)   'interface 1

                    oPersona.Tarjeta = CLng(Me.lvPersonasNuevas.CheckedItems(i).SubItems(3).Text)     'interface 1

                    oPersona.ClaveReloj = Trim(Me.lvPersonasNuevas.CheckedItems(i).SubItems(4).Text)

                    ' Column 5 becomes pinPerDrive, or -1 when empty as in every device row; in
                    ' pen-drive rows it holds the iPrivilegio value btnUpload read from user.dat,
                    ' which the file branch below also matches templates against.
                    If Me.lvPersonasNuevas.CheckedItems(i).SubItems(5).Text.Length > 0 Then
                        oPersona.pinPerDrive = CInt(Me.lvPersonasNuevas.CheckedItems(i).SubItems(5).Text)
                    Else
                        oPersona.pinPerDrive = -1
                    End If

                    ' FechaAlta is a yyyymmdd string with zero-padded month and day, so the 5th of
                    ' month 7 gives the year followed by 0705.
                    oPersona.FechaAlta = Date.Now.Year.ToString() & Format(Date.Now.Month, "00") & Format(Date.Now.Day, "00")

                    'verifica la EXISTENCIA de la persona
                    oPersona2 = fBuscarPersonaIdEnroll(oPersona.IDEnroll, General.oCNX)


                    ' Existing people are skipped entirely when overwrite is off: they are not
                    ' counted in iTmpsPerLeidas and the progress bar does not advance for them.
                    If Not bSobreescribir And oPersona2.IDPersona >= 0 Then                  ' Si teneia marcado no sobrescribir y ya la persona tenia huella
                        'No se hace nada
                    Else

                        iTmpsPerLeidas = iTmpsPerLeidas + 1

                        ' With chkInformacion checked, user data is refreshed before saving.
                        ' Pen-drive values are passed through fExtraerDatoPenZK; model "1" reads
                        ' name, password and privilege straight into oPersona and then the card;
                        ' model "2" logs the outcome, with GetLastError's code on failure; models
                        ' "7", "8" and "A" make no call and log the card taken from the list.
                        If chkInformacion.Checked = True Then

                            If Me.lblReloj.Text = "Registrador: PEN DRIVE" Then
                                oStreamWriter.WriteLine(" >> Info de usuario PD OK")
                                oPersona.ClaveReloj = fExtraerDatoPenZK(oPersona.ClaveReloj)
                                oPersona.NombreCorto = fExtraerDatoPenZK(oPersona.NombreCorto)

                            ElseIf General.oRegistrador.Modelo = "1" Then
                                If oRegZK.GetUserInfo(iCodigoReg, CInt(sIDEnroll), oPersona.NombreCorto, oPersona.ClaveReloj, oPersona.PrivilegioReloj, bMostrarDatosCompletos) Then
                                    oStreamWriter.WriteLine(" >> Info de usuario OK")


                                    'Interface 1
                                    If Me.oRegZK.GetStrCardNumber(sTarjeta) Then 'Get the card number from the memory '
                                        ' GetStrCardNumber returns the card of the user just read
                                        ' by GetUserInfo, so it must come right after that call.
                                        oPersona.Tarjeta = sTarjeta
                                        oStreamWriter.WriteLine(" >> Tarjeta nro " & oPersona.Tarjeta & "OK")
                                        streamLog.WriteLine(" >> Tarjeta nro " & oPersona.Tarjeta & "OK")

                                    Else
                                        oStreamWriter.WriteLine(" >> Tarjeta Error")
                                        streamLog.WriteLine(" >> Tarjeta Error")
                                    End If

                                Else
                                    oStreamWriter.WriteLine(" >> Info de usuario Error")
                                    oStreamWriter.WriteLine(" >> Tarjeta Error")
                                    streamLog.WriteLine(" >> Info de usuario Error")
                                    streamLog.WriteLine(" >> Tarjeta Error")
                                End If

                            ElseIf General.oRegistrador.Modelo = "2" Then
                                If oRegZK.SSR_GetUserInfo(iCodigoReg, sIDEnroll, sNombreCorto, sClave, iPrivilegio, bMostrarDatosCompletos) Then
                                    oStreamWriter.WriteLine(" >> Info de usuario OK")
                                    streamLog.WriteLine(" >> Info de usuario OK")

                                    'Interface 1
                                    oStreamWriter.WriteLine(" >> Tarjeta leida " & oPersona.Tarjeta & " OK")
                                    streamLog.WriteLine(" >> Tarjeta leida " & oPersona.Tarjeta & " OK")
                                Else
                                    oRegZK.GetLastError(iError)
                                    oStreamWriter.WriteLine(" >> Info de usuario error " & iError)
                                    streamLog.WriteLine(" >> Info de usuario error " & iError)
                                End If

                            ElseIf General.oRegistrador.Modelo = "7" Or General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
                                oStreamWriter.WriteLine(" >> Info de usuario OK")
                                streamLog.WriteLine(" >> Info de usuario OK")
                                'Interface 1
                                oStreamWriter.WriteLine(" >> Tarjeta leida " & oPersona.Tarjeta & " OK")
                                streamLog.WriteLine(" >> Tarjeta leida " & oPersona.Tarjeta & " OK")
                            End If


                        End If
                        iFacidx = 50
                        'Si el reloj es viejo iFacidx viene con valor 0
                        If General.oRegistrador.Modelo = "2" Then   'reconoce 50 caras  = modelo = 2
                            ' Face reading for model "2" sits in a Try that ignores errors, so a
                            ' device or user without a face template does not stop this person's
                            ' import; only a True return stores the template and its length.
                            Try

                                If oRegZK.GetUserFaceStr(iCodigoReg, sIDEnroll, iFacidx, sFaceTmp, iFaceLen) Then
                                    oPersona.sFaceTmp = sFaceTmp
                                    oPersona.iFaceLen = iFaceLen
                                    oStreamWriter.WriteLine(" >> Template ROSTRO OK")
                                    streamLog.WriteLine(" >> Template ROSTRO OK")
                                    iRostrosLeidos = iRostrosLeidos + 1

                                End If
                            Catch ex As Exception

                            End Try
                        ElseIf General.oRegistrador.Modelo = "7" Then
                            'Rostro FC
                            sDescripcionTmp = "huellasFC"
                            ' Model "7" face data is read with code 17 into the pinned iFaceTmp
                            ' through pFaceTmp, then all 6917 Integers are joined as text with a
                            ' '+' after each, so values 5, 0, 12 give "5+0+12+". Fingerprints for
                            ' this run also go to huellasFC.
                            If Me.dwnSBXPC.GetEnrollData1(CInt(General.oRegistrador.Numero), iPenId, 17, iPrivilegio, pFaceTmp, iClaveEnroll) Then
                                oPersona.sFaceTmpFC = ""
                                For j = 0 To 6916
                                    ' DoEvents on each of the thousands of concatenations keeps
                                    ' the window responsive while the string is built.
                                    My.Application.DoEvents()
                                    oPersona.sFaceTmpFC = oPersona.sFaceTmpFC & iFaceTmp(j) & "+"
                                Next j
                                oPersona.iFaceLenFC = 6917
                                oStreamWriter.WriteLine(" >> Template ROSTRO OK")
                                streamLog.WriteLine(" >> Template ROSTRO OK")
                                iRostrosLeidos = iRostrosLeidos + 1
                            End If
                        ElseIf General.oRegistrador.Modelo = "A" Then

                            'Rostro VL
                            Dim bytePtr As System.IntPtr
                            sDescripcionTmp = "huellasFPVL"
                            ' Model "A" returns a photo: 400800 bytes of unmanaged memory are
                            ' allocated as the receive buffer, GetEnrollPhotoCS fills it and
                            ' reports the length in iFaceLenVL, and only that many bytes are
                            ' copied into the managed array. FreeHGlobal below releases the buffer
                            ' whether or not the call succeeded.
                            bytePtr = Marshal.AllocHGlobal(400800)
                            If Me.dwnFPClock.GetEnrollPhotoCS(CInt(General.oRegistrador.Numero), CInt(sIDEnroll), iFaceLenVL, bytePtr) Then
                                ReDim bytes(iFaceLenVL - 1)
                                Marshal.Copy(bytePtr, bytes, 0, iFaceLenVL)

                                ' The photo is saved as <IDPersona>.jpg in dirFotos using
                                ' oPersona2's id; for a person not yet in the database that id is
                                ' negative, and the insert branch later copies FOTOS\-1.jpg under
                                ' the application folder to the new id.
                                File.WriteAllBytes(General.oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona2.IDPersona & ".jpg", bytes)
                                oPersona.iFaceLenVL = iFaceLenVL
                                oPersona.sFaceTmpVL = ""

                                oStreamWriter.WriteLine(" >> imagen ROSTRO OK")
                                streamLog.WriteLine(" >> imagen ROSTRO OK")
                                ' The photo bytes are also kept as text, each byte in decimal
                                ' followed by '+', so bytes 255, 216 give "255+216+"; six
                                ' characters per byte of starting capacity covers the longest
                                ' form, three digits and a '+'.
                                Dim sb As New System.Text.StringBuilder(iFaceLenVL * 6)
                                Try

                                    For iPos = 0 To iFaceLenVL - 1
                                        sb.Append(bytes(iPos))
                                        sb.Append("+")
                                    Next
                                    oPersona.sFaceTmpVL = oPersona.sFaceTmpVL & sb.ToString()
                                Catch ex As Exception
                                    MessageBox.Show(iPos)
                                End Try
                                oStreamWriter.WriteLine(" >> Template ROSTRO OK")
                                streamLog.WriteLine(" >> Template ROSTRO OK")
                                iRostrosLeidos = iRostrosLeidos + 1

                            End If
                            Marshal.FreeHGlobal(bytePtr)

                        End If

                        ' The shared connection is opened if needed before the personas and
                        ' fingerprint commands; oCmd is reused for every statement in the loop,
                        ' which is why its parameters are cleared before each one.
                        oCmd.Connection = General.oCNX
                        If General.oCNX.State = ConnectionState.Closed Then
                            General.oCNX.Open()
                        End If


                        'inserta persona si no esta enrolada
                        If oPersona2.IDPersona < 0 Then
                            ' A new person gets the enroll id as both surname and first name, a
                            ' legajo padded by fCompletarDigitosLegajo to
                            ' oAsistenciaCFG.DigitosLegajo digits, and category 1.
                            oPersona.Apellido = sIDEnroll
                            oPersona.Nombre = sIDEnroll
                            oPersona.Legajo = Funciones.fCompletarDigitosLegajo(sIDEnroll, oAsistenciaCFG.DigitosLegajo)
                            oPersona.Categoria = 1

                            'Control de registros para VersionLITE
                            If Not fControlLegajosLITE(General.oCNX, 1) Then

                                ' fControlLegajosLITE returning False lets the insert proceed;
                                ' fAltaPersona adds the record and returns its new id, which the
                                ' fingerprint rows below use.
                                oPersona.IDPersona = fAltaPersona(General.oCNX, oPersona, False)

                                oStreamWriter.WriteLine(" >> Alta persona, id: " & oPersona.IDPersona)
                                streamLog.WriteLine(" >> Alta persona, id: " & oPersona.IDPersona)
                                'Paso de la foto del archivo ""
                                Try
                                    ' Moves the photo saved as -1.jpg to the new id; errors such
                                    ' as a missing file are ignored so the import continues
                                    ' without a photo.
                                    File.Copy(My.Application.Info.DirectoryPath & "\FOTOS\-1.jpg", My.Application.Info.DirectoryPath & "\FOTOS\" & oPersona.IDPersona & ".jpg")
                                    File.Delete(My.Application.Info.DirectoryPath & "\FOTOS\-1.jpg")

                                Catch ex As Exception

                                End Try
                            Else
                                oStreamWriter.WriteLine(" >> Alta persona: no se puede realizar el ALTA por que superaria el limite de la version LITE")
                                streamLog.WriteLine(" >> Alta persona: no se puede realizar el ALTA por que superaria el limite de la version LITE")
                            End If
                        Else    'Persona EXISTENTE
                            ' For an existing person only device-side fields are updated. Each
                            ' face branch overwrites CommandText and parameters, so the last type
                            ' with a positive length wins; the model branches above fill at most
                            ' one of the three per person, and with none the plain update is used.
                            oPersona.IDPersona = oPersona2.IDPersona
                            'si ya existe y tiene huella entonces actualizo los del reloj

                            oCmd.Parameters.Clear()
                            If oPersona.iFaceLen > 0 Then

                                ' OleDb binds ? placeholders by position, not by name, so
                                ' parameters must be added in the order nombre, tarjeta, clave,
                                ' template; privilege, pin, face length and id are written into
                                ' the text directly.
                                oCmd.CommandText = "UPDATE personas set per_nombre_corto = ?, " &
                                                                "per_tarjeta = ?, " &
                                                                "per_privilegio_reloj = " & oPersona.PrivilegioReloj & ", " &
                                                                "per_clave_reloj = ?, " &
                                                                "per_pin_pendrive = " & oPersona.pinPerDrive & ", " &
                                                                "per_tmpface = ?, " &
                                                                "per_lenface = " & oPersona.iFaceLen & " " &
                                                "WHERE idpersona = " & oPersona.IDPersona
                                oCmd.Parameters.Clear()
                                oCmd.Parameters.AddWithValue("@nombre", If(oPersona.NombreCorto, ""))
                                oCmd.Parameters.AddWithValue("@tarjeta", If(CStr(oPersona.Tarjeta), ""))
                                oCmd.Parameters.AddWithValue("@clave", If(oPersona.ClaveReloj, ""))
                                ' The template is bound as LongVarWChar, a long Unicode text type,
                                ' because the joined strings run to thousands of characters.
                                oCmd.Parameters.Add("@tmpface", OleDbType.LongVarWChar).Value = If(oPersona.sFaceTmp, "")
                            End If
                            If oPersona.iFaceLenFC > 0 Then
                                oCmd.CommandText = "UPDATE personas set per_nombre_corto = ?, " &
                                                                "per_tarjeta = ?, " &
                                                                "per_privilegio_reloj = " & oPersona.PrivilegioReloj & ", " &
                                                                "per_clave_reloj = ?, " &
                                                                "per_pin_pendrive = " & oPersona.pinPerDrive & ", " &
                                                                "per_tmpface_fc = ?, " &
                                                                "per_lenface_fc = " & oPersona.iFaceLenFC & " " &
                                                "WHERE idpersona = " & oPersona.IDPersona
                                oCmd.Parameters.Clear()
                                oCmd.Parameters.AddWithValue("@nombre", If(oPersona.NombreCorto, ""))
                                oCmd.Parameters.AddWithValue("@tarjeta", If(CStr(oPersona.Tarjeta), ""))
                                oCmd.Parameters.AddWithValue("@clave", If(oPersona.ClaveReloj, ""))
                                oCmd.Parameters.Add("@tmpface", OleDbType.LongVarWChar).Value = If(oPersona.sFaceTmpFC, "")
                            End If
                            If oPersona.iFaceLenVL > 0 Then
                                oCmd.CommandText = "UPDATE personas set per_nombre_corto = ?, " &
                                                                "per_tarjeta = ?, " &
                                                                "per_privilegio_reloj = " & oPersona.PrivilegioReloj & ", " &
                                                                "per_clave_reloj = ?, " &
                                                                "per_pin_pendrive = " & oPersona.pinPerDrive & ", " &
                                                                "per_tmpface_vl = ?, " &
                                                                "per_lenface_vl = " & oPersona.iFaceLenVL & " " &
                                                "WHERE idpersona = " & oPersona.IDPersona
                                oCmd.Parameters.Clear()
                                oCmd.Parameters.AddWithValue("@nombre", If(oPersona.NombreCorto, ""))
                                oCmd.Parameters.AddWithValue("@tarjeta", If(CStr(oPersona.Tarjeta), ""))
                                oCmd.Parameters.AddWithValue("@clave", If(oPersona.ClaveReloj, ""))
                                oCmd.Parameters.Add("@tmpface", OleDbType.LongVarWChar).Value = If(oPersona.sFaceTmpVL, "")
                            End If

                            ' Used when no face template was read; it updates the same fields
                            ' without touching any face column.
                            If oPersona.iFaceLen <= 0 And oPersona.iFaceLenFC <= 0 And oPersona.iFaceLenVL <= 0 Then
                                oCmd.CommandText = "UPDATE personas set per_nombre_corto = ?, " &
                                                            "per_tarjeta = ?, " &
                                                            "per_privilegio_reloj = " & oPersona.PrivilegioReloj & ", " &
                                                            "per_clave_reloj = ?, " &
                                                            "per_pin_pendrive = " & oPersona.pinPerDrive & " " &
                                            "WHERE idpersona = " & oPersona.IDPersona
                                oCmd.Parameters.Clear()
                                oCmd.Parameters.AddWithValue("@nombre", If(oPersona.NombreCorto, ""))
                                oCmd.Parameters.AddWithValue("@tarjeta", If(CStr(oPersona.Tarjeta), ""))
                                oCmd.Parameters.AddWithValue("@clave", If(oPersona.ClaveReloj, ""))
                            End If

                            ' A single execution runs whichever UPDATE was built last.
                            oCmd.ExecuteNonQuery()
                            oCmd.Parameters.Clear()
                            oStreamWriter.WriteLine(" >> Update persona, id: " & oPersona.IDPersona)
                            streamLog.WriteLine(" >> Update persona, id: " & oPersona.IDPersona)
                        End If
                        'descarga huellas     interface 3

                        oStreamWriter.WriteLine(" >> insertando huellas ...")
                        streamLog.WriteLine(" >> insertando huellas ...")
                        ' Device mode tries fingers 0 to 9 in turn; iHuellasPersona counts the
                        ' ones stored for this person and controls the delete below.
                        If Me.lblReloj.Text <> "Registrador: PEN DRIVE" Then

                            iHuellasPersona = 0
                            For DedoHuella = 0 To 9
                                System.Windows.Forms.Application.DoEvents()
                                bHabilitado = False

                                ' Models "1" and "2" read a string template; chkBWViejos chooses
                                ' GetUserTmpStr with an integer id instead of GetUserTmpExStr with
                                ' the string id, which also returns iFullFG.
                                If (General.oRegistrador.Modelo = "1" Or General.oRegistrador.Modelo = "2") And Not chkBWViejos.Checked Then
                                    bHabilitado = Me.oRegZK.GetUserTmpExStr(iCodigoReg, sIDEnroll, DedoHuella, iFullFG, sTmp, iTmpLen)
                                ElseIf (General.oRegistrador.Modelo = "1" Or General.oRegistrador.Modelo = "2") And chkBWViejos.Checked Then
                                    bHabilitado = Me.oRegZK.GetUserTmpStr(iCodigoReg, CInt(sIDEnroll), DedoHuella, sTmp, iTmpLen)
                                ElseIf General.oRegistrador.Modelo = "7" Then
                                    ' Model "7" fingerprints land in the same pinned buffer used
                                    ' for the face, and the first 354 Integers are joined with a
                                    ' trailing '+'. The string is rebuilt even when the call
                                    ' failed, but it is stored only when bHabilitado is True.
                                    bHabilitado = Me.dwnSBXPC.GetEnrollData1(CInt(General.oRegistrador.Numero), iPenId, DedoHuella, iPrivilegio, pFaceTmp, iClaveEnroll)
                                    sTmp = ""
                                    For j = 0 To 353
                                        My.Application.DoEvents()
                                        sTmp = sTmp & iFaceTmp(j) & "+"
                                    Next j

                                ElseIf General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
                                    sDescripcionTmp = "huellasfpvl"

                                    ' iPenFaceTmp is wrapped in a VariantWrapper so the array goes
                                    ' to COM as a VARIANT by reference; on success the returned
                                    ' VARIANT is assigned back to the array.
                                    Dim vTmplen As Object = New VariantWrapper(iPenFaceTmp)
                                    bHabilitado = Me.dwnFPClock.GetEnrollData(CInt(General.oRegistrador.Numero), iPenId, CInt(General.oRegistrador.Numero), DedoHuella, iPrivilegio, vTmplen, iClaveEnroll)
                                    sTmp = ""

                                    If bHabilitado Then
                                        iPenFaceTmp = vTmplen

                                        ' The 355 values are joined with '+' only between them,
                                        ' unlike model "7": 5, 0, 12 gives "5+0+12".
                                        For j = 0 To 354

                                            My.Application.DoEvents()

                                            If j > 0 Then
                                                sTmp = sTmp & "+"
                                            End If
                                            sTmp = sTmp & iPenFaceTmp(j).ToString()

                                        Next j
                                    End If

                                End If

                                ' On the first template stored for this person, all their rows in
                                ' the chosen table are deleted, so a download replaces
                                ' fingerprints rather than adding to them. If no finger is read,
                                ' the old rows are kept.
                                If bHabilitado Then
                                    If iHuellasPersona = 0 Then
                                        oCmd.Parameters.Clear()
                                        ' The table is huellas for models "1" and "2", huellasFC
                                        ' for "7" and huellasfpvl for "8" and "A", following the
                                        ' assignments to sDescripcionTmp above.
                                        oCmd.CommandText = "delete from " & sDescripcionTmp & " where idpersona  = " & oPersona.IDPersona
                                        oCmd.ExecuteNonQuery()
                                    End If

                                    iHuellasLeidas = iHuellasLeidas + 1

                                    Me.lblEstado.Text = "Descargando ... " & oPersona.NombreCorto & " huella= " & DedoHuella
                                    oStreamWriter.WriteLine(" >>>> Huella " & DedoHuella & ": OK")
                                    streamLog.WriteLine(" >>>> Huella " & DedoHuella & ": OK")

                                    Me.lblEstado.Refresh()
                                    ' The finger number is stored as quoted text; Str puts a
                                    ' leading space before non-negative numbers, so Str(3) gives "
                                    ' 3" and Trim leaves "3".
                                    oCmd.CommandText = "insert into " & sDescripcionTmp & " (idpersona,hue_dedo,hue_tmp) values (" & oPersona.IDPersona & ",'" & Trim(Str(DedoHuella)) & "',?)"
                                    oCmd.Parameters.Clear()
                                    oCmd.Parameters.Add("@tmp", OleDbType.LongVarWChar).Value = If(sTmp, "")
                                    oCmd.ExecuteNonQuery()
                                    oCmd.Parameters.Clear()
                                    iHuellasEscritas = iHuellasEscritas + 1
                                    iHuellasPersona = iHuellasPersona + 1
                                    ' For models "7", "8" and "A", a finger count N above 0 stops
                                    ' the loop after the finger at index N-1 is stored; with N =
                                    ' 3, success on finger 2 exits since 3 <= 2 + 1. With N = 0
                                    ' success never stops the loop.
                                    If ((General.oRegistrador.Modelo = "7" Or General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A") And CInt(cbCantidadHuellas.Text) > 0 And CInt(cbCantidadHuellas.Text) <= DedoHuella + 1) Then
                                        Exit For
                                    End If


                                Else
                                    ' A failed read asks the model's object for its last error
                                    ' code, which is logged with the text from
                                    ' fDescripcionErrorCode.
                                    If General.oRegistrador.Modelo = "1" Or General.oRegistrador.Modelo = "2" Then
                                        oRegZK.GetLastError(iError)
                                    ElseIf General.oRegistrador.Modelo = "7" Then
                                        Me.dwnSBXPC.GetLastError(iError)
                                    ElseIf General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
                                        Me.dwnFPClock.GetLastError(iError)
                                    End If
                                    oStreamWriter.WriteLine(" >>>> Huella: " & DedoHuella & " ERROR: " & iError & " = " & fDescripcionErrorCode(iError))
                                    streamLog.WriteLine(" >>>> Huella: " & DedoHuella & " ERROR: " & iError & " = " & fDescripcionErrorCode(iError))


                                    If (General.oRegistrador.Modelo = "7" Or General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A") Then
                                        ' For models "7", "8" and "A" a failure stops the loop
                                        ' when the count is 0, or once index N-1 is reached; with
                                        ' N = 3, failures on fingers 0 and 1 continue while a
                                        ' failure on finger 2 exits. Models "1" and "2" always try
                                        ' all ten fingers.
                                        If (cbCantidadHuellas.Text = "0" OrElse CInt(cbCantidadHuellas.Text) <= DedoHuella + 1) Then
                                            Exit For ' si las quieren todas , entonces sale del FOR en el primer error o 10 huellas leidas
                                        End If

                                    End If

                                End If
                            Next DedoHuella
                            ' DedoHuella ends at 10 only when the loop ran through finger 9
                            ' without Exit For, so the message appears just for people whose ten
                            ' fingers were all tried.
                            If DedoHuella > 9 Then
                                MessageBox.Show("se bajaron las huellas")
                            End If

                            ' EnableDevice(True) is called on the model's object after each
                            ' person's fingerprint reads.
                            If General.oRegistrador.Modelo = "2" Or General.oRegistrador.Modelo = "1" Then
                                Me.oRegZK.EnableDevice(CInt(General.oRegistrador.Numero), True)
                            ElseIf General.oRegistrador.Modelo = "7" Then
                                Me.dwnSBXPC.EnableDevice(CInt(General.oRegistrador.Numero), True)
                            Else
                                Me.dwnFPClock.EnableDevice(CInt(General.oRegistrador.Numero), True)
                            End If
                        Else

                            ' Pen-drive mode reads the whole fp10.1 file again for every person;
                            ' FS is used only for the length and is closed after the scan.
                            FS = New FileStream(sArchivoHuellas, FileMode.OpenOrCreate, FileAccess.Read)
                            SingleDataBuf = File.ReadAllBytes(OpenFileDialog.FileName)
                            iLargoArchivo = Convert.ToInt32(FS.Length)

                            pos = 0
                            For DedoHuella = 0 To iLargoArchivo - 1
                                ' Each record starts with its own total length as a two-byte
                                ' little-endian number, and the copied record includes those two
                                ' bytes. Low byte 52 and high byte 2 give 52 + 2*256 = 564, so
                                ' that record spans 564 bytes and the next starts 564 bytes later.
                                BufferLen = SingleDataBuf(DedoHuella) + SingleDataBuf(DedoHuella + 1) * 256
                                ReadedBuf = New Byte(BufferLen - 1) {}
                                Array.Copy(SingleDataBuf, pos, ReadedBuf, 0, BufferLen)
                                pos += BufferLen
                                ' DedoHuella is reused as the byte offset: setting it to pos - 1
                                ' lets Next advance it to pos, the start of the next record.
                                DedoHuella = pos - 1
                                ' GetTmp10FromFp10 decodes the record into iPrivilegio, compared
                                ' below with the row's column 5, lIDEnroll, stored as the finger,
                                ' and the template text in sTmp.
                                uDisk.GetTmp10FromFp10(ReadedBuf, BufferLen, iPrivilegio, lIDEnroll, iFullFG, sTmp)
                                iHuellasLeidas = iHuellasLeidas + 1
                                ' Only records whose iPrivilegio equals this row's column 5 are
                                ' stored for the person; others are counted as read and skipped.
                                ' Unlike device mode, no earlier rows are deleted first.
                                If iPrivilegio = CDbl(Me.lvPersonasNuevas.CheckedItems(i).SubItems(5).Text) Then

                                    Me.lblEstado.Text = "Descargando " & oPersona.NombreCorto & " huella= " & lIDEnroll
                                    oStreamWriter.WriteLine(" >>> Huella: " & lIDEnroll & " OK")
                                    streamLog.WriteLine(" >>> Huella: " & lIDEnroll & " OK")

                                    Me.lblEstado.Refresh()
                                    ' File templates always go to huellas, with the record length
                                    ' in hue_tamano.
                                    oCmd.CommandText = "insert into huellas (idpersona, hue_dedo, hue_tamano, hue_tmp) values (" & oPersona.IDPersona & ",'" &
                                                                         lIDEnroll & "'," & BufferLen & ",?)"
                                    oCmd.Parameters.Clear()
                                    oCmd.Parameters.Add("@tmp", OleDbType.LongVarWChar).Value = If(sTmp, "")
                                    oCmd.ExecuteNonQuery()
                                    oCmd.Parameters.Clear()
                                    iHuellasEscritas = iHuellasEscritas + 1
                                End If
                                ReadedBuf = Nothing
                            Next
                            Me.lvPersonasNuevas.Refresh()
                            FS.Close()

                        End If
                        oStreamWriter.WriteLine(" ")
                        streamLog.WriteLine()

                        ' Progress advances once per processed person and never beyond the bar's
                        ' maximum.
                        Me.pbProgreso.Value = Math.Min(Me.pbProgreso.Maximum, Me.pbProgreso.Value + iPasoPbProgreso)
                    End If

                Next
                ' The pinned buffer is released as soon as the loop finishes; the IsAllocated test
                ' at the end then skips a second Free.
                hFaceTmp.Free()
                Dim sMensaje As String
                ' The same totals go to the message box, the status labels and both logs.
                sMensaje = "Personas leidas: " & iTmpsPerLeidas & ". Huellas leidas: " & iHuellasLeidas & ". Huellas grabadas: " & iHuellasEscritas & ".  Rostros grabados: " & iRostrosLeidos
                MsgBox(sMensaje, MsgBoxStyle.Information, "FIN DE LA DESCARGA")

                Me.lblEstado.Text = "Fin de la descarga. Personas leidas: " & iTmpsPerLeidas & "."
                Me.lblEstado1.Text = "Huellas = Leidas: " & iHuellasLeidas & ". Grabadas: " & iHuellasEscritas & ".  Rostros: " & iRostrosLeidos

                oStreamWriter.WriteLine()
                oStreamWriter.WriteLine(Now & " " & lblEstado.Text & " " & lblEstado1.Text)

                streamLog.WriteLine(Now & " " & lblEstado.Text & " " & lblEstado1.Text)

                'Desconecta el reloj
                If General.oRegistrador.Modelo = "2" Or General.oRegistrador.Modelo = "1" Then
                    Me.oRegZK.Disconnect()
                ElseIf General.oRegistrador.Modelo = "7" Then
                    Me.dwnSBXPC.Disconnect()
                Else
                    Me.dwnFPClock.CloseCommPort()
                End If
                ' After a completed run the label no longer reads "Conectado", so another download
                ' or deletion needs a new navigation.
                Me.lblConectado.Text = "Desconectado"
                Me.lblConectado.ForeColor = Color.DarkRed
                Me.lblConectado.Refresh()
                Me.lblLog.Visible = True
            Else
                MessageBox.Show("Primero debe navegar el registrador.", "Registrador desconectado.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ' Errors are reported with Err's number and description plus the last SQL text;
            ' execution then continues to close both logs, free the handle and re-enable the
            ' controls, and rows already written stay in place.
            MsgBox("se ha producido el error " & Err.Number & " " & Err.Description & " Cmd: " & oCmd.CommandText)
        End Try

        oStreamWriter.Close()
        streamLog.Close()
        If hFaceTmp.IsAllocated Then hFaceTmp.Free()
        Me.pbProgreso.Value = 100
        pHabilitarControles()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' chkInformacion and chkHuellas exclude each other: checking either unchecks the other, while
    ''' unchecking one leaves both clear.
    ''' </summary>
    Private Sub chkInformacion_CheckedChanged(sender As Object, e As EventArgs) Handles chkInformacion.CheckedChanged
        If chkInformacion.Checked Then
            chkHuellas.Checked = False
        End If
    End Sub
    Private Sub chkHuellas_CheckedChanged(sender As Object, e As EventArgs) Handles chkHuellas.CheckedChanged
        If chkHuellas.Checked Then
            chkInformacion.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Opens descarga.log with its associated program; the file holds only the last download or
    ''' deletion run, since both handlers overwrite it.
    ''' </summary>
    Private Sub lblLog_Click(sender As Object, e As EventArgs) Handles lblLog.Click
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\LOGS\descarga.log")
    End Sub

    ''' <summary>
    ''' Loads users from a chosen user.dat file instead of a device and switches the form to
    ''' pen-drive mode, so btnDescargar then reads templates from a file. Each row holds sIDEnroll,
    ''' then sDwnNombre, iPassword, iTarjeta, sClave and iPrivilegio, the column positions
    ''' btnDescargar reads.
    ''' </summary>
    Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click
        Dim uDisk As New Structs.UDisk
        Dim ReadedBuf As Byte()
        Dim ReadUserNumber As Integer = 0
        Dim i As Integer
        Dim j As Integer
        Dim iPrivilegio As Integer
        Dim sIDEnroll As String = ""
        Dim sClave As String = ""
        Dim iTarjeta As Integer
        Dim iGrupo As Integer
        Dim iPassword As Integer
        Dim sDwnNombre As String = ""

        Dim sTmp As String = ""
        Dim Listitem As ListViewItem

        Dim OpenFileDialog As Windows.Forms.OpenFileDialog

        ' lblReloj is set before the dialog, so pen-drive mode stays on even if the user cancels.
        Me.lblReloj.Text = "Registrador: PEN DRIVE"
        Me.lblReloj.Refresh()
        Me.lblEstado.Text = "Leyendo usuarios  ..."
        Me.lblEstado.Refresh()
        Me.lvPersonasNuevas.Items.Clear()

        OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        OpenFileDialog.Title = "Seleccione el archivo user.dat generado por el reloj"
        OpenFileDialog.Filter = "user(*.dat)|*.dat"
        OpenFileDialog.FileName = "user.dat"

        ' A cancelled dialog skips the read, but the status labels and lblConectado are still
        ' updated below.
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            Dim FS As New FileStream(OpenFileDialog.FileName, FileMode.OpenOrCreate, FileAccess.Read)

            ReadedBuf = File.ReadAllBytes(OpenFileDialog.FileName)
            Dim Readlen As Integer = Convert.ToInt32(FS.Length)
            ' The file must be a whole number of 72-byte records: 720 bytes gives 10 users, while
            ' 730 is rejected and the handler returns before touching lblConectado.
            If Readlen Mod 72 <> 0 Then
                MsgBox("Data Error!Please check whether you have chosen the right file!", MsgBoxStyle.Exclamation, "Error")
                FS.Close()
                Exit Sub
            End If
            ReadUserNumber = Readlen \ 72
            Listitem = New ListViewItem
            For i = 0 To ReadUserNumber - 1
                ' Record i is copied from bytes i*72 to i*72+71, so the third record (i = 2)
                ' occupies bytes 144 to 215.
                Dim UserItem As Byte() = New Byte(71) {}
                For j = 0 To 71
                    UserItem(j) = ReadedBuf(i * 72 + j)
                Next
                ' GetSSRUserInfoFromDat decodes one record into the privilege, password, strings,
                ' card, group and enroll id that fill the row.
                uDisk.GetSSRUserInfoFromDat(UserItem, iPrivilegio, iPassword, sClave, sDwnNombre, iTarjeta, iGrupo, sTmp, sIDEnroll)

                Dim newitem As ListViewItem = Me.lvPersonasNuevas.Items.Add(sIDEnroll)

                newitem.SubItems.Add(sDwnNombre.ToString())
                newitem.SubItems.Add(iPassword.ToString())
                newitem.SubItems.Add(iTarjeta.ToString())
                newitem.SubItems.Add(sClave.ToString())
                newitem.SubItems.Add(iPrivilegio.ToString())
                UserItem = Nothing
            Next
            FS.Close()
        End If


        Me.lblEstado.Text = "Fin lectura pen drive"
        Me.lblEstado1.Text = "usuarios: " & ReadUserNumber
        Me.lblEstado1.Refresh()
        Me.lblEstado.Refresh()
        ' Marking the form connected lets btnDescargar run, since it checks only this label.
        Me.lblConectado.Text = "Conectado"
        Me.lblConectado.ForeColor = Color.DarkGreen
        Me.lblConectado.Refresh()
    End Sub

    ''' <summary>
    ''' Deletes each checked user's enrolment from the connected device, counting successes and
    ''' failures and logging each id to descarga.log, which is overwritten. After the loop the
    ''' model's object is disconnected and the label reset whether or not anything was deleted.
    ''' </summary>
    Private Sub btnBorrarPersona_Click(sender As Object, e As EventArgs) Handles btnBorrarPersona.Click
        Dim j As Integer

        ' BASE64 is set on oRegZK whatever the model.
        Me.oRegZK.BASE64 = 1
        Me.lblLog.Visible = False

        Dim porcentaje As Integer
        Dim bRegistradorConectado As Boolean
        Dim iPenId As Integer = 0
        Dim ierror As Integer
        Dim iPersonasBorradas As Integer

        pInhabilitarControles()

        Me.Cursor = Cursors.WaitCursor

        ' The controls were already locked above, so this exit must unlock them and restore the
        ' cursor itself.
        If Me.lvPersonasNuevas.CheckedItems.Count = 0 Then
            MessageBox.Show("No ha seleccionado ninguna persona para borrar en los registradores.", "Borrado de personas en los registradores", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            pHabilitarControles()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Same step rule as btnDescargar: 100 / count rounded to Integer, so 3 people advance 33
        ' each, and the bar is clamped at its maximum.
        porcentaje = 100 / Me.lvPersonasNuevas.CheckedItems.Count
        Me.pbProgreso.Value = 0
        Dim oStreamWriter As System.IO.StreamWriter
        oStreamWriter = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\LOGS\descarga.log", False)
        oStreamWriter.WriteLine(Now & " - Comienzo del borrado de personas en registradores.")
        oStreamWriter.WriteLine()

        oStreamWriter.WriteLine(" > Registrador: " + General.oRegistrador.Descripcion)
        Dim iPasswordReloj As Integer = CInt(General.oRegistrador.Clave)
        Dim iPuerto As Integer = Funciones.fNumeroPuerto(General.oRegistrador.serie)
        Dim iNumero As Integer = CInt(General.oRegistrador.Numero)
        Dim iVelocidad As Integer = General.oRegistrador.Velocidad
        Dim iTCP As Integer = General.oRegistrador.TCP

        bRegistradorConectado = False

        ' The connection is inferred from lblConectado, as in btnDescargar; a pen-drive list also
        ' passes this test.
        If Me.lblConectado.Text = "Conectado" Then

            bRegistradorConectado = True

        End If

        If bRegistradorConectado Then
            ' iPersonasBorradas counts deletions that succeeded and ierror those that failed.
            ' Both go to the final log line.
            ierror = 0
            iPersonasBorradas = 0

            For j = 0 To Me.lvPersonasNuevas.CheckedItems.Count - 1
                Application.DoEvents()

                ' General.oPersona's IDEnroll and NombreCorto are overwritten with each row for
                ' the status label and the log.
                General.oPersona.IDEnroll = Me.lvPersonasNuevas.CheckedItems(j).Text

                iPenId = CInt(General.oPersona.IDEnroll)

                General.oPersona.NombreCorto = Me.lvPersonasNuevas.CheckedItems(j).SubItems(1).Text

                oStreamWriter.WriteLine(" >> IdEnroll: " & General.oPersona.IDEnroll & ". Persona: " & General.oPersona.NombreCorto)

                ' Each model calls its own delete with the argument 12; models "1" and "2" follow
                ' a successful delete with RefreshData on the same machine number, while models
                ' "7", "8" and "A" do not.
                If General.oRegistrador.Modelo = "1" Then
                    If Me.oRegZK.DeleteEnrollData(iNumero, iPenId, iNumero, 12) Then

                        Me.oRegZK.RefreshData(iNumero)
                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.IDEnroll & ". Persona: " & General.oPersona.NombreCorto
                        Me.lblEstado.Refresh()
                        oStreamWriter.WriteLine(" >>> Borrado de huella: OK")
                        iPersonasBorradas = iPersonasBorradas + 1

                    Else
                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.IDEnroll & ". Persona: " & General.oPersona.NombreCorto
                        Me.lblEstado.Refresh()
                        ierror = ierror + 1
                        oStreamWriter.WriteLine(" >>> Borrado de huella: ERROR")
                    End If
                ElseIf General.oRegistrador.Modelo = "2" Then
                    If Me.oRegZK.SSR_DeleteEnrollData(iNumero, iPenId, 12) Then
                        Me.oRegZK.RefreshData(iNumero)


                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.NombreCorto & " = OK"
                        Me.lblEstado.Refresh()

                        oStreamWriter.WriteLine(" >>> Borrado de huella: OK")
                        iPersonasBorradas = iPersonasBorradas + 1

                    Else

                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.NombreCorto & " = ERR"
                        Me.lblEstado.Refresh()

                        ierror = ierror + 1
                        oStreamWriter.WriteLine(" >>> Borrado de huella: ERROR")
                    End If
                ElseIf General.oRegistrador.Modelo = "7" Then
                    If Me.dwnSBXPC.DeleteEnrollData(iNumero, iPenId, iNumero, 12) Then

                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.NombreCorto & " = OK"
                        Me.lblEstado.Refresh()

                        oStreamWriter.WriteLine(" >>> Borrado de huella: OK")
                        iPersonasBorradas = iPersonasBorradas + 1

                    Else

                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.NombreCorto & " = ERR"
                        Me.lblEstado.Refresh()

                        ierror = ierror + 1
                        oStreamWriter.WriteLine(" >>> Borrado de huella: ERROR")
                    End If


                ElseIf General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
                    If Me.dwnFPClock.DeleteEnrollData(iNumero, iPenId, iNumero, 12) Then

                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.NombreCorto & " = OK"
                        Me.lblEstado.Refresh()

                        oStreamWriter.WriteLine(" >>> Borrado de huella: OK")
                        iPersonasBorradas = iPersonasBorradas + 1

                    Else

                        Me.lblEstado.Text = "Procesando a: " & General.oPersona.NombreCorto & " = ERR"
                        Me.lblEstado.Refresh()

                        ierror = ierror + 1
                        oStreamWriter.WriteLine(" >>> Borrado de huella: ERROR")
                    End If
                End If
                ' The bar advances once per row, whether the delete succeeded or failed.
                Me.pbProgreso.Value = Math.Min(Me.pbProgreso.Maximum, Me.pbProgreso.Value + porcentaje)
                Me.pbProgreso.Refresh()
            Next

        Else
            MsgBox("Debe conectar al reloj", MsgBoxStyle.Exclamation, "Error de conexion.")
        End If

        ' Disconnects the model's object even when the label check above failed, and resets
        ' lblConectado so a new navigation is needed.
        If General.oRegistrador.Modelo = "1" Or General.oRegistrador.Modelo = "2" Then
            Me.oRegZK.Disconnect()
        ElseIf General.oRegistrador.Modelo = "7" Then
            Me.dwnSBXPC.Disconnect()
        ElseIf General.oRegistrador.Modelo = "8" Or General.oRegistrador.Modelo = "A" Then
            Me.dwnFPClock.CloseCommPort()
        End If
        Me.lblConectado.Text = "Desconectado"
        Me.lblConectado.ForeColor = Color.DarkRed
        Me.lblConectado.Refresh()
        oStreamWriter.WriteLine(" > FIN registrador: " + General.oRegistrador.Descripcion + ". Personas borradas correctamente = " & iPersonasBorradas & ". Personas NO borradas = " & ierror)
        oStreamWriter.WriteLine()
        oStreamWriter.WriteLine(Now & " - Fin de borrado de personas.")
        oStreamWriter.Close()
        pHabilitarControles()

        Me.Cursor = Cursors.Default
        Me.lblLog.Visible = True
        Me.pbProgreso.Value = 100
        ' oRegZK is disconnected once more regardless of the model, after the controls are
        ' re-enabled.
        oRegZK.Disconnect()

    End Sub

    Private Sub lvPersonasNuevas_Click(sender As Object, e As EventArgs) Handles lvPersonasNuevas.Click

    End Sub

    ''' <summary>
    ''' Checks rows whose enroll id belongs to a person with IDPersona above 0 and unchecks the
    ''' rest. ToolStripLabel4 checks IDPersona = -1 instead, so an id of 0 is left unchecked by
    ''' both. General.oPersona ends holding the last row's lookup.
    ''' </summary>
    Private Sub ToolStripLabel8_Click(sender As Object, e As EventArgs) Handles ToolStripLabel8.Click
        Dim i As Integer

        For i = 0 To Me.lvPersonasNuevas.Items.Count - 1
            General.oPersona.IDEnroll = Me.lvPersonasNuevas.Items(i).Text

            General.oPersona = General.fBuscarPersonaIdEnroll(General.oPersona.IDEnroll, General.oCNX)
            If General.oPersona.IDPersona > 0 Then
                Me.lvPersonasNuevas.Items(i).Checked = True
            Else
                Me.lvPersonasNuevas.Items(i).Checked = False
            End If
        Next
    End Sub


End Class
