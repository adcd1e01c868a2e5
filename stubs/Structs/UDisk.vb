' Stand-in for Structs.UDisk, the ZK clocks' pen drive (U-disk) files: user.dat, 72-byte user
' records, and template.fp10, fingerprint records. A user record holds PIN (2 bytes), privilege
' (1), password (8), name (24), card (4), group (1), time zones (8) and the user id PIN2 (24);
' a template record holds its whole size (2), PIN (2), finger (1), valid flag (1) and the
' template's bytes, which the program keeps as Base64 text. Numbers are little-endian, text is
' ANSI padded with NULs. Only the members that the program calls.
Imports System.Text

Public Class UDisk

    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

    Public Sub GetSSRUserInfoFromDat(DataBuf() As Byte, ByRef PIN As Integer, ByRef Privilege As Integer, ByRef Password As String, ByRef Name As String, ByRef Card As Integer, ByRef Group As Integer, ByRef TimeZones As String, ByRef PIN2 As String)
        PIN = BitConverter.ToUInt16(DataBuf, 0)
        Privilege = DataBuf(2)
        Password = Texto(DataBuf, 3, 8)
        Name = Texto(DataBuf, 11, 24)
        Card = BitConverter.ToInt32(DataBuf, 35)
        Group = DataBuf(39)
        TimeZones = Texto(DataBuf, 40, 8)
        PIN2 = Texto(DataBuf, 48, 24)
    End Sub

    Public Sub SetSSRUserInfoToDat(ByRef DataBuf() As Byte, PIN As Integer, Privilege As Integer, Password As String, Name As String, Card As Integer, Group As Integer, TimeZones As String, PIN2 As String)
        DataBuf = New Byte(71) {}
        BitConverter.GetBytes(CUShort(PIN)).CopyTo(DataBuf, 0)
        DataBuf(2) = CByte(Privilege)
        PonerTexto(DataBuf, 3, 8, Password)
        PonerTexto(DataBuf, 11, 24, Name)
        BitConverter.GetBytes(Card).CopyTo(DataBuf, 35)
        DataBuf(39) = CByte(Group)
        PonerTexto(DataBuf, 40, 8, TimeZones)
        PonerTexto(DataBuf, 48, 24, PIN2)
    End Sub

    Public Sub GetTmp10FromFp10(DataBuf() As Byte, Size As Integer, ByRef PIN As Integer, ByRef FingerID As Integer, ByRef Valid As Integer, ByRef Template As String)
        PIN = BitConverter.ToUInt16(DataBuf, 2)
        FingerID = DataBuf(4)
        Valid = DataBuf(5)
        Template = Convert.ToBase64String(DataBuf, 6, Size - 6)
    End Sub

    ''' <summary>Builds a record of Size bytes, header included.</summary>
    Public Sub SetTmp10ToFp10(ByRef DataBuf() As Byte, Size As Integer, PIN As Integer, FingerID As Integer, Valid As Integer, Template As String)
        Dim plantilla() As Byte = Convert.FromBase64String(Template)
        DataBuf = New Byte(Size - 1) {}
        BitConverter.GetBytes(CUShort(Size)).CopyTo(DataBuf, 0)
        BitConverter.GetBytes(CUShort(PIN)).CopyTo(DataBuf, 2)
        DataBuf(4) = CByte(FingerID)
        DataBuf(5) = CByte(Valid)
        Array.Copy(plantilla, 0, DataBuf, 6, Math.Min(plantilla.Length, Size - 6))
    End Sub

    ''' <summary>The text of a field, up to its first NUL.</summary>
    Private Shared Function Texto(buf() As Byte, desde As Integer, largo As Integer) As String
        Return Ansi.GetString(buf, desde, largo).Split(ChrW(0))(0)
    End Function

    Private Shared Sub PonerTexto(buf() As Byte, desde As Integer, largo As Integer, valor As String)
        Dim b() As Byte = Ansi.GetBytes(If(valor, ""))
        Array.Copy(b, 0, buf, desde, Math.Min(b.Length, largo))
    End Sub
End Class
