' Stand-in for zkemkeeper, the ZK clocks' SDK (class CZKEM): the clock answers from its text file
' (see Reloj.vb), so what the program uploads can be read back and records written there by hand
' are downloaded. Only the members that the program calls.

Public Class CZKEM

    Private reloj As Reloj
    Private ultimoError As Integer
    Private tarjeta As String

    ''' <summary>1 when templates travel as Base64 text; this clock keeps them as given.</summary>
    Public Property BASE64 As Integer

    Public Function SetCommPassword(CommKey As Integer) As Boolean
        Return True
    End Function

    Public Function Connect_Net(IPAdd As String, Portl As Integer) As Boolean
        Return Conectar(IPAdd)
    End Function

    Public Function Connect_Com(ComPort As Integer, MachineNumber As Integer, BaudRate As Integer) As Boolean
        Return Conectar("COM" & ComPort & "-" & MachineNumber)
    End Function

    Public Function Connect_USB(MachineNumber As Integer) As Boolean
        Return Conectar("USB-" & MachineNumber)
    End Function

    Private Function Conectar(direccion As String) As Boolean
        reloj = Reloj.Abrir(direccion)
        ultimoError = If(reloj Is Nothing, -307, 0)
        Return reloj IsNot Nothing
    End Function

    Public Sub Disconnect()
        reloj = Nothing
    End Sub

    Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
        dwErrorCode = ultimoError
        Return True
    End Function

    ''' <summary>False with error -1 while no clock is connected.</summary>
    Private Function Conectado() As Boolean
        If reloj Is Nothing Then ultimoError = -1
        Return reloj IsNot Nothing
    End Function

    ''' <summary>Returns the result, leaving error 0 (no such data) when it is False.</summary>
    Private Function Resultado(ok As Boolean) As Boolean
        If Not ok Then ultimoError = 0
        Return ok
    End Function

    Public Function EnableDevice(dwMachineNumber As Integer, bFlag As Boolean) As Boolean
        Return Conectado()
    End Function

    Public Function RefreshData(dwMachineNumber As Integer) As Boolean
        Return Conectado()
    End Function

    Public Function RestartDevice(dwMachineNumber As Integer) As Boolean
        Dim ok As Boolean = Conectado()
        reloj = Nothing
        Return ok
    End Function

    Public Function SetDeviceTime(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.PonerHora()
        Return True
    End Function

    ' ---- Settings and state

    Public Function GetDeviceStatus(dwMachineNumber As Integer, dwStatus As Integer, ByRef dwValue As Integer) As Boolean
        If Not Conectado() Then Return False
        If dwStatus = 21 Then
            dwValue = reloj.Plantillas.FindAll(Function(p) p.Indice = 50).Count
        Else
            dwValue = reloj.Estado(dwStatus)
        End If
        Return True
    End Function

    Public Function GetDeviceInfo(dwMachineNumber As Integer, dwInfo As Integer, ByRef dwValue As Integer) As Boolean
        Dim valor As String = Nothing
        If Not Opcion("info" & dwInfo, valor) Then Return False
        dwValue = Val(valor)
        Return True
    End Function

    Public Function GetSysOption(dwMachineNumber As Integer, [Option] As String, ByRef Value As String) As Boolean
        Return Opcion([Option], Value)
    End Function

    Public Function GetProductCode(dwMachineNumber As Integer, ByRef lpszProductCode As String) As Boolean
        Return Opcion("producto", lpszProductCode)
    End Function

    Public Function IsTFTMachine(dwMachineNumber As Integer) As Boolean
        Dim valor As String = Nothing
        Return Opcion("tft", valor) AndAlso valor = "1"
    End Function

    Public Function GetSerialNumber(dwMachineNumber As Integer, ByRef dwSerialNumber As String) As Boolean
        Return Opcion("serie", dwSerialNumber)
    End Function

    Public Function GetFirmwareVersion(dwMachineNumber As Integer, ByRef strVersion As String) As Boolean
        Return Opcion("firmware", strVersion)
    End Function

    Public Function GetDeviceMAC(dwMachineNumber As Integer, ByRef sMAC As String) As Boolean
        Return Opcion("mac", sMAC)
    End Function

    Public Function GetSDKVersion(ByRef strVersion As String) As Boolean
        strVersion = GetType(CZKEM).Assembly.GetName().Version.ToString()
        Return True
    End Function

    Private Function Opcion(nombre As String, ByRef valor As String) As Boolean
        If Not Conectado() Then Return False
        Dim v As String = reloj.Opcion(nombre)
        If v IsNot Nothing Then valor = v
        Return Resultado(v IsNot Nothing)
    End Function

    ' ---- Users and cards. The card buffer is filled by reading a user and by SetStrCardNumber or
    ' CardNumber, and is stored with the next user written.

    Public Function ReadAllUserID(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.LeerUsuarios(False)
        Return True
    End Function

    Public Function GetAllUserInfo(dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        Dim sId As String = ""
        If Not SSR_GetAllUserInfo(dwMachineNumber, sId, Name, Password, Privilege, Enabled) Then Return False
        dwEnrollNumber = CInt(sId)
        Return True
    End Function

    Public Function SSR_GetAllUserInfo(dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.SiguienteUsuario(0)
        If u Is Nothing Then Return Resultado(False)
        dwEnrollNumber = u.Id
        Return LeerUsuario(u, Name, Password, Privilege, Enabled)
    End Function

    Public Function GetUserInfo(dwMachineNumber As Integer, dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        Return SSR_GetUserInfo(dwMachineNumber, CStr(dwEnrollNumber), Name, Password, Privilege, Enabled)
    End Function

    Public Function SSR_GetUserInfo(dwMachineNumber As Integer, dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.BuscarUsuario(dwEnrollNumber)
        If u Is Nothing Then Return Resultado(False)
        Return LeerUsuario(u, Name, Password, Privilege, Enabled)
    End Function

    Private Function LeerUsuario(u As Reloj.Usuario, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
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
        If Not Conectado() Then Return False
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
        Return Resultado(tarjeta IsNot Nothing)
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
        Return SSR_DeleteEnrollData(dwMachineNumber, CStr(dwEnrollNumber), dwBackupNumber)
    End Function

    Public Function SSR_DeleteEnrollData(dwMachineNumber As Integer, dwEnrollNumber As String, dwBackupNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        Return Resultado(reloj.Borrar(dwEnrollNumber, dwBackupNumber))
    End Function

    Public Function ClearAdministrators(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.Usuarios.ForEach(Sub(u) u.Privilegio = 0)
        reloj.Guardar()
        Return True
    End Function

    ''' <summary>Flag 1 records, 2 fingerprints, 4 operation log (none kept), 5 users.</summary>
    Public Function ClearData(dwMachineNumber As Integer, DataFlag As Integer) As Boolean
        If Not Conectado() Then Return False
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

    ' ---- Fingerprint and face templates, kept as the text the program hands over

    Public Function SetUserTmpStr(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwFingerIndex As Integer, TmpData As String) As Boolean
        Return SetUserTmpExStr(dwMachineNumber, CStr(dwEnrollNumber), dwFingerIndex, 1, TmpData)
    End Function

    Public Function SetUserTmpExStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFingerIndex As Integer, Flag As Integer, TmpData As String) As Boolean
        If Not Conectado() Then Return False
        reloj.GuardarPlantilla(dwEnrollNumber, dwFingerIndex, Flag, TmpData)
        Return True
    End Function

    Public Function GetUserTmpStr(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwFingerIndex As Integer, ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
        Return GetUserTmpExStr(dwMachineNumber, CStr(dwEnrollNumber), dwFingerIndex, 0, TmpData, TmpLength)
    End Function

    Public Function GetUserTmpExStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFingerIndex As Integer, ByRef Flag As Integer, ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim p As Reloj.Plantilla = reloj.BuscarPlantilla(dwEnrollNumber, dwFingerIndex)
        If p Is Nothing Then Return Resultado(False)
        Flag = p.Flag
        TmpData = p.Datos
        TmpLength = p.Datos.Length
        Return True
    End Function

    Public Function SetUserFaceStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFaceIndex As Integer, TmpData As String, TmpLength As Integer) As Boolean
        Return SetUserTmpExStr(dwMachineNumber, dwEnrollNumber, dwFaceIndex, 1, TmpData)
    End Function

    Public Function GetUserFaceStr(dwMachineNumber As Integer, dwEnrollNumber As String, dwFaceIndex As Integer, ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
        Return GetUserTmpExStr(dwMachineNumber, dwEnrollNumber, dwFaceIndex, 0, TmpData, TmpLength)
    End Function

    ' ---- Attendance records

    Public Function ReadAllGLogData(dwMachineNumber As Integer) As Boolean
        Return ReadGeneralLogData(dwMachineNumber)
    End Function

    Public Function ReadGeneralLogData(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        Return Resultado(reloj.LeerFichadas())
    End Function

    Public Function GetGeneralLogData(dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer) As Boolean
        Dim sId As String = "", iSegundo, iCodigo As Integer
        If Not SSR_GetGeneralLogData(dwMachineNumber, sId, dwVerifyMode, dwInOutMode, dwYear, dwMonth, dwDay, dwHour, dwMinute, iSegundo, iCodigo) Then Return False
        dwTMachineNumber = dwMachineNumber
        dwEMachineNumber = dwMachineNumber
        dwEnrollNumber = CInt(sId)
        Return True
    End Function

    Public Function SSR_GetGeneralLogData(dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwWorkCode As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim f As Reloj.Fichada = reloj.SiguienteFichada()
        If f Is Nothing Then Return Resultado(False)
        dwEnrollNumber = f.Id
        dwVerifyMode = f.Verificacion
        dwInOutMode = f.Evento
        dwWorkCode = f.Codigo
        dwYear = f.Fecha.Year : dwMonth = f.Fecha.Month : dwDay = f.Fecha.Day
        dwHour = f.Fecha.Hour : dwMinute = f.Fecha.Minute : dwSecond = f.Fecha.Second
        Return True
    End Function

    Public Function ClearGLog(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.BorrarFichadas()
        Return True
    End Function
End Class
