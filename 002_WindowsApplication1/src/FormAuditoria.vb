' Shows audit records in a list, filtered by a date range, a user and a screen function. On load
' it sets the toolbar by the logged-in user's permission and fills the user combo from the
' usuarios table. It fills the function combo according to the product name, then lists today's
' records. The search button builds a query for the configured database type, adds user and
' function conditions, and hands it to pCargarListaAuditoria. Every query goes through the shared
' oCNX connection and oSistemaCFG.tipoBD.
Imports DevComponents.DotNetBar.Controls

Partial Public Class FormAuditoria
    Inherits System.Windows.Forms.Form

    Private Sub FormAuditoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only pVIEW disables the filter toolbar; any other permission value enables it.
        If oUsuarioLogueado.PermisoAuditoria = pVIEW Then
            ToolStrip1.Enabled = False
        Else
            ToolStrip1.Enabled = True
        End If

        ' Both pickers start at today, so an unchanged search covers only the current day.
        dtiDesde.Value = Now
        dtiHasta.Value = Now

        Me.cbUsuario.Items.Clear()
        ' Entries read "Apellido, Nombre", which btnBuscar splits on the comma to find the user
        ' again. PostgreSQL concatenates with || where the other engines use +.
        Dim sSQL As String = "select usuario_apellido + ', ' + usuario_nombre as descripcion from usuarios order by usuario_login asc"
        If oSistemaCFG.tipoBD = "PostgreSQL" Then sSQL = "select usuario_apellido || ', ' || usuario_nombre as descripcion from usuarios order by usuario_login asc"
        Call pCargarComboTS(sSQL, cbUsuario, oCNX)

        ' Each name is the function that the screens record (aud_funcion), or a part of it that the
        ' search below matches: "Proceso" takes in "Reproceso", "Perfil" both "Perfiles Acceso" and
        ' "Perfil-A".
        Me.cbFuncion.Items.Clear()
        Me.cbFuncion.Items.Add("CFG General")
        Me.cbFuncion.Items.Add("Usuarios")
        Me.cbFuncion.Items.Add("Mantenimiento")

        Me.cbFuncion.Items.Add("CfgComunicacion")
        Me.cbFuncion.Items.Add("Estaciones")
        Me.cbFuncion.Items.Add("Registradores")

        Me.cbFuncion.Items.Add("Agrupaciones")
        Me.cbFuncion.Items.Add("Grupos")
        Me.cbFuncion.Items.Add("Personas")

        ' A product named in both lists, such as "F22net / Chekin XXI", gets both the attendance
        ' and the access functions.
        If sPRODUCTO = "Asis / Chekin XXI" Or sPRODUCTO = "Asis XXI" Or sPRODUCTO = "F22 Net" Or sPRODUCTO = "F22net / Chekin XXI" Then
            Me.cbFuncion.Items.Add("CFG Asistencia")
            Me.cbFuncion.Items.Add("Proceso")
            Me.cbFuncion.Items.Add("Conceptos")

            Me.cbFuncion.Items.Add("Horarios")
            Me.cbFuncion.Items.Add("Justificaciones")
            Me.cbFuncion.Items.Add("Feriados")

            Me.cbFuncion.Items.Add("Categorias")
            Me.cbFuncion.Items.Add("Novedades")
            Me.cbFuncion.Items.Add("MMD")
        End If

        If sPRODUCTO = "Chekin XXI" Or sPRODUCTO = "Asis / Chekin XXI" Or sPRODUCTO = "F22net / Chekin XXI" Then
            Me.cbFuncion.Items.Add("CFG Accesos")
            Me.cbFuncion.Items.Add("Horarios Acc")
            Me.cbFuncion.Items.Add("Accesos Acc")
            Me.cbFuncion.Items.Add("Perfil")
            Me.cbFuncion.Items.Add("Notificaciones")
            Me.cbFuncion.Items.Add("Visitas")
            Me.cbFuncion.Items.Add("Operaciones Acc")
        End If

        Dim SQL As String
        ' Each branch selects from midnight today onward. SQL Server parses dd/mm/yyyy with style
        ' 103, PostgreSQL takes a quoted string, and the last branch uses a #MM/dd/yyyy# literal.
        If oSistemaCFG.tipoBD = "SQL-Server" Then
            SQL = "Select * from auditoria where aud_fecha >= convert(datetime,'" & Format(Now.Day, "00") & "/" & Format(Now.Month, "00") & "/" & Now.Year & "', 103)  order by idauditoria"
        Else
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                SQL = "Select * from auditoria where aud_fecha >= '" & Format(Now, "dd/MM/yyyy") & " 00:00' order by idauditoria"
            Else
                SQL = "Select * from auditoria where aud_fecha >= #" & Format(Now, "MM/dd/yyyy") & " 00:00# order by idauditoria"
            End If
        End If

        ' The first list loads only when PermisoAuditoria is 0, while a value of 1 disables the
        ' filter toolbar. The screen is opened again for each user, so a user without the
        ' permission doesn't see the list left by the one before.
        lvAuditoria.Items.Clear()
        If oUsuarioLogueado.PermisoAuditoria = pABM Then pCargarListaAuditoria(SQL, lvAuditoria)

    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Dim SQL As String

        If oSistemaCFG.tipoBD = "SQL-Server" Then
            ' The upper bound is exclusive and set one day past Hasta, so the whole last day is
            ' kept. With Desde and Hasta both on day D, the range is >= D and < D+1.
            SQL = "select * from auditoria where aud_fecha >= convert(datetime,'" & Me.dtiDesde.Value.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "', 103) and " & _
            "aud_fecha < convert(datetime,'" & Me.dtiHasta.Value.AddDays(1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "', 103) "
        Else
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                ' These branches close the range at 23:59:59 of Hasta instead. Formatting drops
                ' the pickers' time of day.
                SQL = "select * from auditoria where aud_fecha >= '" & Format(dtiDesde.Value, "dd/MM/yyyy") & " 00:00:00'  and " & _
                    "aud_fecha <= '" & Format(dtiHasta.Value, "dd/MM/yyyy") & " 23:59:59'"
            Else
                SQL = "select * from auditoria where aud_fecha >= #" & Format(dtiDesde.Value, "MM/dd/yyyy") & " 00:00:00#  and " & _
                    "aud_fecha <= #" & Format(dtiHasta.Value, "MM/dd/yyyy") & " 23:59:59#"
            End If
        End If

        Dim ID As Long
        Dim elementos() As String

        If cbUsuario.Text <> "" Then
            ' Element 0 is the last name and element 1 the first name, matching the combo text
            ' built on load. Quotes are doubled to stay inside the SQL literals.
            elementos = cbUsuario.Text.Split(",")
            ID = fBuscarID("select usuario_id as id from usuarios where usuario_apellido = '" & elementos(0).Trim.Replace("'", "''") & "' and usuario_nombre = '" & elementos(1).Trim.Replace("'", "''") & "'", oCNX)
            SQL = SQL & " and aud_idusuario = " & ID
        End If

        If cbFuncion.Text <> "" Then
            ' "Horarios" is matched exactly, together with "Jornadas", so "Horarios Acc" records
            ' are not included.
            If cbFuncion.Text = "Horarios" Then
                SQL = SQL & " and (aud_funcion = 'Horarios' or aud_funcion = 'Jornadas')"
            Else
                ' Other names match as a substring, so "Proceso" also returns "Reproceso" rows.
                SQL = SQL & " and aud_funcion like '%" & cbFuncion.Text.Replace("'", "''") & "%'"
            End If
        End If

        ' The ordering goes last because every filter is appended as an "and" condition after the
        ' WHERE.
        SQL = SQL & " order by idauditoria"
        Call pCargarListaAuditoria(SQL, lvAuditoria)

    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
