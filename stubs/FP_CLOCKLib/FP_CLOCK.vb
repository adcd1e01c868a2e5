' Stand-in for FP_CLOCKLib, the FP_CLOCK clocks' COM object (FP_CLOCK): the clock answers from its
' text file (see ..\zkemkeeper\Reloj.vb). Templates travel as Integer arrays inside a
' VariantWrapper; backup 10 is the password and 11 the card, both in the password argument; the
' photo travels as bytes through a pointer. Only the members that the program calls.
Imports System.Runtime.InteropServices

Public Class FP_CLOCK

    Private ReadOnly reloj As New Reloj
    Private direccion As String

    ''' <summary>Sets the address that OpenCommPort connects to.</summary>
    Public Function SetIPAddress(lpszIPAddress As String, dwPortNumber As Integer, dwPassWord As Integer) As Boolean
        ' The port and password arguments are ignored here; the real SetIPAddress keeps them for
        ' the network connection that OpenCommPort then opens.
        direccion = lpszIPAddress
        Return True
    End Function

    Public Function OpenCommPort(dwMachineNumber As Integer) As Boolean
        Return reloj.Conectar(direccion)
    End Function

    Public Sub CloseCommPort()
        reloj.Desconectar()
    End Sub

    Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
        dwErrorCode = reloj.UltimoError
        Return True
    End Function

    Public Function EnableDevice(dwMachineNumber As Integer, bFlag As Integer) As Boolean
        ' bFlag is ignored: this stub only reports whether the clock is connected, whereas the
        ' real EnableDevice turns the terminal's own use on or off.
        Return reloj.Conectado()
    End Function

    Public Function SetDeviceTime(dwMachineNumber As Integer) As Boolean
        Return reloj.PonerHora()
    End Function

    Public Function GetDeviceStatus(dwMachineNumber As Integer, dwStatus As Integer, ByRef dwValue As Integer) As Boolean
        Return reloj.Estado(dwStatus, dwValue)
    End Function

    ' ---- Users

    Public Function ReadAllUserID(dwMachineNumber As Integer) As Boolean
        Return reloj.LeerUsuarios(True)
    End Function

    Public Function GetAllUserID(dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwBackupNumber As Integer, ByRef dwMachinePrivilege As Integer, ByRef dwEnable As Integer) As Boolean
        Return reloj.SiguienteRespaldo(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber, dwMachinePrivilege, dwEnable)
    End Function

    Public Function GetEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer, ByRef dwMachinePrivilege As Integer, ByRef dwEnrollData As Object, ByRef dwPassWord As Integer) As Boolean
        Dim datos As String = Nothing
        If Not reloj.LeerRespaldo(dwEnrollNumber, dwBackupNumber, dwMachinePrivilege, dwPassWord, datos) Then Return False
        If datos IsNot Nothing Then
            dwEnrollData = Array.ConvertAll(datos.Split(New Char() {"+"c}, StringSplitOptions.RemoveEmptyEntries), Function(v) CInt(v))
        End If
        Return True
    End Function

    Public Function SetEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer, dwMachinePrivilege As Integer, ByRef dwEnrollData As Object, dwPassWord As Integer) As Boolean
        Dim valores As Object = dwEnrollData
        If TypeOf valores Is VariantWrapper Then valores = CType(valores, VariantWrapper).WrappedObject
        Return reloj.GuardarRespaldo(dwEnrollNumber, dwBackupNumber, dwMachinePrivilege, dwPassWord, String.Join("+", CType(valores, Integer())))
    End Function

    Public Function GetUserName(DeviceKind As Integer, dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, ByRef ObjUserName As Object) As Boolean
        Dim nombre As String = Nothing
        If Not reloj.Nombre(dwEnrollNumber, nombre) Then Return False
        ObjUserName = nombre
        Return True
    End Function

    Public Function SetUserName(DeviceKind As Integer, dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, ByRef ObjUserName As Object) As Boolean
        Return reloj.PonerNombre(dwEnrollNumber, ObjUserName)
    End Function

    Public Function DeleteEnrollData(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwEMachineNumber As Integer, dwBackupNumber As Integer) As Boolean
        Return reloj.Borrar(CStr(dwEnrollNumber), dwBackupNumber)
    End Function

    ''' <summary>Writes the photo's bytes at the pointer (400800 bytes at most) and its length.</summary>
    Public Function GetEnrollPhotoCS(dwMachineNumber As Integer, dwEnrollNumber As Integer, ByRef dwPhotoSize As Integer, dwPhotoImage As IntPtr) As Boolean
        If Not reloj.Conectado() OrElse Not reloj.Resultado(reloj.Fotos.ContainsKey(CStr(dwEnrollNumber))) Then Return False
        Dim bytes() As Byte = Convert.FromBase64String(reloj.Fotos(CStr(dwEnrollNumber)))
        dwPhotoSize = Math.Min(bytes.Length, 400800)
        Marshal.Copy(bytes, 0, dwPhotoImage, dwPhotoSize)
        Return True
    End Function

    Public Function SetEnrollPhotoCS(dwMachineNumber As Integer, dwEnrollNumber As Integer, dwPhotoSize As Integer, dwPhotoImage As IntPtr) As Boolean
        If Not reloj.Conectado() Then Return False
        Dim bytes(dwPhotoSize - 1) As Byte
        Marshal.Copy(dwPhotoImage, bytes, 0, dwPhotoSize)
        reloj.Fotos(CStr(dwEnrollNumber)) = Convert.ToBase64String(bytes)
        reloj.Guardar()
        Return True
    End Function

    ' ---- Attendance records

    Public Function ReadAllGLogData(dwMachineNumber As Integer) As Boolean
        Return reloj.LeerFichadas()
    End Function

    Public Function GetAllGLogDataWithSecond(dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwWorkCode As Integer, ByRef dwVerifyMode As Integer, ByRef dwInterval As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer) As Boolean
        Dim f As Reloj.Fichada = reloj.SiguienteFichada()
        If f Is Nothing Then Return False
        dwTMachineNumber = dwMachineNumber
        dwEnrollNumber = CInt(f.Id)
        dwWorkCode = f.Codigo
        dwVerifyMode = f.Verificacion
        dwInterval = 0
        dwInOutMode = f.Evento
        f.Partir(dwYear, dwMonth, dwDay, dwHour, dwMinute, dwSecond)
        Return True
    End Function

    Public Function EmptyGeneralLogData(dwMachineNumber As Integer) As Boolean
        Return reloj.BorrarFichadas()
    End Function
End Class
