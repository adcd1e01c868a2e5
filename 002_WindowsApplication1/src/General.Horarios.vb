' Loads attendance and scheduling data through an OleDb connection, opening it first if it is
' closed and leaving it open afterwards. Two routines refill a ListView from a reader and shade
' odd rows light gray using fEsImpar. Two functions build a cHorario or cEnvioReporte from the
' record with a given id; when no row matches, the object comes back with idHorario or idEnvio
' still -1. The schedule loader reads the horarios row first, then reads its jornadas from one of
' three tables chosen by the schedule type. Caught exceptions are shown in a message box rather
' than raised, and each Finally closes any reader left open.
Partial Module General

	''' <summary>
	''' Rebuilds oLista with ID and Descripcion columns and lists every registrador flagged for
	''' attendance control. A row is checked when rel_persona_registradores links it to iIdPersona.
	''' Each checked description is appended to formPersonas.Label1 followed by ";", so a person
	''' linked to devices A and B shows "A;B;".
	''' </summary>
	Public Sub pCargarRegistradoresAsistencia(ByVal iIdPersona As Long, ByVal oLista As ListView)
		Dim registrador As OleDb.OleDbDataReader = Nothing
		Dim cmd As New OleDb.OleDbCommand
		oLista.Items.Clear()
		oLista.Columns.Clear()
		oLista.Columns.Add("ID", 40, HorizontalAlignment.Left)
		oLista.Columns.Add("Descripcion", 200, HorizontalAlignment.Left)
		oLista.View = View.Details
		cmd.Connection = oCNX

		Try
			If oCNX.State = ConnectionState.Closed Then
				oCNX.Open()
			End If
			' The flag literal depends on the database type: bdSQL compares against the quoted
			' 'true', and the other type uses the unquoted true keyword.
			If oSistemaCFG.tipoBD = bdSQL Then
				cmd.CommandText = "SELECT * FROM registradores WHERE rel_controlAsistencia = 'true' " &
					" ORDER BY rel_descripcion"
			Else
				cmd.CommandText = "SELECT * FROM registradores WHERE rel_controlAsistencia = true " &
					" ORDER BY rel_descripcion"
			End If

			registrador = cmd.ExecuteReader
			Dim i As Integer = 0
			' Label1 is emptied before the loop so it ends up holding only this person's linked
			' devices.
			formPersonas.Label1.Text = ""
			While registrador.Read
				Dim lvItem As New ListViewItem
				lvItem.Text = registrador.Item("idreloj")
				lvItem.SubItems.Add(registrador.Item("rel_descripcion"))
				' A second lookup runs for each registrador row. A result above zero is taken to
				' mean the person is linked to that device.
				If fBuscarID("SELECT idreloj AS ID FROM rel_persona_registradores WHERE idpersona = " &
				 CStr(iIdPersona) & " AND idreloj = " & registrador.Item("idreloj"),
					oCNX) > 0 Then
					lvItem.Checked = True
					formPersonas.Label1.Text += registrador.Item("rel_descripcion") & ";"
				End If
				' i counts rows from 0, so the 2nd, 4th and later even-positioned rows are shaded.
				' The subitem is colored as well as the item so the whole row looks uniform.
				If fEsImpar(i) Then
					lvItem.BackColor = Color.LightGray
					lvItem.SubItems(1).BackColor = Color.LightGray

				End If
				oLista.Items.Add(lvItem)
				i += 1
			End While
			registrador.Close()
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Error en rutina pCargarRegistradoresAsistencia",
			  MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			If registrador IsNot Nothing AndAlso Not registrador.IsClosed Then registrador.Close()
		End Try

	End Sub
	''' <summary>
	''' Runs the caller's sComando, whose result must have the columns Idhorario, hor_codigo,
	''' hor_descripcion, hor_tipo and hor_calculo. Null values become empty cells. hor_tipo and
	''' hor_calculo are turned into display text by fTipoMsgHorario and fTipoMsgCalculo. Only
	''' OleDbException is caught here, so other exceptions reach the caller.
	''' </summary>
	Public Sub pCargarHorarios(ByVal sComando As String, ByRef lvHorarios As ListView)
		Dim lista As OleDb.OleDbDataReader = Nothing
		Try

			If oCNX.State = ConnectionState.Closed Then
				oCNX.Open()
			End If
			lvHorarios.Columns.Clear()
			' ListView.Clear removes the items as well as the columns, so the list starts empty
			' before the five columns are added again.
			lvHorarios.Clear()
			lvHorarios.Columns.Add("ID", 40, HorizontalAlignment.Left)
			lvHorarios.Columns.Add("Codigo", 50, HorizontalAlignment.Left)
			lvHorarios.Columns.Add("Descripcion", 90, HorizontalAlignment.Left)
			lvHorarios.Columns.Add("Tipo", 110, HorizontalAlignment.Left)
			lvHorarios.Columns.Add("Calculo", 70, HorizontalAlignment.Center)
			lvHorarios.View = View.Details
			Dim cmd As New OleDb.OleDbCommand(sComando, oCNX)
			lista = cmd.ExecuteReader
			Dim i As Integer = 0
			While lista.Read
				Dim lvItem As New ListViewItem
				lvItem.Text = lista.Item("Idhorario")
				If Not IsDBNull(lista.Item("hor_codigo")) Then
					lvItem.SubItems.Add(lista.Item("hor_codigo"))
				Else
					lvItem.SubItems.Add("")

				End If
				If Not IsDBNull(lista.Item("hor_descripcion")) Then
					lvItem.SubItems.Add(lista.Item("hor_descripcion"))
				Else
					lvItem.SubItems.Add("")

				End If
				If Not IsDBNull(lista.Item("hor_tipo")) Then
					lvItem.SubItems.Add(fTipoMsgHorario(CInt(lista.Item("hor_tipo"))))
				Else
					lvItem.SubItems.Add("")
				End If
				If Not IsDBNull(lista.Item("hor_calculo")) Then
					lvItem.SubItems.Add(fTipoMsgCalculo(CStr(lista.Item("hor_calculo"))))
				Else
					lvItem.SubItems.Add("")
				End If
				' Each of the four subitems is shaded so that all five columns of an odd row share
				' the gray background.
				If fEsImpar(i) Then
					lvItem.BackColor = Color.LightGray

					lvItem.SubItems(1).BackColor = Color.LightGray
					lvItem.SubItems(2).BackColor = Color.LightGray
					lvItem.SubItems(3).BackColor = Color.LightGray
					lvItem.SubItems(4).BackColor = Color.LightGray
				End If
				lvHorarios.Items.Add(lvItem)
				i += 1
			End While
			lista.Close()
		Catch ex As OleDb.OleDbException
			MessageBox.Show("error " & ex.Message)
		Finally
			If lista IsNot Nothing AndAlso Not lista.IsClosed Then lista.Close()
		End Try
	End Sub

	''' <summary>
	''' Uses the connection passed in, not the module's oCNX. Operacion is copied from the shared
	''' oHorario. If several rows had the same id, the values from the last row read would remain.
	''' </summary>
	Public Function fBuscarDatosHorario(ByVal id As Long, ByVal oCNX As OleDb.OleDbConnection) As cHorario
		Dim cmd As New OleDb.OleDbCommand
		Dim cmd1 As OleDb.OleDbDataReader = Nothing
		Dim oTemp As New cHorario
		oTemp.idHorario = -1

		Try
			cmd.Connection = oCNX
			If oCNX.State = ConnectionState.Closed Then
				oCNX.Open()
			End If
			cmd.CommandText = "Select * from horarios where idhorario = " & CStr(id)
			cmd1 = cmd.ExecuteReader
			While cmd1.Read
				oTemp.idHorario = id
				oTemp.Codigo = cmd1.Item("hor_codigo")
				oTemp.PausaDdescontar = cmd1.Item("hor_pausa_descontar")
				oTemp.PausaPagaExtras = cmd1.Item("hor_pausa_paga_extra")
				oTemp.Tipo = cmd1.Item("hor_tipo")
				oTemp.Calculo = cmd1.Item("hor_calculo")
				oTemp.TolE1 = cmd1.Item("hor_tole1")
				oTemp.TolE2 = cmd1.Item("hor_tole2")
				oTemp.TolS1 = cmd1.Item("hor_tols1")
				oTemp.TolS2 = cmd1.Item("hor_tols2")
				oTemp.HorasFijas = cmd1.Item("hor_horasfijas")
				If Not IsDBNull(cmd1.Item("hor_descripcion")) Then
					oTemp.Descripcion = CStr(cmd1.Item("hor_descripcion"))
				Else
					oTemp.Descripcion = ""
				End If
			End While
			cmd1.Close()
			oTemp.Operacion = oHorario.Operacion
			' Jornadas are loaded only when a horarios row was found, which leaves idHorario above
			' 0. Types 1 and 4 read jornadas_partidas, 2 and 5 read jornadas_corridas, and 3 and 6
			' read jornadas_flexibles. For example, Tipo "4" reads jornadas_partidas ordered by
			' idjornada and fills DiaNum with two entry/exit pairs.
			If oTemp.idHorario > 0 Then
				If oTemp.Tipo = "1" Or oTemp.Tipo = "4" Then
					cmd.CommandText = "Select * from jornadas_partidas where jor_idhorario = " & CStr(id) &
				" order by idjornada"
				ElseIf oTemp.Tipo = "2" Or oTemp.Tipo = "5" Then
					cmd.CommandText = "Select * from jornadas_corridas where jor_idhorario = " &
				CStr(id) & " order by idjornada"
				ElseIf oTemp.Tipo = "3" Or oTemp.Tipo = "6" Then
					cmd.CommandText = "Select * from jornadas_flexibles where jor_idhorario = " &
				CStr(id) & " order by idjornada"
				End If

				cmd1 = cmd.ExecuteReader
				oTemp.Jornadas = New List(Of cJornada)
				While cmd1.Read
					Dim temp As New cJornada
					' Inicializar runs before any column is copied. Any field a branch skips, such
					' as ExE or ExS when the column is null, keeps the value Inicializar gave it.
					temp.Inicializar()
					temp.ID = cmd1.Item("idJornada")
					temp.IDHorario = cmd1.Item("jor_idhorario")
					' Types 1 to 3 store days as the DiasStr text, while types 4 to 6 use the
					' DiaNum value. Only type 1 sets a null E1, E2, S1 or S2 explicitly to -1. The
					' other types leave those fields as initialized.
					If oTemp.Tipo = "1" Then
						temp.DiasStr = cmd1.Item("jor_diasstr")


						If Not IsDBNull(cmd1.Item("jor_e1")) Then
							temp.E1 = CInt(cmd1.Item("jor_e1"))
						Else
							temp.E1 = -1

						End If

						If Not IsDBNull(cmd1.Item("jor_e2")) Then
							temp.E2 = cmd1.Item("jor_e2")
						Else
							temp.E2 = -1
						End If
						If Not IsDBNull(cmd1.Item("jor_s1")) Then
							temp.S1 = CInt(cmd1.Item("jor_s1"))
						Else
							temp.S1 = -1
						End If
						If Not IsDBNull(cmd1.Item("jor_s2")) Then
							temp.S2 = CInt(cmd1.Item("jor_s2"))
						Else
							temp.S2 = -1
						End If
						If Not IsDBNull(cmd1.Item("jor_exe")) Then
							temp.ExE = CInt(cmd1.Item("jor_exe"))
						End If
						If Not IsDBNull(cmd1.Item("jor_exs")) Then
							temp.ExS = CInt(cmd1.Item("jor_exs"))
						End If
						temp.Ext1 = cmd1.Item("jor_ext1")
						temp.Ext2 = cmd1.Item("jor_ext2")
						temp.Ext3 = cmd1.Item("jor_ext3")

					ElseIf oTemp.Tipo = "2" Then
						temp.DiasStr = cmd1.Item("jor_diasstr")
						If Not IsDBNull(cmd1.Item("jor_e1")) Then
							temp.E1 = CInt(cmd1.Item("jor_e1"))
						End If
						If Not IsDBNull(cmd1.Item("jor_s1")) Then
							temp.S1 = CInt(cmd1.Item("jor_s1"))
						End If
						If Not IsDBNull(cmd1.Item("jor_exe")) Then
							temp.ExE = CInt(cmd1.Item("jor_exe"))
						End If
						If Not IsDBNull(cmd1.Item("jor_exs")) Then
							temp.ExS = CInt(cmd1.Item("jor_exs"))
						End If

						temp.Ext1 = cmd1.Item("jor_ext1")
						temp.Ext2 = cmd1.Item("jor_ext2")
						temp.Ext3 = cmd1.Item("jor_ext3")
						' The corridas types carry one entry/exit pair plus a pause, given by the
						' pause entry, the pause exit and the pause time.
						temp.PausaE = cmd1.Item("jor_pausa_e")
						temp.PausaS = cmd1.Item("jor_pausa_s")
						temp.PausaTiempo = cmd1.Item("jor_pausa_tiempo")

					ElseIf oTemp.Tipo = "3" Then
						temp.DiasStr = cmd1.Item("jor_diasstr")
						' The flexible types store three concept/quantity pairs plus the entry
						' limits instead of fixed entry and exit times.
						temp.Concepto1 = cmd1.Item("jor_concepto1")
						temp.Concepto2 = cmd1.Item("jor_concepto2")
						temp.Concepto3 = cmd1.Item("jor_concepto3")
						temp.Cantidad1 = cmd1.Item("jor_cantidad1")
						temp.Cantidad2 = cmd1.Item("jor_cantidad2")
						temp.Cantidad3 = cmd1.Item("jor_cantidad3")
						temp.EntradaTope = cmd1.Item("jor_entrada_tope")
						temp.EntradaMinima = cmd1.Item("jor_entradaminima")
						' A null day-change value is stored as 0.
						If Not IsDBNull(cmd1.Item("jor_cambio_dia")) Then
							temp.CambioDia = CInt(cmd1.Item("jor_cambio_dia"))
						Else
							temp.CambioDia = 0
						End If
					ElseIf oTemp.Tipo = "4" Then
						temp.DiaNum = cmd1.Item("jor_diasnum")
						If Not IsDBNull(cmd1.Item("jor_e1")) Then
							temp.E1 = CInt(cmd1.Item("jor_e1"))
						End If
						If Not IsDBNull(cmd1.Item("jor_e2")) Then
							temp.E2 = CInt(cmd1.Item("jor_e2"))
						End If
						If Not IsDBNull(cmd1.Item("jor_s1")) Then
							temp.S1 = CInt(cmd1.Item("jor_s1"))
						End If
						If Not IsDBNull(cmd1.Item("jor_s2")) Then
							temp.S2 = CInt(cmd1.Item("jor_s2"))
						End If
						If Not IsDBNull(cmd1.Item("jor_exe")) Then
							temp.ExE = CInt(cmd1.Item("jor_exe"))
						End If
						If Not IsDBNull(cmd1.Item("jor_exs")) Then
							temp.ExS = CInt(cmd1.Item("jor_exs"))
						End If

						temp.Ext1 = cmd1.Item("jor_ext1")
						temp.Ext2 = cmd1.Item("jor_ext2")
						temp.Ext3 = cmd1.Item("jor_ext3")
					ElseIf oTemp.Tipo = "5" Then
						temp.DiaNum = cmd1.Item("jor_diasnum")
						If Not IsDBNull(cmd1.Item("jor_e1")) Then
							temp.E1 = CInt(cmd1.Item("jor_e1"))
						End If
						If Not IsDBNull(cmd1.Item("jor_s1")) Then
							temp.S1 = CInt(cmd1.Item("jor_s1"))
						End If
						If Not IsDBNull(cmd1.Item("jor_exe")) Then
							temp.ExE = CInt(cmd1.Item("jor_exe"))
						End If
						If Not IsDBNull(cmd1.Item("jor_exs")) Then
							temp.ExS = CInt(cmd1.Item("jor_exs"))
						End If

						temp.Ext1 = cmd1.Item("jor_ext1")
						temp.Ext2 = cmd1.Item("jor_ext2")
						temp.Ext3 = cmd1.Item("jor_ext3")
						temp.PausaE = cmd1.Item("jor_pausa_e")
						temp.PausaS = cmd1.Item("jor_pausa_s")
						temp.PausaTiempo = cmd1.Item("jor_pausa_tiempo")

					ElseIf oTemp.Tipo = "6" Then
						temp.DiaNum = cmd1.Item("jor_diasnum")
						temp.Concepto1 = cmd1.Item("jor_concepto1")
						temp.Concepto2 = cmd1.Item("jor_concepto2")
						temp.Concepto3 = cmd1.Item("jor_concepto3")
						temp.Cantidad1 = cmd1.Item("jor_cantidad1")
						temp.Cantidad2 = cmd1.Item("jor_cantidad2")
						temp.Cantidad3 = cmd1.Item("jor_cantidad3")
						temp.EntradaTope = cmd1.Item("jor_entrada_tope")
						temp.EntradaMinima = cmd1.Item("jor_entradaminima")
						If Not IsDBNull(cmd1.Item("jor_cambio_dia")) Then
							temp.CambioDia = CInt(cmd1.Item("jor_cambio_dia"))
						Else
							temp.CambioDia = 0
						End If
					End If
					oTemp.Jornadas.Add(temp)
				End While
				cmd1.Close()
			End If

		Catch ex As Exception
			' After an error the function still returns oTemp as filled so far, so callers can
			' receive a partly loaded schedule.
			MessageBox.Show("buscar datos horario  " & ex.Message)
		Finally
			If cmd1 IsNot Nothing AndAlso Not cmd1.IsClosed Then cmd1.Close()
		End Try
		Return oTemp
	End Function

	''' <summary>
	''' When id is -1, no query runs and the object is returned with idEnvio -1 and operacion not
	''' set. Otherwise the reportesEnvios row fills the object, cambio is reset to False after
	''' loading, and operacion is copied from the shared oEnvioReporte.
	''' </summary>
	Public Function fBuscarEnvios(ByVal id As Long, ByVal oCNX As OleDb.OleDbConnection) As cEnvioReporte
		Dim cmd As New OleDb.OleDbCommand
		Dim cmd1 As OleDb.OleDbDataReader = Nothing
		Dim oTemp As New cEnvioReporte
		oTemp.idEnvio = -1
		If id <> -1 Then
			Try
				cmd.Connection = oCNX
				If oCNX.State = ConnectionState.Closed Then
					oCNX.Open()
				End If
				cmd.CommandText = "Select * from reportesEnvios where idenvio = " & CStr(id)
				cmd1 = cmd.ExecuteReader
				While cmd1.Read
					oTemp.idEnvio = id
					oTemp.Descripcion = cmd1.Item("descripcion")
					oTemp.diaEnvio1 = CInt(cmd1.Item("diaEnvio"))
					oTemp.lunes = cmd1.Item("lunes")
					oTemp.martes = cmd1.Item("martes")
					oTemp.miercoles = cmd1.Item("miercoles")
					oTemp.jueves = cmd1.Item("jueves")
					oTemp.viernes = cmd1.Item("viernes")
					oTemp.sabado = cmd1.Item("sabado")
					oTemp.domingo = cmd1.Item("domingo")
					oTemp.diasDesde = CInt(cmd1.Item("diasDesde"))
					oTemp.diasHasta = CInt(cmd1.Item("diasHasta"))
					oTemp.email = CStr(cmd1.Item("mail"))
					oTemp.horaEnvio = CInt(cmd1.Item("horaEnvio"))
					oTemp.mesAnterior = CBool(cmd1.Item("mesAnterior"))
					oTemp.plantilla = CLng(cmd1.Item("idPlantilla"))
					' A null ultimoEnvio leaves the field at whatever value cEnvioReporte gives it
					' by default.
					If Not IsDBNull(cmd1.Item("ultimoEnvio")) Then
						oTemp.ultimoEnvio = CStr(cmd1.Item("ultimoEnvio"))
					End If
					oTemp.cambio = False
				End While
				cmd1.Close()
				oTemp.operacion = oEnvioReporte.operacion
			Catch ex As Exception
				MessageBox.Show("buscar datos de envio reporte  " & ex.Message)
			Finally
				If cmd1 IsNot Nothing AndAlso Not cmd1.IsClosed Then cmd1.Close()
			End Try
		End If
		'devolver oObjeto con los datos
		Return oTemp
	End Function
End Module
