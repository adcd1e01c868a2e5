' Lists rows of the fichadas table joined to personas in lvRegistraciones, filtered by surname,
' device, date or missing person link, and lets the user import a records file and relink unlinked
' rows to people. Each query is built from a select part, a where criterion and an order clause,
' then handed to pCargarRegistraciones. pBuscar and the column-click handler rebuild the same
' criterion from cbBuscar and txtBuscar and differ mainly in the order clause. File reading and
' format choice go through the shared oComunicacionCFG object, and all database work uses the
' shared connection oCNX, which is opened when found closed.
Imports System.Data.OleDb

Public Class formRegistraciones

    Private Sub formRegistraciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        ' Reading a file is allowed only when the logged user's record permission equals pABM; any
        ' other value disables the button.
        If oUsuarioLogueado.PermisoRegistros = pABM Then
            btnLeer.Enabled = True
        Else
            btnLeer.Enabled = False
        End If

        cbBuscar.Items.Clear()
        cbBuscar.Items.Add("Apellido")
        cbBuscar.Items.Add("Registrador")
        cbBuscar.Items.Add("Fecha")
        cbBuscar.Items.Add("No Asignadas")
        ' Starting on "Fecha" with txtBuscar filled below gives the user a ready date search in
        ' the dd/mm/aaaa shape that pBuscar validates.
        cbBuscar.Text = "Fecha"

        Dim sFecha As String
        ' Reorders the dd/mm/yyyy text of Now into yyyymmdd: characters 7-10 give the year, 4-5
        ' the month, 1-2 the day. This assumes Now converts to a day-first string, and the stored
        ' dates must use the same eight-digit form.
        sFecha = Mid(Now, 7, 4) & Mid(Now, 4, 2) & Mid(Now, 1, 2)

        ' The first ten characters of Now are the dd/mm/yyyy date part, dropping the time.
        txtBuscar.Text = Mid(Now, 1, 10)

        Dim p_cSQL As String
        ' The opening list uses >= rather than the equality pBuscar uses, so it shows rows from
        ' today onward. Because yyyymmdd strings sort like dates, the text comparison orders them
        ' correctly.
        p_cSQL = "select idfichada, fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_estado, " _
                 & "per_apellido, per_nombre " _
                 & "from fichadas, personas " _
                 & "where fichada_idpersona = idpersona and  fichada_fecha >= '" & sFecha & "' order by fichada_fecha desc, fichada_hora desc"

        pbProcesando.Visible = True
        Call pCargarRegistraciones(p_cSQL, lvRegistraciones)
        pbProcesando.Visible = False

        cbFormato.Items.Clear()
        cbFormato.Items.Add("CRONOS")
        cbFormato.Items.Add("PEN-ZK")
        cbFormato.Items.Add("PEN CRONOS FC")
        cbFormato.Items.Add("PEN CRONOS FP")
        cbFormato.Items.Add("REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee")
        cbFormato.Items.Add("REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee")
        cbFormato.Items.Add("REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr")
        cbFormato.Items.Add("REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e")
        cbFormato.Items.Add("ZK-2008")
        cbFormato.Items.Add("AdBioTek")
        cbFormato.Items.Add("RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr")
        cbFormato.Items.Add("NUCLEUS = ttttt;dd/mm/aaaa;hh:mm;rrrrr;00")
        cbFormato.Items.Add("CAS  tttttttttttttttt,ddmmaaaa,hh:mm,E,rrr,cks(32)")
        cbFormato.Items.Add("TEMPUS-II = tttt <TAB> nombre <TAB> aaaa-MM-dd hh:mm:ss <TAB> r")
        cbFormato.Items.Add("Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll")
        ' Setting the text raises cbFormato_TextChanged, which maps the label back to a format
        ' code in oComunicacionCFG.
        cbFormato.Text = fTipoMsgFormato(oComunicacionCFG.FormatoArchivoLectura)
        txtArchivo.Text = oComunicacionCFG.ArchivoLectura

    End Sub

    ''' <summary>
    ''' Builds and runs the search selected in cbBuscar. The base criterion joins fichadas to
    ''' personas, and each branch either adds a condition or, for unlinked rows, replaces both the
    ''' select and the criterion. Any other cbBuscar text lists every joined row.
    ''' </summary>
    Private Sub pBuscar()
        pbProcesando.Visible = True
        Dim sFecha As String
        Dim p_cSQLAux As String

        Dim p_cSQL As String
        Dim p_cCriterio As String
        Dim p_cTodos As String
        p_cSQLAux = "select idfichada, fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_estado, per_apellido, per_nombre " _
            & "from fichadas, personas"
        p_cCriterio = " where fichada_idpersona = idpersona"
        p_cTodos = " order by fichada_fecha desc, fichada_hora desc"

        ' With an empty surname no condition is added, so every joined row is listed. Quotes are
        ' doubled so a surname containing an apostrophe stays inside the SQL literal.
        If cbBuscar.Text = "Apellido" And txtBuscar.Text.Length > 0 Then
            p_cCriterio = p_cCriterio & " and " _
                & "fichada_idpersona in (select idpersona as id from personas where per_apellido like '%" & txtBuscar.Text.Replace("'", "''") & "%')"
        ElseIf cbBuscar.Text = "Fecha" Then
            If (txtBuscar.Text <> "") Then
                ' Only checks for slashes at positions 3 and 6; any text of that shape is
                ' converted, so the digits themselves are not validated.
                If Not (Mid(txtBuscar.Text, 3, 1) = "/" And Mid(txtBuscar.Text, 6, 1) = "/") Then
                    MessageBox.Show("Fecha incorrecta")
                    txtBuscar.Select()
                    pbProcesando.Visible = False
                    Exit Sub
                Else
                    sFecha = Mid(txtBuscar.Text, 7, 4) & Mid(txtBuscar.Text, 4, 2) & Mid(txtBuscar.Text, 1, 2)

                    p_cCriterio = p_cCriterio & " and fichada_fecha = '" & sFecha.Replace("'", "''") & "'"
                End If
            End If
        ElseIf cbBuscar.Text = "No Asignadas" Then
            ' Unlinked rows have no matching person, so the join is dropped and blank name columns
            ' are returned to keep the same column layout for pCargarRegistraciones.
            p_cSQLAux = "select idfichada, fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_estado, '' as per_apellido, '' as per_nombre " _
                & "from fichadas"
            p_cCriterio = " where fichada_idpersona = -1"
        ElseIf cbBuscar.Text = "Registrador" Then
            Dim oRegistrador As New cRegistrador
            oRegistrador.IDRegistrador = -1
            ' The lookup result replaces the object created above, so its -1 default only matters
            ' if the lookup returns that same value.
            oRegistrador = fBuscarRegistradorPorDES(txtBuscar.Text, oCNX)
            If oRegistrador.IDRegistrador > 0 Then
                p_cCriterio = p_cCriterio & " and fichada_registrador = '" & oRegistrador.Numero & "'"
            Else
                ' An unknown device description filters on -1 instead of dropping the condition,
                ' so it does not fall back to listing every row.
                p_cCriterio = p_cCriterio & " and fichada_registrador = '" & -1 & "'"
            End If
        End If

        p_cSQL = p_cSQLAux & p_cCriterio & p_cTodos

        Call pCargarRegistraciones(p_cSQL, lvRegistraciones)
        pbProcesando.Visible = False
    End Sub

    Private Sub LabelX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelX1.Click

    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim oDialogo As New OpenFileDialog

        ' Filter indexes are one-based: 2 selects the .cro entry and 3 the .dat entry.
        oDialogo.Filter = "Archivos de texto (*.txt)|*.txt| Archivos cronos (*.cro)|*.cro| Archivos DAT (*.dat)|*.dat| Todos los archivos (*.*)|*.*"
        If oComunicacionCFG.FormatoArchivoLectura = "C" Then
            oDialogo.FilterIndex = 2
        Else
            oDialogo.FilterIndex = 3
        End If

        If oDialogo.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtArchivo.Text = oDialogo.FileName
            ' The chosen path is stored in the shared configuration straight away, not only in the
            ' text box.
            oComunicacionCFG.ArchivoLectura = oDialogo.FileName
        End If
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Points the shared configuration at this form's file and format while
    ''' frmPrincipal.pLeerArchivo runs, then puts the saved values back. Disabling both buttons
    ''' during the call keeps the user from starting a second read or closing the form part way
    ''' through.
    ''' </summary>
    Private Sub btnLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeer.Click
        Dim sArchivoBackup As String
        Dim sFormatoBackup As String

        sArchivoBackup = oComunicacionCFG.ArchivoLectura
        sFormatoBackup = oComunicacionCFG.FormatoArchivoLectura

        oComunicacionCFG.ArchivoLectura = txtArchivo.Text
        ' Converts the visible label back to the format code with fMsgTipoFormato.
        oComunicacionCFG.FormatoArchivoLectura = fMsgTipoFormato(cbFormato.Text)
        pbProcesando.Visible = True
        btnLeer.Enabled = False
        btnSalir.Enabled = False

        frmPrincipal.pLeerArchivo()

        oComunicacionCFG.ArchivoLectura = sArchivoBackup
        oComunicacionCFG.FormatoArchivoLectura = sFormatoBackup
        pbProcesando.Visible = False
        btnLeer.Enabled = True
        btnSalir.Enabled = True
    End Sub

    ''' <summary>
    ''' For each record loaded by cProcesamiento, looks up the person whose per_numero equals the
    ''' record's Numero and links that single record by idfichada. Records with no match are
    ''' skipped. An error on one update is shown and the loop moves on to the next record. The final
    ''' count is the sum of rows reported as updated.
    ''' </summary>
    Private Sub pReasignar()
        Dim oComandoBuscar As New OleDbCommand
        Dim oFichadas As New cProcesamiento
        Dim i As Integer

        Dim lidpersona As Long
        Dim lConta As Integer = 0

        oFichadas.CargarListaFichadas(oCNX)

        For i = 0 To oFichadas.ListaFichadas.Count - 1
            lidpersona = fBuscarID("select idpersona as id from personas where per_numero = " & oFichadas.ListaFichadas.Item(i).Numero, oCNX)
            If lidpersona > 0 Then
                oComandoBuscar.CommandText = "update fichadas set fichada_idpersona = " & lidpersona & " where idfichada = " & oFichadas.ListaFichadas.Item(i).id
                Try
                    oComandoBuscar.Connection = oCNX
                    If oCNX.State = ConnectionState.Closed Then
                        oCNX.Open()
                    End If

                    lConta = lConta + oComandoBuscar.ExecuteNonQuery
                Catch ex As Exception
                    MessageBox.Show("Se ha producido un error: " & ex.Message, "Rutina REASIGNAR FICHADAS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        Next

        MessageBox.Show("Se han reasignado " & lConta & " fichadas", "Fin de reasignacion de fichadas", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        pBuscar()
    End Sub

    ''' <summary>
    ''' Reruns the current search with an order chosen by the clicked column index. Unlike pBuscar,
    ''' the surname filter is applied even when the text is empty, where the %% pattern matches any
    ''' surname. A date search with empty text gets no extra condition.
    ''' </summary>
    Private Sub lvRegistraciones_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvRegistraciones.ColumnClick
        pbProcesando.Visible = True

        Dim p_cSQL As String
        Dim p_cCriterio As String
        Dim p_cOrden As String
        Dim sFecha As String
        Dim p_cSQLAux As String


        p_cSQLAux = "select idfichada, fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_estado, per_apellido, per_nombre " _
            & "from fichadas, personas"
        p_cCriterio = " where fichada_idpersona = idpersona"

        If cbBuscar.Text = "Apellido" Then
            p_cCriterio = p_cCriterio & " and fichada_idpersona" _
                & " in(select idpersona as id from personas where per_apellido like '%" & txtBuscar.Text.Replace("'", "''") & "%')"
        ElseIf cbBuscar.Text = "Fecha" And txtBuscar.Text.Length > 0 Then
            If Not (Mid(txtBuscar.Text, 3, 1) = "/" And Mid(txtBuscar.Text, 6, 1) = "/") Then
                MessageBox.Show("Fecha incorrecta")
                txtBuscar.Select()
                pbProcesando.Visible = False
                Exit Sub
            Else
                sFecha = Mid(txtBuscar.Text, 7, 4) & Mid(txtBuscar.Text, 4, 2) & Mid(txtBuscar.Text, 1, 2)
                p_cCriterio = p_cCriterio & " and fichada_fecha = '" & sFecha.Replace("'", "''") & "'"
            End If
        ElseIf cbBuscar.Text = "No Asignadas" Then
            p_cSQLAux = "select idfichada, fichada_fecha, fichada_hora, fichada_numero, fichada_registrador, fichada_estado, '' as per_apellido, '' as per_nombre " _
                & "from fichadas"
            p_cCriterio = " where fichada_idpersona = -1"

        ElseIf cbBuscar.Text = "Registrador" Then
            Dim oRegistrador As cRegistrador = fBuscarRegistradorPorDES(txtBuscar.Text, oCNX)
            If oRegistrador.IDRegistrador > 0 Then
                p_cCriterio = p_cCriterio & " and fichada_registrador = '" & oRegistrador.Numero & "'"
            Else
                p_cCriterio = p_cCriterio & " and fichada_registrador = '" & -1 & "'"
            End If
        End If

        ' Worked case: clicking column 4 orders by device ascending, then newest date and time
        ' first. Columns 1 and 2 share the date-time order, and any index above 5 leaves the list
        ' as it was.
        Select Case e.Column
            Case 0
                p_cOrden = " order by idfichada"
            Case 1, 2
                p_cOrden = " order by fichada_fecha desc, fichada_hora desc"
            Case 3
                p_cOrden = " order by fichada_numero asc, fichada_fecha desc, fichada_hora desc"
            Case 4
                p_cOrden = " order by fichada_registrador asc, fichada_fecha desc, fichada_hora desc"
            Case 5
                ' For the unlinked search the surname columns are blank aliases, so this order
                ' effectively falls through to date and time.
                p_cOrden = " order by per_apellido, per_nombre, fichada_fecha desc, fichada_hora desc"
            Case Else
                p_cOrden = ""
        End Select

        If p_cOrden <> "" Then
            p_cSQL = p_cSQLAux & p_cCriterio & p_cOrden
            Call pCargarRegistraciones(p_cSQL, lvRegistraciones)
        End If
        pbProcesando.Visible = False
    End Sub

    ''' <summary>
    ''' Maps each known label to the single-character code stored in FormatoArchivoLectura. Labels
    ''' not listed here, such as ZK-2008 or AdBioTek, leave the stored code unchanged.
    ''' </summary>
    Private Sub cbFormato_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFormato.TextChanged
        If cbFormato.Text = "CRONOS" Then
            oComunicacionCFG.FormatoArchivoLectura = "C"
        ElseIf cbFormato.Text = "PEN-ZK" Then
            oComunicacionCFG.FormatoArchivoLectura = "P"
        ElseIf cbFormato.Text = "PEN CRONOS FC" Then
            oComunicacionCFG.FormatoArchivoLectura = "R"
        ElseIf cbFormato.Text = "PEN CRONOS FP" Then
            oComunicacionCFG.FormatoArchivoLectura = "F"
        ElseIf cbFormato.Text = "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee" Then
            oComunicacionCFG.FormatoArchivoLectura = "8"
        ElseIf cbFormato.Text = "REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee" Then
            oComunicacionCFG.FormatoArchivoLectura = "A"
        ElseIf cbFormato.Text = "REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr" Then
            oComunicacionCFG.FormatoArchivoLectura = "N"
        ElseIf cbFormato.Text = "REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e" Then
            oComunicacionCFG.FormatoArchivoLectura = "4"
        ElseIf cbFormato.Text = "CRONOS con eventos 20, 21 y 99" Then
            oComunicacionCFG.FormatoArchivoLectura = "I"
        ElseIf cbFormato.Text = "Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll" Then
            oComunicacionCFG.FormatoArchivoLectura = "O"
        End If
    End Sub

    ''' <summary>
    ''' Configures the shared FormAccesosReportes instance before showing it modally: category and
    ''' person-type filters are disabled, event and visit fields are hidden, and export and
    ''' on-screen options are shown.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        FormAccesosReportes.Text = "Reportes"
        FormAccesosReportes.cbCategoria.Enabled = False
        FormAccesosReportes.cbTipoPersona.Enabled = False


        FormAccesosReportes.cbEventos.Visible = False
        FormAccesosReportes.cbDestinoVisitas.Visible = False
        FormAccesosReportes.txtEmpresaVisitas.Visible = False
        FormAccesosReportes.lblEvento.Visible = False
        FormAccesosReportes.lblDestinoVisita.Visible = False
        FormAccesosReportes.lblEmpresaVisita.Visible = False

        FormAccesosReportes.chkExportar.Visible = True
        FormAccesosReportes.chkPantalla.Visible = True

        FormAccesosReportes.ShowDialog()
    End Sub

    Private Sub cbFormato_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFormato.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Links unlinked rows in bulk by card number. For each distinct fichada_numero among rows with
    ''' fichada_idpersona = -1, every person with that per_numero is looked up. All rows with that
    ''' card are then set to the person found, including rows that were already linked.
    ''' </summary>
    Private Sub btnReasignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReasignar.Click
        Dim oComando As New OleDbCommand
        Dim oComando2 As New OleDbCommand
        Dim oComando3 As New OleDbCommand

        Dim oReader As OleDbDataReader
        Dim oReader2 As OleDbDataReader

        Dim sTarjeta As String = ""
        Dim lID As Long = -1
        Dim iConta As Integer = 0

        oComando.Connection = oCNX
        oComando2.Connection = oCNX
        oComando3.Connection = oCNX

        Try
            If oCNX.State = ConnectionState.Closed Then
                oCNX.Open()
            End If
            oComando.CommandText = "SELECT DISTINCT (fichada_numero) as tarjeta " _
                                   & " FROM fichadas WHERE fichada_idPersona = -1"
            oReader = oComando.ExecuteReader()
            While oReader.Read
                sTarjeta = oReader.Item("tarjeta")
                ' CLng makes the match numeric, so a card stored as 00123 matches per_numero 123.
                ' A card that is not numeric throws, and the catch block then ends the whole pass.
                oComando2.CommandText = "SELECT idPersona FROM  personas WHERE per_numero = " & CLng(sTarjeta)

                oReader2 = oComando2.ExecuteReader()

                While oReader2.Read()
                    lID = oReader2.Item("idpersona")

                    oComando3.CommandText = "UPDATE fichadas SET fichada_idpersona = " & lID _
                                            & " WHERE fichada_numero = '" & sTarjeta.Replace("'", "''") & "'"

                    ' Counts persons whose update changed at least one row, not the number of rows
                    ' changed. With two people sharing one per_numero, both updates hit the same
                    ' rows and the last one processed wins.
                    If oComando3.ExecuteNonQuery > 0 Then
                        iConta = iConta + 1
                    End If
                End While
                ' The inner reader is closed before the outer reader advances so the next inner
                ' query can run on the same connection.
                oReader2.Close()
            End While
            oReader.Close()

        Catch ex As Exception
            If oReader2 IsNot Nothing AndAlso Not oReader2.IsClosed Then oReader2.Close()
            If oReader IsNot Nothing AndAlso Not oReader.IsClosed Then oReader.Close()
            ' The three command texts are shown so the statement that was running when the error
            ' occurred can be seen.
            MessageBox.Show(ex.Message & " cmd: " & oComando.CommandText _
                            & " cmd2: " & oComando2.CommandText & " cmd3: " & oComando3.CommandText)
        End Try

        ' Shown after an error as well, with the count reached up to that point.
        MessageBox.Show("Se reasignaron fichadas a " & iConta & " personas.", "Reasignacion de fichadas", MessageBoxButtons.OK, MessageBoxIcon.Information)

        oComando.Dispose()
        oComando2.Dispose()
        oComando3.Dispose()
    End Sub

    Private Sub lvRegistraciones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvRegistraciones.SelectedIndexChanged

    End Sub
End Class
