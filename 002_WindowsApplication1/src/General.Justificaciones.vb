' Fills ListViews from queries and adds or edits rows in the justificaciones, accesoshorarios and
' feriados tables through OLE DB. The loaders run SQL text that the caller supplies, build fixed
' columns and shade rows, and the list loaders for justificaciones and feriados read through the
' module-level oCNX connection. Each alta/editar function first runs one or two duplicate queries,
' then runs the insert or update and returns an integer code: 0, eCODIGO, eDES or eDESCONOCIDO.
' Every statement gets its positional values from pParametros, which clears the parameters first,
' so one command object serves several statements in turn. Each reader is closed before the same
' command runs again.
Imports System.Management
Imports System.Data.OleDb


Partial Module General


    ''' <summary>
    ''' Columns are rebuilt on every call, so the list always ends with these seven headers.
    ''' sSeleccion must return idjustificacion and the six jus_ columns read below.
    ''' </summary>
    Public Sub pCargarJustificaciones(ByVal sSeleccion As String, ByVal oLista As ListView)
        Dim cmd As New OleDbCommand()
        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Codigo", 60, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 150, HorizontalAlignment.Left)
        oLista.Columns.Add("Justifica Hs.", 75, HorizontalAlignment.Left)
        oLista.Columns.Add("Exp. Horas", 90, HorizontalAlignment.Left)
        oLista.Columns.Add("Exp. Veces", 90, HorizontalAlignment.Left)
        oLista.Columns.Add("Premio", 50, HorizontalAlignment.Left)
        oLista.View = View.Details


        ' Runs on the shared module connection oCNX and opens it if it is closed. It is left open
        ' afterwards.
        cmd.CommandText = sSeleccion

        cmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            Dim Rdr As OleDbDataReader

            Rdr = cmd.ExecuteReader
            ' Items are cleared only after the query has run. If ExecuteReader throws, the columns
            ' are already reset but the old rows stay, and the error is shown in a message box.
            oLista.Items.Clear()

            Dim iRow As Integer = 0
            While (Rdr.Read())
                Dim SellerItem As New ListViewItem
                SellerItem.Text = Rdr("idjustificacion")
                ' Each of the six SubItems.Add branches runs exactly once per row, so every item
                ' has SubItems 0 to 6. Index 0 is the item text itself. A Null becomes an empty
                ' string here.
                If Not IsDBNull(Rdr("jus_codigo")) Then
                    SellerItem.SubItems.Add(Rdr("jus_codigo"))
                Else
                    SellerItem.SubItems.Add("")
                End If
                If Not IsDBNull(Rdr("jus_descripcion")) Then
                    SellerItem.SubItems.Add(Rdr("jus_descripcion"))
                Else
                    SellerItem.SubItems.Add("")
                End If

                If Not IsDBNull(Rdr("jus_pagahoras")) Then
                    SellerItem.SubItems.Add(Rdr("jus_pagahoras"))
                Else
                    SellerItem.SubItems.Add("")
                End If
                If Not IsDBNull(Rdr("jus_exportacion_horas")) Then
                    SellerItem.SubItems.Add(Rdr("jus_exportacion_horas"))
                Else
                    SellerItem.SubItems.Add("")
                End If
                If Not IsDBNull(Rdr("jus_exportacion_veces")) Then
                    SellerItem.SubItems.Add(Rdr("jus_exportacion_veces"))
                Else
                    SellerItem.SubItems.Add("")
                End If
                ' Unlike the other columns, a Null premio shows as "0" rather than blank.
                If Not IsDBNull(Rdr("jus_premio")) Then
                    SellerItem.SubItems.Add(Rdr("jus_premio"))
                Else
                    SellerItem.SubItems.Add("0")
                End If
                ' Rows for which fEsImpar(iRow) is true get gray shading. iRow counts from 0 in
                ' reader order. Indices 1 to 6 must match the six subitems added above; dropping
                ' an Add would make these lines throw.
                If fEsImpar(iRow) Then
                    SellerItem.BackColor = Color.LightGray
                    SellerItem.SubItems(1).BackColor = Color.LightGray
                    SellerItem.SubItems(2).BackColor = Color.LightGray
                    SellerItem.SubItems(3).BackColor = Color.LightGray
                    SellerItem.SubItems(4).BackColor = Color.LightGray
                    SellerItem.SubItems(5).BackColor = Color.LightGray
                    SellerItem.SubItems(6).BackColor = Color.LightGray
                End If
                oLista.Items.Add(SellerItem)

                iRow = iRow + 1
            End While
            Rdr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the list with one item per row from the descripcion column, on a connection the caller
    ''' passes in. The existing columns are not changed.
    ''' </summary>
    Public Sub pCargarListView(ByVal sSeleccion As String, ByVal lvLista As ListView, ByVal cnx As OleDbConnection)
        Dim dtr As OleDbDataReader
        Dim dCmd As New OleDbCommand
        lvLista.View = View.Details
        ' Items are cleared before the query runs, so a failing query leaves the list empty. The
        ' message then includes the SQL text.
        lvLista.Items.Clear()


        Try

            dCmd.CommandText = sSeleccion
            dCmd.Connection = cnx
            If cnx.State = ConnectionState.Closed Then
                cnx.Open()
            End If

            dtr = dCmd.ExecuteReader
            Do While dtr.Read
                lvLista.Items.Add(dtr.Item("descripcion"))
            Loop
            dtr.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message & ". cmd= " & dCmd.CommandText, _
                                    "Rutina pCargarListView", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Returns 0 after a successful insert, eCODIGO or eDES when a duplicate is found, and
    ''' eDESCONOCIDO when an exception occurs. On success it writes the new idjustificacion into the
    ''' object.
    ''' </summary>
    Public Function fAltaJustificacion(ByVal CNX As OleDbConnection, ByVal oJustificacion As cJustificacion) As Integer
        Dim dr As OleDbDataReader
        Dim dCmd As New OleDbCommand
        Dim bExiste As Boolean
        Dim errorKey As Integer

        dCmd.Connection = CNX
        ' bExiste stays True only while neither duplicate query finds a row. Despite its name,
        ' True means the insert may proceed.
        bExiste = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            dCmd.CommandText = "select * from justificaciones where jus_codigo = ?"
            pParametros(dCmd, oJustificacion.Codigo)
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eCODIGO ' -9 => Codigo duplicado
                bExiste = False
            Loop
            dr.Close()
            ' The description check runs even after a code duplicate. If both clash, eDES
            ' overwrites eCODIGO, so the caller sees only the description error.
            dCmd.CommandText = "select * from justificaciones where jus_descripcion  = ?"
            pParametros(dCmd, oJustificacion.Descripcion)
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eDES ' -6 => Descripcion duplicada
                bExiste = False
            Loop
            dr.Close()
            If bExiste Then
                dCmd.CommandText = "insert into justificaciones (jus_codigo, jus_descripcion, jus_exportacion_horas,  jus_exportacion_veces, jus_pagahoras, jus_premio) values (?, ?, ?, ?, ?, ?)"
                ' Placeholders bind by position, so this argument order must follow the column
                ' list: codigo, descripcion, horas, veces, pagahoras, premio.
                pParametros(dCmd, oJustificacion.Codigo, oJustificacion.Descripcion, oJustificacion.ExpoHoras, _
                    oJustificacion.ExpoVeces, oJustificacion.PagaHoras, oJustificacion.Premio)
                dCmd.ExecuteNonQuery()
                errorKey = 0 ' Ok
                ' Reads back the generated key by code, which the duplicate check above kept
                ' unique. If several rows matched, the last one read would win.
                dCmd.CommandText = "select * from justificaciones where jus_codigo = ?"
                pParametros(dCmd, oJustificacion.Codigo)
                dr = dCmd.ExecuteReader
                Do While dr.Read()
                    oJustificacion.IDJustificacion = dr.Item("idjustificacion")
                Loop
                dr.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            errorKey = eDESCONOCIDO
        End Try
        Return errorKey
    End Function
    ''' <summary>
    ''' Same flow as fAltaJustificacion for accesoshorarios, keyed on horacc_codigo and
    ''' horacc_descripcion. On success it fills idHorario.
    ''' </summary>
    Public Function fAltaHorarioAccesos(ByVal CNX As OleDbConnection, ByVal oHorarioAccesos As cHorarioAccesos) As Integer
        Dim dr As OleDbDataReader
        Dim dCmd As New OleDbCommand
        Dim bExiste As Boolean
        Dim errorKey As Integer

        dCmd.Connection = CNX
        bExiste = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            dCmd.CommandText = "select * from accesoshorarios  where horacc_codigo = ?"
            pParametros(dCmd, oHorarioAccesos.Codigo)
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eCODIGO ' -9 => Codigo duplicado
                bExiste = False
            Loop
            dr.Close()
            dCmd.CommandText = "select * from AccesosHorarios where horacc_descripcion  = ?"
            pParametros(dCmd, oHorarioAccesos.Descripcion)
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eDES ' -6 => Descripcion duplicada
                bExiste = False
            Loop
            dr.Close()
            If bExiste Then
                ' Both branches use the same SQL. They differ only in how the seven day values are
                ' passed: as-is for bdACC or bdPG, and converted with CStr for any other tipoBD.
                If oSistemaCFG.tipoBD = bdACC Or oSistemaCFG.tipoBD = bdPG Then
                    dCmd.CommandText = "insert into accesoshorarios (horacc_codigo, horacc_descripcion, horacc_lunes,  horacc_martes, horacc_miercoles, horacc_jueves, horacc_viernes, horacc_sabado, horacc_domingo, horacc_desde, horacc_hasta) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )"
                    ' Order is codigo, descripcion, the seven days Monday to Sunday, then desde
                    ' and hasta, matching the insert column list.
                    pParametros(dCmd, oHorarioAccesos.Codigo, oHorarioAccesos.Descripcion, _
                    oHorarioAccesos.Lunes, oHorarioAccesos.Martes, oHorarioAccesos.Miercoles, oHorarioAccesos.Jueves, _
                    oHorarioAccesos.Viernes, oHorarioAccesos.Sabado, oHorarioAccesos.Domingo, _
                    oHorarioAccesos.HoraDesde, oHorarioAccesos.HoraHasta)

                Else
                    dCmd.CommandText = "insert into accesoshorarios (horacc_codigo, horacc_descripcion, horacc_lunes,  horacc_martes, horacc_miercoles, horacc_jueves, horacc_viernes, horacc_sabado, horacc_domingo, horacc_desde, horacc_hasta) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )"
                    pParametros(dCmd, oHorarioAccesos.Codigo, oHorarioAccesos.Descripcion, _
                    CStr(oHorarioAccesos.Lunes), CStr(oHorarioAccesos.Martes), CStr(oHorarioAccesos.Miercoles), CStr(oHorarioAccesos.Jueves), _
                    CStr(oHorarioAccesos.Viernes), CStr(oHorarioAccesos.Sabado), CStr(oHorarioAccesos.Domingo), _
                    oHorarioAccesos.HoraDesde, oHorarioAccesos.HoraHasta)
                End If
                dCmd.ExecuteNonQuery()
                errorKey = 0 ' Ok
                ' The new idhorario is read back by code after the insert.
                dCmd.CommandText = "select * from accesoshorarios where horacc_codigo = ?"
                pParametros(dCmd, oHorarioAccesos.Codigo)
                dr = dCmd.ExecuteReader
                Do While dr.Read()
                    oHorarioAccesos.idHorario = dr.Item("idhorario")
                Loop
                dr.Close()
            End If
        Catch ex As Exception
            errorKey = eDESCONOCIDO
            MessageBox.Show(ex.Message & " " & dCmd.CommandText)
        End Try
        Return errorKey
    End Function

    ''' <summary>
    ''' Validates and updates an existing accesoshorarios row identified by idHorario. It returns
    ''' the same codes as the alta functions.
    ''' </summary>
    Public Function fEditarHorarioAccesos(ByVal CNX As OleDbConnection, ByVal ohorarioaccesos As cHorarioAccesos) As Integer
        Dim errorKey As Integer
        Dim dCmd As New OleDbCommand
        Dim bExiste As Boolean
        dCmd.Connection = CNX
        bExiste = True
        errorKey = 0
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            ' "not idhorario = ?" leaves the row being edited out of the check. Saving a schedule
            ' with its own unchanged code is therefore not reported as a duplicate.
            dCmd.CommandText = "select * from accesoshorarios where horacc_codigo = ? and not idhorario = ?"
            pParametros(dCmd, ohorarioaccesos.Codigo, ohorarioaccesos.idHorario)
            Dim dr As OleDbDataReader
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eCODIGO ' -9 => Codigo duplicado
                bExiste = False
            Loop
            dr.Close()
            dCmd.CommandText = "select * from accesoshorarios where horacc_descripcion  = ? and not idhorario = ?"
            pParametros(dCmd, ohorarioaccesos.Descripcion, ohorarioaccesos.idHorario)
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eDES ' -6 => Descripcion duplicada
                bExiste = False
            Loop
            dr.Close()
            If bExiste Then
                If oSistemaCFG.tipoBD = bdACC Or oSistemaCFG.tipoBD = bdPG Then
                    dCmd.CommandText = "update accesoshorarios set  horacc_codigo = ?, horacc_descripcion = ?, horacc_desde = ?, horacc_hasta = ?, horacc_lunes = ?, " & _
                        "horacc_martes = ?, horacc_miercoles = ?, horacc_jueves = ?, horacc_viernes = ?, horacc_sabado = ?, horacc_domingo = ? where idhorario = ?"
                    ' The SET clause lists desde and hasta before the days, unlike the insert. The
                    ' arguments follow that order here, with idHorario last for the WHERE.
                    pParametros(dCmd, ohorarioaccesos.Codigo, ohorarioaccesos.Descripcion, ohorarioaccesos.HoraDesde, ohorarioaccesos.HoraHasta, _
                        ohorarioaccesos.Lunes, ohorarioaccesos.Martes, ohorarioaccesos.Miercoles, ohorarioaccesos.Jueves, _
                        ohorarioaccesos.Viernes, ohorarioaccesos.Sabado, ohorarioaccesos.Domingo, ohorarioaccesos.idHorario)
                Else
                    dCmd.CommandText = "update accesoshorarios set  horacc_codigo = ?, horacc_descripcion = ?, horacc_desde = ?, horacc_hasta = ?, horacc_lunes = ?, " & _
                        "horacc_martes = ?, horacc_miercoles = ?, horacc_jueves = ?, horacc_viernes = ?, horacc_sabado = ?, horacc_domingo = ? where idhorario = ?"
                    pParametros(dCmd, ohorarioaccesos.Codigo, ohorarioaccesos.Descripcion, ohorarioaccesos.HoraDesde, ohorarioaccesos.HoraHasta, _
                        CStr(ohorarioaccesos.Lunes), CStr(ohorarioaccesos.Martes), CStr(ohorarioaccesos.Miercoles), CStr(ohorarioaccesos.Jueves), _
                        CStr(ohorarioaccesos.Viernes), CStr(ohorarioaccesos.Sabado), CStr(ohorarioaccesos.Domingo), ohorarioaccesos.idHorario)

                End If
                dCmd.ExecuteNonQuery()
                errorKey = 0 ' Ok
            End If
        Catch ex As Exception
            ' On failure two message boxes appear, the second holding the SQL text that failed.
            MessageBox.Show("Rutina update accesoshorarios. Detalle: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MessageBox.Show(dCmd.CommandText)
            errorKey = eDESCONOCIDO
        End Try
        Return errorKey
    End Function

    ''' <summary>
    ''' Edits an existing justificacion identified by IDJustificacion. Its duplicate checks on code
    ''' and description leave out that same row.
    ''' </summary>
    Public Function fEditarJustificacion(ByVal CNX As OleDbConnection, ByVal oJustificacion As cJustificacion) As Integer
        Dim errorKey As Integer
        Dim dCmd As New OleDbCommand
        Dim bExiste As Boolean
        dCmd.Connection = CNX
        bExiste = True
        errorKey = 0
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            dCmd.CommandText = "select * from justificaciones where jus_codigo = ? and not idjustificacion = ?"
            pParametros(dCmd, oJustificacion.Codigo, oJustificacion.IDJustificacion)
            Dim dr As OleDbDataReader
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eCODIGO ' -9 => Codigo duplicado
                bExiste = False
            Loop
            dr.Close()
            dCmd.CommandText = "select * from justificaciones where jus_descripcion  = ? and not idjustificacion = ?"
            pParametros(dCmd, oJustificacion.Descripcion, oJustificacion.IDJustificacion)
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eDES ' -6 => Descripcion duplicada
                bExiste = False
            Loop
            dr.Close()
            If bExiste Then
                dCmd.CommandText = "update justificaciones set  jus_codigo = ?, jus_descripcion = ?, jus_exportacion_horas = ?, jus_exportacion_veces = ?, jus_pagahoras = ?, " & _
                    "jus_premio = ? where idjustificacion = ?"
                ' Seven values: six matching the SET clause in order, then IDJustificacion for the
                ' WHERE.
                pParametros(dCmd, oJustificacion.Codigo, oJustificacion.Descripcion, oJustificacion.ExpoHoras, _
                    oJustificacion.ExpoVeces, oJustificacion.PagaHoras, oJustificacion.Premio, oJustificacion.IDJustificacion)
                dCmd.ExecuteNonQuery()
                errorKey = 0 ' Ok
            End If
        Catch ex As Exception
            MessageBox.Show("Rutina update justificaciones. Detalle: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            errorKey = eDESCONOCIDO
        End Try
        Return errorKey
    End Function

    ''' <summary>
    ''' Same pattern as pCargarJustificaciones for feriados, with six columns on oCNX. sSeleccion
    ''' must return idFeriado, fer_fecha, fer_descripcion, fer_pagaferiado, fer_paganormales and
    ''' fer_cruce_dia.
    ''' </summary>
    Public Sub pCargarFeriados(ByVal sSeleccion As String, ByVal oLista As ListView)
        Dim cmd As New OleDbCommand()
        oLista.Columns.Clear()
        oLista.Columns.Add("Id", 40, HorizontalAlignment.Left)
        oLista.Columns.Add("Fecha", 70, HorizontalAlignment.Left)
        oLista.Columns.Add("Descripcion", 180, HorizontalAlignment.Left)
        oLista.Columns.Add("Paga Hs Feriado", 100, HorizontalAlignment.Left)
        oLista.Columns.Add("Paga Hs Normales", 100, HorizontalAlignment.Left)
        oLista.Columns.Add("Cruza de dia", 120, HorizontalAlignment.Left)
        oLista.View = View.Details


        cmd.CommandText = sSeleccion

        cmd.Connection = oCNX
        Try
            If oCNX.State = ConnectionState.Closed Then oCNX.Open()
            Dim Rdr As OleDbDataReader

            Rdr = cmd.ExecuteReader
            oLista.Items.Clear()

            Dim iRow As Integer = 0
            While (Rdr.Read())
                Dim SellerItem As New ListViewItem
                SellerItem.Text = Rdr("idFeriado")
                If Not IsDBNull(Rdr("fer_fecha")) Then
                    SellerItem.SubItems.Add(Rdr("fer_fecha"))
                Else
                    SellerItem.SubItems.Add("")
                End If
                If Not IsDBNull(Rdr("fer_descripcion")) Then
                    SellerItem.SubItems.Add(Rdr("fer_descripcion"))
                Else
                    SellerItem.SubItems.Add("")
                End If

                If Not IsDBNull(Rdr("fer_pagaferiado")) Then
                    ' The two spellings of fer_pagaferiado reach the same column, because the
                    ' reader's name lookup falls back to a case-insensitive match.
                    SellerItem.SubItems.Add(Rdr("fer_pagaFeriado"))
                Else
                    ' The three flag columns show "N" when Null. Justificaciones show a blank
                    ' instead, except for premio.
                    SellerItem.SubItems.Add("N")
                End If
                If Not IsDBNull(Rdr("fer_paganormales")) Then
                    SellerItem.SubItems.Add(Rdr("fer_paganormales"))
                Else
                    SellerItem.SubItems.Add("N")
                End If
                If Not IsDBNull(Rdr("fer_cruce_dia")) Then
                    SellerItem.SubItems.Add(Rdr("fer_cruce_dia"))
                Else
                    SellerItem.SubItems.Add("N")
                End If
                ' Shades SubItems 1 to 5, matching the five subitems added per row.
                If fEsImpar(iRow) Then
                    SellerItem.BackColor = Color.LightGray
                    SellerItem.SubItems(1).BackColor = Color.LightGray
                    SellerItem.SubItems(2).BackColor = Color.LightGray
                    SellerItem.SubItems(3).BackColor = Color.LightGray
                    SellerItem.SubItems(4).BackColor = Color.LightGray
                    SellerItem.SubItems(5).BackColor = Color.LightGray
                End If
                oLista.Items.Add(SellerItem)

                iRow = iRow + 1
            End While
            Rdr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the date is checked for duplicates; a clash is reported as eCODIGO. On success the new
    ''' idferiado is stored in the object.
    ''' </summary>
    Public Function fAltaFeriado(ByVal CNX As OleDbConnection, ByVal oFeriado As cFeriado) As Integer
        Dim dr As OleDbDataReader
        Dim dCmd As New OleDbCommand
        Dim bExiste As Boolean
        Dim errorKey As Integer

        dCmd.Connection = CNX
        bExiste = True
        Try
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            dCmd.CommandText = "select * from feriados where fer_fecha = ?"
            pParametros(dCmd, oFeriado.Fecha)
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eCODIGO ' -9 => Codigo duplicado
                bExiste = False
            Loop
            dr.Close()
            If bExiste Then
                dCmd.CommandText = "insert into feriados (fer_fecha, fer_fechaSTR, fer_descripcion, fer_paganormales, fer_pagaferiado, fer_cruce_dia) " & _
                    " values (?, ?, ?, ?, ?, ?)"
                ' Argument order follows the insert column list, so PagaHsNormales comes before
                ' PagaHsFeriado. The ListView shows those two columns in the opposite order.
                pParametros(dCmd, oFeriado.Fecha, oFeriado.FechaStr, oFeriado.Descripcion, _
                    oFeriado.PagaHsNormales, oFeriado.PagaHsFeriado, oFeriado.CruzaDia)
                dCmd.ExecuteNonQuery()
                errorKey = 0 ' Ok
                ' Reads back the generated idferiado using the date that was just checked for
                ' uniqueness.
                dCmd.CommandText = "select * from feriados where fer_fecha  = ?"
                pParametros(dCmd, oFeriado.Fecha)
                dr = dCmd.ExecuteReader
                Do While dr.Read()
                    oFeriado.IDFeriado = dr.Item("idferiado")
                Loop
                dr.Close()
            End If
        Catch ex As Exception
            ' No message is shown here, so the caller only sees eDESCONOCIDO.
            errorKey = eDESCONOCIDO
        End Try
        Return errorKey
    End Function

    ''' <summary>
    ''' Unlike the other functions, this one does not open CNX. A closed connection makes
    ''' ExecuteReader throw, and the result is eDESCONOCIDO.
    ''' </summary>
    Public Function fEditarferiado(ByVal CNX As OleDbConnection, ByVal oferiado As cFeriado) As Integer
        Dim errorKey As Integer
        Dim dCmd As New OleDbCommand
        Dim bExiste As Boolean
        dCmd.Connection = CNX
        bExiste = True
        Try
            ' Only the description is checked against other holidays, so an edit may move a
            ' holiday onto a date that another row already uses.
            dCmd.CommandText = "select * from feriados where fer_descripcion  = ? and not idferiado = ?"
            pParametros(dCmd, oferiado.Descripcion, oferiado.IDFeriado)
            Dim dr As OleDbDataReader
            dr = dCmd.ExecuteReader
            Do While dr.Read()
                errorKey = eDES ' -6 => Descripcion duplicada
                bExiste = False
            Loop
            dr.Close()
            If bExiste Then
                dCmd.CommandText = "update feriados set fer_fecha  = ?, fer_fechastr = ?, fer_descripcion = ?, fer_paganormales = ?, fer_pagaferiado = ?, " & _
                    "fer_cruce_dia = ? where idferiado = ?"
                ' Six values in SET order, then IDFeriado for the WHERE.
                pParametros(dCmd, oferiado.Fecha, oferiado.FechaStr, oferiado.Descripcion, oferiado.PagaHsNormales, _
                    oferiado.PagaHsFeriado, oferiado.CruzaDia, oferiado.IDFeriado)
                dCmd.ExecuteNonQuery()
                errorKey = 0 ' Ok
            End If
        Catch ex As Exception
            MessageBox.Show("Rutina de actualizacion de feriado. Error: " & ex.Message, "General.fEditarFeriado", MessageBoxButtons.OK)
            errorKey = eDESCONOCIDO
        End Try
        Return errorKey
    End Function

    ''' <summary>
    ''' OLE DB binds "?" placeholders by position, not by name. Values must come in the same order
    ''' as the question marks in the command text.
    ''' </summary>
    Public Sub pParametros(ByVal dCmd As OleDbCommand, ByVal ParamArray valores() As Object)
        ' Clearing first lets one command be reused for several statements without old values
        ' remaining bound.
        dCmd.Parameters.Clear()
        For Each valor As Object In valores
            ' A Nothing argument is sent as an empty string rather than as a database Null.
            If valor Is Nothing Then valor = String.Empty
            dCmd.Parameters.AddWithValue("?", valor)
        Next
    End Sub

    ''' <summary>
    ''' First column of the first row that sSql finds with the values as its parameters, or
    ''' Nothing when it finds no row or a Null.
    ''' </summary>
    Public Function fValorConsulta(ByVal cnx As OleDbConnection, ByVal sSql As String, ByVal ParamArray valores() As Object) As Object
        ' The connection is not opened here; the caller must pass an open cnx.
        Dim dCmd As New OleDbCommand(sSql, cnx)
        ' Because valores is already an Object array, passing it to the ParamArray forwards its
        ' elements as separate parameters instead of wrapping them as one value.
        pParametros(dCmd, valores)
        Dim vResultado As Object = dCmd.ExecuteScalar
        If IsDBNull(vResultado) Then Return Nothing
        Return vResultado
    End Function

End Module
