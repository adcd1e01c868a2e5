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

    Private reloj As Reloj
    Private ultimoError As Integer

    Public Property OcxState As AxHost.State

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ''' <summary>Tells the control it is used from .NET; nothing to do here.</summary>
    Public Sub DotNET()
    End Sub

    Public Function ConnectTcpip(dwMachineNumber As Integer, lpszIPAddress As String, dwPortNumber As Integer, dwPassWord As Integer) As Boolean
        Return Conectar(lpszIPAddress)
    End Function

    Public Function ConnectSerial(dwMachineNumber As Integer, dwCommPort As Integer, dwBaudRate As Integer) As Boolean
        Return Conectar("COM" & dwCommPort & "-" & dwMachineNumber)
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

    Private Function Conectado() As Boolean
        If reloj Is Nothing Then ultimoError = -1
        Return reloj IsNot Nothing
    End Function

    Private Function Resultado(ok As Boolean) As Boolean
        If Not ok Then ultimoError = 0
        Return ok
    End Function

    Public Function EnableDevice(dwMachineNumber As Integer, bFlag As Integer) As Boolean
        Return Conectado()
    End Function

    Public Function SetDeviceTime(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.PonerHora()
        Return True
    End Function

    ''' <summary>1 administrators, 2 users, 3 fingerprints, 4 passwords, 6 records, 7 cards.</summary>
    Public Function GetDeviceStatus(dwMachineNumber As Integer, dwStatus As Integer, ByRef dwValue As Integer) As Boolean
        If Not Conectado() Then Return False
        dwValue = If(dwStatus = 7, reloj.Usuarios.FindAll(Function(u) Val(u.Tarjeta) <> 0).Count, reloj.Estado(dwStatus))
        Return True
    End Function

    Public Function GetDeviceInfo(dwMachineNumber As Integer, dwInfo As Integer, ByRef dwValue As Integer) As Boolean
        Dim valor As String = Nothing
        If Not Opcion("info" & dwInfo, valor) Then Return False
        dwValue = Val(valor)
        Return True
    End Function

    Public Function GetSerialNumber(dwMachineNumber As Integer, ByRef lpszSerialNumber As String) As Boolean
        Return Opcion("serie", lpszSerialNumber)
    End Function

    Public Function GetProductCode(dwMachineNumber As Integer, ByRef lpszProductCode As String) As Boolean
        Return Opcion("producto", lpszProductCode)
    End Function

    Private Function Opcion(nombre As String, ByRef valor As String) As Boolean
        If Not Conectado() Then Return False
        Dim v As String = reloj.Opcion(nombre)
        If v IsNot Nothing Then valor = v
        Return Resultado(v IsNot Nothing)
    End Function

    ' ---- Users

    Public Function ReadAllUserID(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.LeerUsuarios(True)
        Return True
    End Function

    Public Function GetAllUserID(dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwBackupNumber As Integer, ByRef dwMachinePrivilege As Integer, ByRef dwEnable As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.SiguienteUsuario(dwBackupNumber)
        If u Is Nothing Then Return Resultado(False)
        dwEnrollNumber = CInt(u.Id)
        dwEMachineNumber = dwMachineNumber
        dwMachinePrivilege = u.Privilegio
        dwEnable = If(u.Habilitado, 1, 0)
        Return True
    End Function

    Public Function GetEnrollData1(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwBackupNumber As Integer, ByRef dwMachinePrivilege As Integer, dwEnrollData As IntPtr, ByRef dwPassWord As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.BuscarUsuario(CStr(dwEnrollNumber))
        If u Is Nothing Then Return Resultado(False)
        Select Case dwBackupNumber
            Case 10
                If u.Clave = "" Then Return Resultado(False)
                dwPassWord = Val(u.Clave)
            Case 11
                If Val(u.Tarjeta) = 0 Then Return Resultado(False)
                dwPassWord = Val(u.Tarjeta)
            Case Else
                Dim p As Reloj.Plantilla = reloj.BuscarPlantilla(u.Id, dwBackupNumber)
                If p Is Nothing Then Return Resultado(False)
                Dim valores() As Integer = Array.ConvertAll(p.Datos.Split(New Char() {"+"c}, StringSplitOptions.RemoveEmptyEntries), Function(v) CInt(v))
                Marshal.Copy(valores, 0, dwEnrollData, Math.Min(valores.Length, Largo(dwBackupNumber)))
        End Select
        dwMachinePrivilege = u.Privilegio
        Return True
    End Function

    Public Function SetEnrollData1(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwBackupNumber As Integer, dwMachinePrivilege As Integer, dwEnrollData As IntPtr, dwPassWord As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.UsuarioEnrolado(CStr(dwEnrollNumber))
        u.Privilegio = dwMachinePrivilege
        Select Case dwBackupNumber
            Case 10
                u.Clave = CStr(dwPassWord)
            Case 11
                u.Tarjeta = CStr(dwPassWord)
            Case Else
                Dim valores(Largo(dwBackupNumber) - 1) As Integer
                Marshal.Copy(dwEnrollData, valores, 0, valores.Length)
                reloj.GuardarPlantilla(u.Id, dwBackupNumber, 1, String.Join("+", valores))
        End Select
        reloj.Guardar()
        Return True
    End Function

    Private Shared Function Largo(respaldo As Integer) As Integer
        Return If(respaldo = 17, 6917, 354)
    End Function

    Public Function GetUserName1(dwMachineNumber As Integer, dwEnrollNumber As Integer, ByRef strName As String) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.BuscarUsuario(CStr(dwEnrollNumber))
        If u Is Nothing Then Return Resultado(False)
        strName = u.Nombre
        Return True
    End Function

    ''' <summary>The name comes wrapped in a VariantWrapper, as the program passes it.</summary>
    Public Function SetUserName(DeviceKind As Integer, dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, ByRef ObjUserName As Object) As Boolean
        If Not Conectado() Then Return False
        Dim nombre As Object = ObjUserName
        If TypeOf nombre Is VariantWrapper Then nombre = CType(nombre, VariantWrapper).WrappedObject
        reloj.UsuarioEnrolado(CStr(dwEnrollNumber)).Nombre = CStr(nombre)
        reloj.Guardar()
        Return True
    End Function

    Public Function DeleteEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        Return Resultado(reloj.Borrar(CStr(dwEnrollNumber), dwBackupNumber))
    End Function

    Public Function EmptyEnrollData(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.BorrarUsuarios()
        Return True
    End Function

    ' ---- Attendance records

    Public Function ReadAllGLogData(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        Return Resultado(reloj.LeerFichadas())
    End Function

    Public Function GetAllGLogData(dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim f As Reloj.Fichada = reloj.SiguienteFichada()
        If f Is Nothing Then Return Resultado(False)
        dwTMachineNumber = dwMachineNumber
        dwEnrollNumber = CInt(f.Id)
        dwEMachineNumber = dwMachineNumber
        dwVerifyMode = f.Verificacion
        dwYear = f.Fecha.Year : dwMonth = f.Fecha.Month : dwDay = f.Fecha.Day
        dwHour = f.Fecha.Hour : dwMinute = f.Fecha.Minute : dwSecond = f.Fecha.Second
        Return True
    End Function

    Public Function EmptyGeneralLogData(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        reloj.BorrarFichadas()
        Return True
    End Function
End Class
