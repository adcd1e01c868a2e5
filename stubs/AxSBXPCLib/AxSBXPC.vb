' Stand-in for AxSBXPCLib, the SBXPC clocks' ActiveX control (AxSBXPC): a hidden control on the
' forms whose clock answers from its text file (see ..\zkemkeeper\Reloj.vb). Templates travel as
' Integer arrays through a pointer: 354 values for a finger (backups 0 to 9), 6917 for the face
' (17); backup 10 is the password and 11 the card, both in the password argument. Only the members
' that the program calls.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class AxSBXPC
    Inherits Control
    Implements ISupportInitialize

    Private ReadOnly reloj As New Reloj

    Public Property OcxState As AxHost.State

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ''' <summary>Tells the control it is used from .NET; nothing to do here.</summary>
    Public Sub DotNET()
    End Sub

    ''' <summary>
    ''' The machine number, port and password are ignored here; the SBXPC control uses them to reach
    ''' and log in to the clock.
    ''' </summary>
    Public Function ConnectTcpip(dwMachineNumber As Integer, lpszIPAddress As String, dwPortNumber As Integer, dwPassWord As Integer) As Boolean
        Return reloj.Conectar(lpszIPAddress)
    End Function

    ''' <summary>
    ''' The baud rate is ignored here.
    ''' </summary>
    Public Function ConnectSerial(dwMachineNumber As Integer, dwCommPort As Integer, dwBaudRate As Integer) As Boolean
        Return reloj.Conectar("COM" & dwCommPort & "-" & dwMachineNumber)
    End Function

    Public Sub Disconnect()
        reloj.Desconectar()
    End Sub

    Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
        dwErrorCode = reloj.UltimoError
        Return True
    End Function

    ''' <summary>
    ''' bFlag is ignored here, where the SBXPC control enables or disables the clock with it; only
    ''' the connection state is returned.
    ''' </summary>
    Public Function EnableDevice(dwMachineNumber As Integer, bFlag As Integer) As Boolean
        Return reloj.Conectado()
    End Function

    Public Function SetDeviceTime(dwMachineNumber As Integer) As Boolean
        Return reloj.PonerHora()
    End Function

    ''' <summary>As the other clocks, but 7 counts the cards.</summary>
    Public Function GetDeviceStatus(dwMachineNumber As Integer, dwStatus As Integer, ByRef dwValue As Integer) As Boolean
        If dwStatus <> 7 OrElse Not reloj.Conectado() Then Return reloj.Estado(dwStatus, dwValue)
        dwValue = reloj.Usuarios.FindAll(Function(u) Val(u.Tarjeta) <> 0).Count
        Return True
    End Function

    Public Function GetDeviceInfo(dwMachineNumber As Integer, dwInfo As Integer, ByRef dwValue As Integer) As Boolean
        Return reloj.Info(dwInfo, dwValue)
    End Function

    Public Function GetSerialNumber(dwMachineNumber As Integer, ByRef lpszSerialNumber As String) As Boolean
        Return reloj.Opcion("serie", lpszSerialNumber)
    End Function

    Public Function GetProductCode(dwMachineNumber As Integer, ByRef lpszProductCode As String) As Boolean
        Return reloj.Opcion("producto", lpszProductCode)
    End Function

    ' ---- Users

    Public Function ReadAllUserID(dwMachineNumber As Integer) As Boolean
        Return reloj.LeerUsuarios(True)
    End Function

    Public Function GetAllUserID(dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwBackupNumber As Integer, ByRef dwMachinePrivilege As Integer, ByRef dwEnable As Integer) As Boolean
        Return reloj.SiguienteRespaldo(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber, dwMachinePrivilege, dwEnable)
    End Function

    Public Function GetEnrollData1(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwBackupNumber As Integer, ByRef dwMachinePrivilege As Integer, dwEnrollData As IntPtr, ByRef dwPassWord As Integer) As Boolean
        Dim datos As String = Nothing
        If Not reloj.LeerRespaldo(dwEnrollNumber, dwBackupNumber, dwMachinePrivilege, dwPassWord, datos) Then Return False
        If datos IsNot Nothing Then
            Dim valores() As Integer = Array.ConvertAll(datos.Split(New Char() {"+"c}, StringSplitOptions.RemoveEmptyEntries), Function(v) CInt(v))
            Marshal.Copy(valores, 0, dwEnrollData, Math.Min(valores.Length, Largo(dwBackupNumber)))
        End If
        Return True
    End Function

    Public Function SetEnrollData1(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwBackupNumber As Integer, dwMachinePrivilege As Integer, dwEnrollData As IntPtr, dwPassWord As Integer) As Boolean
        Dim valores(Largo(dwBackupNumber) - 1) As Integer
        If dwBackupNumber < 10 Or dwBackupNumber = 17 Then Marshal.Copy(dwEnrollData, valores, 0, valores.Length)
        Return reloj.GuardarRespaldo(dwEnrollNumber, dwBackupNumber, dwMachinePrivilege, dwPassWord, String.Join("+", valores))
    End Function

    Private Shared Function Largo(respaldo As Integer) As Integer
        Return If(respaldo = 17, 6917, 354)
    End Function

    Public Function GetUserName1(dwMachineNumber As Integer, dwEnrollNumber As Integer, ByRef strName As String) As Boolean
        Return reloj.Nombre(dwEnrollNumber, strName)
    End Function

    Public Function SetUserName(DeviceKind As Integer, dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, ByRef ObjUserName As Object) As Boolean
        Return reloj.PonerNombre(dwEnrollNumber, ObjUserName)
    End Function

    Public Function DeleteEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer) As Boolean
        Return reloj.Borrar(CStr(dwEnrollNumber), dwBackupNumber)
    End Function

    Public Function EmptyEnrollData(dwMachineNumber As Integer) As Boolean
        Return reloj.BorrarUsuarios()
    End Function

    ' ---- Attendance records

    Public Function ReadAllGLogData(dwMachineNumber As Integer) As Boolean
        Return reloj.LeerFichadas()
    End Function

    Public Function GetAllGLogData(dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer) As Boolean
        Dim f As Reloj.Fichada = reloj.SiguienteFichada()
        If f Is Nothing Then Return False
        dwTMachineNumber = dwMachineNumber
        dwEnrollNumber = CInt(f.Id)
        dwEMachineNumber = dwMachineNumber
        dwVerifyMode = f.Verificacion
        f.Partir(dwYear, dwMonth, dwDay, dwHour, dwMinute, dwSecond)
        Return True
    End Function

    Public Function EmptyGeneralLogData(dwMachineNumber As Integer) As Boolean
        Return reloj.BorrarFichadas()
    End Function
End Class
