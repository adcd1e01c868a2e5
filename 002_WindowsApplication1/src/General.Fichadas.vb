' Turns raw time-clock lines into cFichada records, and reads justification and notification rows
' through OleDb. fFormatearFichada chooses a parsing branch from a one-character format code. It
' cuts fields at fixed positions or splits on tab, comma or semicolon, and calls fValidarFecha
' before it trusts a fixed-position date. Parse failures come back as a record with id -1 and the
' reason in Fecha, not as an exception. fBuscarJustificacion and fBuscarNotificacion follow one
' pattern: look up by id when it is positive, otherwise by description, and copy the columns into
' a new object.
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32
Imports System.Net.Mail

Partial Module General

    ''' <summary>
    ''' Returns a cFichada whose id is 0 on success and -1 on failure; on failure Fecha carries the
    ''' error text instead of a date. On success Fecha is yyyymmdd and Hora comes from fHoraStrInt
    ''' on an hh:mm slice. A format code matching no branch skips every branch and returns id 0 with
    ''' only the defaults filled.
    ''' </summary>
    Public Function fFormatearFichada(ByVal sFichada As String, ByVal sFormato As String) As cFichada
        Dim cF As New cFichada
        ' Only the error paths change id, so any record that reaches salir with id 0 was parsed by
        ' its branch.
        cF.id = 0
        Try
            If sFormato = "C" Then '' AND SYSTIME
                ' Fixed layout, 1-based Mid positions: number 1-5, date 7-16, time 18-22,
                ' registrador 24-25, event 27-28. For "00123 15/03/2019 07:58 01 00" (28 chars)
                ' this gives Numero "00123", Fecha "20190315", HoraSTR "07:58", Registrador "01",
                ' Evento "00".
                If sFichada.Length < 28 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 7, 10)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                ' Overwrites the validated dd/mm/yyyy with year, month, day, so that Fecha
                ' compares correctly as plain text.
                cF.Fecha = Mid(sFichada, 13, 4) + Mid(sFichada, 10, 2) + Mid(sFichada, 7, 2)
                cF.FechaSTR = Mid(sFichada, 7, 2) + "/" + Mid(sFichada, 10, 2) + "/" + Mid(sFichada, 13, 4)
                cF.Numero = Mid(sFichada, 1, 5)
                cF.Hora = fHoraStrInt(Mid(sFichada, 18, 5))
                cF.HoraSTR = Mid(sFichada, 18, 5)
                cF.Registrador = Mid(sFichada, 24, 2)
                cF.Estado = "N"
                cF.Evento = Mid(sFichada, 27, 2)
            ElseIf sFormato = "I" Then '' AND infinite
                If sFichada.Length < 28 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 7, 10)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 13, 4) + Mid(sFichada, 10, 2) + Mid(sFichada, 7, 2)
                cF.FechaSTR = Mid(sFichada, 7, 2) + "/" + Mid(sFichada, 10, 2) + "/" + Mid(sFichada, 13, 4)
                cF.Numero = Mid(sFichada, 1, 5)
                cF.Hora = fHoraStrInt(Mid(sFichada, 18, 5))
                cF.HoraSTR = Mid(sFichada, 18, 5)
                cF.Registrador = Mid(sFichada, 24, 2)
                cF.Estado = "N"
                cF.Evento = Mid(sFichada, 27, 2)
            ElseIf sFormato = "X" Then '' normex
                ' The minimum is 25 because this layout reads no registrador or event from the
                ' line. FechaSTR and HoraSTR stay unset here, and Registrador is fixed to "01".
                If sFichada.Length < 25 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 7, 10)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 13, 4) + Mid(sFichada, 10, 2) + Mid(sFichada, 7, 2)
                cF.Numero = Mid(sFichada, 1, 5)
                cF.Hora = fHoraStrInt(Mid(sFichada, 18, 5))
                cF.Registrador = "01"
                cF.Estado = "N"
                cF.Evento = tEO
            ElseIf sFormato = "P" Then '' PFC
                ' Tab-separated: s(0) number, s(1) date-time as yyyy?mm?dd hh?mm, s(2)
                ' registrador, s(3) event. Only the digit positions are read, so any separator
                ' characters work, and this path does not call fValidarFecha.
                If sFichada.Length < 30 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                Try
                    Dim s() As String = Split(sFichada, vbTab)
                    cF.Numero = Trim(s(0))
                    ' For s(1) "2018-10-30 08:24:23", sFecha is "30/10/2018 08:24", so Fecha is
                    ' "20181030" and Hora is taken from "08:24".
                    Dim sFecha As String = Mid(s(1), 9, 2) & "/" & Mid(s(1), 6, 2) & "/" & Mid(s(1), 1, 4) & " " & Mid(s(1), 12, 2) & ":" & Mid(s(1), 15, 2)
                    cF.Fecha = Mid(sFecha, 7, 4) & Mid(sFecha, 4, 2) & Mid(sFecha, 1, 2)
                    cF.FechaSTR = Mid(s(1), 9, 2) & "/" & Mid(s(1), 6, 2) & "/" & Mid(s(1), 1, 4)
                    cF.Hora = fHoraStrInt(Mid(sFecha, 12, 5))
                    cF.HoraSTR = Mid(s(1), 12, 2) & ":" & Mid(s(1), 15, 2)
                    cF.Registrador = s(2)
                    cF.Evento = s(3)
                    cF.Estado = "N"
                Catch ex As Exception
                    cF.id = -1
                    cF.Fecha = ex.Message
                End Try
                '' 1	6924	0002967	30/10/2018 08:24:23	1	255	1	0
            ElseIf sFormato = "R" Then '' matchone
                If sFichada.Length < 30 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                Try
                    Dim s() As String = Split(sFichada, vbTab)
                    ' Rejects the line when the number field s(2) is not numeric, before any date
                    ' is read.
                    If IsNumeric(s(2)) = False Then
                        cF.id = -1
                        cF.Fecha = "Valor de datos incorrectos"
                        GoTo salir
                    End If
                    cF.Numero = Trim(s(2))
                    '' 00034	  2	  000000034	  6	09/02/2019 07:58:05	6

                    '' fecha sin / 
                    Dim sFecha As String = Mid(s(9), 9, 2) & "/" & Mid(s(9), 6, 2) & "/" & Mid(s(9), 1, 4) & " " & Mid(s(9), 12, 2) & ":" & Mid(s(9), 15, 2)
                    ' Same date handling as "P", but the date-time is in s(9), the registrador in
                    ' s(1), and the event is always "0".
                    cF.Fecha = Mid(sFecha, 7, 4) & Mid(sFecha, 4, 2) & Mid(sFecha, 1, 2)
                    cF.FechaSTR = Mid(s(9), 9, 2) & "/" & Mid(s(9), 6, 2) & "/" & Mid(s(9), 1, 4)
                    cF.Hora = fHoraStrInt(Mid(sFecha, 12, 5))
                    cF.HoraSTR = Mid(s(9), 12, 2) & ":" & Mid(s(9), 15, 2)
                    cF.Registrador = s(1)
                    cF.Evento = "0"
                    cF.Estado = "N"
                Catch ex As Exception
                    cF.id = -1
                    cF.Fecha = ex.Message
                End Try

            ElseIf sFormato = "F" Then '' condor
                If sFichada.Length < 30 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                Try
                    Dim s() As String = Split(sFichada, vbTab)
                    ' Same checks as "R": the number is s(2), the date-time is s(6) and the event
                    ' is s(4).
                    If IsNumeric(s(2)) = False Then
                        cF.id = -1
                        cF.Fecha = "Valor de datos incorrectos"
                        GoTo salir
                    End If
                    cF.Numero = Trim(s(2))
                    Dim sFecha As String = Mid(s(6), 9, 2) & "/" & Mid(s(6), 6, 2) & "/" & Mid(s(6), 1, 4) & " " & Mid(s(6), 12, 2) & ":" & Mid(s(6), 15, 2)
                    cF.Fecha = Mid(sFecha, 7, 4) & Mid(sFecha, 4, 2) & Mid(sFecha, 1, 2)
                    cF.FechaSTR = Mid(s(6), 9, 2) & "/" & Mid(s(6), 6, 2) & "/" & Mid(s(6), 1, 4)
                    cF.Hora = fHoraStrInt(Mid(sFecha, 12, 5))
                    cF.HoraSTR = Mid(s(6), 12, 2) & ":" & Mid(s(6), 15, 2)
                    cF.Registrador = s(1)
                    cF.Evento = s(4)
                    cF.Estado = "N"
                Catch ex As Exception
                    cF.id = -1
                    cF.Fecha = ex.Message
                End Try
                '' 00063,007,0000000063,01,042,18/12/2018 06:34:00 (06/12/2019 07:30:33)

            ElseIf sFormato = "8" Then '' power 8
                ' The number is 8 characters, so every later field sits 3 positions further right
                ' than in "C": date 10-19, time 21-25, registrador 27-28, event 30-31.
                If sFichada.Length < 31 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 10, 10)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 16, 4) + Mid(sFichada, 13, 2) + Mid(sFichada, 10, 2)
                cF.Numero = Mid(sFichada, 1, 8)
                cF.Hora = fHoraStrInt(Mid(sFichada, 21, 5))
                cF.Registrador = Mid(sFichada, 27, 2)
                cF.Estado = "N"
                cF.Evento = Mid(sFichada, 30, 2)
                '' 00001257,007,0000001257,02,002,04/07/2017 07:56:47 (15/07/2017 08:45:00) _09_ _00_ _00_ 1 _1  _ 0 _0  _01

            ElseIf sFormato = "A" Then '' anviz
                ' The number is 10 characters: date 12-21, time 23-27, registrador 29-30, event
                ' 32-33.
                If sFichada.Length < 33 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 12, 10)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 18, 4) + Mid(sFichada, 15, 2) + Mid(sFichada, 12, 2)
                cF.Numero = Mid(sFichada, 1, 10)
                cF.Hora = fHoraStrInt(Mid(sFichada, 23, 5))
                cF.Registrador = Mid(sFichada, 29, 2)
                cF.Estado = "N"
                cF.Evento = Mid(sFichada, 32, 2)
                '' 00000000 21660 004 00 01/10/2016 07:55:27 00 01 000 0 0

            ElseIf sFormato = "4" Then '' infinite 4
                If sFichada.Length < 28 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                ' The registrador comes first (1-2) and the date is 8 characters at 4-11. Fecha is
                ' tEO joined with the two-digit year at 10-11, then month and day. The time is at
                ' 13-17 and the number at 19-26.
                cF.Fecha = Mid(sFichada, 4, 8)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = tEO + Mid(sFichada, 10, 2) + Mid(sFichada, 7, 2) + Mid(sFichada, 4, 2)
                cF.Numero = Mid(sFichada, 19, 8)
                cF.Hora = fHoraStrInt(Mid(sFichada, 13, 5))
                cF.Registrador = Mid(sFichada, 1, 2)
                cF.Estado = "N"
                ' The event is chosen from the single flag character at 28: "E" gives tEO, and
                ' anything else, a space included, gives "21".
                If Mid(sFichada, 28, 1) = "E" Then
                    cF.Evento = tEO
                Else
                    cF.Evento = "21"
                End If
                '' 000021/04/2016 07:58:37 034 01E for le do 001 01A

            ElseIf sFormato = "N" Then '' AND SYSTIME 3 = N°90SE603L211120   21111909:131
                If sFichada.Length < 31 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 10, 10)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 16, 4) + Mid(sFichada, 13, 2) + Mid(sFichada, 10, 2)
                cF.Numero = Mid(sFichada, 1, 8)

                cF.Hora = fHoraStrInt(Mid(sFichada, 21, 5))
                ' Here the registrador is 3 characters at 30-32, and the flag that decides the
                ' event is at 27, before the registrador.
                cF.Registrador = Mid(sFichada, 30, 3)
                cF.Estado = "N"
                If Mid(sFichada, 27, 1) = "E" Then
                    cF.Evento = tEO
                Else
                    cF.Evento = "21"
                End If

                '' 00000914,007,0000000914,02,005,25/05/2015 07:21:38, 05/07/2016 08:00:02, 00, 01 
            ElseIf sFormato = "Z" Then '' Set 310
                If sFichada.Length < 36 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 6, 10)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 12, 4) + Mid(sFichada, 9, 2) + Mid(sFichada, 6, 2)
                ' The number and registrador are right- or left-padded in this layout, so both are
                ' trimmed.
                cF.Numero = Trim(Mid(sFichada, 1, 4))
                cF.Hora = fHoraStrInt(Mid(sFichada, 17, 5))
                cF.Registrador = Trim(Mid(sFichada, 26, 11))
                cF.Estado = "N"
                cF.Evento = tEO
                ''-  1 06/01/2017 23:15:30    E1  P1   

            ElseIf sFormato = "M" Then '' mar 3000
                ' This branch has no length check. A line with fewer than five tab fields raises
                ' an index error that only the outer Catch handles, which also shows a MessageBox.
                Dim s() As String = Split(sFichada, vbTab)
                If IsNumeric(s(0)) = False Then
                    cF.id = -1
                    cF.Fecha = "IdFichada incorrecta"
                    GoTo salir
                End If
                cF.Numero = Trim(s(0))
                ' The time offset depends on the untrimmed length of s(3). Under 21 characters, as
                ' in "2019-05-13 14:35:46" (19 characters), the time is read at 12; otherwise it
                ' is read at 16 of the trimmed text. FechaSTR is not set on this path.
                If s(3).Length < 21 Then
                    cF.Fecha = Mid(Trim(s(3)), 1, 4) & Mid(Trim(s(3)), 6, 2) & Mid(Trim(s(3)), 9, 2)
                    cF.Hora = fHoraStrInt(Mid(Trim(s(3)), 12, 5))
                    cF.HoraSTR = Mid(Trim(s(3)), 12, 5)
                Else
                    cF.Fecha = Mid(Trim(s(3)), 1, 4) & Mid(Trim(s(3)), 6, 2) & Mid(Trim(s(3)), 9, 2)
                    cF.Hora = fHoraStrInt(Mid(Trim(s(3)), 16, 5))
                    cF.HoraSTR = Mid(Trim(s(3)), 16, 5)
                End If
                cF.Registrador = Trim(s(4))
                cF.Estado = "N"
                cF.Evento = tEO
                ''- 0001         1 	13/05/2019 14:35:46  	121429             	1
            ElseIf sFormato = "O" Then '' fic por orden
                ' Like "4", the 8-character date at 7-14 is validated, then the two-digit year is
                ' prefixed with tEO. Number 1-5, time 16-20, registrador 22-23, event 25-26.
                If sFichada.Length < 26 Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(sFichada, 7, 8)
                If fValidarFecha(cF.Fecha) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = tEO + Mid(sFichada, 13, 2) + Mid(sFichada, 10, 2) + Mid(sFichada, 7, 2)
                cF.Numero = Mid(sFichada, 1, 5)
                cF.Hora = fHoraStrInt(Mid(sFichada, 16, 5))
                cF.Registrador = Mid(sFichada, 22, 2)
                cF.Estado = "N"
                cF.Evento = Mid(sFichada, 25, 2)
                '' 000019/04/2016 05:40:08 000 02    A1
                '' 00001	04/08/2015 11:58	000	000	0	000	000	000	000	000	0	0


            ElseIf sFormato = "H" Or sFormato = "L" Or sFormato = "3" Then '' RH-PRO, NUCLEUS, CAS
                ' The layouts that fFormatearFichadaSalida writes: RH-PRO aaaa/mm/dd,hh:mm,tttttt,rrrr;
                ' NUCLEUS ttttt;dd/mm/aaaa;hh:mm;rrrrr;00; CAS t;ddmmaaaa;hh:mm;E;rrr;checksum, where
                ' S is an exit. The other two have no event, so it is tEO.
                Dim s() As String = Split(sFichada, If(sFormato = "H", ",", ";"))
                ' RH-PRO and NUCLEUS need four fields, and CAS needs five because its registrador
                ' is s(4).
                If s.Length < If(sFormato = "3", 5, 4) Then
                    cF.id = -1
                    cF.Fecha = "Longitud de registro incorrecta"
                    GoTo salir
                End If
                cF.Evento = tEO
                If sFormato = "H" Then
                    ' Turns aaaa/mm/dd into dd/mm/aaaa, so that all three layouts reach the shared
                    ' validation below in one form.
                    cF.FechaSTR = Mid(s(0), 9, 2) & "/" & Mid(s(0), 6, 2) & "/" & Mid(s(0), 1, 4)
                    cF.Numero = Trim(s(2))
                    cF.HoraSTR = Trim(s(1))
                    cF.Registrador = Trim(s(3))
                ElseIf sFormato = "L" Then
                    cF.FechaSTR = Trim(s(1))
                    cF.Numero = Trim(s(0))
                    cF.HoraSTR = Trim(s(2))
                    cF.Registrador = Trim(s(3))
                Else
                    cF.FechaSTR = Mid(s(1), 1, 2) & "/" & Mid(s(1), 3, 2) & "/" & Mid(s(1), 5, 4)
                    cF.Numero = Trim(s(0))
                    cF.HoraSTR = Trim(s(2))
                    cF.Registrador = Trim(s(4))
                    If Trim(s(3)) = "S" Then cF.Evento = "21"
                End If
                ' Validation runs after the branch because each layout fills FechaSTR differently.
                ' The dd/mm/aaaa form is then cut into yyyymmdd.
                If fValidarFecha(cF.FechaSTR) = False Then
                    cF.id = -1
                    cF.Fecha = "Fecha incorrecta"
                    GoTo salir
                End If
                cF.Fecha = Mid(cF.FechaSTR, 7, 4) & Mid(cF.FechaSTR, 4, 2) & Mid(cF.FechaSTR, 1, 2)
                ' Hora comes from the trimmed hh:mm field, so stray spaces around the separator do
                ' not reach fHoraStrInt.
                cF.Hora = fHoraStrInt(cF.HoraSTR)
                cF.Estado = "N"
            End If
