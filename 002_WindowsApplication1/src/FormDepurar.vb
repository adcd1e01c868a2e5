Imports System.IO

''' <summary>
''' Maintenance: deletes the log files of the LOGS folder and the audit records older than the
''' chosen number of days (cfgGeneral.diasDepuracion, the same limit the agent applies to its own
''' logs). The purge itself goes into the audit as "Mantenimiento".
''' </summary>
Public Class FormDepurar

    Private Sub FormDepurar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If oSistemaCFG.depurarDias > 0 Then nudDias.Value = Math.Min(oSistemaCFG.depurarDias, nudDias.Maximum)
        ' As in the other screens, only a PermisoMantenimiento of 0 lets the user purge.
        btnDepurar.Enabled = oUsuarioLogueado.PermisoMantenimiento = pABM
    End Sub

    Private Sub btnDepurar_Click(sender As Object, e As EventArgs) Handles btnDepurar.Click
        Dim sDir As String = My.Application.Info.DirectoryPath & "\LOGS"
        Dim dLimite As Date = Now.AddDays(-nudDias.Value)
        Dim nBorrados As Integer = 0
        Dim nRegistros As Integer = 0
        Dim oCmd As New OleDb.OleDbCommand("delete from auditoria where aud_fecha < ?", oCNX)
        Dim oAuditoria As New cAuditoria

        If Directory.Exists(sDir) Then
            For Each sArchivo As String In Directory.GetFiles(sDir, "*.log")
                If File.GetLastWriteTime(sArchivo) < dLimite Then
                    File.Delete(sArchivo)
                    nBorrados += 1
                End If
            Next
        End If
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oCmd.Parameters.AddWithValue("?", dLimite)
            nRegistros = oCmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". CMD: " & oCmd.CommandText, "Depuracion", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Fecha = Now
        oAuditoria.Funcion = "Mantenimiento"
        oAuditoria.Operacion = "Depuracion"
        oAuditoria.Despues = "Dias: " & nudDias.Value & "; Logs: " & nBorrados & "; Auditoria: " & nRegistros
        fGrabarAuditoria(oAuditoria, oCNX, "FormDepurar")
        MessageBox.Show("Se borraron " & nBorrados & " archivos de log y " & nRegistros & " registros de auditoria.", "Depuracion", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
