Imports System.Data.OleDb

''' <summary>
''' Lets the user pick the employees a novelty applies to. The list holds the employees not yet
''' dismissed on the novelty's start date (sFechaDesdeNovedad, yyyyMMdd); Aceptar adds the
''' checked ones to formNovedades.lvNovedadPersonas, skipping those already there.
''' </summary>
Public Class formNovedadPersonas

    ''' <summary>
    ''' Fills lvPersonas from the shared connection oCNX, which is opened only when closed and is
    ''' left open.
    ''' </summary>
    Private Sub formNovedadPersonas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oCmd As New OleDbCommand
        Dim oDr As OleDbDataReader
        Dim oItem As ListViewItem

        lvPersonas.Items.Clear()
        lvPersonas.Columns.Clear()
        lvPersonas.Columns.Add("ID", 40, HorizontalAlignment.Left)
        lvPersonas.Columns.Add("Apellido, Nombre", 250, HorizontalAlignment.Left)
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            oCmd.Connection = oCNX
            ' The placeholders bind by position: the employee type first, then the start date.
            ' Null or empty per_fecha_baja counts as not dismissed.
            oCmd.CommandText = "select idpersona, per_apellido, per_nombre from personas where per_tipo_persona = ? and (per_fecha_baja is null or per_fecha_baja = '' or per_fecha_baja >= ?) order by per_apellido, per_nombre"
            oCmd.Parameters.AddWithValue("?", CInt(ePersonaTipo.Empleado))
            oCmd.Parameters.AddWithValue("?", sFechaDesdeNovedad)
            oDr = oCmd.ExecuteReader
            While oDr.Read
                oItem = lvPersonas.Items.Add(CStr(oDr("idpersona")))
                oItem.SubItems.Add(oDr("per_apellido") & ", " & oDr("per_nombre"))
            End While
            ' The reader is closed only on success. On an error, the message shows and the list
            ' keeps the rows already read.
            oDr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina formNovedadPersonas_Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim oLista As ListView = formNovedades.lvNovedadPersonas

        ' Columns are added only when the target list has none, so a list that is already set up
        ' keeps its widths.
        If oLista.Columns.Count = 0 Then
            oLista.Columns.Add("ID", 40, HorizontalAlignment.Left)
            oLista.Columns.Add("Apellido, Nombre", 200, HorizontalAlignment.Left)
        End If
        For Each oItem As ListViewItem In lvPersonas.CheckedItems
            ' The empty-list test runs first, so the search runs only on a list that has items.
            ' IDs must match the item text exactly, and subitems are ignored.
            If oLista.Items.Count = 0 OrElse oLista.FindItemWithText(oItem.Text, False, 0, False) Is Nothing Then
                oLista.Items.Add(oItem.Text).SubItems.Add(oItem.SubItems(1).Text)
            End If
        Next
        ' If nothing is checked, only the columns may change.
        Me.Close()
    End Sub

End Class
