''' <summary>
''' Holds one marking record with its date, hour, number, reader, event, state, four linked ids and
''' text forms of date and hour. Inicializar resets the ids to -1, Hora to -9999, Estado to "N" and
''' the count to 0. It leaves FechaSTR and HoraSTR as they were.
''' </summary>
Public Class cFichada
    Public id As Long
    Public Fecha As String
    Public Hora As Integer
    Public Numero As String
    Public Registrador As String
    Public Evento As String
    Public Estado As String

    Public idPersona As Long
    Public idReloj As Long
    Public idVisitado As Long
    Public idResultado As Long

    Public FechaSTR As String
    Public HoraSTR As String

    Public CantidadFichadas As Integer
    Public Sub Inicializar()
        id = -1
        Fecha = ""
        Hora = -9999
        Numero = ""
        Registrador = ""
        Evento = ""
        Estado = "N"

        idPersona = -1
        idReloj = -1
        idVisitado = -1
        idResultado = -1

        CantidadFichadas = 0
    End Sub

End Class