' Every early exit lands here; records with id -1 carry their reason in Fecha.
salir:
            Return cF
        Catch ex As Exception
            cF.id = -1
            cF.Fecha = ex.Message
            MessageBox.Show("Error al dar formato a la registracion. Error: " & ex.Message, "Rutina fFormatearFichada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return cF
        End Try
    End Function


    ''' <summary>
    ''' CDate reads the string with the current culture's date settings, so whether dd/mm/yyyy
    ''' passes depends on the machine. On failure the user sees the exception message and HResult,
    ''' and callers only get False.
    ''' </summary>
    Public Function fValidarFecha(sFecha As String) As Boolean
        Try
            Dim dFecha As Date = CDate(sFecha)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & " " & ex.HResult)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A positive iID searches by id; zero or less searches by exact description. Whatever the
    ''' lookup finds, the caller gets a cJustificacion, and it is left at its defaults when no row
    ''' matches or an error occurs before the first read.
    ''' </summary>
    Public Function fBuscarJustificacion(iID As Long, sDescripcion As String, CNX As OleDbConnection) As cJustificacion
        Dim j As New cJustificacion
        Dim Cmd1 As New OleDbCommand()
        Dim DR As OleDbDataReader = Nothing
        Try
            Cmd1.Connection = CNX
            ' Opens a closed connection but never closes it, so the caller keeps ownership of the
            ' connection's lifetime.
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If iID > 0 Then
                Cmd1.CommandText = "select * from justificaciones where idjustificacion = " & iID
            Else
                ' OleDb binds "?" placeholders by position and ignores the parameter name. A
                ' Nothing description is sent as "", which matches only an empty description.
                Cmd1.CommandText = "select * from justificaciones where jus_descripcion = ?"
                Cmd1.Parameters.AddWithValue("@descripcion", If(sDescripcion, ""))
            End If

            DR = Cmd1.ExecuteReader

            ' Every returned row overwrites the fields, so when several rows share a description
            ' the last one read wins.
            While DR.Read
                j.IDJustificacion = DR.Item("idjustificacion")
                j.Codigo = DR.Item("jus_codigo")
                j.Descripcion = DR.Item("jus_descripcion")
                j.ExpoHoras = DR.Item("jus_exportacion_horas")
                j.ExpoVeces = DR.Item("jus_exportacion_veces")
                j.PagaHoras = DR.Item("jus_pagaHoras")
                j.Premio = DR.Item("jus_premio")
            End While
            DR.Close()
        Catch ex As Exception
            ' On error the reader is closed and the possibly half-filled object is still returned
            ' after the message.
            If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
            MessageBox.Show("Error: " & ex.Message, "Error en la funcion fBuscarJustificacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return j

    End Function

    ''' <summary>
    ''' Works the same way as fBuscarJustificacion, against accesosnotificaciones, looking up by
    ''' idnotificacion or not_descripcion.
    ''' </summary>
    Public Function fBuscarNotificacion(iID As Long, sDescripcion As String, CNX As OleDbConnection) As cNotificacion
        Dim n As New cNotificacion
        Dim Cmd1 As New OleDbCommand()
        Dim DR As OleDbDataReader = Nothing
        Try
            Cmd1.Connection = CNX
            If CNX.State = ConnectionState.Closed Then CNX.Open()
            If iID > 0 Then
                Cmd1.CommandText = "select * from accesosnotificaciones where idnotificacion = " & iID
            Else
                Cmd1.CommandText = "select * from accesosnotificaciones where not_descripcion = ?"
                Cmd1.Parameters.AddWithValue("@descripcion", If(sDescripcion, ""))
            End If

            DR = Cmd1.ExecuteReader

            ' As in fBuscarJustificacion, with duplicate descriptions the last row read sets every
            ' field.
            While DR.Read
                n.idNotificacion = DR.Item("idNotificacion")
                n.Codigo = DR.Item("not_codigo")
                n.Descripcion = DR.Item("not_descripcion")
                n.Activa = DR.Item("not_activa")
                n.AvisoMail = DR.Item("not_mail")
                n.AvisoPantalla = DR.Item("not_pantalla")
                n.Dtno = DR.Item("not_dtno")
                n.Evento = DR.Item("not_evento")
                n.Persona = DR.Item("not_persona")
                n.Registrador = DR.Item("not_registrador")
                n.Rtte = DR.Item("not_rtte")
            End While
            DR.Close()
        Catch ex As Exception
            ' Closing the reader only when it exists and is open keeps the Catch from failing when
            ' ExecuteReader itself threw.
            If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
            MessageBox.Show("Error: " & ex.Message, "Error en la funcion fBuscarNotificacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return n

    End Function


End Module
