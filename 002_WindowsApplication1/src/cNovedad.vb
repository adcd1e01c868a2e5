' Holds one dated entry: type, a from/to range in two text forms, Afecta, linked horario,
' justification and anomaly ids, three feriado S/N flags and a seven-character Dias mask.
' AplicaDia reads that mask to decide whether a given yyyyMMdd date applies. Inicializar sets the
' mask to all zeros.
Option Strict Off
Public Class cNovedad
    Public IDNovedad As Long
    Public Descripcion As String
    Public Tipo As String
    Public Desde As String
    Public DesdeStr As String
    Public Hasta As String
    Public HastaStr As String
    Public Afecta As String
    Public Horario As Long
    Public Justificacion As Long
    Public Anormalidad As Integer
    Public FeriadoPagaNormales As String 'feriados
    Public FeriadoPagaExtras As String 'feriados
    Public FeriadoCruzaDia As String
    Public Operacion As Integer
    Public Cambio As Boolean

    Public LegajosAnteriores As String
    Public Dias As String


    Sub Inicializar()
        Me.IDNovedad = -1
        Me.Descripcion = ""
        Me.Tipo = "H"
        Me.Desde = ""
        Me.DesdeStr = ""
        Me.Hasta = ""
        Me.HastaStr = ""
        Me.Afecta = ""
        Me.Horario = -1
        Me.Justificacion = -1
        Me.Anormalidad = -1
        Me.FeriadoPagaNormales = "N"
        Me.FeriadoPagaExtras = "N"
        Me.FeriadoCruzaDia = "N"
        Me.Operacion = tVIEW
        Me.Cambio = False

        Me.LegajosAnteriores = ""
        ' With every character "0", AplicaDia returns False for any date until the mask is
        ' changed.
        Me.Dias = "0000000"
    End Sub

    ''' <summary>
    ''' Cuts fecha as characters 1-4 year, 5-6 month and 7-8 day, then checks the Dias character for
    ''' that weekday. Positions 0-4 are Monday to Friday, 5 is Sunday and 6 is Saturday, so a Sunday
    ''' date reads Dias(5). A non-numeric or impossible date, or a Dias shorter than the needed
    ''' position, throws, and the exception is swallowed.
    ''' </summary>
    Function AplicaDia(ByVal fecha As String) As Boolean

        Try
            Dim fechac As Date
            fechac = New Date(CInt(Mid(fecha, 1, 4)), CInt(Mid(fecha, 5, 2)), CInt(Mid(fecha, 7, 2)))

            If fechac.DayOfWeek = DayOfWeek.Monday Then

                If Me.Dias.Chars(0) = "1" Then
                    Return True
                End If

            ElseIf fechac.DayOfWeek = DayOfWeek.Tuesday Then
                If Me.Dias.Chars(1) = "1" Then
                    Return True
                End If
            ElseIf fechac.DayOfWeek = DayOfWeek.Wednesday Then
                If Me.Dias.Chars(2) = "1" Then
                    Return True
                End If
            ElseIf fechac.DayOfWeek = DayOfWeek.Thursday Then
                If Me.Dias.Chars(3) = "1" Then
                    Return True
                End If

            ElseIf fechac.DayOfWeek = DayOfWeek.Friday Then
                If Me.Dias.Chars(4) = "1" Then
                    Return True
                End If
            ElseIf fechac.DayOfWeek = DayOfWeek.Sunday Then
                If Me.Dias.Chars(5) = "1" Then
                    Return True
                End If
            ElseIf fechac.DayOfWeek = DayOfWeek.Saturday Then
                If Me.Dias.Chars(6) = "1" Then
                    Return True
                End If

            End If
        Catch ex As Exception

        End Try

        ' Reached when the weekday's character is not "1" or when parsing failed.
        Return False

    End Function
End Class
