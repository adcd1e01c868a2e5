' Shared helper routines for a time-attendance program. They convert minute counts to and from
' "HH:MM" strings, where "+" or "-" in place of the colon marks a next-day or previous-day time
' and -9999 stands for a missing time. They also turn "yyyyMMdd" strings into dates, weekday names
' and day masks. Most of the rest are paired lookups that turn stored codes into screen labels and
' back, so each pair must keep matching text. fFormatearFichadaSalida builds export lines from
' punch records with fHoraIntStr and fChksmCAS, querying through the global oCNX connection, while
' the remaining routines handle I/O: FTP upload, log appends, an OleDb lookup, a WMI BIOS query
' and a web request for the public IP.
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports System.Net
Imports System.Management
Imports WindowsApplication1.General
Module Funciones
    ''' <summary>
    ''' Hashes the text's UTF-16 little-endian bytes from UnicodeEncoding, not UTF-8, so the result
    ''' matches only another MD5 taken over the same encoding. The 16-byte digest comes back as a
    ''' 24-character Base64 string.
    ''' </summary>
    Public Function GenerarHashMD5(ByVal SourceText As String) As String
        Dim Ue As New System.Text.UnicodeEncoding()
        Dim ByteSourceText() As Byte = Ue.GetBytes(SourceText)
        Dim Md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim ByteHash() As Byte = Md5.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function

    ''' <summary>
    ''' Turns a "yyyyMMdd" string into "dd/MM/yyyy" by slicing fixed positions. An empty input
    ''' returns "", and nothing checks that the digits form a real date.
    ''' </summary>
    Public Function fFechaIntStr(ByVal sFecha As String) As String
        fFechaIntStr = ""
        If sFecha.Length > 0 Then
            fFechaIntStr = (Mid(sFecha, 7, 2)) & "/" & (Mid(sFecha, 5, 2)) & "/" & (Mid(sFecha, 1, 4))
        End If
    End Function


    ''' <summary>
    ''' Renders a minute count as "HH?MM", where the separator tells which day the time falls on:
    ''' ":" for the same day, "-" for the previous day and "+" for the next. fHoraStrInt reads this
    ''' format back, and fMascaraHora and fFormatearFichadaSalida rely on it.
    ''' </summary>
    Public Function fHoraIntStr(ByVal iMinutos As Integer) As String
        Dim sHora As String
        Dim sSigno As String
        Dim iAuxHora As Integer

        fHoraIntStr = ""
        Try
            ' -9999 is the "no time" sentinel used across this module, and it becomes the empty
            ' mask "__:__".
            If iMinutos = -9999 Then
                fHoraIntStr = "__:__"
                Exit Function
            End If
            ' Negative minutes belong to the previous day, so -60 becomes 1380 and prints as
            ' "23-00".
            If (iMinutos < 0) Then
                'Cuando este salteo alguna fichada del dia anterior, debera considerar las 24 hs.
                iAuxHora = 24 * 60
                iMinutos = iMinutos + iAuxHora
                sSigno = "-"
            ElseIf iMinutos >= 24 * 60 Then
                sSigno = "+"
                iMinutos = iMinutos - (24 * 60)
            Else
                sSigno = ":"
            End If
            ' Integer division and Mod split the minutes, so 510 gives "08:30".
            fHoraIntStr = Format((iMinutos \ 60), "00") & sSigno & Format((iMinutos Mod 60), "00")
            Exit Function
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Rutina fHoraIntStr", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Formats a minute total in one of two styles chosen by the flags. With both flags false it
    ''' returns "".
    ''' </summary>
    Public Function fHoraIntStrAvz(ByVal iMinutos As Integer, ByVal fDecimal As Boolean, ByVal fHoraMinuto As Boolean) As String

        Dim sAuxHora, sHora, sDecimales As String
        Dim iHoras As Double, iPos As Integer
        fHoraIntStrAvz = ""
        ' The double iMinutos/60 is turned into text using the current culture, so its separator
        ' may be "." or ",". Both are searched, and the one found is kept in the result.
        If fDecimal = True Then
            If iMinutos = 0 Then
                fHoraIntStrAvz = "0.00"
            Else
                ' For example, 90 minutes gives 1.5, which becomes "1" plus ".5" padded to ".50",
                ' so "1.50". 100 minutes gives 1.666…, which is cut, not rounded, to "1.66".
                iHoras = iMinutos / 60
                iPos = InStr(iHoras, ".")
                If iPos > 0 Then
                    sAuxHora = Mid(iHoras, 1, iPos - 1)
                    sDecimales = Mid(iHoras, iPos, Len(iHoras))
                    ' sDecimales includes the separator, so three characters mean exactly two
                    ' decimal digits.
                    If sDecimales.Length > 3 Then sDecimales = Mid(sDecimales, 1, 3)
                    If sDecimales.Length < 3 Then sDecimales = sDecimales & "0"
                    fHoraIntStrAvz = sAuxHora & sDecimales
                Else
                    iPos = InStr(iHoras, ",")
                    If iPos > 0 Then
                        sAuxHora = Mid(iHoras, 1, iPos - 1)
                        sDecimales = Mid(iHoras, iPos, Len(iHoras))
                        If sDecimales.Length > 3 Then sDecimales = Mid(sDecimales, 1, 3)
                        If sDecimales.Length < 3 Then sDecimales = sDecimales & "0"
                        fHoraIntStrAvz = sAuxHora & sDecimales
                    End If
                End If
                ' A whole number such as 120/60 = 2 has no separator in its text, falls through
                ' both searches and ends here as "2.00".
                If (fHoraIntStrAvz.Length <= 0) Then fHoraIntStrAvz = iHoras & ".00"
            End If

        End If
        ' When fHoraMinuto is set it overrides any decimal result and prints the absolute minutes
        ' with at least three hour digits. For example, 1530 gives "025:30" and -90 gives
        ' "001:30".
        If fHoraMinuto = True Then
            Try
                If iMinutos < 0 Then iMinutos = iMinutos * -1
                fHoraIntStrAvz = Format((iMinutos \ 60), "000") & ":" & Format((iMinutos Mod 60), "00")
                Exit Function
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "Rutina fHoraIntStrAvz", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Function

    ''' <summary>
    ''' Inverse of fHoraIntStr: it reads "HH?MM" and returns minutes, adding a day for "+" and
    ''' subtracting one for "-". For example, "08:30" gives 510, "01+30" gives 1530 and "23-00"
    ''' gives -60.
    ''' </summary>
    Public Function fHoraStrInt(ByVal sHora As String) As Integer

        fHoraStrInt = -9999
        Try
            ' Empty or masked input returns the -9999 sentinel. Exit Function leaves before the
            ' clamping lines below, so the sentinel comes back unchanged.
            If sHora = "__:__" Or sHora = "" Or sHora = "  :  " Or sHora = "  :" Then Exit Function
            ' CDbl on a non-numeric slice throws, and the Catch below reports it with the
            ' offending text.
            fHoraStrInt = CDbl(Mid(sHora, 1, 2)) * 60.0# + CDbl(Mid(sHora, 4, 2))
            If Mid(sHora, 3, 1) = "+" Then fHoraStrInt = fHoraStrInt + (24 * 60)
            If Mid(sHora, 3, 1) = "-" Then fHoraStrInt = fHoraStrInt - (24 * 60)

        Catch ex As Exception
            MessageBox.Show(ex.Message & " Dato incorrecto = " & sHora, "Rutina fHoraStrInt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If fHoraStrInt < -1440 Then fHoraStrInt = -1400
        ' The upper bound 2879 is the last minute of the next day, which fHoraIntStr prints as
        ' "23+59".
        If fHoraStrInt > 2879 Then fHoraStrInt = 2879

    End Function

    ''' <summary>
    ''' Maps a schedule type code to its label, comparing the Integer argument against string cases
    ''' through implicit conversion. Codes 3 and 6 are the flexible types that fMenorEntrada and
    ''' fMayorSalida handle apart. fMsgTipoHorario maps unknown labels to 7, which lands in Case
    ''' Else here.
    ''' </summary>
    Public Function fTipoMsgHorario(ByVal tipo As Integer) As String
        fTipoMsgHorario = ""
        Select Case tipo
            Case "2"
                fTipoMsgHorario = "F.Corrido"
            Case "1"
                fTipoMsgHorario = "F.Partido"
            Case "3"
                fTipoMsgHorario = "F.Flexible"
            Case "5"
                fTipoMsgHorario = "R.Corrido"
            Case "4"
                fTipoMsgHorario = "R.Partido"
            Case "6"
                fTipoMsgHorario = "R.Flexible"
            Case Else
                fTipoMsgHorario = "Sin horario"
        End Select
    End Function

    ''' <summary>
    ''' Maps a one-letter state code to a label, defaulting to "Desconocido". Its "Por Acceso" label
    ''' differs from fTextoEstado's "Por accesos", so fCodigoEstado does not accept it.
    ''' </summary>
    Public Function fMsgEstado(ByVal sEstado As String) As String
        fMsgEstado = "Habilitado"
        Select Case sEstado
            Case "H"
                fMsgEstado = "Habiltado"
            Case "I"
                fMsgEstado = "Inhabilitado"
            Case "A"
                fMsgEstado = "Por Acceso"
            Case Else
                fMsgEstado = "Desconocido"
        End Select
    End Function
    ''' <summary>
    ''' Replaces an apostrophe with a space by splitting on "'" and joining the first two pieces, so
    ''' "d'a" gives "d a". Text with no apostrophe makes aTexto(1) throw, and the Catch returns the
    ''' input unchanged. With several apostrophes, only the first two pieces are kept.
    ''' </summary>
    Public Function fSacarApostrofe(ByVal texto As String) As String
        Dim aTexto() As String
        fSacarApostrofe = ""
        aTexto = Split(texto, "'")
        Try
            fSacarApostrofe = aTexto(0) & " " & aTexto(1)
        Catch ex As Exception
            fSacarApostrofe = texto
        End Try

    End Function
    ''' <summary>
    ''' Only "P" and "T" are recognised, and any other code gives "".
    ''' </summary>
    Public Function fTipoMsgCalculo(ByVal sTipo As String) As String
        fTipoMsgCalculo = ""
        If sTipo = "P" Then
            fTipoMsgCalculo = "Parcial"
        ElseIf sTipo = "T" Then
            fTipoMsgCalculo = "Total"
        End If

    End Function
    ''' <summary>
    ''' Reads a 7-character mask, position 1 Monday through 7 Sunday, where "1" marks a selected
    ''' day, and builds a comma list of abbreviations. For example, "1010100" gives "L,Mi,V". Each
    ''' single-line If adds a leading comma only when the result already holds a day.
    ''' </summary>
    Public Function fMsgDias(ByVal sDato As String) As String
        fMsgDias = ""
        If Mid(sDato, 1, 1) = "1" Then fMsgDias = fMsgDias & "L"
        If Mid(sDato, 2, 1) = "1" And Len(fMsgDias) > 0 Then fMsgDias = fMsgDias & ",Ma" Else If Mid(sDato, 2, 1) = "1" Then fMsgDias = fMsgDias & "Ma"
        If Mid(sDato, 3, 1) = "1" And Len(fMsgDias) > 0 Then fMsgDias = fMsgDias & ",Mi" Else If Mid(sDato, 3, 1) = "1" Then fMsgDias = fMsgDias & "Mi"
        If Mid(sDato, 4, 1) = "1" And Len(fMsgDias) > 0 Then fMsgDias = fMsgDias & ",J" Else If Mid(sDato, 4, 1) = "1" Then fMsgDias = fMsgDias & "J"
        If Mid(sDato, 5, 1) = "1" And Len(fMsgDias) > 0 Then fMsgDias = fMsgDias & ",V" Else If Mid(sDato, 5, 1) = "1" Then fMsgDias = fMsgDias & "V"
        If Mid(sDato, 6, 1) = "1" And Len(fMsgDias) > 0 Then fMsgDias = fMsgDias & ",S" Else If Mid(sDato, 6, 1) = "1" Then fMsgDias = fMsgDias & "S"
        If Mid(sDato, 7, 1) = "1" And Len(fMsgDias) > 0 Then fMsgDias = fMsgDias & ",D" Else If Mid(sDato, 7, 1) = "1" Then fMsgDias = fMsgDias & "D"

    End Function

    ''' <summary>
    ''' Inverse of fMsgDias: it scans the text for the day abbreviations and rebuilds the
    ''' 7-character mask, so "L,Mi,V" gives "1010100". Order, repeats and separators in the input
    ''' have no effect.
    ''' </summary>
    Public Function fStrDias(ByVal msg As String) As String
        Dim lunes, martes, miercoles, jueves, viernes, sabado, domingo As Boolean
        Dim i As Integer
        fStrDias = ""
        lunes = False
        martes = False
        miercoles = False
        jueves = False
        viernes = False
        sabado = False
        domingo = False

        For i = 1 To msg.Length
            If Mid(msg, i, 1) = "L" Then lunes = True
            ' "Ma" and "Mi" both start with "M", so they are tested as two-character tokens while
            ' a second character remains. A lone "M" sets nothing.
            If i < msg.Length Then
                If Mid(msg, i, 2) = "Ma" Then martes = True
                If Mid(msg, i, 2) = "Mi" Then miercoles = True
            End If
            If Mid(msg, i, 1) = "J" Then jueves = True
            If Mid(msg, i, 1) = "V" Then viernes = True
            If Mid(msg, i, 1) = "S" Then sabado = True
            If Mid(msg, i, 1) = "D" Then domingo = True
        Next
        If lunes = True Then fStrDias = "1" Else fStrDias = "0"
        If martes = True Then fStrDias = fStrDias & "1" Else fStrDias = fStrDias & "0"
        If miercoles = True Then fStrDias = fStrDias & "1" Else fStrDias = fStrDias & "0"
        If jueves = True Then fStrDias = fStrDias & "1" Else fStrDias = fStrDias & "0"
        If viernes = True Then fStrDias = fStrDias & "1" Else fStrDias = fStrDias & "0"
        If sabado = True Then fStrDias = fStrDias & "1" Else fStrDias = fStrDias & "0"
        If domingo = True Then fStrDias = fStrDias & "1" Else fStrDias = fStrDias & "0"
    End Function

    ''' <summary>
    ''' Adds one day to a "yyyyMMdd" string. The string is assembled as "dd/MM/yyyy" and converted
    ''' to Date implicitly, which follows the current culture. The result is cut back by fixed
    ''' positions that assume the Date prints as "dd/MM/yyyy". Month and year ends roll over through
    ''' Date.AddDays.
    ''' </summary>
    Public Function fSumarDia(ByVal sFecha) As String
        Dim oFecha As Date
        oFecha = (Mid(sFecha, 7, 2) & "/" & Mid(sFecha, 5, 2) & "/" & Mid(sFecha, 1, 4))
        oFecha = oFecha.AddDays(1)

        fSumarDia = Mid(oFecha, 7, 4) & Mid(oFecha, 4, 2) & Mid(oFecha, 1, 2)

    End Function

    ''' <summary>
    ''' Works like fSumarDia but goes one day back. If the conversion fails under another regional
    ''' date format, it shows a message and returns "".
    ''' </summary>
    Public Function fDescontarDia(ByVal sFecha As String) As String
        Dim oFecha As Date
        fDescontarDia = ""
        Try

            oFecha = (Mid(sFecha, 7, 2) & "/" & Mid(sFecha, 5, 2) & "/" & Mid(sFecha, 1, 4))
            oFecha = oFecha.AddDays(-1)

            fDescontarDia = Mid(oFecha, 7, 4) & Mid(oFecha, 4, 2) & Mid(oFecha, 1, 2)
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error de conversion de fecha y hora. Verifique su configuracion regional.", "Funcion descontar dias.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Declared As Integer while the cases assign digit strings, so the return value converts
    ''' implicitly. "Sin horario" and any unknown label both give 7.
    ''' </summary>
    Public Function fMsgTipoHorario(ByVal msg As String) As Integer
        Dim iResto As String
        Select Case msg
            Case "F.Corrido"
                iResto = "2"
            Case "F.Partido"
                iResto = "1"
            Case "R.Partido"
                iResto = "4"
            Case "R.Corrido"
                iResto = "5"
            Case "F.Flexible"
                iResto = "3"
            Case "R.Flexible"
                iResto = "6"
            Case "Sin horario"
                iResto = "7"
            Case Else
                iResto = "7"
        End Select
        fMsgTipoHorario = iResto
    End Function

    ''' <summary>
    ''' Returns the Spanish weekday name for a "yyyyMMdd" string. Weekday counts Sunday as day 1 by
    ''' default. Any conversion error jumps to L0, and the function returns "".
    ''' </summary>
    Public Function fDiaSemana(ByVal sFecha) As String
        On Error GoTo L0
        Dim sDia As String
        Dim sDesde As Date

        fDiaSemana = ""
        sDesde = Mid((sFecha), 7, 2) & "/" & Mid((sFecha), 5, 2) & "/" & Mid((sFecha), 1, 4)
        sDia = ""
        If Weekday(sDesde) = 2 Then sDia = "Lunes"
        If Weekday(sDesde) = 3 Then sDia = "Martes"
        If Weekday(sDesde) = 4 Then sDia = "Miercoles"
        If Weekday(sDesde) = 5 Then sDia = "Jueves"
        If Weekday(sDesde) = 6 Then sDia = "Viernes"
        If Weekday(sDesde) = 7 Then sDia = "Sabado"
        If Weekday(sDesde) = 1 Then sDia = "Domingo"
        fDiaSemana = sDia

        Exit Function
L0:
    End Function

    ''' <summary>
    ''' Only positive odd numbers return True, because Mod keeps the sign of the dividend and a
    ''' negative odd number gives -1.
    ''' </summary>
    Public Function fEsImpar(ByVal fCantidad As Integer) As Boolean

        If fCantidad Mod 2 > 0 Then
            fEsImpar = True
        Else
            fEsImpar = False
        End If

    End Function

    ''' <summary>
    ''' Normalises a hand-typed time into "HH?MM" and returns it in fHoraIntStr's format, or "__:__"
    ''' when no pattern matches. The loop repeats only when input longer than five characters has
    ''' been cut to five. Every other branch exits.
    ''' </summary>
    Public Function fMascaraHora(ByVal sHora As String) As String
        Dim iContador, iMinutos, iAuxHora As Integer
        fMascaraHora = "__:__"
        iMinutos = -9999
        iContador = 0
        Do While True
            ' Three digits take the first two as hours and the third as tens of minutes, so "123"
            ' gives "12:30".
            If sHora.Length = 3 And IsNumeric(Mid(sHora, 1, 1)) And IsNumeric(Mid(sHora, 2, 1)) And IsNumeric(Mid(sHora, 3, 1)) Then
                fMascaraHora = Mid(sHora, 1, 2) & ":" & Mid(sHora, 3, 1) & "0"
                Exit Do
            ElseIf sHora.Length = 3 And (Mid(sHora, 3, 1) = ":" Or Mid(sHora, 3, 1) = "+" Or Mid(sHora, 3, 1) = "-") Then
                fMascaraHora = sHora & "00"
                Exit Do
            ElseIf sHora.Length = 3 And (Mid(sHora, 2, 1) = ":" Or Mid(sHora, 2, 1) = "+" Or Mid(sHora, 2, 1) = "-") Then
                fMascaraHora = "0" & sHora & "0"
                Exit Do
            ElseIf sHora.Length = 2 And IsNumeric(Mid(sHora, 2, 1)) And IsNumeric(Mid(sHora, 1, 1)) Then
                fMascaraHora = Mid(sHora, 1, 2) & ":" & "00"
                Exit Do
            ElseIf sHora.Length = 2 And IsNumeric(Mid(sHora, 1, 1)) And (Mid(sHora, 2, 1) = ":" Or Mid(sHora, 2, 1) = "+" Or Mid(sHora, 2, 1) = "-") Then
                fMascaraHora = "0" & sHora & "00"
                Exit Do
            ElseIf sHora.Length = 1 And IsNumeric(sHora) Then
                fMascaraHora = "0" & Mid(sHora, 1, 1) & ":" & "00"
                Exit Do
            ElseIf sHora.Length = 4 And (Mid(sHora, 2, 1) = ":" Or Mid(sHora, 2, 1) = "+" Or Mid(sHora, 2, 1) = "-") Then
                fMascaraHora = "0" & sHora
                Exit Do
            ElseIf sHora.Length = 4 And (Mid(sHora, 3, 1) <> ":" And Mid(sHora, 3, 1) <> "+" And Mid(sHora, 3, 1) <> "-") Then
                fMascaraHora = Mid(sHora, 1, 2) & ":" & Mid(sHora, 3, 2)
                Exit Do
            ElseIf sHora.Length = 4 And (Mid(sHora, 3, 1) = ":" Or Mid(sHora, 3, 1) = "+" Or Mid(sHora, 3, 1) = "-") Then
                fMascaraHora = sHora & "0"
                Exit Do
            ElseIf sHora.Length = 5 And (Mid(sHora, 3, 1) = ":" Or Mid(sHora, 3, 1) = "+" Or Mid(sHora, 3, 1) = "-") Then
                fMascaraHora = sHora
                Exit Do
            ElseIf sHora.Length = 5 And IsNumeric(Mid(sHora, 1, 1)) And IsNumeric(Mid(sHora, 2, 1)) And IsNumeric(Mid(sHora, 3, 1)) And IsNumeric(Mid(sHora, 4, 1)) And IsNumeric(Mid(sHora, 5, 1)) Then
                fMascaraHora = Mid(sHora, 1, 2) & ":" & Mid(sHora, 3, 2)
                Exit Do
            ElseIf sHora.Length > 5 Then
                sHora = Mid(sHora, 1, 5)
            Else
                Exit Do
            End If
        Loop
        If fMascaraHora <> "__:__" Then

            ' Because * binds tighter than Mod, iAuxHora is iMinutos Mod 1440, the minute within a
            ' day.
            iMinutos = CInt(Mid(fMascaraHora, 1, 2)) * 60 + CInt(Mid(fMascaraHora, 4, 2))
            iAuxHora = iMinutos Mod 60 * 24

            Select Case Mid(fMascaraHora, 3, 1)
                ' A ":" time under 1440 is kept as it is. "25:30" (1530) is not under 1440, so it
                ' becomes 90 + 1440, a next-day time that prints as "01+30".
                Case ":"
                    If iAuxHora = iMinutos Then
                        Exit Select
                    End If
                    iMinutos = iAuxHora + (60 * 24)
                ' "-" and "+" attach a day shift to the in-day minutes. "23-00" gives 1380 - 1440
                ' = -60, which fHoraIntStr prints back as "23-00".
                Case "-"
                    iMinutos = iAuxHora - (60 * 24)
                Case "+"
                    iMinutos = iAuxHora + (60 * 24)
            End Select
        End If
        ' Unmatched input leaves iMinutos at -9999, which prints as "__:__".
        fMascaraHora = fHoraIntStr(iMinutos)
    End Function

    ''' <summary>
    ''' Maps one-letter anomaly codes to labels. fCodigoAnormalidad is its exact inverse, and both
    ''' return "" for anything unlisted.
    ''' </summary>
    Public Function fMsgAnormalidad(ByVal sCodigo As String) As String

        Select Case sCodigo
            Case "A"
                fMsgAnormalidad = "Ausente"
            Case "S"
                fMsgAnormalidad = "Salida anticipada"
            Case "T"
                fMsgAnormalidad = "Llegada tarde"
            Case "I"
                fMsgAnormalidad = "Fichadas impar"
            Case "H"
                fMsgAnormalidad = "Pausa fuera de horario"
            Case "E"
                fMsgAnormalidad = "Exceso de pausa"
            Case "P"
                fMsgAnormalidad = "Presente sin permiso"
            Case "R"
                fMsgAnormalidad = "Falta registracion"
            Case Else
                fMsgAnormalidad = ""
        End Select

    End Function
    Public Function fCodigoAnormalidad(ByVal sMSG As String) As String

        Select Case sMSG
            Case "Ausente"
                fCodigoAnormalidad = "A"
            Case "Salida anticipada"
                fCodigoAnormalidad = "S"
            Case "Llegada tarde"
                fCodigoAnormalidad = ("T")
            Case "Fichadas impar"
                fCodigoAnormalidad = "I"
            Case "Pausa fuera de horario"
                fCodigoAnormalidad = "H"
            Case "Exceso de pausa"
                fCodigoAnormalidad = "E"
            Case "Presente sin permiso"
                fCodigoAnormalidad = ("P")
            Case "Falta registracion"
                fCodigoAnormalidad = ("R")
            Case Else
                fCodigoAnormalidad = ""
        End Select
    End Function
    ''' <summary>
    ''' Subtracts iDup minutes from a fixed-position timestamp and returns "dd.MM.yyyy HH:mm:ss".
    ''' The fields are day 1-2, month 4-5, year 7-10, hour 12-13, minute 15-16 and second 18-19.
    ''' Only one hour is borrowed, so the arithmetic holds for iDup from 0 to 60.
    ''' </summary>
    Public Function fCalcularFechaHoraDesdeStr(ByVal sFecha As String, ByVal iDup As Integer) As String
        Dim iMinutos, iSegundos, iHoras, iDias, iMeses, iAños As Integer

        iSegundos = Val(Mid(sFecha, 18, 2))
        iMinutos = Val(Mid(sFecha, 15, 2))
        iHoras = Val(Mid(sFecha, 12, 2))
        iDias = Val(Mid(sFecha, 1, 2))
        iMeses = Val(Mid(sFecha, 4, 2))
        iAños = Val(Mid(sFecha, 7, 4))

        iMinutos = iMinutos - iDup
        ' For example, 10:05:00 minus 10 gives 09:55:00. 00:05:00 minus 10 borrows through the
        ' hour and gives 23:55:00 on the previous day.
        If iMinutos < 0 Then
            iMinutos = 60 + iMinutos
            iHoras = iHoras - 1
            If iHoras < 0 Then

                iHoras = 24 + iHoras
                iDias = iDias - 1
                ' Dropping below day 1 moves to the last day of the previous month, so each case
                ' lists the months whose predecessor has that length. Month 1 takes December's 31,
                ' and month 3 takes February's 28, or 29 when the year divides by 4.
                If iDias = 0 Then
                    Select Case iMeses
                        Case 2, 4, 6, 8, 9, 11, 1
                            iDias = 31
                        Case 5, 7, 10, 12
                            iDias = 30
                        Case 3
                            If (iAños Mod 4) = 0 Then
                                iDias = 29
                            Else
                                iDias = 28
                            End If
                    End Select
                    iMeses = iMeses - 1
                    ' Going back from January also moves to December of the previous year.
                    If iMeses = 0 Then
                        iMeses = 12
                        iAños = iAños - 1
                    End If
                End If
            End If
        End If
        Return Format(iDias, "00") & "." & Format(iMeses, "00") & "." & Format(iAños, "0000") & " " & Format(iHoras, "00") & ":" & Format(iMinutos, "00") & ":" & Format(iSegundos, "00")
    End Function

    ''' <summary>
    ''' Left-pads with zeros to the width in oAsistenciaCFG.DigitosLegajo, so width 6 turns "123"
    ''' into "000123". A value already at or beyond that width comes back unchanged, because the
    ''' loop runs zero times.
    ''' </summary>
    Public Function fCompletarDigitosLegajo(ByVal sDato As String, ByVal iCaracteres As Integer) As String
        Dim i As Integer
        fCompletarDigitosLegajo = sDato
        For i = 1 To oAsistenciaCFG.DigitosLegajo - sDato.Length
            fCompletarDigitosLegajo = "0" & fCompletarDigitosLegajo
        Next
    End Function

    ''' <summary>
    ''' Sorts by Fecha, then by Hora within the same Fecha, using an O(n²) exchange sort. oFichadas
    ''' = fLista copies the reference, so the caller's list is reordered in place and that same list
    ''' is returned.
    ''' </summary>
    Public Function fOrdenarFichadas(ByVal fLista As List(Of cFichada)) As List(Of cFichada)
        Dim oAux As New cFichada
        Dim i, j As Integer
        Dim oFichadas As New List(Of cFichada)

        oFichadas = fLista
        'ordenar por fecha y hora todas las fichadas
        For i = 0 To oFichadas.Count - 2
            For j = i + 1 To oFichadas.Count - 1
                ' Each outer pass swaps position i with any later record that comes earlier, so
                ' after pass i the smallest remaining (Fecha, Hora) sits at i.
                If oFichadas.Item(i).Fecha = oFichadas.Item(j).Fecha And oFichadas.Item(i).Hora > oFichadas.Item(j).Hora Then
                    oAux = oFichadas.Item(j)
                    oFichadas.Item(j) = oFichadas.Item(i)
                    oFichadas.Item(i) = oAux
                Else
                    If oFichadas.Item(i).Fecha > oFichadas.Item(j).Fecha Then
                        oAux = oFichadas.Item(j)
                        oFichadas.Item(j) = oFichadas.Item(i)
                        oFichadas.Item(i) = oAux
                    End If
                End If
            Next

        Next
        Return oFichadas
    End Function
    ''' <summary>
    ''' Labels for the frequency constants tHORA, tMIN, tSEG and tDIA from General. Any other value
    ''' gives "".
    ''' </summary>
    Public Function fMsgFrecuenciaTipo(ByVal iTipo As Integer) As String
        fMsgFrecuenciaTipo = ""
        Select Case iTipo
            Case tHORA
                fMsgFrecuenciaTipo = "Horas"
            Case tMIN
                fMsgFrecuenciaTipo = "Minutos"
            Case tSEG
                fMsgFrecuenciaTipo = "Segundos"
            Case tDIA
                fMsgFrecuenciaTipo = "Dias"
        End Select
    End Function
    Public Function fTipoFrecuenciaTipo(ByVal sTipo As String) As Integer
        ' Any label not listed, including "", falls back to tMIN.
        Dim retorno = tMIN
        Select Case sTipo
            Case "Horas"
                retorno = tHORA
            Case "Minutos"
                retorno = tMIN
            Case "Segundos"
                retorno = tSEG
            Case "Dias"
                retorno = tDIA
        End Select
        Return retorno
    End Function

    ''' <summary>
    ''' Computes the next run time as "HH:mm:ss" and clamps it to the window set by
    ''' ocomunicacioncfg.Inicio and Fin. Tipo "A" reads the attendance settings, and any other tipo
    ''' reads the communication settings.
    ''' </summary>
    Public Function fCalcularProximaEjecucion(oasistenciacfg As cAsistenciaCFG, ocomunicacioncfg As comunicacionCFG, tipo As String) As String
        Dim proximaEjecucionSegundos As Integer
        Dim resultado As String

        ' For tipo "A" the amount is used as minutes. Its type is the label that the attendance
        ' panel saves: hours ("Horas") multiply it by 60, and any other type takes it as minutes.
        If tipo = "A" Then
            If fTipoFrecuenciaTipo(oasistenciacfg.ProcesoAutomaticoFrecuenciaTipo) = tHORA Then
                proximaEjecucionSegundos = 60 * oasistenciacfg.ProcesoAutomaticoFrecuenciaCantidad
            Else
                proximaEjecucionSegundos = oasistenciacfg.ProcesoAutomaticoFrecuenciaCantidad
            End If
            ' Positions 12-19 of "dd/MM/yyyy HH:mm:ss" hold the time. For example, 2 hours added
            ' at 10:15:00 gives "12:15:00". The date is dropped, so a time that passes midnight
            ' compares as early in the day.
            resultado = Mid(Format(Now.AddMinutes(proximaEjecucionSegundos), "dd/MM/yyyy HH:mm:ss"), 12, 8)
        Else
            ' Here the amount is converted to seconds. A tDIA type matches none of the three tests
            ' and leaves 0, which yields the current time.
            If ocomunicacioncfg.FrecuenciaTipo = tHORA Then
                proximaEjecucionSegundos = 3600 * ocomunicacioncfg.FrecuenciaCantidad
            End If
            If ocomunicacioncfg.FrecuenciaTipo = tMIN Then
                proximaEjecucionSegundos = 60 * ocomunicacioncfg.FrecuenciaCantidad
            End If
            If ocomunicacioncfg.FrecuenciaTipo = tSEG Then
                proximaEjecucionSegundos = ocomunicacioncfg.FrecuenciaCantidad
            End If
            resultado = Mid(Format(Now.AddSeconds(proximaEjecucionSegundos), "dd/MM/yyyy HH:mm:ss"), 12, 8)
        End If
        ' Zero-padded "HH:mm:ss" strings compare correctly as text when Inicio and Fin use the
        ' same layout. A time before the window moves to Inicio, and a time after Fin wraps to
        ' Inicio too.
        If resultado < ocomunicacioncfg.Inicio Then resultado = ocomunicacioncfg.Inicio
        If resultado > ocomunicacioncfg.Fin Then resultado = ocomunicacioncfg.Inicio
        Return resultado
    End Function
    ''' <summary>
    ''' Returns the folder part of a path with its trailing backslash, cutting at the first segment
    ''' that contains a dot, so "C:\a\b.txt" gives "C:\a\". A path with no dot is returned as it is,
    ''' and "" gives "".
    ''' </summary>
    Public Function fRuta(ByVal sFile As String) As String
        Dim sBuffer() As String
        Dim j As Integer
        Dim fSalir As Boolean

        fRuta = ""
        j = 0
        If sFile.Length > 0 Then
            If InStr(sFile, ".") > 0 Then
                sBuffer = Split(sFile, "\")
                fSalir = False
                ' The loop ends because the InStr test above ensures some segment has a dot. A
                ' folder name that contains a dot stops the cut at that folder.
                Do While fSalir = False
                    If InStr(sBuffer(j), ".") > 0 Then
                        fSalir = True
                    Else
                        fRuta = fRuta & sBuffer(j) & "\"
                        j = j + 1
                    End If
                Loop
            Else
                fRuta = sFile
            End If
        End If

    End Function

    ''' <summary>
    ''' Gives the earliest entry in minutes. For non-flexible types it is the smaller of E1 and ExE,
    ''' skipping the -9999 sentinel, or 0 when both are missing, so E1 = 480 with ExE = -9999 gives
    ''' 480. Flexible types "3" and "6" return CambioDia instead.
    ''' </summary>
    Public Function fMenorEntrada(ByVal fResultado As cResultado) As Integer
        fMenorEntrada = 0
        If fResultado.TipoHorario <> "3" And fResultado.TipoHorario <> "6" Then
            If fResultado.E1 <> -9999 And fResultado.ExE <> -9999 And fResultado.E1 < fResultado.ExE Then fMenorEntrada = fResultado.E1
            If fResultado.E1 <> -9999 And fResultado.ExE <> -9999 And fResultado.E1 >= fResultado.ExE Then fMenorEntrada = fResultado.ExE
            If fResultado.E1 = -9999 And fResultado.ExE <> -9999 Then fMenorEntrada = fResultado.ExE
            If fResultado.E1 <> -9999 And fResultado.ExE = -9999 Then fMenorEntrada = fResultado.E1
            If fResultado.E1 = -9999 And fResultado.ExE = -9999 Then fMenorEntrada = 0
        Else
            fMenorEntrada = fResultado.CambioDia
        End If
    End Function

    ''' <summary>
    ''' Gives the latest exit in minutes among S1, S2 and ExS for non-flexible types. The
    ''' comparisons are strict, so a tie for the maximum, such as S1 = S2 = 1000 with ExS lower,
    ''' matches no line and leaves the 1440 default.
    ''' </summary>
    Public Function fMayorSalida(ByVal fResultado As cResultado) As Integer
        Dim S1, S2, ExS As Integer
        fMayorSalida = 1440
        S1 = fResultado.S1
        S2 = fResultado.S2
        ExS = fResultado.ExS
        If fResultado.TipoHorario <> "3" And fResultado.TipoHorario <> "6" Then
            If ExS > S2 And ExS > S1 Then fMayorSalida = ExS
            If S2 > S1 And S2 > ExS Then fMayorSalida = S2
            If S1 > S2 And S1 > ExS Then fMayorSalida = S1
        Else
            ' Flexible types derive the exit as the first fichada's Hora plus the three amounts,
            ' for example 480 + 240 + 30 + 210 = 960. The list must hold at least one fichada for
            ' Item(0).
            fMayorSalida = fResultado.Fichadas.Item(0).Hora + fResultado.Cantidad1 + fResultado.Cantidad2 + fResultado.Cantidad3
        End If
    End Function

    ''' <summary>
    ''' Uploads the file to the server root under its own name, taken by the system's path rules.
    ''' Returns "OK", or the exception message with a leading space.
    ''' </summary>
    Public Function EnviarArchivoFTP(ByVal OrigenArchivo As String, cfgComunicacion As comunicacionCFG) As String

        EnviarArchivoFTP = ""
        Dim sArchivo As String = IO.Path.GetFileName(OrigenArchivo)
        Dim request As FtpWebRequest
        ' The request is built before the Try, so a server or port value that forms a bad URI
        ' throws to the caller instead of returning a message.
        request = CType(FtpWebRequest.Create("ftp://" & cfgComunicacion.ServerFTP & ":" & cfgComunicacion.PuertoFTP & "/" & sArchivo), FtpWebRequest)
        ' Setting Proxy to Nothing sends the request directly and skips any system proxy.
        request.Proxy = Nothing
        request.Credentials = New NetworkCredential(cfgComunicacion.UsuarioFTP, cfgComunicacion.ClaveFTP)
        request.Method = System.Net.WebRequestMethods.Ftp.UploadFile

        Try
            ' The whole file is read into memory before the upload stream is opened.
            Dim fileContents() As Byte = IO.File.ReadAllBytes(OrigenArchivo)
            Dim requestStream As IO.Stream = request.GetRequestStream()
            Try
                requestStream.Write(fileContents, 0, fileContents.Length)
            Finally
                requestStream.Close()
                requestStream.Dispose()
            End Try
            EnviarArchivoFTP = "OK"

        Catch ex As Exception
            EnviarArchivoFTP = " " & ex.Message

        End Try

    End Function

    ''' <summary>
    ''' Builds one export line for a punch record in the layout chosen by sFormato, whose codes
    ''' fTipoMsgFormato labels. Evento "0" to "3" first maps to sCodigo "20" to "23", defaulting to
    ''' "20", and each branch may recode it. Slicing fHoraIntStr's text at positions 1-2 and 4-5
    ''' gives hours and minutes without a separator, so 510 gives "0830". Codes without a branch
    ''' fall into the last Else, which has the same layout as "C".
    ''' </summary>
    Public Function fFormatearFichadaSalida(ByVal oFichada As cFichada, ByVal sFormato As String) As String

        Dim sFicha, sCodigo, temp, sNombre, sGrupo, sCodSal, formatoModelo As String
        Dim iTarjeta, iIdReloj As Integer
        Dim sFecha As String
        sNombre = "00000000"
        sGrupo = "0000"

        sCodigo = "20"
        formatoModelo = oFichada.Evento
        If formatoModelo = "0" Then sCodigo = "20"
        If formatoModelo = "1" Then sCodigo = "21"
        If formatoModelo = "2" Then sCodigo = "22"
        If formatoModelo = "3" Then sCodigo = "23"
        sFicha = ""
        sFecha = Mid((oFichada.Fecha), 7, 2) & "/" & Mid((oFichada.Fecha), 5, 2) & "/" & Mid((oFichada.Fecha), 1, 4)
        If sFormato = "S" Then
            ' The order matters: "20" becomes "10" before "21" becomes "20", so a record that
            ' started as "21" does not cascade on to "10".
            If sCodigo = "20" Then sCodigo = "10"
            If sCodigo = "21" Then sCodigo = "20"
            ' Layout "S" repeats the 8-digit number and the date-time pair with seconds fixed to
            ' "00". For example, Numero 123 at 510 minutes writes "00000123" twice, then the date
            ' plus "083000" twice, then "P", the code and a 3-digit registrador.
            sFicha = Format(CInt(oFichada.Numero), "00000000") & Format(CInt(oFichada.Numero), "00000000") & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00" & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00P" & sCodigo & " " & Format(CInt(oFichada.Registrador), "000    ")
        ElseIf sFormato = "C" Then
            sFicha = Format(CInt(oFichada.Numero), "00000") & " " & sFecha & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00") & " " & sCodigo
        ElseIf sFormato = "8" Then
            sFicha = Format(CInt(oFichada.Numero), "00000000") & " " & sFecha & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00") & " " & sCodigo
        ElseIf sFormato = "A" Then
            sFicha = Format(CInt(oFichada.Numero), "0000000000") & " " & sFecha & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00") & " " & sCodigo
        ElseIf sFormato = "I" Then
            ' Layout "I" keeps 20 and 21 and sends every other event as "99".
            If CDbl(oFichada.Evento) <> 0 And CDbl(oFichada.Evento) <> 1 Then sCodigo = "99"
            sFicha = Format(CInt(oFichada.Numero), "00000") & " " & sFecha & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00") & " " & sCodigo
        ElseIf sFormato = "1" Then
            sFicha = Format(CInt(oFichada.Numero), "0000000000") & " " & sFecha & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00000") & " " & sCodigo
        ElseIf sFormato = "T" Then
            ' Layout "T" reverses the event sense: 0 becomes "1", 1 becomes "0", and any other
            ' value "9".
            If CDbl(oFichada.Evento) = 0 Then
                sCodigo = "1"
            ElseIf CDbl(oFichada.Evento) = 1 Then
                sCodigo = "0"
            Else
                sCodigo = "9"
            End If

            sFicha = sCodigo & ";" & Format(CInt(oFichada.Numero), "00000") & ";" & """" & oFichada.Fecha & """" & ";" & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2)
        ElseIf sFormato = "2" Then
            ' Layout "2" uses "P10" and "P20". The "P" prefix stops the second test from matching
            ' a value the first one set.
            If sCodigo = "20" Then sCodigo = "P10"
            If sCodigo = "21" Then sCodigo = "P20"
            ' Both lookups go through fBuscarDescripcion on oCNX. An empty result falls back to
            ' zero fillers of 8 and 4 characters.
            sNombre = fBuscarDescripcion("select per_legajo as descripcion from personas where per_numero = " & Val(oFichada.Numero), oCNX)
            sGrupo = fBuscarDescripcion("select rel_descripcion  as descripcion from registradores where idreloj = " & oFichada.idReloj, oCNX)
            If (sNombre = "") Then sNombre = "00000000"
            If (sGrupo = "") Then sGrupo = "0000"
            sFicha = sCodigo & sGrupo & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00" & oFichada.Fecha & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & "00" & Format(CInt(oFichada.Numero), "00000000") & sNombre
        ElseIf sFormato = "H" Then
            Dim sFechaSolo = Mid((oFichada.Fecha), 1, 4) & "/" & Mid((oFichada.Fecha), 5, 2) & "/" & Mid((oFichada.Fecha), 7, 2)
            sFicha = sFechaSolo & "," & fHoraIntStr(oFichada.Hora) & "," & Format(CInt(oFichada.Numero), "000000") & "," & Format(CInt(oFichada.Registrador), "0000")
        ElseIf sFormato = "D" Then
            ' Layouts "D", "W", "N", "4" and "J" use letters: event 0 gives "E", 1 gives "S",
            ' above 1 gives "D", and any other value keeps the numeric code.
            If CDbl(oFichada.Evento) = 0 Then sCodigo = "E"
            If CDbl(oFichada.Evento) = 1 Then sCodigo = "S"
            If CDbl(oFichada.Evento) > 1 Then sCodigo = "D"
            ' "D" writes the person's card value read from the personas table, zero-padded to
            ' eight digits.
            sNombre = fBuscarDescripcion("select per_tarjeta as descripcion from personas where per_numero = " & Val(oFichada.Numero), oCNX)

            sFicha = Format(Val(oFichada.Registrador), "00") & ";" & Format(Val(oFichada.Numero), "00000") & ";" & Format(Val(sNombre), "00000000") & ";" & oFichada.FechaSTR & ";" & oFichada.HoraSTR & ";" & sCodigo
        ElseIf sFormato = "W" Then
            If CDbl(oFichada.Evento) = 0 Then sCodigo = "E"
            If CDbl(oFichada.Evento) = 1 Then sCodigo = "S"
            If CDbl(oFichada.Evento) > 1 Then sCodigo = "D"

            sFicha = Format(Val(oFichada.Numero), "00000000") & " " & Mid((oFichada.Fecha), 7, 2) & "-" & Mid((oFichada.Fecha), 5, 2) & "-" & Mid((oFichada.Fecha), 1, 4) & " " & oFichada.HoraSTR & " " & sCodigo

        ElseIf sFormato = "N" Then
            If CDbl(oFichada.Evento) = 0 Then sCodigo = "E"
            If CDbl(oFichada.Evento) = 1 Then sCodigo = "S"
            If CDbl(oFichada.Evento) > 1 Then sCodigo = "D"

            sFicha = Format(Val(oFichada.Numero), "00000000") & " " & Mid((oFichada.Fecha), 7, 2) & "/" & Mid((oFichada.Fecha), 5, 2) & "/" & Mid((oFichada.Fecha), 1, 4) & " " & oFichada.HoraSTR & " " & sCodigo & "   " & Format(oFichada.Registrador, "000")

        ElseIf sFormato = "4" Then
            If CDbl(oFichada.Evento) = 0 Then sCodigo = "E"
            If CDbl(oFichada.Evento) = 1 Then sCodigo = "S"
            If CDbl(oFichada.Evento) > 1 Then sCodigo = "D"

            sFicha = Format(oFichada.Registrador, "00") & "   " & Mid((oFichada.Fecha), 7, 2) & "/" & Mid((oFichada.Fecha), 5, 2) & "/" & Mid((oFichada.Fecha), 1, 4) & " " & oFichada.HoraSTR & " " & Format(Val(oFichada.Numero), "00000000") & " " & sCodigo

        ElseIf sFormato = "J" Then
            If CDbl(oFichada.Evento) = 0 Then sCodigo = "E"
            If CDbl(oFichada.Evento) = 1 Then sCodigo = "S"
            If CDbl(oFichada.Evento) > 1 Then sCodigo = "D"

            sFicha = Format(Val(oFichada.Numero), "0000000000") & " " & Mid((oFichada.Fecha), 7, 2) & "/" & Mid((oFichada.Fecha), 5, 2) & "/" & Mid((oFichada.Fecha), 1, 4) & " " & oFichada.HoraSTR & " " & sCodigo & "   " & Format(CInt(oFichada.Registrador), "000")

        ElseIf sFormato = "L" Then
            sFicha = Format(Val(oFichada.Numero), "00000") & ";" & Mid((oFichada.Fecha), 7, 2) & "/" & Mid((oFichada.Fecha), 5, 2) & "/" & Mid((oFichada.Fecha), 1, 4) & ";" & oFichada.HoraSTR & ";" & Format(CInt(oFichada.Registrador), "00000") & ";00"
            '  "12345;24/02/2009;14:40;00001;00"
        ElseIf sFormato = "3" Then
            ' Layout "3" appends a check string. temp1 is the first 28 characters of the line plus
            ' CantidadFichadas as 4 digits, encoded by fChksmCAS and added after a final ";".
            Dim temp1 As String = ""
            If sCodigo = "20" Then
                sCodigo = "E"
            ElseIf sCodigo = "21" Then
                sCodigo = "S"
            Else
                sCodigo = "E"
            End If
            sFicha = CInt(oFichada.Numero) & ";" & Mid(oFichada.Fecha, 7, 2) & Mid(oFichada.Fecha, 5, 2) & Mid(oFichada.Fecha, 1, 4) & ";" & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & ":" & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & ";" & sCodigo & ";" & Format(CInt(oFichada.Registrador), "000")
            temp1 = Mid(sFicha, 1, 28) & Format(oFichada.CantidadFichadas, "0000")
            temp = sFicha & ";" & fChksmCAS(temp1)
            sFicha = temp
        ElseIf sFormato = "O" Then

            ' Layout "O" writes the padded number back into oFichada.Numero, so the caller's
            ' record changes. A number longer than five digits keeps its first five, and the year
            ' prints with two digits.
            oFichada.Numero = Format(CInt(oFichada.Numero), "00000")
            If oFichada.Numero.Length > 5 Then oFichada.Numero = Mid(oFichada.Numero, 1, 5)
            sFicha = (oFichada.Numero) & " " & Mid((oFichada.Fecha), 7, 2) & "/" & Mid((oFichada.Fecha), 5, 2) & "/" & Mid((oFichada.Fecha), 3, 2) & " " & Mid(fHoraIntStr(oFichada.Hora), 1, 2) & ":" & Mid(fHoraIntStr(oFichada.Hora), 4, 2) & " " & Format(CInt(oFichada.Registrador), "00") & " " & sCodigo

        Else
            sFicha = Format(CInt(oFichada.Numero), "00000") & " " & sFecha & " " & fHoraIntStr(oFichada.Hora) & " " & Format(CInt(oFichada.Registrador), "00") & " " & sCodigo
        End If
        fFormatearFichadaSalida = sFicha
    End Function
    ''' <summary>
    ''' Pads or trims a card number to 10 digits for model "6" and 5 for any other model. Longer
    ''' input keeps its rightmost digits, so "1234567" gives "34567". Shorter input must be numeric
    ''' for CLng.
    ''' </summary>
    Public Function fFormatearTarjetaChekin(ByVal sTarjeta As String, ByVal sModelo As String) As String
        Dim sNumero As String

        sNumero = ""
        If sModelo <> "6" Then
            If sTarjeta.Length <= 5 Then sNumero = Format(CLng(sTarjeta), "00000")
            If sTarjeta.Length > 5 Then sNumero = Right(sTarjeta, 5)
        Else
            If sTarjeta.Length <= 10 Then sNumero = Format(CLng(sTarjeta), "0000000000")
            If sTarjeta.Length > 10 Then sNumero = Right(sTarjeta, 10)
        End If

        fFormatearTarjetaChekin = sNumero
    End Function

    ''' <summary>
    ''' Joins each character's code in hexadecimal, so "AB" gives "4142". Hex adds no padding, so
    ''' codes under 16 give a single digit.
    ''' </summary>
    Public Function fStrAscii(ByVal sDato As String) As String
        Dim i As Integer
        fStrAscii = ""
        For i = 1 To sDato.Length

            fStrAscii = fStrAscii & Hex(Asc(Mid(sDato, i, 1)).ToString)
        Next
    End Function

    ''' <summary>
    ''' Keeps only the digits of a port name, so "COM12" gives 12. A name with no digits gives 0.
    ''' </summary>
    Public Function fNumeroPuerto(ByVal sPuerto As String) As Integer
        Dim i As Integer
        Dim iPuerto As Integer = 0
        Dim sAuxPuerto As String = ""
        For i = 0 To sPuerto.Length - 1
            If IsNumeric(sPuerto(i)) Then
                sAuxPuerto = sAuxPuerto & sPuerto(i)
            End If
        Next
        If sAuxPuerto <> "" Then iPuerto = CInt(sAuxPuerto)
        Return iPuerto
    End Function

    ''' <summary>
    ''' Maps model labels to codes, and unknown labels to "1". fTextoModelo is the inverse and
    ''' returns "" for unknown codes, so the pair round-trips only for the listed models.
    ''' </summary>
    Public Function fTipoModelo(ByVal sModelo As String) As String

        Select Case sModelo
            Case "OPTUM"
                fTipoModelo = "3"
            Case "Chekin II"
                fTipoModelo = "4"
            Case "Chekin XXI"
                fTipoModelo = "5"
            Case "Chekin w34"
                fTipoModelo = "6"
            Case "ZK - BW"
                fTipoModelo = "1"
            Case "ZK - TFT"
                fTipoModelo = "2"
            Case "Cronos FC"
                fTipoModelo = "7"
            Case "Cronos FP"
                fTipoModelo = "8"
            Case "Cronos VL"
                fTipoModelo = "A"
            Case "ZK - IN01"
                fTipoModelo = "9"
            Case Else
                fTipoModelo = "1"

        End Select
    End Function

    Public Function fTextoModelo(ByVal sModelo As String) As String
        fTextoModelo = ""

        Select Case sModelo
            Case "3"
                fTextoModelo = "OPTUM"
            Case "4"
                fTextoModelo = "Chekin II"
            Case "5"
                fTextoModelo = "Chekin XXI"
            Case "6"
                fTextoModelo = "Chekin w34"
            Case "1"
                fTextoModelo = "ZK - BW"
            Case "2"
                fTextoModelo = "ZK - TFT"
            Case "7"
                fTextoModelo = "Cronos FC"
            Case "8"
                fTextoModelo = "Cronos FP"
            Case "A"
                fTextoModelo = "Cronos VL"
            Case "9"
                fTextoModelo = "ZK - IN01"
        End Select

    End Function

    Public Function fTextoEstado(ByVal codEstado As String) As String
        fTextoEstado = ""
        Select Case codEstado
            Case "H"
                fTextoEstado = "Habilitado"
            Case "I"
                fTextoEstado = "Inhabilitado"
            Case "A"
                fTextoEstado = "Por accesos"
        End Select
    End Function
    Public Function fCodigoEstado(ByVal msgEstado As String) As String
        fCodigoEstado = ""

        Select Case msgEstado
            Case "Habilitado"
                fCodigoEstado = "H"
            Case "Inhabilitado"
                fCodigoEstado = "I"
            Case "Por accesos"
                fCodigoEstado = "A"
        End Select
    End Function
    ''' <summary>
    ''' Person type codes 0 to 2. Both this function and fMsgTipoPersona fall back to 0, "Empleado".
    ''' </summary>
    Public Function fTipoMsgPersona(ByVal tipo As Integer) As String
        Select Case tipo
            Case 0
                fTipoMsgPersona = "Empleado"
            Case 1
                fTipoMsgPersona = "Permanente"
            Case 2
                fTipoMsgPersona = "Visita"
            Case Else
                fTipoMsgPersona = "Empleado"
        End Select

    End Function

    Public Function fMsgTipoPersona(ByVal msg As String) As Integer
        Select Case msg
            Case "Empleado"
                fMsgTipoPersona = 0
            Case "Permanente"
                fMsgTipoPersona = 1
            Case "Visita"
                fMsgTipoPersona = 2
            Case Else
                fMsgTipoPersona = 0
        End Select
    End Function
    ''' <summary>
    ''' Maps event codes to labels. Select Case takes the first matching case, so code 21 returns
    ''' "S-Habilitada" and the later "21" case is not reached. fMsgTipoEvento maps both
    ''' "S-Habilitada" and "S-Optum" to 21.
    ''' </summary>
    Public Function fTipoMsgEvento(ByVal tipo As Integer) As String
        fTipoMsgEvento = ""
        Select Case tipo
            Case "12"
                fTipoMsgEvento = "E-Inhabilitada"
            Case "11"
                fTipoMsgEvento = "E-Habilitada"
            Case "21"
                fTipoMsgEvento = "S-Habilitada"
            Case "22"
                fTipoMsgEvento = "S-Inhabilitada"
            Case "13"
                fTipoMsgEvento = "P-Abierta"
            Case "14"
                fTipoMsgEvento = "P-Forzada"
            Case "15"
                fTipoMsgEvento = "P-Sin Uso"
            Case "30"
                fTipoMsgEvento = "AT-Sin Comunicacion"
            Case "31"
                fTipoMsgEvento = "AT-F.Hora"
            Case "32"
                fTipoMsgEvento = "AT-Reg. Erroneos"
            Case "0"
                fTipoMsgEvento = "Entrada ZK"
            Case "1"
                fTipoMsgEvento = "Salida ZK"
            Case "2"
                fTipoMsgEvento = "Sale pausa ZK"
            Case "3"
                fTipoMsgEvento = "Entra pausa ZK"
            Case "255"
                fTipoMsgEvento = "Sin evento ZK"
            Case "42"
                fTipoMsgEvento = "E-Manual"
            Case "43"
                fTipoMsgEvento = "S-Manual"
            Case "20"
                fTipoMsgEvento = "E-Optum"
            Case "21"
                fTipoMsgEvento = "S-Optum"
            Case "101"
                fTipoMsgEvento = "Eventos de Alarmas"
            Case "100"
                fTipoMsgEvento = "Eventos de Personas"
            Case "33"
                fTipoMsgEvento = "AT-Insercion BD"
            Case "34"
                fTipoMsgEvento = "AT-Fichada Invalida"
            Case "16"
                fTipoMsgEvento = "Apertura RTE"
            Case Else
                fTipoMsgEvento = "Desconocido"

        End Select
    End Function
    ''' <summary>
    ''' Returns Integer from digit strings by implicit conversion. There is no Case Else, so an
    ''' unknown label returns 0, which fTipoMsgEvento maps back to a different label.
    ''' </summary>
    Public Function fMsgTipoEvento(ByVal msg As String) As Integer

        Select Case msg
            Case "E-Inhabilitada"
                fMsgTipoEvento = "12"
            Case "E-Habilitada"
                fMsgTipoEvento = "11"
            Case "S-Habilitada"
                fMsgTipoEvento = "21"
            Case "S-Inhabilitada"
                fMsgTipoEvento = "22"
            Case "P-Abierta"
                fMsgTipoEvento = "13"
            Case "P-Forzada"
                fMsgTipoEvento = "14"
            Case "P-Sin Uso"
                fMsgTipoEvento = "15"
            Case "AT-Sin Comunicacion"
                fMsgTipoEvento = "30"
            Case "AT-F.Hora"
                fMsgTipoEvento = "31"
            Case "AT-Reg. Erroneos"
                fMsgTipoEvento = "32"
            Case "E-Manual"
                fMsgTipoEvento = "42"
            Case "S-Manual"
                fMsgTipoEvento = "43"
            Case "E-Optum"
                fMsgTipoEvento = "20"
            Case "S-Optum"
                fMsgTipoEvento = "21"
            Case "Eventos de Alarmas"
                fMsgTipoEvento = "101"
            Case "Eventos de Personas"
                fMsgTipoEvento = "100"
            Case "Entrada ZK"
                fMsgTipoEvento = "0"
            Case "Salida ZK"
                fMsgTipoEvento = "1"
            Case "Sale pausa ZK"
                fMsgTipoEvento = "2"
            Case "Entra pausa ZK"
                fMsgTipoEvento = "3"
            Case "Sin evento ZK"
                fMsgTipoEvento = "255"
            Case "AT-Insercion BD"
                fMsgTipoEvento = "33"
            Case "AT-Fichada Invalida"
                fMsgTipoEvento = "34"
            Case "Apertura RTE"
                fMsgTipoEvento = "16"

        End Select
    End Function
    ''' <summary>
    ''' Enrolment role codes 0 to 3. Unknown values fall back to 0 in both directions.
    ''' </summary>
    Public Function fTipoMsgEnroll(ByVal tipo As Integer) As String
        Select Case tipo
            Case 0
                fTipoMsgEnroll = "Fichador"
            Case 1
                fTipoMsgEnroll = "Enrolador"
            Case 2
                fTipoMsgEnroll = "Administrador"
            Case 3
                fTipoMsgEnroll = "Supervisor"
            Case Else
                fTipoMsgEnroll = "Fichador"
        End Select
    End Function
    Public Function fMsgTipoEnroll(ByVal msg As String) As Integer
        Select Case msg
            Case "Fichador"
                fMsgTipoEnroll = 0
            Case "Enrolador"
                fMsgTipoEnroll = 1
            Case "Administrador"
                fMsgTipoEnroll = 2
            Case "Supervisor"
                fMsgTipoEnroll = 3
            Case Else
                fMsgTipoEnroll = 0
        End Select
    End Function
    ''' <summary>
    ''' Maps each export format code to the label shown to users. fMsgTipoFormato needs exactly the
    ''' same label text to return the code, and both default to "C". Codes P, R, F, X, Z and M have
    ''' labels here but no branch in fFormatearFichadaSalida, which gives them its default layout.
    ''' </summary>
    Public Function fTipoMsgFormato(ByVal tipo As String) As String
        Select Case tipo
            Case "C"
                fTipoMsgFormato = "CRONOS"
            Case "S"
                fTipoMsgFormato = "SAP LAN = NNNNNNNNnnnnnnnnAAAAmmDDhhmmAAAAmmDDhhmm00P eeRRR"
            Case "1"
                fTipoMsgFormato = "SAP CC = tttttttttt dd/mm/aaaa hh:mm rrrrr ee"
            Case "2"
                fTipoMsgFormato = "SAP DALBETEC = eeeRRRRddMMaaaaHHmmSSddMMaaaaHHmmSSttttttttLLLLLLLL"
            Case "T"
                fTipoMsgFormato = "SOFTLAND = e;nnnnn;aaaaMMdd;hhMM"
            Case "P"
                fTipoMsgFormato = "PEN-ZK"
            Case "R"
                fTipoMsgFormato = "PEN CRONOS FC"
            Case "F"
                fTipoMsgFormato = "PEN CRONOS FP"
            Case "8"
                fTipoMsgFormato = "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee"
            Case "A"
                fTipoMsgFormato = "REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee"
            Case "X"
                fTipoMsgFormato = "AdBioTek"
            Case "N"
                fTipoMsgFormato = "REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr"
            Case "4"
                fTipoMsgFormato = "REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e"
            Case "Z"
                fTipoMsgFormato = "ZK-2008"
            Case "H"
                fTipoMsgFormato = "RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr"
            Case "D"
                fTipoMsgFormato = "ADESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e"
            Case "W"
                fTipoMsgFormato = "PWA = tttttttt dd-mm-aaaa hh:mm E"
            Case "J"
                fTipoMsgFormato = "JPNorton = tttttttttt dd/mm/aaaa hh:mm E   rrr"
            Case "L"
                fTipoMsgFormato = "NUCLEUS = ttttt;dd/mm/aaaa;hh:mm;rrrrr;00"
            Case "3"
                fTipoMsgFormato = "CAS  tttttttttttttttt,ddmmaaaa,hh:mm,E,rrr,cks(32)"
            Case "M"
                fTipoMsgFormato = "TEMPUS-II = tttt <TAB> nombre <TAB> aaaa-MM-dd hh:mm:ss <TAB> r"
            Case "I"
                fTipoMsgFormato = "CRONOS con eventos 20, 21 y 99"
            Case "O"
                fTipoMsgFormato = "Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll"
            Case Else
                fTipoMsgFormato = "CRONOS"
        End Select
    End Function
    Public Function fMsgTipoFormato(ByVal msg As String) As String
        Select Case msg
            Case "CRONOS"
                fMsgTipoFormato = "C"
            Case "SAP LAN = NNNNNNNNnnnnnnnnAAAAmmDDhhmmAAAAmmDDhhmm00P eeRRR"
                fMsgTipoFormato = "S"
            Case "SAP CC = tttttttttt dd/mm/aaaa hh:mm rrrrr ee"
                fMsgTipoFormato = "1"
            Case "SAP DALBETEC = eeeRRRRddMMaaaaHHmmSSddMMaaaaHHmmSSttttttttLLLLLLLL"
                fMsgTipoFormato = "2"
            Case "SOFTLAND = e;nnnnn;aaaaMMdd;hhMM"
                fMsgTipoFormato = "T"
            Case "PEN-ZK"
                fMsgTipoFormato = "P"
            Case "PEN CRONOS FC"
                fMsgTipoFormato = "R"
            Case "PEN CRONOS FP"
                fMsgTipoFormato = "F"
            Case "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee"
                fMsgTipoFormato = "8"
            Case "REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee"
                fMsgTipoFormato = "A"
            Case "AdBioTek"
                fMsgTipoFormato = "X"
            Case "REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr"
                fMsgTipoFormato = "N"
            Case "REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e"
                fMsgTipoFormato = "4"
            Case "ZK-2008"
                fMsgTipoFormato = "Z"
            Case "RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr"
                fMsgTipoFormato = "H"
            Case "ADESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e"
                fMsgTipoFormato = "D"
            Case "PWA = tttttttt dd-mm-aaaa hh:mm E"
                fMsgTipoFormato = "W"
            Case "JPNorton = tttttttttt dd/mm/aaaa hh:mm E   rrr"
                fMsgTipoFormato = "J"
            Case "NUCLEUS = ttttt;dd/mm/aaaa;hh:mm;rrrrr;00"
                fMsgTipoFormato = "L"
            Case "CAS  tttttttttttttttt,ddmmaaaa,hh:mm,E,rrr,cks(32)"
                fMsgTipoFormato = "3"
            Case "TEMPUS-II = tttt <TAB> nombre <TAB> aaaa-MM-dd hh:mm:ss <TAB> r"
                fMsgTipoFormato = "M"
            Case "CRONOS con eventos 20, 21 y 99"
                fMsgTipoFormato = "I"
            Case "Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll"
                fMsgTipoFormato = "O"
            Case Else
                fMsgTipoFormato = "C"
        End Select
    End Function

    Public Function fOrdenarLista(ByVal oLista As ListView, ByVal iIndice As Integer) As ListView
        Dim iFila As Integer
        Dim oItem As New ListViewItem
        For iFila = 0 To oLista.Items.Count - 1



        Next


        Return oLista
    End Function
    ''' <summary>
    ''' Looks up a department id by exact name. The OleDb provider binds "?" by position, so the
    ''' parameter name serves only as a label. It returns the id of the last matching row, or -1
    ''' when none match. The connection is opened if closed and left open for the caller.
    ''' </summary>
    Public Function fBuscarIdGrupoATT(ByVal sDes As String, ByVal cnxATT As OleDb.OleDbConnection) As Long
        Dim cmd As New OleDbCommand
        Dim rs As OleDb.OleDbDataReader
        fBuscarIdGrupoATT = -1
        Try
            cmd.Connection = cnxATT
            If cnxATT.State = ConnectionState.Closed Then cnxATT.Open()
            cmd.CommandText = "select deptid, deptname from departments where deptname = ?"
            cmd.Parameters.AddWithValue("@deptname", sDes)
            rs = cmd.ExecuteReader
            Do While rs.Read
                fBuscarIdGrupoATT = CLng(rs("DEPTID"))
            Loop
            rs.Close()
        Catch ex As Exception
            MessageBox.Show("Se ha producido el error: " & ex.Message & " buscando al grupo. CMD: " & cmd.CommandText, "Rutina fBuscarIdGrupoATT", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Reads the BIOS serial number through WMI (Win32_BIOS) and returns the value from the first
    ''' instance that reads without error. If reading throws, for example when the property is null,
    ''' a message is shown and the next instance is tried. With none left, "BSNDesconocido" is
    ''' returned.
    ''' </summary>
    Public Function fGetBIOSserNo() As String
        Dim mn As Management.ManagementObject
        Dim mc As New Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_BIOS")
        For Each mn In mc.Get
            Dim sAux As String
            Try
                sAux = mn.GetPropertyValue("SerialNumber").ToString
                Return sAux
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "Error leyendo datos de BIOS del equipo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Next
        Return "BSNDesconocido"
    End Function

    ''' <summary>
    ''' Maps product codes to labels, with a fallback label for unknown codes. fProductoStrInt
    ''' reverses them but has no case for code 24's label, and it returns 10 for unknown labels.
    ''' </summary>
    Public Function fProductoIntStr(ByVal iModulo As Integer) As String

        Select Case iModulo
            Case 11
                fProductoIntStr = "Asis XXI"
            Case 12
                fProductoIntStr = "F22 Net"
            Case 23
                fProductoIntStr = "Chekin XXI"
            Case 24
                fProductoIntStr = "Visitas XXI"
            Case 1123
                fProductoIntStr = "Asis / Chekin XXI"
            Case 1223
                fProductoIntStr = "F22net / Chekin XXI"
            Case Else
                fProductoIntStr = "Belnezo XXI"
        End Select

    End Function

    Public Function fProductoStrInt(ByVal sProd As String) As Integer
        fProductoStrInt = -1
        Select Case sProd
            Case "Asis XXI"
                fProductoStrInt = 11
            Case "F22 Net"
                fProductoStrInt = 12
            Case "Chekin XXI"
                fProductoStrInt = 23
            Case "Asis / Chekin XXI"
                fProductoStrInt = 1123
            Case "F22net / Chekin XXI"
                fProductoStrInt = 1223
            Case Else
                fProductoStrInt = 10
        End Select
    End Function

    ''' <summary>
    ''' Builds a Date from "yyyyMMddHHmm" when the text is longer than eight characters, or else
    ''' from "yyyyMMdd" plus iHora minutes, so iHora 510 gives 08:30. It starts on day 1, month 1 of
    ''' year 1, which parses the same in any culture, and adds years, months, days, hours and
    ''' minutes in turn. The day stays 1 while months are added, so no month-end clamping happens
    ''' before the days go in. The string parts convert to numbers implicitly.
    ''' </summary>
    Public Function fFechaStrDate(ByVal sFecha As String, ByVal iHora As Integer) As Date
        Dim oFecha As Date = "01/01/0001"
        Dim sAño, sMes, sDia, sHora, sMin As String

        If sFecha.Length > 8 Then
            sAño = Mid(sFecha, 1, 4)
            sMes = Mid(sFecha, 5, 2)
            sDia = Mid(sFecha, 7, 2)
            sHora = Mid(sFecha, 9, 2)
            sMin = Mid(sFecha, 11, 2)

        Else
            sAño = Mid(sFecha, 1, 4)
            sMes = Mid(sFecha, 5, 2)
            sDia = Mid(sFecha, 7, 2)
            sHora = iHora \ 60
            sMin = iHora Mod 60
        End If
        oFecha = oFecha.AddYears(sAño - 1)
        oFecha = oFecha.AddMonths(sMes - 1)
        oFecha = oFecha.AddDays(sDia - 1)
        oFecha = oFecha.AddHours(sHora)
        oFecha = oFecha.AddMinutes(sMin)
        Return oFecha
    End Function
    ''' <summary>
    ''' Lists the enrolled fingers in list order, separated by commas. Indices 0-4 run from left
    ''' little finger to left thumb, and 5-9 from right thumb to right little finger. An unknown
    ''' index adds only the separator.
    ''' </summary>
    Public Function fDedosEnrolados(ByVal listaHuellas As List(Of cHuella)) As String
        Dim i As Integer
        fDedosEnrolados = ""
        For i = 0 To listaHuellas.Count - 1
            If i > 0 Then fDedosEnrolados = fDedosEnrolados & ", "
            Select Case listaHuellas.Item(i).Dedo
                Case 0
                    fDedosEnrolados = fDedosEnrolados & "meñique izq"
                Case 1
                    fDedosEnrolados = fDedosEnrolados & "anular izq"
                Case 2
                    fDedosEnrolados = fDedosEnrolados & "mayor izq"
                Case 3
                    fDedosEnrolados = fDedosEnrolados & "indice izq"
                Case 4
                    fDedosEnrolados = fDedosEnrolados & "pulgar izq"
                Case 9
                    fDedosEnrolados = fDedosEnrolados & "meñique der"
                Case 8
                    fDedosEnrolados = fDedosEnrolados & "anular der"
                Case 7
                    fDedosEnrolados = fDedosEnrolados & "mayor der"
                Case 6
                    fDedosEnrolados = fDedosEnrolados & "indice der"
                Case 5
                    fDedosEnrolados = fDedosEnrolados & "pulgar der"
            End Select
        Next
    End Function
    ''' <summary>
    ''' Fills the combo with the fingers missing from listaHuellas. The flags follow display order,
    ''' not index: uno to cinco are indices 0-4, and seis to diez are 9 down to 5. The combo
    ''' therefore lists each hand from little finger to thumb.
    ''' </summary>
    Public Sub pDedosNoEnrolados(ByVal listaHuellas As List(Of cHuella), ByRef combo As ComboBox)
        Dim i As Integer
        Dim uno, dos, tres, cuatro, cinco, seis, siete, ocho, nueve, diez As Boolean
        combo.Items.Clear()
        uno = False
        dos = False
        tres = False
        cuatro = False
        cinco = False
        seis = False
        siete = False
        ocho = False
        nueve = False
        diez = False
        For i = 0 To listaHuellas.Count - 1
            Select Case listaHuellas.Item(i).Dedo
                Case 0
                    uno = True
                Case 1
                    dos = True
                Case 2
                    tres = True
                Case 3
                    cuatro = True
                Case 4
                    cinco = True
                Case 5
                    diez = True
                Case 6
                    nueve = True
                Case 7
                    ocho = True
                Case 8
                    siete = True
                Case 9
                    seis = True
            End Select
        Next
        If uno = False Then combo.Items.Add("meñique izq")
        If dos = False Then combo.Items.Add("anular izq")
        If tres = False Then combo.Items.Add("mayor izq")
        If cuatro = False Then combo.Items.Add("indice izq")
        If cinco = False Then combo.Items.Add("pulgar izq")
        If seis = False Then combo.Items.Add("meñique der")
        If siete = False Then combo.Items.Add("anular der")
        If ocho = False Then combo.Items.Add("mayor der")
        If nueve = False Then combo.Items.Add("indice der")
        If diez = False Then combo.Items.Add("pulgar der")
    End Sub
    ''' <summary>
    ''' Inverse of the finger labels. There is no Case Else, so an unknown label returns 0, the left
    ''' little finger's index.
    ''' </summary>
    Public Function fIndiceDedo(ByVal strDedo As String) As Integer
        Select Case strDedo
            Case "meñique izq"
                fIndiceDedo = 0
            Case "anular izq"
                fIndiceDedo = 1
            Case "mayor izq"
                fIndiceDedo = 2
            Case "indice izq"
                fIndiceDedo = 3
            Case "pulgar izq"
                fIndiceDedo = 4
            Case "meñique der"
                fIndiceDedo = 9
            Case "anular der"
                fIndiceDedo = 8
            Case "mayor der"
                fIndiceDedo = 7
            Case "indice der"
                fIndiceDedo = 6
            Case "pulgar der"
                fIndiceDedo = 5
        End Select
    End Function

    ''' <summary>
    ''' Asks an external web service for the public IP and returns the response body as text. On any
    ''' failure it returns the exception message, so callers get a string either way.
    ''' </summary>
    Public Function GETIP()
        Try
            Using oRespuesta As System.Net.HttpWebResponse = CType(System.Net.HttpWebRequest.Create("http://automation.whatismyip.com/n09230945.asp").GetResponse(), System.Net.HttpWebResponse)
                Dim BOXSTREAM As System.IO.Stream = oRespuesta.GetResponseStream
                Using oLector As New System.IO.StreamReader(BOXSTREAM)
                    Return oLector.ReadToEnd
                End Using
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Splits "+"-separated integers into an array. Dim oLista(iSize) creates iSize + 1 elements,
    ''' of which only the first iSize are filled, and empty pieces stay 0. For example, "3+7++9"
    ''' with 4 gives {3, 7, 0, 9, 0}. The text needs at least iSize pieces.
    ''' </summary>
    Public Function fStrToIntArray(ByVal sTexto As String, ByVal iSize As Integer) As Integer()
        Dim i As Integer
        Dim oLista(iSize) As Integer
        Dim sAux As String
        Dim sIds() As String
        sIds = Split(sTexto, "+")
        For i = 0 To iSize - 1
            sAux = sIds(i)
            If sAux.Length > 0 Then
                oLista(i) = CInt(sIds(i))
            End If
        Next
        Return oLista
    End Function

    ''' <summary>
    ''' Encodes each character with a fixed substitution: digits, "/" and ":" become letters and
    ''' everything else becomes "Q". The output has the input's length, so "12:" gives "aZf".
    ''' </summary>
    Public Function fChksmCAS(ByVal sDato As String) As String
        Dim i As Integer
        fChksmCAS = ""
        For i = 0 To sDato.Length - 1
            Select Case sDato(i)
                Case "1"
                    fChksmCAS = fChksmCAS & "a"
                Case "2"
                    fChksmCAS = fChksmCAS & "Z"
                Case "3"
                    fChksmCAS = fChksmCAS & "x"
                Case "4"
                    fChksmCAS = fChksmCAS & "b"
                Case "5"
                    fChksmCAS = fChksmCAS & "T"
                Case "6"
                    fChksmCAS = fChksmCAS & "C"
                Case "7"
                    fChksmCAS = fChksmCAS & "u"
                Case "8"
                    fChksmCAS = fChksmCAS & "d"
                Case "9"
                    fChksmCAS = fChksmCAS & "Y"
                Case "0"
                    fChksmCAS = fChksmCAS & "o"
                Case "/"
                    fChksmCAS = fChksmCAS & "s"
                Case ":"
                    fChksmCAS = fChksmCAS & "f"
                Case Else
                    fChksmCAS = fChksmCAS & "Q"
            End Select
        Next
    End Function
    ''' <summary>
    ''' Counts fingerprints per enrol id. An existing id has its cantHuellas incremented, and the
    ''' function returns False. A new id is appended with a count of 1, and the function returns
    ''' True. The list is changed in place.
    ''' </summary>
    Public Function fAgregarLista(ByVal id As Integer, ByRef lista As List(Of cPersonaEnrolada)) As Boolean
        Dim i As Integer
        Dim oAgregar As Boolean = False
        Dim oNoAgregar As Boolean = True
        For i = 0 To lista.Count - 1
            If lista.Item(i).idEnrol = id Then
                lista.Item(i).cantHuellas = lista.Item(i).cantHuellas + 1
                oNoAgregar = False
            End If
        Next
        If oNoAgregar = True Then
            Dim oPersona As New cPersonaEnrolada
            oPersona.idEnrol = id
            oPersona.cantHuellas = 1
            lista.Add(oPersona)
            oAgregar = True
        Else
            oAgregar = False
        End If
        Return oAgregar
    End Function

    ''' <summary>
    ''' Randomize reseeds from the system timer on each call. Rnd falls in [0, 1), so the expression
    ''' runs from iMaximo down towards iMinimo, and converting to Long rounds it to a whole number.
    ''' With 1 and 10, Rnd 0 gives 10 and Rnd 0.99 gives 1.09, which rounds to 1.
    ''' </summary>
    Public Function fNumeroAleatorio(ByVal iMinimo As Integer, ByVal iMaximo As Integer) As Integer
        Randomize()
        Dim oValor As Double
        '' Calculo el número aleatorio
        oValor = CType(((iMinimo - iMaximo) * Rnd()) + iMaximo, Long)
        fNumeroAleatorio = oValor
    End Function
    ''' <summary>
    ''' Appends sLinea prefixed with the current date-time and " -&gt; ". sLinea is only read. The
    ''' writer is opened before the Try, so a file that cannot be opened throws to the caller, and
    ''' only write errors return False.
    ''' </summary>
    Public Function fEscribirLog(ByVal sArchivo As String, ByRef sLinea As String) As Boolean
        'DEVUELVE false cuando no se pudo actualizar
        'Con esta funcion se escribe en el parametro sLinea
        'Botella de LOG
        Dim oStr As New StreamWriter(sArchivo, True)
        Try
            oStr.WriteLine(Now & " -> " & sLinea)
        Catch ex As Exception
            oStr.Close()
            fEscribirLog = False
            Exit Function
        End Try
        oStr.Close()
        fEscribirLog = True
    End Function

    ''' <summary>
    ''' Counts Monday-to-Friday days between two "yyyyMMdd" dates, both ends included, so a Monday
    ''' through the following Sunday gives 5. A start after the end gives 0. The dates are rebuilt
    ''' as "yyyy/MM/dd" for CDate, and DoEvents keeps the window responsive over long ranges.
    ''' </summary>
    Public Function fDiasHabiles(ByVal sDesde As String, ByVal sHasta As String) As Integer
        Dim oDesde, oHasta As Date
        fDiasHabiles = 0
        oDesde = CDate(Mid(sDesde, 1, 4) & "/" & Mid(sDesde, 5, 2) & "/" & Mid(sDesde, 7, 2))
        oHasta = CDate(Mid(sHasta, 1, 4) & "/" & Mid(sHasta, 5, 2) & "/" & Mid(sHasta, 7, 2))
        Do While oDesde <= oHasta
            Application.DoEvents()
            If oDesde.DayOfWeek = DayOfWeek.Monday Or oDesde.DayOfWeek = DayOfWeek.Thursday Or oDesde.DayOfWeek = DayOfWeek.Tuesday Or oDesde.DayOfWeek = DayOfWeek.Friday Or oDesde.DayOfWeek = DayOfWeek.Wednesday Then
                fDiasHabiles = fDiasHabiles + 1
                oDesde = oDesde.AddDays(1)
            Else
                oDesde = oDesde.AddDays(1)
            End If
        Loop
    End Function
    ''' <summary>
    ''' Returns the Spanish month name for the Date's month.
    ''' </summary>
    Public Function fCalcularMesStr(ByVal dFecha As Date) As String
        fCalcularMesStr = ""
        Select Case dFecha.Month
            Case 1
                fCalcularMesStr = "Enero"
            Case 2
                fCalcularMesStr = "Febrero"
            Case 3
                fCalcularMesStr = "Marzo"
            Case 4
                fCalcularMesStr = "Abril"
            Case 5
                fCalcularMesStr = "Mayo"
            Case 6
                fCalcularMesStr = "Junio"
            Case 7
                fCalcularMesStr = "Julio"
            Case 8
                fCalcularMesStr = "Agosto"
            Case 9
                fCalcularMesStr = "Septiembre"
            Case 10
                fCalcularMesStr = "Octubre"
            Case 11
                fCalcularMesStr = "Noviembre"
            Case 12
                fCalcularMesStr = "Diciembre"
        End Select
    End Function
End Module
