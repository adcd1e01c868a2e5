' Helpers that probe and query an OLE DB connection passed in by the caller: they test whether a
' table or column exists, count rows in personas, compare that count against a limit, and insert
' audit rows. Each function opens the connection if it is closed and leaves it open afterwards.
' Failures become a False or 0 result, some after a message box.
Imports System.Data.OleDb

Partial Module General

    ''' <summary>
    ''' Returns True when "Select sCampo from sTabla" executes. Any exception, such as a missing
    ''' column, a missing table or a connection failure, yields False with no message. The reader is
    ''' closed at once because only successful execution matters.
    ''' </summary>
    Public Function fControlCampo(ByVal sCampo As String, ByVal sTabla As String, ByVal CNX As OleDbConnection) As Boolean
        Dim oCmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim fValor As Boolean = True

        If sCampo = "idReloj" And sTabla = "AccesosPerfiles" Then
            ' De aca en adelante controla el nuevo campo agregado...
        End If
        Try
            oCmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()

            oCmd.CommandText = "Select " & sCampo & " from " & sTabla
            dr = oCmd.ExecuteReader
            dr.Close()

        Catch ex As Exception
            fValor = False
        End Try
        fControlCampo = fValor
    End Function

    ''' <summary>
    ''' Works like fControlCampo but selects every column, so it reports only whether the table can
    ''' be queried at all.
    ''' </summary>
    Public Function fControlTabla(ByVal sTabla As String, ByVal CNX As OleDbConnection) As Boolean
        Dim oCmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim fValor As Boolean = True

        Try
            oCmd.CommandText = "Select * from " & sTabla
            oCmd.Connection = CNX

            If CNX.State = ConnectionState.Closed Then CNX.Open()

            dr = oCmd.ExecuteReader
            dr.Close()
        Catch ex As Exception
            fValor = False
        End Try
        fControlTabla = fValor
    End Function

    ''' <summary>
    ''' Returns True when the current personas count plus nuevaCantidad would exceed
    ''' oRockey.Legajos. For example, with Legajos 50 and 48 rows, adding 3 gives 50 &lt; 51, so
    ''' True; adding 2 gives 50 &lt; 50, so False. On any error it shows a message and returns
    ''' False.
    ''' </summary>
    Public Function fControlLegajosLITE(ByVal CNX As OleDbConnection, ByVal nuevaCantidad As Integer) As Boolean
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim Resultado As Boolean = False
        ' A limit of zero or less skips the check, and the function returns its default of False.
        If oRockey.Legajos <= 0 Then Exit Function

        Try
            cmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmd.CommandText = " Select count(*) As CANT from personas"
            dr = cmd.ExecuteReader

            Do While dr.Read
                ' The reader's name lookup falls back to case-insensitive matching, so "cant"
                ' finds the CANT alias.
                If oRockey.Legajos < dr("cant") + nuevaCantidad Then ' Suponiendo que agrego ésta nueva
                    Resultado = True
                End If
            Loop
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD: " & cmd.CommandText, "Rutina fControlLegajosLITE", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        fControlLegajosLITE = Resultado
    End Function

    ''' <summary>
    ''' Returns the personas row count. If the query fails, it shows a message and returns 0.
    ''' </summary>
    Public Function fCantidadLegajos(ByVal CNX As OleDbConnection) As Integer
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim Resultado As Integer = 0
        Try
            cmd.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            cmd.CommandText = " select count(*) as CANT from personas"
            dr = cmd.ExecuteReader

            Do While dr.Read
                Resultado = dr("cant")
            Loop
            dr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD: " & cmd.CommandText, "Rutina fCantidadLegajos", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        fCantidadLegajos = Resultado
    End Function

    Public Function fGrabarAuditoria(ByVal auxAuditor As cAuditoria, ByVal fCNX As OleDbConnection, ByVal sRutina As String) As Boolean
        Dim cmd As New OleDbCommand
        Dim sFecha As String
        Try
            cmd.Connection = fCNX
            If fCNX.State = ConnectionState.Closed Then fCNX.Open()

            ' Builds a "year-MM-dd HH:mm:ss" string with two-digit padding, so month 3 and hour 7
            ' become "03" and "07". Each SQL branch below parses this format.
            sFecha = auxAuditor.Fecha.Year & "-" & Format(auxAuditor.Fecha.Month, "00") & "-" & Format(auxAuditor.Fecha.Day, "00") & " " & Format(auxAuditor.Fecha.Hour, "00") & ":" & Format(auxAuditor.Fecha.Minute, "00") & ":" & Format(auxAuditor.Fecha.Second, "00")

            ' SQL Server parses the text with style 120 and PostgreSQL with to_timestamp. Any
            ' other database gets the plain quoted text.
            If oSistemaCFG.tipoBD = bdSQL Then
                cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                                    "values ( convert(datetime,'" & sFecha & "',120), " & auxAuditor.Usuario & ",?,?,?,?)"
            ElseIf oSistemaCFG.tipoBD = bdPG Then
                cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                                    "values ( to_timestamp('" & sFecha & "','YYYY-MM-DD HH24:MI:SS'), " & auxAuditor.Usuario & ",?,?,?,?)"
            Else
                cmd.CommandText = "insert into auditoria (aud_fecha, aud_idusuario, aud_funcion, aud_antes, aud_despues , aud_operacion) " & _
                                    "values ('" & sFecha & "', " & auxAuditor.Usuario & ",?,?,?,?)"
            End If
            ' OLE DB binds ? markers by position, so these four additions must keep the order
            ' funcion, antes, despues, operacion. A Nothing value is stored as an empty string.
            cmd.Parameters.AddWithValue("@funcion", If(auxAuditor.Funcion, ""))
            cmd.Parameters.AddWithValue("@antes", If(auxAuditor.Antes, ""))
            cmd.Parameters.AddWithValue("@despues", If(auxAuditor.Despues, ""))
            cmd.Parameters.AddWithValue("@operacion", If(auxAuditor.Operacion, ""))

            cmd.ExecuteNonQuery()
            ' Set only after the insert succeeds. If an exception occurs, a warning naming sRutina
            ' is shown and the function returns its default of False.
            fGrabarAuditoria = True

        Catch ex As Exception
            MessageBox.Show("Error al grabar auditoria: " & ex.Message, "Rutina fGrabarAuditoria llamada desde " & sRutina, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

End Module
