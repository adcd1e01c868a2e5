' Lets the user browse and search rows of the registradores table in a list view, and shows the
' chosen row's settings in the form's fields. On load it fills the fixed choice lists and the
' station list, and loads the list sorted by description. It then picks the focused or first row.
' Each selection first rereads the shared oRegistrador from the database through
' fBuscarRegistrador, and only then does pMostrarRegistrador copy its fields into the controls, so
' that order matters. Searching and column sorting build the same kinds of where clause from
' cbBuscarPor and txtDato, and reload the list through pCargarListaRegistradores.
Partial Public Class frmRegistradores
    Inherits System.Windows.Forms.Form

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Controls are disabled before the form closes.
        pInhabilitarControles()
        Me.Close()
    End Sub

    Private Sub NuevoRegistradorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        pNuevoRegistrador()
    End Sub


    Private Sub frmRegistradores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pDimensionarTextosTS(Me)
        cbBuscarPor.Items.Clear()
        cbBuscarPor.Items.Add("Numero")
        cbBuscarPor.Items.Add("Descripcion")
        cbBuscarPor.Items.Add("Modelo")
        cbBuscarPor.Items.Add("Tipo comunicacion")
        cbBuscarPor.Items.Add("Direccion IP")

        cbTipoComunicacion.Items.Clear()
        cbTipoComunicacion.Items.Add("Serie")
        cbTipoComunicacion.Items.Add("Ethernet")
        cbTipoComunicacion.Items.Add("USB")

        cbModelo.Items.Clear()
        cbModelo.Items.Add("OPTUM")
        cbModelo.Items.Add("ZK - BW")
        cbModelo.Items.Add("ZK - TFT")
        cbModelo.Items.Add("Chekin II")
        cbModelo.Items.Add("Chekin XXI")
        cbModelo.Items.Add("Chekin w34")
        cbModelo.Items.Add("Cronos FC")
        cbModelo.Items.Add("Cronos FP")
        cbModelo.Items.Add("Cronos VL")
        cbModelo.Items.Add("ZK - IN01")
        ' Elija is set as the text, not added as an item, so it shows until a record's model
        ' replaces it.
        cbModelo.Text = "Elija"

        cbEstado.Items.Clear()
        cbEstado.Items.Add("Habilitado")
        cbEstado.Items.Add("Inhabilitado")
        cbEstado.Items.Add("Por accesos")

        cbVelocidad.Items.Clear()
        cbVelocidad.Items.Add("9600")
        cbVelocidad.Items.Add("115200")

        cbSerie.Items.Clear()
        For i = 1 To 9
            cbSerie.Items.Add("COM" & i)
        Next

        ' Sin Estacion is appended after the database rows so it is always in the list;
        ' pMostrarRegistrador falls back to it for records whose station is not found.
        pCargarCombo("select est_descripcion as descripcion from estaciones order by est_descripcion", cbEstacion, oCNX)
        cbEstacion.Items.Add("Sin Estacion")
        pCargarListaRegistradores("select * from registradores order by rel_descripcion", lvRegistradores)

        ' Loads the focused row, or the first one when none has focus, into oRegistrador. With an
        ' empty list, oRegistrador is left as it was and the fields are cleared instead.
        pSeleccionarRegistrador(True)
        If lvRegistradores.Items.Count > 0 Then
            pMostrarRegistrador()
        Else
            pLimpiarControles()
        End If

        ' Uses the same disable-then-enable sequence as a selection change.
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub txtIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIP.TextChanged
        ' Marks the current record as changed. Because pMostrarRegistrador also sets txtIP.Text,
        ' showing a record whose IP differs from the box's text raises this event too.
        oRegistrador.Cambio = True
    End Sub

    Private Sub ExpandablePanel1_MarkupLinkClick(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.MarkupLinkClickEventArgs)

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub panelPersonas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lvRegistradores_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvRegistradores.ColumnClick
        ' Column 3 is not sortable, so clicks on it do nothing. The Modelo branch shares
        ' btnBuscar_Click's filter, so that filter is kept when sorting.
        If e.Column = 0 Or e.Column = 1 Or e.Column = 2 Or e.Column = 4 Then
            Dim sQuery As String = "select * from registradores "
            ' A cbBuscarPor value outside the five options adds no where clause, so the sort
            ' covers every row.
            If cbBuscarPor.Text = "Numero" Then
                ' Quotes in the search text are doubled so they stay inside the SQL literal.
                sQuery = sQuery + " where rel_numero like '%" & txtDato.Text.Replace("'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Descripcion" Then
                sQuery = sQuery + " where rel_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%'"
            ElseIf cbBuscarPor.Text = "Tipo comunicacion" Then
                Dim TC As String = ""
                ' Each pattern is wrapped in * so it matches anywhere in the text, and later
                ' matches overwrite earlier ones: "serie o usb" becomes SERIE O USB, matches both
                ' *SERIE* and *USB*, and ends as 2. TC is a String, so the code goes into the
                ' query as "0", "1" or "2".
                If txtDato.Text.ToUpper Like "*SERIE*" Then TC = 0
                If txtDato.Text.ToUpper Like "*ETH*" Or txtDato.Text.ToUpper Like "*TCP*" Or txtDato.Text.ToUpper Like "*IP*" Then TC = 1
                If txtDato.Text.ToUpper Like "*USB*" Then TC = 2
                sQuery = sQuery + " where rel_tipo_comunicacion = '" & TC & "'"
            ElseIf cbBuscarPor.Text = "Modelo" Then
                sQuery = sQuery + fFiltroModelo()
            ElseIf cbBuscarPor.Text = "Direccion IP" Then
                sQuery = sQuery + " where rel_ip like '%" & txtDato.Text.Replace("'", "''") & "%'"
            End If
            ' The where clause, if any, is already in place, so order by is appended after it.
            If e.Column = 0 Then
                sQuery = sQuery + " order by idreloj"
            ElseIf e.Column = 1 Then
                sQuery = sQuery + " order by rel_descripcion"
            ElseIf e.Column = 2 Then
                sQuery = sQuery + " order by rel_numero"
            ElseIf e.Column = 4 Then
                sQuery = sQuery + " order by rel_ip"
            End If
            pCargarListaRegistradores(sQuery, lvRegistradores)
        End If
    End Sub

    Private Sub lvRegistradores_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvRegistradores.MouseDoubleClick
        pEditarRegistrador()
    End Sub

    Private Sub lvRegistradores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvRegistradores.SelectedIndexChanged
        ' The focused item drives the lookup, and the record is reread and shown before the
        ' controls are reset.
        pSeleccionarRegistrador(True)
        pMostrarRegistrador()
        pInhabilitarControles()
        pHabilitarControles()
    End Sub

    Private Sub pSeleccionarRegistrador(ByVal bItmFocused As Boolean)
        Dim iOrden As Integer
        If lvRegistradores.Items.Count > 0 Then
            If bItmFocused Then
                Try
                    ' FocusedItem is Nothing when no row has focus; reading Index then throws, and
                    ' the first row is used.
                    iOrden = lvRegistradores.FocusedItem.Index
                Catch ex As NullReferenceException
                    iOrden = 0
                End Try
            Else
                ' Selects the row whose first column equals the current ID. Without a match,
                ' iOrden stays 0; with duplicates, every match is selected and the last one's
                ' index is kept.
                For k = 0 To lvRegistradores.Items.Count - 1
                    If lvRegistradores.Items(k).Text = oRegistrador.IDRegistrador Then
                        iOrden = lvRegistradores.Items(k).Index
                        lvRegistradores.Items(k).Selected = True
                    End If
                Next
            End If
            ' The ID comes from the list row, then the full record is reread and replaces the
            ' shared oRegistrador that pMostrarRegistrador reads.
            oRegistrador.IDRegistrador = lvRegistradores.Items(iOrden).Text
            oRegistrador = fBuscarRegistrador(oRegistrador.IDRegistrador, oCNX)
        End If
    End Sub

    Private Sub pMostrarRegistrador()
        txtID.Text = oRegistrador.IDRegistrador
        txtDescripcion.Text = oRegistrador.Descripcion
        txtNumero.Text = oRegistrador.Numero
        txtIP.Text = oRegistrador.IP
        txtTCP.Text = oRegistrador.TCP

        ' Codes outside 0 to 2 leave the combo's previous text in place.
        If oRegistrador.TipoComunicacion = 0 Then
            cbTipoComunicacion.Text = "Serie"
        ElseIf oRegistrador.TipoComunicacion = 1 Then
            cbTipoComunicacion.Text = "Ethernet"
        ElseIf oRegistrador.TipoComunicacion = 2 Then
            cbTipoComunicacion.Text = "USB"
        End If

        cbModelo.Text = fTextoModelo(oRegistrador.Modelo)
        cbSerie.Text = oRegistrador.serie
        cbVelocidad.Text = oRegistrador.Velocidad
        txtClave.Text = oRegistrador.Clave
        txtArchivo.Text = oRegistrador.Archivo
        If oRegistrador.Activo Then
            chkActivo.Checked = True
        Else
            chkActivo.Checked = False
        End If

        cbEstacion.Text = fBuscarDescripcion("select est_descripcion as descripcion from estaciones where idestacion = " & oRegistrador.Estacion, oCNX)

        ' When the station lookup leaves the text empty, the Sin Estacion entry added in Load is
        ' shown.
        If cbEstacion.Text.Length = 0 Then
            cbEstacion.Text = "Sin Estacion"
        End If

        cbEstado.Text = fTextoEstado(oRegistrador.Estado)

        chkEsLector.Checked = oRegistrador.EsLector
        chkControlAsistencia.Checked = oRegistrador.ControlAsistencia
        ' Only "P" checks optPuerta; any other value, including an empty one, checks optMolinete.
        If oRegistrador.tipoAcceso = "P" Then
            optPuerta.Checked = True
        Else
            optMolinete.Checked = True
        End If
        iiTiempoApertura.Value = oRegistrador.tiempoApertura
        ' Only the value "5" checks chkModoTarjeta.
        If oRegistrador.modoTarjeta = "5" Then
            chkModoTarjeta.Checked = True
        Else
            chkModoTarjeta.Checked = False
        End If
        txtSerie.Text = oRegistrador.numeroSerie
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Same fields as the column-click sort but with no order by, and with whole-text patterns
        ' for the communication type instead of the contains patterns used there.
        Dim sQuery As String = "select * from registradores"
        If cbBuscarPor.Text = "Numero" Then
            sQuery = sQuery + " where rel_numero like '%" & txtDato.Text.Replace("'", "''") & "%'"
        ElseIf cbBuscarPor.Text = "Descripcion" Then
            sQuery = sQuery + " where rel_descripcion like '%" & txtDato.Text.Replace("'", "''") & "%'"
        ElseIf cbBuscarPor.Text = "Tipo comunicacion" Then
            Dim TC As String = ""
            ' Like matches the whole text, ignoring case after ToUpper; "ETH*" accepts both
            ' "eth" and "ethernet" for type 1.
            If txtDato.Text.ToUpper Like "SERIE" Then TC = 0
            If txtDato.Text.ToUpper Like "ETH*" Or txtDato.Text.ToUpper Like "TCP" Or txtDato.Text.ToUpper Like "IP" Then TC = 1
            ' If no pattern matches, TC keeps its initial value and is still placed in the filter.
            If txtDato.Text.ToUpper Like "USB" Then TC = 2
            sQuery = sQuery + " where rel_tipo_comunicacion = '" & TC & "'"
        ElseIf cbBuscarPor.Text = "Modelo" Then
            sQuery = sQuery + fFiltroModelo()
        ElseIf cbBuscarPor.Text = "Direccion IP" Then
            sQuery = sQuery + " where rel_ip like '%" & txtDato.Text.Replace("'", "''") & "%'"
        End If
        pCargarListaRegistradores(sQuery, lvRegistradores)
    End Sub

    ''' <summary>
    ''' The where clause of a search by model, for the search and for sorting the list.
    ''' </summary>
    Private Function fFiltroModelo() As String
        ' Like without wildcards compares the whole text, so only exactly bw, tft or zk, in any
        ' case, add a filter, and at most one of the three can match. Any other text returns an
        ' empty clause and the list shows every row. Example: "Zk" becomes ZK and selects models
        ' 1, 2 or 9.
        Dim sQuery As String = ""
        If txtDato.Text.ToUpper Like "BW" Then
            sQuery = sQuery + " where rel_modelo = '" & 1 & "'"
        End If
        If txtDato.Text.ToUpper Like "TFT" Then
            sQuery = sQuery + " where rel_modelo = '" & 2 & "'"
        End If
        If txtDato.Text.ToUpper Like "ZK" Then
            sQuery = sQuery + " where rel_modelo = '" & 1 & "' or rel_modelo = '" & 2 & "' or rel_modelo = '" & 9 & "'"
        End If
        Return sQuery
    End Function

End Class
