' Handles several events of the people form: a webcam hint, panel toggles, change tracking and a
' CSV export of people. Edits to the key, mail and clock list set oPersona.Cambio. The export
' builds an OleDb query from the search box, the search-field combo and the employees checkbox. It
' writes one culture-delimited row per person to personas.csv beside the executable, then opens
' that file. The webcam source FUENTE is told to stop both while the form closes and once it is
' disposed.
Imports System.Drawing
Imports System.IO
Imports System.ComponentModel
Imports ZXing
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb


Imports System.Net.Mail


Imports System.Net.Mime

Imports System.Globalization
Imports r4nd_class
Imports System.Management


Partial Public Class formPersonas
    Inherits System.Windows.Forms.Form

    Private Sub btnWebCamCapturar_MouseEnter(sender As Object, e As EventArgs) Handles btnWebCamCapturar.MouseEnter
        ' The hint label is moved to a fixed client position, X 260 and Y 160, before being shown,
        ' so the same label can serve other hints elsewhere.
        Dim punto As New Point
        punto.Y = 160
        punto.X = 260

        lblInfoFoto.Location = punto
        lblInfoFoto.Text = "Clic para sacar foto WebCam"
        lblInfoFoto.Visible = True
    End Sub

    Private Sub btnWebCamCapturar_MouseLeave(sender As Object, e As EventArgs) Handles btnWebCamCapturar.MouseLeave
        ' The text is cleared as well as hidden, so no stale hint shows if the label is made
        ' visible without new text.
        lblInfoFoto.Text = ""
        lblInfoFoto.Visible = False
    End Sub
 

    Private Sub txtClave_TextChanged(sender As Object, e As EventArgs) Handles txtClave.TextChanged
        ' Any edit to the key field sets oPersona.Cambio; the clock list and mail field below do
        ' the same.
        oPersona.Cambio = True
    End Sub

    Private Sub LabelX1_Click(sender As Object, e As EventArgs) Handles LabelX1.Click
        ' The clock panel and the extras panel are shown one at a time; ToolStripButton5 hides the
        ' clock panel again.
        panelRelojesAsistencia.Visible = True
        panelAdicionales.Visible = False
    End Sub

    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        panelRelojesAsistencia.Visible = False
    End Sub

    Private Sub LabelX3_Click(sender As Object, e As EventArgs) Handles LabelX3.Click
        ' Checks every clock in the list; LabelX2 below clears them all. An empty list leaves both
        ' loops with nothing to do.
        For i = 0 To lvRelojesAsistencia.Items.Count - 1
            lvRelojesAsistencia.Items(i).Checked = True
        Next
    End Sub

    Private Sub LabelX2_Click(sender As Object, e As EventArgs) Handles LabelX2.Click
        For i = 0 To lvRelojesAsistencia.Items.Count - 1
            lvRelojesAsistencia.Items(i).Checked = False
        Next
    End Sub

    Private Sub lvRelojesAsistencia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvRelojesAsistencia.SelectedIndexChanged
        oPersona.Cambio = True
    End Sub

    Private Sub txtMail_TextChanged(sender As Object, e As EventArgs) Handles txtMail.TextChanged
        oPersona.Cambio = True
    End Sub

    Private Sub lvRelojesAsistencia_Click(sender As Object, e As EventArgs) Handles lvRelojesAsistencia.Click
        ' Click is handled as well as SelectedIndexChanged, so clicking an item's checkbox also
        ' sets oPersona.Cambio even when the selection stays the same.
        oPersona.Cambio = True
    End Sub

    Private Sub chkPenDrive_CheckedChanged(sender As Object, e As EventArgs) Handles chkPenDrive.CheckedChanged
     
        ' With the pen drive option on, every recorder is unchecked and the list and delete button
        ' are locked. Turning it off unlocks them but does not check the recorders again.
        If chkPenDrive.Checked = True Then
            For i = 0 To lvRegistradores.Items.Count - 1
                lvRegistradores.Items(i).Checked = False
                btnBorrarHuellas.Enabled = False
                lvRegistradores.Enabled = False

            Next

        Else
            btnBorrarHuellas.Enabled = True
            lvRegistradores.Enabled = True
        End If
     
    End Sub

    Private Sub formPersonas_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Only when the webcam is enabled in settings is FUENTE told to stop. Any exception is
        ' ignored so disposal finishes.
        If oSistemaCFG.WebCam = True Then
            Try
                FUENTE.SignalToStop()
            Catch ex As Exception

            End Try
        End If


    End Sub

    Private Sub formPersonas_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Closing makes the same stop request as Disposed. Both swallow exceptions, so asking
        ' twice does not block the form from closing.
        If oSistemaCFG.WebCam = True Then
            Try
                FUENTE.SignalToStop()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub btnListadoCSV_Click(sender As Object, e As EventArgs) Handles btnListadoCSV.Click
        Dim consulta As String
        Dim consultaWhere As String
        Dim textoSalida As String
        Dim cmd As New OleDbCommand
        Dim drw As OleDbDataReader

        ' These aliases serve as SQL column aliases, CSV headers and reader keys. An empty setting
        ' falls back to a fixed name so the query still parses.
        Dim Agrup1 As String = oSistemaCFG.Agrupacion1
        If Agrup1.Length <= 0 Then Agrup1 = "Agrupacion1"
        Dim Agrup2 As String = oSistemaCFG.Agrupacion2
        If Agrup2.Length <= 0 Then Agrup2 = "Agrupacion2"
        Dim Agrup3 As String = oSistemaCFG.Agrupacion3

        If Agrup3.Length <= 0 Then Agrup3 = "Agrupacion3"


        If True Then


            ' Each output column gets an alias, and rows are later read by alias, not by position.
            ' The INNER JOINs with categorias and agrupacion1 drop people whose category or first
            ' grouping has no match. The RIGHT JOINs keep people with no schedule, second or third
            ' grouping, or profile.
            consulta = "SELECT idpersona as ID, per_apellido as APELLIDO, per_nombre as NOMBRE, per_legajo as LEGAJO, per_nombre_corto as NOMBRE_CORTO, per_numero as idFICHADA, per_tarjeta as TARJETA_ZK, agrup1_descripcion as " & Agrup1 & ", agrup2_descripcion as " & Agrup2 & ", agrup3_descripcion as " & Agrup3 & ", hor_descripcion as HORARIO_LABORAL, cat_descripcion as CATEGORIA, per_extras as EXTRAS, per_inicio_rotacion as INICIO_ROTACION, per_sabado_ingles as SABADO_INGLES, per_privilegio_reloj as PRIVILEGIO_RELOJ, per_fecha_baja as FECHA_BAJA, per_descripcion as PERFIL_ACCESO, per_empresa_visita as EMPRESA_VISITA, per_vencimiento1 as VENCIMIENTO_TARJETA, per_vencimiento2 as OTRO_VENCIMIENTO, per_direccion as DIRECCION, per_telefono as TELEFONO, per_fechaNacimiento as FECHA_NACIMIENTO, per_mail as CORREO_ELECTRONICO, per_fecha_alta as FECHA_ALTA, per_cuil as CUIL FROM accesosperfiles pa RIGHT JOIN (agrupacion1 ag1 INNER JOIN (agrupacion2 ag2 RIGHT JOIN (agrupacion3 ag3 RIGHT JOIN (horarios h RIGHT JOIN (categorias c INNER JOIN personas p ON p.per_categoria = c.idcategoria) ON h.idhorario = p.per_horario)ON ag3.idagrupacion3 =  p.per_agrupacion3) ON ag2.idagrupacion2 = p.per_agrupacion2) ON ag1.idagrupacion1 = p.per_agrupacion1) ON pa.idperfil = p.per_idperfil"

            consultaWhere = ""

 
            If txtBuscar.Text <> "" Then


                ' The combo's text picks the filter column. Fixed labels are tested before the
                ' configured grouping names, so a grouping named like a fixed label never reaches
                ' its own branch. A text matching nothing adds no filter and no parameter, and
                ' every person is listed.
                If cbBuscarPor.Text = "Apellido" Then

                    consultaWhere = consultaWhere & " where per_apellido Like  ?"

                ElseIf cbBuscarPor.Text = "Nombre" Then
                    consultaWhere = consultaWhere & " where per_nombre like ?"

                ElseIf cbBuscarPor.Text = "ID Fichada" Then
                    consultaWhere = consultaWhere & " where per_numero = ?"
                ElseIf cbBuscarPor.Text = "Nombre Corto" Then
                    consultaWhere = consultaWhere & " where per_nombre_corto like ?"
                ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion1 Then
                    consultaWhere = consultaWhere & " where per_agrupacion1 in (select idagrupacion1 from agrupacion1 where agrup1_descripcion like ?)"
                ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion2 Then
                    consultaWhere = consultaWhere & " where per_agrupacion2 in (select idagrupacion2 from agrupacion2 where agrup2_descripcion like ?)"
                ElseIf cbBuscarPor.Text = oSistemaCFG.Agrupacion3 Then
                    consultaWhere = consultaWhere & " where per_agrupacion3 in (select idagrupacion3 from agrupacion3 where agrup3_descripcion like ?)"
                ElseIf cbBuscarPor.Text = "Horario" Then
                    consultaWhere = consultaWhere & " where per_horario in (select idhorario from horarios where hor_descripcion like ?)"
                ElseIf cbBuscarPor.Text = "Legajo" Then
                    consultaWhere = consultaWhere & " where per_legajo like ?"
                End If

                If consultaWhere.Length > 0 Then
                    ' OleDb parameters are positional, so the "?" name is ignored and only the one
                    ' placeholder is filled. ID Fichada is matched exactly; the rest become
                    ' contains-matches, so "gar" is sent as "%gar%".
                    cmd.Parameters.AddWithValue("?", If(cbBuscarPor.Text = "ID Fichada", txtBuscar.Text, "%" & txtBuscar.Text & "%"))
                End If
            End If


            ' The employees filter adds per_tipo_persona = 0. It joins with "and" when a search
            ' filter already started the where clause, or starts the clause itself.
            If chkEmpleados.Checked Then
                If consultaWhere.Length > 0 Then
                    consultaWhere = consultaWhere & " and per_tipo_persona = " & 0
                Else
                    consultaWhere = " where per_tipo_persona = " & 0
                End If
            End If
            ' The ordering is appended last, after any where clause, so the SQL stays valid
            ' whether or not filters were added.
            consultaWhere = consultaWhere + " order by per_apellido, per_nombre, per_nombre_corto"

            Dim objWriter As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\personas.csv")
            Dim Delimitador As String

            If True Then


                ' Uses the culture's list separator, such as "," for en-US or ";" where the comma
                ' is the decimal mark, so spreadsheets set to that culture split the columns.
                Delimitador = My.Application.Culture.TextInfo.ListSeparator.ToString



                textoSalida = ""



                ' The header order must match the row built below. FECHA ALTA and FECHA BAJA sit
                ' after PRIVILEGIO RELOJ here, not where the SELECT puts them. Row values are read
                ' by alias, so the SELECT order does not matter.
                textoSalida = "ID" & Delimitador & "APELLIDO" & Delimitador & "NOMBRE" & Delimitador & "LEGAJO" & Delimitador & "NOMBRE CORTO" & Delimitador & "ID FICHADA" & Delimitador & "TARJETA ZK" & Delimitador & Agrup1 & Delimitador & Agrup2 & Delimitador & Agrup3 & Delimitador & "HORARIO LABORAL" & Delimitador & "CATEGORIA" & Delimitador & "EXTRAS" & Delimitador & "INICIO ROTACION" & Delimitador & "SABADO INGLES" & Delimitador & "PRIVILEGIO RELOJ" & Delimitador & "FECHA ALTA" & Delimitador & "FECHA BAJA" & Delimitador & "PERFIL DE ACCESO" & Delimitador & "EMPRESA VISITA" & Delimitador & "VENCIMIENTO TARJETA" & Delimitador & "OTRO VENCIMIENTO" & Delimitador & "DIRECCION" & Delimitador & "TELEFONO" & Delimitador & "FECHA NACIMIENTO" & Delimitador & "CORREO ELECTRONICO" & Delimitador & "CUIL"


                objWriter.WriteLine(textoSalida)

                Try
                    ' The shared connection is opened only if closed; it is left open afterwards
                    ' for other users of oCNX.
                    If oCNX.State = ConnectionState.Closed Then oCNX.Open()


                    cmd.Connection = oCNX
                    cmd.CommandText = consulta & consultaWhere
                    drw = cmd.ExecuteReader


                    While drw.Read
                        Dim fechaAlta As String
                        Dim fechaBaja As String

                        ' Stored dates are eight digits, YYYYMMDD. Characters 7 to 8, 5 to 6 and 1
                        ' to 4 are rejoined as DD/MM/YYYY.
                        fechaAlta = Mid$(drw("FECHA_ALTA"), 7, 2) & "/" & Mid$(drw("FECHA_ALTA"), 5, 2) & "/" & Mid$(drw("FECHA_ALTA"), 1, 4)
                        fechaBaja = Mid$(drw("FECHA_BAJA"), 7, 2) & "/" & Mid$(drw("FECHA_BAJA"), 5, 2) & "/" & Mid$(drw("FECHA_BAJA"), 1, 4)

                        ' An empty leave date yields "//" from the three empty slices. That is
                        ' under four characters, so it is written as blank instead.
                        If fechaBaja.Length < 4 Then fechaBaja = ""

                        ' Other values are written as returned, with no quoting. A delimiter
                        ' inside a field, such as in an address, shifts the later columns for that
                        ' row.
                        textoSalida = drw("id") & Delimitador & drw("APELLIDO") & Delimitador & drw("NOMBRE") & Delimitador & drw("LEGAJO") & Delimitador & drw("NOMBRE_CORTO") & Delimitador & drw("idFICHADA") & Delimitador & drw("TARJETA_ZK") & Delimitador & drw(Agrup1) & Delimitador & drw(Agrup2) & Delimitador & drw(Agrup3) & Delimitador & drw("HORARIO_LABORAL") & Delimitador & drw("CATEGORIA") & Delimitador & drw("EXTRAS") & Delimitador & drw("INICIO_ROTACION") & Delimitador & drw("SABADO_INGLES") & Delimitador & drw("PRIVILEGIO_RELOJ") & Delimitador & fechaAlta & Delimitador & fechaBaja & Delimitador & drw("PERFIL_ACCESO") & Delimitador & drw("EMPRESA_VISITA") & Delimitador & drw("VENCIMIENTO_TARJETA") & Delimitador & drw("OTRO_VENCIMIENTO") & Delimitador & drw("DIRECCION") & Delimitador & drw("TELEFONO") & Delimitador & drw("FECHA_NACIMIENTO") & Delimitador & drw("CORREO_ELECTRONICO") & Delimitador & drw("CUIL")


                        objWriter.WriteLine(textoSalida)

                    End While

                    drw.Close()

                Catch EX As Exception
                    ' On a failed query the error is shown, and the file still holds the header
                    ' plus any rows written before the failure.
                    MessageBox.Show(EX.Message)
                End Try
                ' The writer is closed outside the Try, so the buffered text reaches disk before
                ' the file is opened below, even after an error.
                objWriter.Close()


            End If



            ' Opens the CSV with whatever program the system associates with .csv files.
            Process.Start(My.Application.Info.DirectoryPath & "\personas.csv")


        End If
    End Sub

    Private Sub btnMasOperaciones_Click(sender As Object, e As EventArgs) Handles btnMasOperaciones.Click
        panelMasOperaciones.Visible = True
        ' The extra-operations panel is modal in effect: form controls and the people list are
        ' disabled until ToolStripButton6 restores them. The two handlers must stay symmetric.
        pInhabilitarControles()
        lvPersonas.Enabled = False

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        panelMasOperaciones.Visible = False
        ' Reverses btnMasOperaciones_Click, re-enabling the controls and the people list it
        ' disabled.
        pHabilitarControles()
        lvPersonas.Enabled = True

    End Sub
End Class
