Imports System.Text

Namespace Structs

    ''' <summary>
    ''' Records of the files a ZK clock exchanges through a pen drive. user.dat holds 72-byte user
    ''' records: PIN (2 bytes), privilege (1), password (8), name (24), card (4), group (1), four
    ''' time zones (2 bytes each) and the user id (24). template.fp10.1 holds one record per
    ''' fingerprint: its whole length (2 bytes), PIN (2), finger (1), valid flag (1) and the
    ''' template. Numbers are little-endian and texts are NUL-padded; the templates travel as the
    ''' Base64 text that the huellas table keeps.
    ''' </summary>
    Public Class UDisk
        Private Shared ReadOnly Texto As Encoding = Encoding.GetEncoding(28591)

        Public Sub GetSSRUserInfoFromDat(ByVal DataBuf As Byte(), ByRef PIN As Integer, ByRef Privilege As Integer, ByRef Password As String, ByRef Name As String,
                                         ByRef Card As Integer, ByRef Group As Integer, ByRef TimeZones As String, ByRef PIN2 As String)
            PIN = BitConverter.ToUInt16(DataBuf, 0)
            Privilege = DataBuf(2)
            Password = LeerTexto(DataBuf, 3, 8)
            Name = LeerTexto(DataBuf, 11, 24)
            Card = BitConverter.ToInt32(DataBuf, 35)
            Group = DataBuf(39)
            TimeZones = ""
            For i As Integer = 0 To 3
                TimeZones &= ChrW(BitConverter.ToUInt16(DataBuf, 40 + i * 2))
            Next
            PIN2 = LeerTexto(DataBuf, 48, 24)
        End Sub

        Public Sub SetSSRUserInfoToDat(ByRef DataBuf As Byte(), ByVal PIN As Integer, ByVal Privilege As Integer, ByVal Password As String, ByVal Name As String,
                                       ByVal Card As Long, ByVal Group As Integer, ByVal TimeZones As String, ByVal PIN2 As String)
            If DataBuf Is Nothing OrElse DataBuf.Length < 72 Then DataBuf = New Byte(71) {}
            BitConverter.GetBytes(CUShort(PIN)).CopyTo(DataBuf, 0)
            DataBuf(2) = CByte(Privilege)
            EscribirTexto(DataBuf, 3, 8, Password)
            EscribirTexto(DataBuf, 11, 24, Name)
            BitConverter.GetBytes(CUInt(Card)).CopyTo(DataBuf, 35)
            DataBuf(39) = CByte(Group)
            For i As Integer = 0 To 3
                Dim zona As UShort = If(TimeZones IsNot Nothing AndAlso i < TimeZones.Length, CUShort(AscW(TimeZones(i))), 0US)
                BitConverter.GetBytes(zona).CopyTo(DataBuf, 40 + i * 2)
            Next
            EscribirTexto(DataBuf, 48, 24, PIN2)
        End Sub

        Public Sub GetTmp10FromFp10(ByVal DataBuf As Byte(), ByVal Size As Integer, ByRef PIN As Integer, ByRef FingerID As Long, ByRef Valid As Integer, ByRef Template As String)
            PIN = BitConverter.ToUInt16(DataBuf, 2)
            FingerID = DataBuf(4)
            Valid = DataBuf(5)
            Template = Convert.ToBase64String(DataBuf, 6, Size - 6)
        End Sub

        ''' <summary>Builds the record in a new DataBuf; its length follows the template, not Size.</summary>
        Public Sub SetTmp10ToFp10(ByRef DataBuf As Byte(), ByVal Size As Integer, ByVal PIN As Integer, ByVal FingerID As Integer, ByVal Valid As Integer, ByVal Template As String)
            Dim plantilla As Byte() = Convert.FromBase64String(Template)
            DataBuf = New Byte(5 + plantilla.Length) {}
            BitConverter.GetBytes(CUShort(DataBuf.Length)).CopyTo(DataBuf, 0)
            BitConverter.GetBytes(CUShort(PIN)).CopyTo(DataBuf, 2)
            DataBuf(4) = CByte(FingerID)
            DataBuf(5) = CByte(Valid)
            plantilla.CopyTo(DataBuf, 6)
        End Sub

        Private Shared Function LeerTexto(ByVal DataBuf As Byte(), ByVal inicio As Integer, ByVal largo As Integer) As String
            Return Texto.GetString(DataBuf, inicio, largo).Split(ChrW(0))(0)
        End Function

        Private Shared Sub EscribirTexto(ByVal DataBuf As Byte(), ByVal inicio As Integer, ByVal largo As Integer, ByVal valor As String)
            Array.Clear(DataBuf, inicio, largo)
            Dim bytes As Byte() = Texto.GetBytes(If(valor, ""))
            Array.Copy(bytes, 0, DataBuf, inicio, Math.Min(bytes.Length, largo))
        End Sub
    End Class

End Namespace
