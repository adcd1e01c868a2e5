' Stand-in for FP_CLOCKLib, the FP_CLOCK clocks' COM object (FP_CLOCK): the clock answers from its
' text file (see ..\zkemkeeper\Reloj.vb). Templates travel as Integer arrays inside a
' VariantWrapper; backup 10 is the password and 11 the card, both in the password argument; the
' photo travels as bytes through a pointer. Only the members that the program calls.
Imports System.Runtime.InteropServices

Public Class FP_CLOCK

    Private direccion As String
    Private reloj As Reloj
    Private ultimoError As Integer

    ''' <summary>Sets the address that OpenCommPort connects to.</summary>
    Public Function SetIPAddress(lpszIPAddress As String, dwPortNumber As Integer, dwPassWord As Integer) As Boolean
        direccion = lpszIPAddress
        Return True
    End Function

    Public Function OpenCommPort(dwMachineNumber As Integer) As Boolean
        reloj = Reloj.Abrir(direccion)
        ultimoError = If(reloj Is Nothing, -307, 0)
        Return reloj IsNot Nothing
    End Function

    Public Sub CloseCommPort()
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

    Public Function GetDeviceStatus(dwMachineNumber As Integer, dwStatus As Integer, ByRef dwValue As Integer) As Boolean
        If Not Conectado() Then Return False
        dwValue = reloj.Estado(dwStatus)
        Return True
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

    Public Function GetEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer, ByRef dwMachinePrivilege As Integer, ByRef dwEnrollData As Object, ByRef dwPassWord As Integer) As Boolean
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
                dwEnrollData = Array.ConvertAll(p.Datos.Split(New Char() {"+"c}, StringSplitOptions.RemoveEmptyEntries), Function(v) CInt(v))
        End Select
        dwMachinePrivilege = u.Privilegio
        Return True
    End Function

    Public Function SetEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer, dwMachinePrivilege As Integer, ByRef dwEnrollData As Object, dwPassWord As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.UsuarioEnrolado(CStr(dwEnrollNumber))
        u.Privilegio = dwMachinePrivilege
        Select Case dwBackupNumber
            Case 10
                u.Clave = CStr(dwPassWord)
            Case 11
                u.Tarjeta = CStr(dwPassWord)
            Case Else
                Dim datos As Object = dwEnrollData
                If TypeOf datos Is VariantWrapper Then datos = CType(datos, VariantWrapper).WrappedObject
                reloj.GuardarPlantilla(u.Id, dwBackupNumber, 1, String.Join("+", CType(datos, Integer())))
        End Select
        reloj.Guardar()
        Return True
    End Function

    Public Function GetUserName(DeviceKind As Integer, dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, ByRef ObjUserName As Object) As Boolean
        If Not Conectado() Then Return False
        Dim u As Reloj.Usuario = reloj.BuscarUsuario(CStr(dwEnrollNumber))
        If u Is Nothing Then Return Resultado(False)
        ObjUserName = u.Nombre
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

    ''' <summary>Writes the photo's bytes at the pointer (400800 bytes at most) and its length.</summary>
    Public Function GetEnrollPhotoCS(dwMachineNumber As Integer, dwEnrollNumber As Integer, ByRef dwPhotoSize As Integer, dwPhotoImage As IntPtr) As Boolean
        If Not Conectado() OrElse Not reloj.Fotos.ContainsKey(CStr(dwEnrollNumber)) Then Return Resultado(False)
        Dim bytes() As Byte = Convert.FromBase64String(reloj.Fotos(CStr(dwEnrollNumber)))
        dwPhotoSize = Math.Min(bytes.Length, 400800)
        Marshal.Copy(bytes, 0, dwPhotoImage, dwPhotoSize)
        Return True
    End Function

    Public Function SetEnrollPhotoCS(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwPhotoSize As Integer, dwPhotoImage As IntPtr) As Boolean
        If Not Conectado() Then Return False
        Dim bytes(dwPhotoSize - 1) As Byte
        Marshal.Copy(dwPhotoImage, bytes, 0, dwPhotoSize)
        reloj.Fotos(CStr(dwEnrollNumber)) = Convert.ToBase64String(bytes)
        reloj.Guardar()
        Return True
    End Function

    ' ---- Attendance records

    Public Function ReadAllGLogData(dwMachineNumber As Integer) As Boolean
        If Not Conectado() Then Return False
        Return Resultado(reloj.LeerFichadas())
    End Function

    Public Function GetAllGLogDataWithSecond(dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwWorkCode As Integer, ByRef dwVerifyMode As Integer, ByRef dwInterval As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer) As Boolean
        If Not Conectado() Then Return False
        Dim f As Reloj.Fichada = reloj.SiguienteFichada()
        If f Is Nothing Then Return Resultado(False)
        dwTMachineNumber = dwMachineNumber
        dwEnrollNumber = CInt(f.Id)
        dwWorkCode = f.Codigo
        dwVerifyMode = f.Verificacion
        dwInterval = 0
        dwInOutMode = f.Evento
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
