Imports System.IO

''' <summary>
''' Maintenance: deletes the log files of the LOGS folder older than the chosen number of days
''' (cfgGeneral.diasDepuracion, the same limit the agent applies to its own logs).
''' </summary>
Public Class FormDepurar

    Private Sub FormDepurar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If oSistemaCFG.depurarDias > 0 Then nudDias.Value = Math.Min(oSistemaCFG.depurarDias, nudDias.Maximum)
    End Sub

    Private Sub btnDepurar_Click(sender As Object, e As EventArgs) Handles btnDepurar.Click
        Dim sDir As String = My.Application.Info.DirectoryPath & "\LOGS"
        Dim nBorrados As Integer = 0

        If Directory.Exists(sDir) Then
            For Each sArchivo As String In Directory.GetFiles(sDir, "*.log")
                If File.GetLastWriteTime(sArchivo) < Now.AddDays(-nudDias.Value) Then
                    File.Delete(sArchivo)
                    nBorrados += 1
                End If
            Next
        End If
        MessageBox.Show("Se borraron " & nBorrados & " archivos de log.", "Depuracion", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
