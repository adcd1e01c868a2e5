' Stand-in for zkemkeeper, the ZK clocks' SDK (class CZKEM): the clock answers from its text file
' (see Reloj.vb), so what the program uploads can be read back and records written there by hand
' are downloaded. Only the members that the program calls.

Public Class CZKEM

    Private ReadOnly reloj As New Reloj
    ''' <summary>
    ''' The card buffer: filled by reading a user and by SetStrCardNumber or CardNumber, and stored
    ''' with the next user written.
    ''' </summary>
    Private tarjeta As String

    ''' <summary>1 when templates travel as Base64 text; this clock keeps them as given.</summary>
    Public Property BASE64 As Integer

    ''' <summary>
    ''' The key is ignored and every call succeeds, whereas in zkemkeeper this key must match the
    ''' device's communication password or the next connection fails.
    ''' </summary>
    Public Function SetCommPassword(CommKey As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Portl is ignored here and the address alone picks the clock's file, while zkemkeeper opens a
    ''' TCP connection to that address on that port.
    ''' </summary>
    Public Function Connect_Net(IPAdd As String, Portl As Integer) As Boolean
        Return reloj.Conectar(IPAdd)
    End Function

    ''' <summary>
    ''' BaudRate is ignored and the port and machine number only name the file, unlike zkemkeeper,
    ''' which opens the serial port at that speed.
    ''' </summary>
    Public Function Connect_Com(ComPort As Integer, MachineNumber As Integer, BaudRate As Integer) As Boolean
        Return reloj.Conectar("COM" & ComPort & "-" & MachineNumber)
    End Function

    Public Function Connect_USB(MachineNumber As Integer) As Boolean
        Return reloj.Conectar("USB-" & MachineNumber)
    End Function

    Public Sub Disconnect()
        reloj.Desconectar()
    End Sub

    Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
        dwErrorCode = reloj.UltimoError
        Return True
    End Function

    ''' <summary>
    ''' bFlag is ignored and the call only reports whether a clock is connected, whereas zkemkeeper
    ''' uses it to lock or unlock the device's keypad and readers.
    ''' </summary>
    Public Function EnableDevice(dwMachineNumber As Integer, bFlag As Boolean) As Boolean
        Return reloj.Conectado()
    End Function

    Public Function RefreshData(dwMachineNumber As Integer) As Boolean
        Return reloj.Conectado()
    End Function

    ''' <summary>
    ''' This only drops the link and returns whether one was open, while zkemkeeper tells the device
    ''' itself to reboot.
    ''' </summary>
    Public Function RestartDevice(dwMachineNumber As Integer) As Boolean
        Dim ok As Boolean = reloj.Conectado()
        reloj.Desconectar()
        Return ok
    End Function

    Public Function SetDeviceTime(dwMachineNumber As Integer) As Boolean
        Return reloj.PonerHora()
    End Function

    ' ---- Settings and state

    Public Function GetDeviceStatus(dwMachineNumber As Integer, dwStatus As Integer, ByRef dwValue As Integer) As Boolean
        Return reloj.Estado(dwStatus, dwValue)
    End Function

    Public Function GetDeviceInfo(dwMachineNumber As Integer, dwInfo As Integer, ByRef dwValue As Integer) As Boolean
        Return reloj.Info(dwInfo, dwValue)
    End Function

    Public Function GetSysOption(dwMachineNumber As Integer, [Option] As String, ByRef Value As String) As Boolean
        Return reloj.Opcion([Option], Value)
    End Function

    Public Function GetProductCode(dwMachineNumber As Integer, ByRef lpszProductCode As String) As Boolean
        Return reloj.Opcion("producto", lpszProductCode)
    End Function

    Public Function IsTFTMachine(dwMachineNumber As Integer) As Boolean
        Dim valor As String = Nothing
        Return reloj.Opcion("tft", valor) AndAlso valor = "1"
    End Function

    Public Function GetSerialNumber(dwMachineNumber As Integer, ByRef dwSerialNumber As String) As Boolean
        Return reloj.Opcion("serie", dwSerialNumber)
    End Function

    Public Function GetFirmwareVersion(dwMachineNumber As Integer, ByRef strVersion As String) As Boolean
        Return reloj.Opcion("firmware", strVersion)
    End Function

    Public Function GetDeviceMAC(dwMachineNumber As Integer, ByRef sMAC As String) As Boolean
        Return reloj.Opcion("mac", sMAC)
    End Function

    Public Function GetSDKVersion(ByRef strVersion As String) As Boolean
        strVersion = GetType(CZKEM).Assembly.GetName().Version.ToString()
        Return True
    End Function

    ' ---- Users and cards

    Public Function ReadAllUserID(dwMachineNumber As Integer) As Boolean
        Return reloj.LeerUsuarios(False)
    End Function

    Public Function GetAllUserInfo(dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        Dim sId As String = ""
        If Not SSR_GetAllUserInfo(dwMachineNumber, sId, Name, Password, Privilege, Enabled) Then Return False
        dwEnrollNumber = CInt(sId)
        Return True
    End Function

    Public Function SSR_GetAllUserInfo(dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        Dim u As Reloj.Usuario = reloj.SiguienteUsuario(0)
        If u Is Nothing Then Return False
        dwEnrollNumber = u.Id
        Return LeerUsuario(u, Name, Password, Privilege, Enabled)
    End Function

    Public Function GetUserInfo(dwMachineNumber As Integer, dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        Return SSR_GetUserInfo(dwMachineNumber, CStr(dwEnrollNumber), Name, Password, Privilege, Enabled)
    End Function

    Public Function SSR_GetUserInfo(dwMachineNumber As Integer, dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        Return LeerUsuario(reloj.BuscarUsuario(dwEnrollNumber), Name, Password, Privilege, Enabled)
    End Function

    Private Function LeerUsuario(u As Reloj.Usuario, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        If u Is Nothing Then Return False
        Name = u.Nombre
        Password = u.Clave
        Privilege = u.Privilegio
        Enabled = u.Habilitado
        tarjeta = If(u.Tarjeta = "", "0", u.Tarjeta)
        Return True
    End Function

    Public Function SetUserInfo(dwMachineNumber As Integer, dwEnrollNumber As Integer, Name As String, Password As String, Privilege As Integer, Enabled As Boolean) As Boolean
        Return SSR_SetUserInfo(dwMachineNumber, CStr(dwEnrollNumber), Name, Password, Privilege, Enabled)
    End Function

    Public Function SSR_SetUserInfo(dwMachineNumber As Integer, dwEnrollNumber As String, Name As String, Password As String, Privilege As Integer, Enabled As Boolean) As Boolean
        If Not reloj.Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.UsuarioEnrolado(dwEnrollNumber)
        u.Nombre = Name
        u.Clave = Password
        u.Privilegio = Privilege
        u.Habilitado = Enabled
        If tarjeta IsNot Nothing Then u.Tarjeta = tarjeta
        tarjeta = Nothing
        reloj.Guardar()
        Return True
    End Function

    Public Function GetStrCardNumber(ByRef ACardNumber As String) As Boolean
        ACardNumber = tarjeta
        Return reloj.Resultado(tarjeta IsNot Nothing)
    End Function

    Public Function SetStrCardNumber(ACardNumber As String) As Boolean
        tarjeta = ACardNumber
        Return True
    End Function

    Public Property CardNumber(Index As Integer) As Integer
        Get
            Return Val(tarjeta)
        End Get
        Set(value As Integer)
            tarjeta = CStr(value)
        End Set
    End Property

    Public Function DeleteEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer) As Boolean
        Return reloj.Borrar(CStr(dwEnrollNumber), dwBackupNumber)
    End Function

    Public Function SSR_DeleteEnrollData(dwMachineNumber As Integer, dwEnrollNumber As String, dwBackupNumber As Integer) As Boolean
        Return reloj.Borrar(dwEnrollNumber, dwBackupNumber)
    End Function

    Public Function ClearAdministrators(dwMachineNumber As Integer) As Boolean
        If Not reloj.Conectado() Then Return False
        reloj.Usuarios.ForEach(Sub(u) u.Privilegio = 0)
        reloj.Guardar()
        Return True
    End Function

    ''' <summary>Flag 1 records, 2 fingerprints, 4 operation log (none is kept), 5 users.</summary>
    Public Function ClearData(dwMachineNumber As Integer, DataFlag As Integer) As Boolean
        If Not reloj.Conectado() Then Return False
        Select Case DataFlag
            Case 1
                reloj.BorrarFichadas()
            Case 2
                reloj.Plantillas.RemoveAll(Function(p) p.Indice <= 9)
                reloj.Guardar()
            Case 5
                reloj.BorrarUsuarios()
        End Select
        Return True
    End Function

    ' ---- Fingerprint (0 to 9) and face (50) templates, kept as the text the program hands over

    Public Function SetUserTmpStr(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwFingerIndex As Integer, TmpData As String) As Boolean
        Return reloj.GuardarPlantilla(CStr(dwEnrollNumber), dwFingerIndex, 1, TmpData)
    End Function

    Public Function SetUserTmpExStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFingerIndex As Integer, Flag As Integer, TmpData As String) As Boolean
        Return reloj.GuardarPlantilla(dwEnrollNumber, dwFingerIndex, Flag, TmpData)
    End Function

    Public Function GetUserTmpStr(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwFingerIndex As Integer, ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
        Return GetUserTmpExStr(dwMachineNumber, CStr(dwEnrollNumber), dwFingerIndex, 0, TmpData, TmpLength)
    End Function

    Public Function GetUserTmpExStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFingerIndex As Integer, ByRef Flag As Integer, ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
        Dim p As Reloj.Plantilla = reloj.BuscarPlantilla(dwEnrollNumber, dwFingerIndex)
        If p Is Nothing Then Return False
        Flag = p.Flag
        TmpData = p.Datos
        TmpLength = p.Datos.Length
        Return True
    End Function

    Public Function SetUserFaceStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFaceIndex As Integer, TmpData As String, TmpLength As Integer) As Boolean
        Return reloj.GuardarPlantilla(dwEnrollNumber, dwFaceIndex, 1, TmpData)
    End Function

    Public Function GetUserFaceStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFaceIndex As Integer, ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
        Return GetUserTmpExStr(dwMachineNumber, dwEnrollNumber, dwFaceIndex, 0, TmpData, TmpLength)
    End Function

    ' ---- Attendance records

    Public Function ReadAllGLogData(dwMachineNumber As Integer) As Boolean
        Return reloj.LeerFichadas()
    End Function

    Public Function ReadGeneralLogData(dwMachineNumber As Integer) As Boolean
        Return reloj.LeerFichadas()
    End Function

    Public Function GetGeneralLogData(dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer) As Boolean
        Dim f As Reloj.Fichada = reloj.SiguienteFichada()
        If f Is Nothing Then Return False
        dwTMachineNumber = dwMachineNumber
        dwEnrollNumber = CInt(f.Id)
        dwEMachineNumber = dwMachineNumber
        dwVerifyMode = f.Verificacion
        dwInOutMode = f.Evento
        f.Partir(dwYear, dwMonth, dwDay, dwHour, dwMinute, 0)
        Return True
    End Function

    Public Function SSR_GetGeneralLogData(dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwWorkCode As Integer) As Boolean
        Dim f As Reloj.Fichada = reloj.SiguienteFichada()
        If f Is Nothing Then Return False
        dwEnrollNumber = f.Id
        dwVerifyMode = f.Verificacion
        dwInOutMode = f.Evento
        dwWorkCode = f.Codigo
        f.Partir(dwYear, dwMonth, dwDay, dwHour, dwMinute, dwSecond)
        Return True
    End Function

    Public Function ClearGLog(dwMachineNumber As Integer) As Boolean
        Return reloj.BorrarFichadas()
    End Function
End Class
