''' <summary>
''' Collects the options for one report run: template, date range, groupings, filters by person,
''' category, event, reader, visit and justification, export target and format, layout switches and
''' a selection formula. Inicializar gives most fields a default. It does not touch ArchivoExpo,
''' AgruparExpo, ResHoInfHelio, Justificacion, personasConHorario or personasConFichadas, so on a
''' reused object those keep their earlier values.
''' </summary>
Public Class cFiltroReporte
    Public idPlantilla As Long
    Public TipoReporte As String
    Public plantilla As String


    Public Desde As String 'YYYYMMDD
    Public Hasta As String 'YYYYMMDD
    Public Agrupacion1 As String
    Public Agrupacion2 As String
    Public Agrupacion3 As String
    Public Persona As Long
    Public Nombre As String
    Public apellido As String
    Public Categoria As String
    Public AgrupadoPor As String
    Public Orden As String
    Public TotalParcial As Boolean
    Public FaltaJustificar As String
    Public ExpoArchivo As Boolean
    Public ExpoPantalla As Boolean
    Public ArchivoExpo As String
    Public FormatoExpo As String
    Public TipoExpo As String
    Public AgruparExpo As Boolean
    Public SaltoPagina As Boolean
    Public HojaLetter As Boolean
    Public FormatoSimple As Boolean
    Public FormatoAsisPro As Boolean
    Public TipoPersona As String
    Public TipoEvento As String
    Public Visitado As Long
    Public EmpresaVisita As String
    Public Registrador As Long
    Public FormatoHoras As String
    Public FichaInfNoc As Boolean
    Public FichaInfPausas As Boolean
    Public ResHoInfReducido As Boolean
    Public ResHoInfHelio As Boolean

    ''' <summary>
    ''' Holds cJustificacion items for the filter; it is Nothing until Inicializar creates it.
    ''' </summary>
    Public listaJustificaciones As List(Of cJustificacion)
    Public Justificacion As Long
    Public Anormalidad As String

    Public personasConHorario As Boolean
    Public personasConFichadas As Boolean

    Public selectionFormula As String

    Public Sub Inicializar()
        idPlantilla = -1
        TipoReporte = "Entradas y Salidas" '00:Entradas y salidas, 01:Pausas, 02:Resumen de horas


        Me.plantilla = ""
        ' Desde and Hasta both start at today's date, so the default range covers a single day.
        Me.Desde = Format(Now, "yyyyMMdd")
        Me.Hasta = Format(Now, "yyyyMMdd")
        Me.Agrupacion1 = ""
        Me.Agrupacion2 = ""
        Me.Agrupacion3 = ""
        Me.Persona = -1
        Me.apellido = "" '(0-Apellido) o (1-Legajo) o 2-Nombre
        Me.Nombre = ""
        Me.Categoria = ""
        Me.Orden = "Apellido, nombre"
        Me.AgrupadoPor = "Fecha"
        Me.TotalParcial = False
        Me.FaltaJustificar = "T" '+1 del Tag
        Me.ExpoArchivo = True
        Me.ExpoPantalla = True
        Me.FormatoExpo = "AsisXXI"
        Me.TipoExpo = "Periodo" '00:Persona y concepto, 01:Periodo y concepto, 02:Persona y justificación, 03:Periodo y justificación
        Me.SaltoPagina = False
        Me.HojaLetter = False
        Me.FormatoSimple = False
        Me.FormatoAsisPro = False
        ' TipoPersona is a String, so the 0 assigned here is stored as the text "0".
        Me.TipoPersona = 0
        Me.TipoEvento = "100"
        Me.Visitado = -1
        Me.EmpresaVisita = ""
        Me.Registrador = -1
        ' A .NET format string: two-digit 24-hour hours and minutes, so 9 hours 5 minutes shows as
        ' "09:05".
        Me.FormatoHoras = "HH:mm"
        Me.FichaInfNoc = False
        Me.FichaInfPausas = False
        Me.ResHoInfReducido = False

        ' Replacing the list drops any justifications chosen before Inicializar was called.
        Me.listaJustificaciones = New List(Of cJustificacion)
        Me.Anormalidad = ""

        Me.selectionFormula = ""
    End Sub

End Class
