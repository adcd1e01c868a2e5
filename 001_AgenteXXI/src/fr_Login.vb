Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.OleDb

Public Class fr_Login
    Public datUsu As OleDbDataAdapter
    Public dstUsu As DataTable

    Private Sub fr_Login_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txt_Clave.Text = ""
        ' Login is reset to 2 every time the form is shown and only becomes 0 or 1 when a check
        ' succeeds and the form closes.
        Login = 2
    End Sub

    Private Sub btn_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Login.Click
        datUsu = New OleDb.OleDbDataAdapter("SELECT * FROM Usuarios ", cnnGral)
        dstUsu = New DataTable
        datUsu.Fill(dstUsu)
        ' OleDb binds ? placeholders by position, so only the order of added parameters matters,
        ' not the name given to AddWithValue.
        datUsu = New OleDb.OleDbDataAdapter("SELECT * FROM Usuarios WHERE usuario_login = ?", cnnGral)
        datUsu.SelectCommand.Parameters.AddWithValue("@usuario_login", txt_Usuario.Text)
        dstUsu = New DataTable
        datUsu.Fill(dstUsu)

        ' No matching row means the typed login is unknown.
        If dstUsu.Rows.Count > 0 Then
            ' The stored usuario_clave must equal, as a string, the Base64 MD5 text that
            ' GenerarHash produces from the typed password.
            If dstUsu.Rows(0)("usuario_clave") = GenerarHash(txt_Clave.Text).ToString Then
                ' A permiso_accesos_cfg value of "0" gives Login 0, and any other value gives 1.
                If dstUsu.Rows(0)("permiso_accesos_cfg") = "0" Then
                    Login = 0
                    Me.Close()
                Else
                    Login = 1
                    Me.Close()
                End If
            Else
                MsgBox("La clave es incorrecta.", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error de Login")
                Login = 2
                txt_Clave.Focus()
            End If
        Else
            MsgBox("El usuario es incorrecto.", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Error de Login")
            Login = 2
            txt_Usuario.Focus()
        End If

        dstUsu = Nothing
        datUsu = Nothing
    End Sub

    ''' <summary>
    ''' Encodes the text as UTF-16 little-endian bytes and hashes them with MD5. The 16-byte digest
    ''' always becomes a 24-character Base64 string ending in "==".
    ''' </summary>
    Private Function GenerarHash(ByVal Texto As String) As String
        Dim t As UnicodeEncoding = New UnicodeEncoding
        Dim Bytes() As Byte
        Dim Puntero = New MD5CryptoServiceProvider
        Dim ByteBuffer() As Byte
        Dim sBuffer As String

        Bytes = t.GetBytes(Texto)

        ByteBuffer = Puntero.ComputeHash(Bytes)

        sBuffer = Convert.ToBase64String(ByteBuffer)

        Return sBuffer
    End Function

    Private Sub fr_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
