' Updates one row of the reportesEnvios table, which holds a report template, send days and hours,
' a date range and a mail address, but first refuses the change when another row already uses the
' same description. The caller passes a filled cEnvioReporte and an already open OleDbConnection.
' The result is an integer code: 0 on success, eDES on a duplicate description, eDESCONOCIDO after
' an error.
Imports ADODB
Imports System.Data.OleDb
Imports System.Net.Mail
Imports CrystalDecisions.Shared
Imports r4nd_class
Partial Module General
    'Claves para identificar los diferentes motores de BD
#Region "OBJETOS DE SISTEMAS"
#End Region
#Region "FUNCIONES  "
    ''' <summary>
    ''' Runs a duplicate check and then an update on one command object, and returns 0 only when the
    ''' update ran.
    ''' </summary>
    Public Function fEditarEnvios(ByVal pEnvioReporte As cEnvioReporte, ByVal CNX As OleDbConnection) As Integer
        Dim oCMD As OleDbCommand
        Dim ret As Integer
        Dim bGrabar As Boolean
        oCMD = New OleDbCommand
        oCMD.Connection = CNX
        'Verifico que no exista un envio con el mismo nombre
        bGrabar = True
        ret = 0
        Try
            ' Excluding the row's own id lets a send keep its own name: renaming send 5 to
            ' "Ventas" fails only if some other id, say 7, already has "Ventas".
            oCMD.CommandText = "select * from reportesEnvios where descripcion  = ? and not idenvio = ?"
            oCMD.Parameters.AddWithValue("@descripcion", If(pEnvioReporte.Descripcion, String.Empty))
            oCMD.Parameters.AddWithValue("@idenvio", pEnvioReporte.idEnvio)
            ' Any returned row marks a duplicate, so ret becomes eDES and the update is skipped.
            Dim dr As OleDbDataReader = oCMD.ExecuteReader
            While dr.Read
                ret = eDES
                bGrabar = False
            End While
            ' The reader must be closed before the same connection can run the update.
            dr.Close()
            If bGrabar Then
                ' OleDb binds "?" placeholders by position, not by name, so the check's two values
                ' must be removed before the update's values are added.
                oCMD.Parameters.Clear()
                ' The SQL text is chosen by oSistemaCFG.tipoBD. Both texts bind seventeen
                ' placeholders in the same order.
                If oSistemaCFG.tipoBD = bdACC Or oSistemaCFG.tipoBD = bdPG Then
                    oCMD.CommandText = "update reportesEnvios set  descripcion = ?, idPlantilla = ?, diaEnvio = ?, mesanterior = ?" _
                                       & ", lunes = ?, martes = ?, miercoles = ?, jueves = ?, viernes = ?" _
                                       & ", sabado = ?, domingo = ?, diasDesde = ?, diasHasta = ?, horaEnvio = ?" _
                                       & ", mail = ?, ultimoEnvio = ? where idenvio = ?"
                Else
                    oCMD.CommandText = "update reportesEnvios set  descripcion = ?, idPlantilla = ?, diaEnvio = ?, mesanterior = ?" _
                                    & ", lunes = ?, martes = ?, miercoles = ?, jueves = ?, viernes = ?" _
                                    & ", sabado = ?, domingo = ?, diasDesde = ?, diasHasta = ?, horaEnvio = ?, mail = ?" _
                                    & ", ultimoEnvio = ? where idenvio = ?"
                End If
                ' These additions must follow the placeholder order exactly, ending with idenvio
                ' for the WHERE clause.
                oCMD.Parameters.AddWithValue("@descripcion", If(pEnvioReporte.Descripcion, String.Empty))
                oCMD.Parameters.AddWithValue("@idPlantilla", pEnvioReporte.plantilla)
                oCMD.Parameters.AddWithValue("@diaEnvio", pEnvioReporte.diaEnvio1)
                oCMD.Parameters.AddWithValue("@mesanterior", pEnvioReporte.mesAnterior)
                oCMD.Parameters.AddWithValue("@lunes", pEnvioReporte.lunes)
                oCMD.Parameters.AddWithValue("@martes", pEnvioReporte.martes)
                oCMD.Parameters.AddWithValue("@miercoles", pEnvioReporte.miercoles)
                oCMD.Parameters.AddWithValue("@jueves", pEnvioReporte.jueves)
                oCMD.Parameters.AddWithValue("@viernes", pEnvioReporte.viernes)
                oCMD.Parameters.AddWithValue("@sabado", pEnvioReporte.sabado)
                oCMD.Parameters.AddWithValue("@domingo", pEnvioReporte.domingo)
                oCMD.Parameters.AddWithValue("@diasDesde", pEnvioReporte.diasDesde)
                oCMD.Parameters.AddWithValue("@diasHasta", pEnvioReporte.diasHasta)
                oCMD.Parameters.AddWithValue("@horaEnvio", pEnvioReporte.horaEnvio)
                oCMD.Parameters.AddWithValue("@mail", If(pEnvioReporte.email, String.Empty))
                oCMD.Parameters.AddWithValue("@ultimoEnvio", fValorParametro(pEnvioReporte.ultimoEnvio))
                oCMD.Parameters.AddWithValue("@idenvio", pEnvioReporte.idEnvio)
                oCMD.ExecuteNonQuery()
                ret = 0
            End If
        Catch ex As Exception
            ' On any failure the error and the SQL text are shown to the user, and the caller gets
            ' eDESCONOCIDO.
            MessageBox.Show("Rutina update reportesEnvio. Detalle: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(oCMD.CommandText)
            ret = eDESCONOCIDO
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Turns a null value into an empty string, so the parameter always receives a value.
    ''' </summary>
    Private Function fValorParametro(ByVal valor As Object) As Object
        Return If(valor, CObj(String.Empty))
    End Function


#End Region
End Module
