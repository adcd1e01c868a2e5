''' <summary>
''' Polls the fichadas table on a timer and lists the latest access events, with an optional popup
''' for the person tied to the first row. Load builds the columns and fills the station combo. Each
''' Timer1_Tick builds a filtered, ordered and row-capped query and refills lvEventos through
''' pCargarListaEventos; if the photo box is checked, it then fills and shows
''' FormAccesosPopupPersona from row 0. Double-clicking a row fills the same popup from the selected
''' row. A column click only stores its index in iOrden, which the next tick turns into an ORDER BY,
''' while the shared flag bTimerMonitoreo stops a tick from starting a query while another is still
''' marked running.
''' </summary>
Public Class FormAccesosMonitorEventos
    ''' <summary>
    ''' Index of the last clicked column. It is set to 1 at load, so the first queries order by
    ''' date. Timer1_Tick compares it with the ord fields below.
    ''' </summary>
    Public iOrden As Integer
    ''' <summary>
    ''' These are column indices that match the order of Columns.Add in Load. Because they are
    ''' Object, Select Case compares them with iOrden through late binding. No field exists for
    ''' column 2 (Legajo / Documento), so clicking that column falls to Case Else.
    ''' </summary>
    Public ordEvento As Object = 0
    Public ordFecha As Object = 1
    Public ordPersona As Object = 3
    Public ordTipoPersona As Object = 4
    Public ordTarjeta As Object = 5
    Public ordRegistrador As Object = 6
    Public ordEstado As Object = 7


    ''' <summary>
    ''' Closes the shared default instance of the popup so it does not stay open after the monitor
    ''' closes.
    ''' </summary>
    Private Sub FormAccesosMonitorEventos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormAccesosPopupPersona.Close()
    End Sub

    Private Sub FormAccesosMonitorEventos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Clears the guard so the first tick can query. Start is disabled because the timer is
        ' already running.
        bTimerMonitoreo = False
        Timer1.Enabled = True

        btnIniciar.Enabled = False

        chkTarjeta0.Checked = False
        chkFoto.Checked = False
        chkAccesos.Checked = True

        ' Sets the refresh seconds and the row cap. Each tick uses the cap as TOP n, or as LIMIT n
        ' on PostgreSQL.
        intRefresco.Value = 5
        intEventos.Value = 40

        iOrden = 1

        ' The order of these columns fixes the subitem indices read later: 1 for date, 3 for
        ' person, 5 for card and 6 for registrador.
        lvEventos.Columns.Clear()
        lvEventos.Clear()
        lvEventos.Columns.Add("Evento", 120, HorizontalAlignment.Left)
        lvEventos.Columns.Add("Fecha y hora", 120, HorizontalAlignment.Left)
        lvEventos.Columns.Add("Legajo / Documento", 120, HorizontalAlignment.Left)
        lvEventos.Columns.Add("Persona", 260, HorizontalAlignment.Left)
        lvEventos.Columns.Add("Tipo Persona", 100, HorizontalAlignment.Left)
        lvEventos.Columns.Add("Tarjeta", 70, HorizontalAlignment.Left)
        lvEventos.Columns.Add("Registrador", 100, HorizontalAlignment.Left)
        lvEventos.Columns.Add("Estado", 100, HorizontalAlignment.Left)

        ' The combo holds descriptions only. Each tick maps the selected text back to idEstacion.
        pCargarCombo("select est_descripcion as descripcion from estaciones order by est_descripcion", cbEstaciones, oCNX)

    End Sub


    ''' <summary>
    ''' Builds and runs one query per tick, then updates the popup from the first list row if photos
    ''' are enabled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim strEventos, strSQL As String
        Dim oPersona As New persona
        Dim lEstacion As Long

        Dim sNombre() As String

        strSQL = ""
        strEventos = ""

        ' Re-entry guard: the query only runs while the flag is False, and the flag is set True
        ' for the duration of the query.
        If Not bTimerMonitoreo Then
            bTimerMonitoreo = True

            ' TOP must sit in the select list on non-PostgreSQL databases. PostgreSQL instead gets
            ' LIMIT at the very end, because LIMIT has to follow ORDER BY.
            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                strSQL = "SELECT * FROM fichadas"
            Else
                strSQL = "Select TOP " & intEventos.Value & " * FROM fichadas"
            End If


            If cbEstaciones.Text.Length > 0 Then
                ' Quotes are doubled before the lookup. The filter keeps rows from recorders in
                ' that station, plus rows whose fichada_idreloj is -2.
                lEstacion = fBuscarID("Select idEstacion As ID from estaciones where est_descripcion = '" & Replace(cbEstaciones.Text, "'", "''") & "'", oCNX)
                strEventos = " WHERE (fichada_idreloj in (select idreloj from registradores where rel_estacion = " & lEstacion & ") or fichada_idreloj = -2)"
            End If

            ' Keeps recorders of model 4, 5 or 6, plus -2 rows. Each filter starts with WHERE when
            ' nothing precedes it and with AND otherwise. For example, with a station and Accesos
            ' both set, the text becomes "WHERE (...station...) and (...models...)".
            If chkAccesos.Checked Then
                If strEventos.Length > 0 Then
                    strEventos = strEventos & " and (fichada_idreloj in (select idreloj from registradores where rel_modelo = '4' or rel_modelo = '5' or rel_modelo = '6') or fichada_idreloj = -2)"
                Else
                    strEventos = strEventos & " where (fichada_idreloj in (select idreloj from registradores where rel_modelo = '4' or rel_modelo = '5' or rel_modelo = '6') or fichada_idreloj = -2)"
                End If
            End If

            ' Drops events whose card number is ten zeros.
            If chkTarjeta0.Checked Then
                If strEventos.Length > 0 Then
                    strEventos = strEventos & " AND NOT fichada_numero = '0000000000'"
                Else
                    strEventos = strEventos & " WHERE NOT fichada_numero = '0000000000'"
                End If
            End If

            strSQL = strSQL & strEventos
            ' Maps the clicked column to a sort key, always followed by newest date and hour
            ' first. For example, clicking Tarjeta (index 5) sets iOrden to 5, which matches
            ' ordTarjeta and gives "order by fichada_numero, fichada_fecha desc, fichada_hora
            ' desc".
            Select Case iOrden
                Case ordEvento
                    strSQL = strSQL & " order by fichada_evento, fichada_fecha desc, fichada_hora desc"

                Case ordPersona
                    strSQL = strSQL & " order by fichada_idpersona, fichada_fecha desc, fichada_hora desc"

                Case ordFecha, ordTipoPersona, ordEstado
                    strSQL = strSQL & " order by fichada_fecha desc, fichada_hora desc"

                Case ordTarjeta
                    strSQL = strSQL & " order by fichada_numero, fichada_fecha desc, fichada_hora desc"

                Case ordRegistrador
                    strSQL = strSQL & " order by fichada_idreloj, fichada_fecha desc, fichada_hora desc"
                Case Else
                    strSQL = strSQL & " order by fichada_fecha desc, fichada_hora desc"
            End Select

            If oSistemaCFG.tipoBD = "PostgreSQL" Then
                strSQL = strSQL & " LIMIT " & intEventos.Value
            End If


            ' Refresh repaints the label at once, so the text shows before the query blocks the UI
            ' thread.
            lblinfo.Text = "Actualizando . . ."
            lblinfo.Refresh()

            pCargarListaEventos(strSQL, lvEventos)

            ' Releases the guard after the list is refilled.
            bTimerMonitoreo = False

        End If

        ' The label is cleared on every tick, including ticks skipped by the guard.
        lblinfo.Text = ""
        lblinfo.Refresh()

        ' Row 0 is the first row in the current sort order. Under the default date order, that is
        ' the newest event.
        If chkFoto.Checked And lvEventos.Items.Count > 0 Then

            ' The placeholder splits into "Sin" and " persona". Real rows are split on the comma
            ' in the "Apellido, Nombre" form of column 3.
            sNombre = Split("Sin, persona", ",")
            If lvEventos.Items.Item(0).SubItems.Item(3).Text <> "Evento sin persona asociada" Then
                sNombre = Split(lvEventos.Items.Item(0).SubItems.Item(3).Text, ",")
            End If

            oPersona.Apellido = sNombre(0)
            oPersona.Nombre = Trim(sNombre(1))
            ' Finds the id by exact surname and first name, then fBuscarPersona loads the full
            ' record. Because the lookup uses names, two people with the same full name resolve to
            ' whichever id fBuscarID returns.
            oPersona.IDPersona = fBuscarID("select idpersona as id  from personas where per_apellido = '" & Replace(oPersona.Apellido, "'", "''") & "' and per_nombre = '" & Replace(oPersona.Nombre, "'", "''") & "'", oCNX)
            oPersona = fBuscarPersona(oPersona.IDPersona, oCNX)

            ' The window title shows the photo path, which is dirFotos plus the id plus ".jpg". If
            ' that file is missing, silueta.gif from the same folder is shown.
            FormAccesosPopupPersona.Text = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona.IDPersona & ".jpg"

            If System.IO.File.Exists(oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona.IDPersona & ".jpg") Then
                FormAccesosPopupPersona.PictureBox1.ImageLocation = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona.IDPersona & ".jpg"
            Else
                FormAccesosPopupPersona.PictureBox1.ImageLocation = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & "silueta.gif"
            End If

            ' An id above 0 means the lookup matched, so the card comes from the record. Otherwise
            ' the card is taken from list column 5.
            If oPersona.IDPersona > 0 Then
                FormAccesosPopupPersona.lblTarjeta.Text = "Tarjeta: " & oPersona.IDEnroll
                FormAccesosPopupPersona.lblPersona.Text = oPersona.Apellido & ", " & oPersona.Nombre
            End If

            If oPersona.IDPersona <= 0 Then
                FormAccesosPopupPersona.lblTarjeta.Text = "Tarjeta: " & lvEventos.Items.Item(0).SubItems.Item(5).Text
                FormAccesosPopupPersona.lblPersona.Text = "Sin persona"
            End If

            FormAccesosPopupPersona.lblEvento.Text = lvEventos.Items.Item(0).Text & " - " & fTipoMsgPersona(oPersona.TipoPersona)


            ' The event text picks the label color. If no rule matches, the previous color stays,
            ' because the same popup instance is reused.
            If lvEventos.Items.Item(0).Text = "E-Inhabilitada" Or lvEventos.Items.Item(0).Text = "S-Inhabilitada" Then
                FormAccesosPopupPersona.lblEvento.ForeColor = Color.OrangeRed
            End If

            If lvEventos.Items.Item(0).Text = "AT-F.Hora" Or lvEventos.Items.Item(0).Text = "AT-Reg. Erroneos" Or lvEventos.Items.Item(0).Text = "AT-Sin Comunicacion" Then
                FormAccesosPopupPersona.lblEvento.ForeColor = Color.Red
            End If

            If lvEventos.Items.Item(0).Text = "E-Habilitada" Or lvEventos.Items.Item(0).Text = "S-Habilitada" Or lvEventos.Items.Item(0).Text = "Entrada ZK" Or lvEventos.Items.Item(0).Text = "E-Manual" Or lvEventos.Items.Item(0).Text = "S-Manual" Then
                FormAccesosPopupPersona.lblEvento.ForeColor = Color.Green
            End If

            If lvEventos.Items.Item(0).Text = "P-Sin Uso" Or lvEventos.Items.Item(0).Text = "P-Abierta" Or lvEventos.Items.Item(0).Text = "P-Forzada" Then
                FormAccesosPopupPersona.lblEvento.ForeColor = Color.DarkRed
            End If

            ' Type 2 gets the "Doc:" prefix and type 0 gets "Leg:". For any other type, lblLegajo
            ' keeps its previous text.
            If oPersona.TipoPersona = 2 Then
                FormAccesosPopupPersona.lblLegajo.Text = "Doc: " & oPersona.Legajo
            End If

            If oPersona.TipoPersona = 0 Then
                FormAccesosPopupPersona.lblLegajo.Text = "Leg: " & oPersona.Legajo
            End If

            FormAccesosPopupPersona.lblReloj.Text = "Acceso: " & lvEventos.Items.Item(0).SubItems.Item(6).Text
            FormAccesosPopupPersona.lblFechaHora.Text = "Fecha: " & lvEventos.Items.Item(0).SubItems.Item(1).Text

            ' Show runs on every tick while the box is checked, so the popup follows the first row
            ' at each interval.
            FormAccesosPopupPersona.Show()
        End If

    End Sub

    ''' <summary>
    ''' Stops polling. The current list and popup stay as they are.
    ''' </summary>
    Private Sub btnDetener_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDetener.Click
        Timer1.Enabled = False

        btnIniciar.Enabled = True
        btnDetener.Enabled = False

    End Sub

    ''' <summary>
    ''' Resets the guard so a flag left set cannot block restarting. The interval is in
    ''' milliseconds, so 5 becomes 5000.
    ''' </summary>
    Private Sub btnIniciar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIniciar.Click
        bTimerMonitoreo = False
        Timer1.Interval = intRefresco.Value * 1000
        Timer1.Enabled = True
        btnDetener.Enabled = True
        btnIniciar.Enabled = False
    End Sub

    ''' <summary>
    ''' The new interval takes effect even while the timer is running.
    ''' </summary>
    Private Sub intRefresco_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles intRefresco.ValueChanged
        Timer1.Interval = intRefresco.Value * 1000
    End Sub

    Private Sub lvEventos_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvEventos.ColumnClick
        ' Does not re-query; the new order is applied on the next tick.
        iOrden = e.Column
    End Sub


    ''' <summary>
    ''' Fills the popup the same way as Timer1_Tick, but from the first selected item, then Select
    ''' brings the popup to the front.
    ''' </summary>
    Private Sub lvEventos_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvEventos.MouseDoubleClick

        Dim sNombre() As String
        sNombre = Split("sin, persona", ",")
        If lvEventos.SelectedItems.Item(0).SubItems.Item(3).Text <> "Evento sin persona asociada" Then
            sNombre = Split(lvEventos.SelectedItems.Item(0).SubItems.Item(3).Text, ",")
        End If

        ' Unlike Timer1_Tick, which uses a local, this writes to an oPersona that is not declared
        ' in this method.
        oPersona.Apellido = sNombre(0)
        oPersona.Nombre = Trim(sNombre(1))
        oPersona.IDPersona = fBuscarID("select idpersona as id  from personas where per_apellido = '" & Replace(oPersona.Apellido, "'", "''") & "' and per_nombre = '" & Replace(oPersona.Nombre, "'", "''") & "'", oCNX)
        oPersona = fBuscarPersona(oPersona.IDPersona, oCNX)

        FormAccesosPopupPersona.Text = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona.IDPersona & ".jpg"

        If System.IO.File.Exists(oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona.IDPersona & ".jpg") Then
            FormAccesosPopupPersona.PictureBox1.ImageLocation = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & oPersona.IDPersona & ".jpg"
        Else
            FormAccesosPopupPersona.PictureBox1.ImageLocation = oSistemaCFG.dirFotos & IO.Path.DirectorySeparatorChar & "silueta.gif"
        End If

        If oPersona.IDPersona > 0 Then
            FormAccesosPopupPersona.lblTarjeta.Text = "Tarjeta: " & oPersona.IDEnroll
            FormAccesosPopupPersona.lblPersona.Text = oPersona.Apellido & ", " & oPersona.Nombre
        End If

        If oPersona.IDPersona <= 0 Then
            FormAccesosPopupPersona.lblTarjeta.Text = "Tarjeta: " & lvEventos.SelectedItems.Item(0).SubItems.Item(5).Text
            FormAccesosPopupPersona.lblPersona.Text = "Sin persona"
        End If

        FormAccesosPopupPersona.lblEvento.Text = lvEventos.SelectedItems.Item(0).Text & " - " & fTipoMsgPersona(oPersona.TipoPersona)



        If lvEventos.SelectedItems.Item(0).Text = "E-Inhabilitada" Or lvEventos.SelectedItems.Item(0).Text = "S-Inhabilitada" Then
            FormAccesosPopupPersona.lblEvento.ForeColor = Color.OrangeRed
        End If

        If lvEventos.SelectedItems.Item(0).Text = "AT-F.Hora" Or lvEventos.SelectedItems.Item(0).Text = "AT-Reg. Erroneos" Or lvEventos.SelectedItems.Item(0).Text = "AT-Sin Comunicacion" Then
            FormAccesosPopupPersona.lblEvento.ForeColor = Color.Red
        End If

        If lvEventos.SelectedItems.Item(0).Text = "E-Habilitada" Or lvEventos.SelectedItems.Item(0).Text = "S-Habilitada" Or lvEventos.SelectedItems.Item(0).Text = "Entrada ZK" Or lvEventos.SelectedItems.Item(0).Text = "E-Manual" Or lvEventos.SelectedItems.Item(0).Text = "S-Manual" Then
            FormAccesosPopupPersona.lblEvento.ForeColor = Color.Green
        End If

        If lvEventos.SelectedItems.Item(0).Text = "P-Sin Uso" Or lvEventos.SelectedItems.Item(0).Text = "P-Abierta" Or lvEventos.SelectedItems.Item(0).Text = "P-Forzada" Then
            FormAccesosPopupPersona.lblEvento.ForeColor = Color.DarkRed
        End If

        If oPersona.TipoPersona = 2 Then
            FormAccesosPopupPersona.lblLegajo.Text = "Doc: " & oPersona.Legajo
        End If

        If oPersona.TipoPersona = 0 Then
            FormAccesosPopupPersona.lblLegajo.Text = "Leg: " & oPersona.Legajo
        End If

        FormAccesosPopupPersona.lblReloj.Text = "Acceso: " & lvEventos.SelectedItems.Item(0).SubItems.Item(6).Text
        FormAccesosPopupPersona.lblFechaHora.Text = "Fecha: " & lvEventos.SelectedItems.Item(0).SubItems.Item(1).Text

        FormAccesosPopupPersona.Show()
        FormAccesosPopupPersona.Select()

    End Sub

    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FormAccesosMonitorEventos_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Keeps fixed margins: the panel is 28 pixels narrower and 110 pixels shorter than the
        ' form, and the list is 3 pixels smaller than the panel.
        Panel2.Width = Me.Width - 28
        Panel2.Height = Me.Height - 110
        lvEventos.Width = Panel2.Width - 3
        lvEventos.Height = Panel2.Height - 3

    End Sub

    Private Sub LabelX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelX2.Click

    End Sub


    Private Sub intEventos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles intEventos.ValueChanged

    End Sub


    Private Sub LabelX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelX1.Click

    End Sub


    Private Sub lvEventos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvEventos.SelectedIndexChanged

    End Sub

    Private Sub lvEventos_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvEventos.SystemColorsChanged

    End Sub
End Class
