' Saves one jornada for the current horario through OLE DB. It either updates an existing row or
' inserts a new one, and it can also write an audit record. pGrabarJornada reads the screen into
' oJornada, checks it, and then uses oHorario.Tipo to pick one of three tables. That choice
' decides both the SQL columns and the fields written to the audit strings. It works on form-level
' state it does not create: oJornada, oHorario, oUsuarioLogueado and the shared connection oCNX.
' Only the days text is sent as an OleDb parameter; every other value is joined into the SQL text.
Imports System.Data.OleDb

Partial Public Class formJornada
    Inherits Form

    ''' <summary>
    ''' Runs the whole save in order: capture, validate, build one UPDATE or INSERT with its audit
    ''' text, execute, audit if needed, then close. When fValidarPantalla returns False, nothing is
    ''' built or written, no message is shown here, and the form stays open.
    ''' </summary>
    Private Sub pGrabarJornada()
        ' A single command object serves both the edit and the insert path. Exactly one branch of
        ' the Tipo test sets its CommandText, and its one parameter is added after that branch.
        Dim oCADO As OleDbCommand = New OleDbCommand
        ' The audit header is filled before capture and validation. Its Operacion, Antes and
        ' Despues values are set later, inside whichever branch runs.
        Dim oAuditoria As cAuditoria = New cAuditoria
        Dim oJornadaAntes As cJornada = New cJornada

        ' Fecha is taken when the save starts, not when the row is written. It therefore comes
        ' before any time spent in validation or in the database call.
        oAuditoria.Fecha = Now
        oAuditoria.Usuario = oUsuarioLogueado.id
        oAuditoria.Funcion = "Jornadas"
        ' Antes starts empty and only the edit branches overwrite it. An "Alta" audit is therefore
        ' saved with an empty Antes.
        oAuditoria.Antes = ""

        ' Every Antes audit string is read from oJornadaAntes. The Despues strings and all SQL
        ' values are read from oJornada.
        oJornadaAntes = oJornada
        ' Capture runs before validation and before the Operacion test. The check, the branch
        ' choice and the SQL all read oJornada as it is after this call.
        pCapturarDatosPantalla()

        ' Everything that touches the database, and the final Close, sits inside this test.
        If fValidarPantalla() Then
            ' When oJornada.Operacion equals tEDIT, an existing row is updated. Any other value,
            ' including an unset one, takes the insert path below.
            If oJornada.Operacion = tEDIT Then
                oAuditoria.Operacion = "Edicion"
                ' Tipo "1" or "4" uses jornadas_partidas, with two entry/exit pairs. Tipo "2" or
                ' "5" uses jornadas_corridas, with one pair plus pause fields. Every other Tipo,
                ' including an empty one, falls through to jornadas_flexibles. Tipo is compared as
                ' a string, so "01" does not match "1" and would go to the flexible branch.
                If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
                    ' Antes and Despues share a fixed "Label: value; " layout with the same field
                    ' order, so the two can be read side by side. For example, Codigo "A" and ID 7
                    ' make both start "Hor: A; idJor: 7; Dias: ". Both strings take idJor from
                    ' oJornada.ID.
                    oAuditoria.Antes = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                            oJornadaAntes.DiasStr & "; CDias: " & oJornadaAntes.DiaNum & _
                                            "; E1: " & oJornadaAntes.E1 & "; S1: " & oJornadaAntes.S1 & _
                                            "; E2: " & oJornadaAntes.E2 & "; S2: " & oJornadaAntes.S2 & _
                                            "; ExE: " & oJornadaAntes.ExE & "; ExS: " & oJornadaAntes.ExS & _
                                            "; Ext1: " & oJornadaAntes.Ext1 & "; Ext2: " & oJornadaAntes.Ext2 & _
                                            "; Ext3: " & oJornadaAntes.Ext3
                    ' Despues matches the Antes layout field for field. It reads the same oJornada
                    ' values that the UPDATE below writes.
                    oAuditoria.Despues = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                        oJornada.DiasStr & "; CDias: " & oJornada.DiaNum & _
                                        "; E1: " & oJornada.E1 & "; S1: " & oJornada.S1 & _
                                        "; E2: " & oJornada.E2 & "; S2: " & oJornada.S2 & _
                                        "; ExE: " & oJornada.ExE & "; ExS: " & oJornada.ExS & _
                                        "; Ext1: " & oJornada.Ext1 & "; Ext2: " & oJornada.Ext2 & _
                                        "; Ext3: " & oJornada.Ext3

                    ' The row is found by both idjornada and jor_idhorario. With ID 7 and
                    ' idHorario 3, the text ends " where idjornada  = 7 and jor_idhorario = 3".
                    ' jor_diasstr is the only placeholder. Every other value is joined in through
                    ' &, so its string form must be a valid SQL literal for its column.
                    oCADO.CommandText = "update jornadas_partidas set " & _
                                        " jor_diasstr = ?," & _
                                        " jor_diasnum = " & oJornada.DiaNum & "," & _
                                        " jor_e1 = " & oJornada.E1 & "," & _
                                        " jor_e2 = " & oJornada.E2 & "," & _
                                        " jor_s1 = " & oJornada.S1 & "," & _
                                        " jor_s2 = " & oJornada.S2 & "," & _
                                        " jor_exe = " & oJornada.ExE & "," & _
                                        " jor_exs = " & oJornada.ExS & "," & _
                                        " jor_ext1 = " & oJornada.Ext1 & "," & _
                                        " jor_ext2 = " & oJornada.Ext2 & "," & _
                                        " jor_ext3 = " & oJornada.Ext3 & _
                                        " where idjornada  = " & oJornada.ID & " and jor_idhorario = " & oHorario.idHorario
                ElseIf oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
                    ' The corridas audit adds the pause entry, exit and time, and leaves out
                    ' E2/S2. This matches the columns that the jornadas_corridas UPDATE sets.
                    oAuditoria.Antes = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                            oJornadaAntes.DiasStr & "; CDias: " & oJornadaAntes.DiaNum & _
                                            "; E1: " & oJornadaAntes.E1 & "; S1: " & oJornadaAntes.S1 & _
                                            "; ExE: " & oJornadaAntes.ExE & "; ExS: " & oJornadaAntes.ExS & _
                                             "; Ext1: " & oJornadaAntes.Ext1 & "; Ext2: " & oJornadaAntes.Ext2 & _
                                        "; Ext3: " & oJornadaAntes.Ext3 & _
                                            "; PauE: " & oJornadaAntes.PausaE & "; PauS: " & oJornadaAntes.PausaS & _
                                            "; PauT: " & oJornadaAntes.PausaTiempo
                    ' Same field order as the Antes text just above, read from oJornada, so a
                    ' changed pause value shows up in the same position in both strings.
                    oAuditoria.Despues = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                        oJornada.DiasStr & "; CDias: " & oJornada.DiaNum & _
                                        "; E1: " & oJornada.E1 & "; S1: " & oJornada.S1 & _
                                        "; ExE: " & oJornada.ExE & "; ExS: " & oJornada.ExS & _
                                        "; Ext1: " & oJornada.Ext1 & "; Ext2: " & oJornada.Ext2 & _
                                        "; Ext3: " & oJornada.Ext3 & _
                                        "; PauE: " & oJornada.PausaE & "; PauS: " & oJornada.PausaS & _
                                            "; PauT: " & oJornada.PausaTiempo

                    'Actualiza los datos de la jornada corrida
                    oCADO.CommandText = "update jornadas_corridas set " & _
                                    " jor_diasstr = ?," & _
                                    " jor_diasnum = " & oJornada.DiaNum & "," & _
                                    " jor_e1 = " & oJornada.E1 & "," & _
                                    " jor_s1 = " & oJornada.S1 & "," & _
                                    " jor_exe = " & oJornada.ExE & "," & _
                                    " jor_exs = " & oJornada.ExS & "," & _
                                    " jor_ext1 = " & oJornada.Ext1 & "," & _
                                    " jor_ext2 = " & oJornada.Ext2 & "," & _
                                    " jor_ext3 = " & oJornada.Ext3 & "," & _
                                    " jor_pausa_e = " & oJornada.PausaE & "," & _
                                    " jor_pausa_s = " & oJornada.PausaS & "," & _
                                    " jor_pausa_tiempo = " & oJornada.PausaTiempo & _
                                    " where idjornada  = " & oJornada.ID & " and jor_idhorario = " & oHorario.idHorario
                Else
                    ' The flexible audit records days, the three concept/quantity pairs,
                    ' EntradaTope and CambioDia. It has none of the entry/exit fields used by the
                    ' other two tables.
                    oAuditoria.Antes = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                        oJornadaAntes.DiasStr & "; CDias: " & oJornadaAntes.DiaNum & _
                                        "; Cpto1: " & oJornadaAntes.Concepto1 & _
                                        "; Cant1: " & oJornadaAntes.Cantidad1 & _
                                        "; Cpto2: " & oJornadaAntes.Concepto2 & _
                                        "; Cant2: " & oJornadaAntes.Cantidad2 & _
                                        "; Cpto3: " & oJornadaAntes.Concepto3 & _
                                        "; Cant3: " & oJornadaAntes.Cantidad3 & _
                                        "; ETop: " & oJornadaAntes.EntradaTope & _
                                        "; CmbDia: " & oJornadaAntes.CambioDia
                    ' Built from oJornada in the same order as the Antes text above, with the same
                    ' labels.
                    oAuditoria.Despues = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                        oJornada.DiasStr & "; CDias: " & oJornada.DiaNum & _
                                        "; Cpto1: " & oJornada.Concepto1 & _
                                        "; Cant1: " & oJornada.Cantidad1 & _
                                        "; Cpto2: " & oJornada.Concepto2 & _
                                        "; Cant2: " & oJornada.Cantidad2 & _
                                        "; Cpto3: " & oJornada.Concepto3 & _
                                        "; Cant3: " & oJornada.Cantidad3 & _
                                        "; ETop: " & oJornada.EntradaTope & _
                                        "; CmbDia: " & oJornada.CambioDia

                    'Actualiza los datos de la jornada flexible
                    oCADO.CommandText = "update jornadas_flexibles set " & _
                                    " jor_diasstr = ?," & _
                                    " jor_diasnum = " & oJornada.DiaNum & "," & _
                                    " jor_concepto1 = " & oJornada.Concepto1 & "," & _
                                    " jor_concepto2 = " & oJornada.Concepto2 & "," & _
                                    " jor_concepto3 = " & oJornada.Concepto3 & "," & _
                                    " jor_cantidad1 = " & oJornada.Cantidad1 & "," & _
                                    " jor_cantidad2 = " & oJornada.Cantidad2 & "," & _
                                    " jor_cantidad3 = " & oJornada.Cantidad3 & "," & _
                                    " jor_entrada_tope = " & oJornada.EntradaTope & "," & _
                                    " jor_entradaminima = " & oJornada.EntradaMinima & "," & _
                                    " jor_cambio_dia = " & oJornada.CambioDia & _
                                    " where idjornada  = " & oJornada.ID & " and jor_idhorario = " & oHorario.idHorario
                End If
                ' OleDb binds parameters by position, not by name, so "?" is only a label here.
                ' Each UPDATE above has exactly one placeholder, jor_diasstr, and this value fills
                ' it. A Nothing DiasStr is sent as an empty string.
                oCADO.Parameters.AddWithValue("?", If(oJornada.DiasStr, String.Empty))
                Try
                    ' The connection is assigned inside the Try. Any failure from here on ends in
                    ' the warning message rather than leaving the method.
                    oCADO.Connection = oCNX

                    ' The shared connection is opened only if it is closed. It is not closed here,
                    ' so it stays open after this method returns.
                    If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                    ' The affected-row count is not checked. An UPDATE whose WHERE matches no row
                    ' raises no exception, so the success message still appears.
                    oCADO.ExecuteNonQuery()
                    MessageBox.Show("Se actualizaron con exito los datos de la jornada", "Edicion de jornada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The audit is written only after ExecuteNonQuery has finished and only when
                    ' oJornada.Cambio is True. An exception from fGrabarAuditoria is caught below
                    ' and reported with the "not updated" text.
                    If oJornada.Cambio Then
                        fGrabarAuditoria(oAuditoria, oCNX, "pGrabarJornada")
                    End If

                Catch ex As Exception
                    ' The error is shown and then swallowed. Execution goes on to Close, so the
                    ' form closes even after a failed update.
                    MessageBox.Show("Los datos de la jornada no se actualizaron. Error: " & ex.Message, "Edicion de jornada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Else
                ' On the insert path Antes keeps the empty value set at the top. The audit only
                ' describes the new row.
                oAuditoria.Operacion = "Alta"
                ' In each INSERT the column list and the values list must match one for one by
                ' position. With idHorario 3, the values part starts "values (3, ?, ...". No
                ' idjornada column is supplied, so these statements leave that column's value to
                ' the database.
                If oHorario.Tipo = "1" Or oHorario.Tipo = "4" Then
                    'Inserta los datos de la jornada partida
                    oCADO.CommandText = "insert into jornadas_partidas " & _
                                        "(jor_idhorario, " & _
                                        "jor_diasstr, " & _
                                        "jor_e1, " & _
                                        "jor_e2, " & _
                                        "jor_s1, " & _
                                        "jor_s2, " & _
                                        "jor_exe, " & _
                                        "jor_exs, " & _
                                        "jor_ext1, " & _
                                        "jor_ext2, " & _
                                        "jor_ext3, " & _
                                        "jor_diasnum)" & _
                                        " values (" & _
                                            oHorario.idHorario & ", " & _
                                            "?," & _
                                            oJornada.E1 & ", " & _
                                            oJornada.E2 & ", " & _
                                            oJornada.S1 & ", " & _
                                            oJornada.S2 & ", " & _
                                            oJornada.ExE & ", " & _
                                            oJornada.ExS & ", " & _
                                            oJornada.Ext1 & ", " & _
                                            oJornada.Ext2 & ", " & _
                                            oJornada.Ext3 & ", " & _
                                            oJornada.DiaNum & ")"
                    ' The partidas audit for a new row uses the same layout as its edit audit:
                    ' both entry/exit pairs, the extra fields and Ext1–Ext3.
                    oAuditoria.Despues = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                            oJornada.DiasStr & "; CDias: " & oJornada.DiaNum & _
                                            "; E1: " & oJornada.E1 & "; S1: " & oJornada.S1 & _
                                            "; E2: " & oJornada.E2 & "; S2: " & oJornada.S2 & _
                                            "; ExE: " & oJornada.ExE & "; ExS: " & oJornada.ExS & _
                                            "; Ext1: " & oJornada.Ext1 & "; Ext2: " & oJornada.Ext2 & _
                                            "; Ext3: " & oJornada.Ext3
                ElseIf oHorario.Tipo = "2" Or oHorario.Tipo = "5" Then
                    'Inserta los datos de la jornada corrida
                    oCADO.CommandText = "insert into jornadas_corridas " & _
                                        "(jor_idhorario, " & _
                                        "jor_diasstr, " & _
                                        "jor_e1, " & _
                                        "jor_s1, " & _
                                        "jor_exe, " & _
                                        "jor_exs, " & _
                                        "jor_ext1 , jor_ext2, jor_ext3, " & _
                                        "jor_pausa_e, " & _
                                        "jor_pausa_s, " & _
                                        "jor_pausa_tiempo, " & _
                                        "jor_diasnum)" & _
                                        " values (" & _
                                            oHorario.idHorario & ", " & _
                                            "?, " & _
                                            oJornada.E1 & ", " & _
                                            oJornada.S1 & ", " & _
                                            oJornada.ExE & ", " & _
                                            oJornada.ExS & ", " & _
                                            oJornada.Ext1 & ", " & _
                                            oJornada.Ext2 & ", " & _
                                            oJornada.Ext3 & ", " & _
                                            oJornada.PausaE & ", " & _
                                            oJornada.PausaS & ", " & _
                                            oJornada.PausaTiempo & "," & _
                                            oJornada.DiaNum & ")"
                    ' The corridas audit for a new row lists the same fields in the same order as
                    ' its edit audit, pause values included.
                    oAuditoria.Despues = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                            oJornada.DiasStr & "; CDias: " & oJornada.DiaNum & _
                                            "; E1: " & oJornada.E1 & "; S1: " & oJornada.S1 & _
                                            "; ExE: " & oJornada.ExE & "; ExS: " & oJornada.ExS & _
                                            "; Ext1: " & oJornada.Ext1 & "; Ext2: " & oJornada.Ext2 & _
                                            "; Ext3: " & oJornada.Ext3 & _
                                            "; PauE: " & oJornada.PausaE & "; PauS: " & oJornada.PausaS & _
                                            "; PauT: " & oJornada.PausaTiempo
                Else
                    'Inserta los datos de la jornada flexible
                    oCADO.CommandText = "insert into jornadas_flexibles " & _
                                        "(jor_idhorario, " & _
                                        "jor_diasstr, " & _
                                        "jor_diasnum, " & _
                                        "jor_concepto1, " & _
                                        "jor_concepto2, " & _
                                        "jor_concepto3, " & _
                                        "jor_cantidad1, " & _
                                        "jor_cantidad2, " & _
                                        "jor_cantidad3, " & _
                                        "jor_entrada_tope, " & _
                                        "jor_cambio_Dia, " & _
                                        "jor_entradaminima)" & _
                                        " values (" & _
                                            oHorario.idHorario & ", " & _
                                            "?, " & _
                                            oJornada.DiaNum & ", " & _
                                            oJornada.Concepto1 & ", " & _
                                            oJornada.Concepto2 & ", " & _
                                            oJornada.Concepto3 & ", " & _
                                            oJornada.Cantidad1 & ", " & _
                                            oJornada.Cantidad2 & ", " & _
                                            oJornada.Cantidad3 & ", " & _
                                            oJornada.EntradaTope & ", " & _
                                            oJornada.CambioDia & ", " & _
                                            oJornada.EntradaMinima & ")"
                    ' The flexible audit for a new row has the same fields as its edit audit:
                    ' days, concept/quantity pairs, EntradaTope and CambioDia.
                    oAuditoria.Despues = "Hor: " & oHorario.Codigo & "; idJor: " & oJornada.ID & "; Dias: " & _
                                            oJornada.DiasStr & "; CDias: " & oJornada.DiaNum & _
                                            "; Cpto1: " & oJornada.Concepto1 & _
                                            "; Cant1: " & oJornada.Cantidad1 & _
                                            "; Cpto2: " & oJornada.Concepto2 & _
                                            "; Cant2: " & oJornada.Cantidad2 & _
                                            "; Cpto3: " & oJornada.Concepto3 & _
                                            "; Cant3: " & oJornada.Cantidad3 & _
                                            "; ETop: " & oJornada.EntradaTope & _
                                            "; CmbDia: " & oJornada.CambioDia
                End If
                ' This parameter is added after the table choice, so it serves whichever INSERT
                ' was built. Each INSERT has one placeholder, in the jor_diasstr position, and a
                ' Nothing DiasStr is again sent as an empty string.
                oCADO.Parameters.AddWithValue("?", If(oJornada.DiasStr, String.Empty))
                Try
                    oCADO.Connection = oCNX

                    ' Same open-if-closed rule as the edit path. The connection is left open
                    ' afterward.
                    If oCNX.State = ConnectionState.Closed Then oCNX.Open()
                    oCADO.ExecuteNonQuery()
                    ' As with the edit path, the result of ExecuteNonQuery is not read. Reaching
                    ' this line only means no exception was raised.
                    MessageBox.Show("Se ha insertado con exito la jornada", "Alta de jornada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Same gate as the edit path: the audit is written only after the insert
                    ' completes and only when Cambio is True. An exception from fGrabarAuditoria
                    ' is also reported as a failed insert.
                    If oJornada.Cambio Then
                        fGrabarAuditoria(oAuditoria, oCNX, "pGrabarJornada")
                    End If
                Catch ex As Exception
                    ' Unlike the edit message, this one adds the full CommandText, so the user
                    ' sees the joined-in values of the INSERT that failed.
                    MessageBox.Show("La jornada no ha sido insertada. Error: " & ex.Message & ". cmd= " & oCADO.CommandText, "Alta de jornada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
            ' Reached after either a successful or a failed database call, since both Catch blocks
            ' fall through. It is never reached when validation fails.
            Close()
        End If
    End Sub

End Class
