' Stand-in for Excel as CreateObject("Excel.Application") reaches it (Mono's CreateObject makes the
' class beside the program whose ProgId fits). A workbook keeps what the program puts into the
' cells of its sheet, and SaveAs writes them to the file: one line per row, cells split by tabs.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks
    Public Property DisplayAlerts As Boolean = True

    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Add() As Workbook
        Return New Workbook
    End Function
End Class

Public Class Workbook
    Private ReadOnly hojas As New List(Of Worksheet) From {New Worksheet}

    Public ReadOnly Property Worksheets(Index As Integer) As Worksheet
        Get
            Return hojas(Index - 1)
        End Get
    End Property

    Public Sub SaveAs(Filename As String)
        Dim hoja As Worksheet = hojas(0)
        Dim filas As Integer = 0, columnas As Integer = 0
        For Each celda In hoja.Celdas.Keys
            filas = Math.Max(filas, celda.Key) : columnas = Math.Max(columnas, celda.Value)
        Next
        Dim lineas As New List(Of String)
        For f As Integer = 1 To filas
            Dim valores As New List(Of String)
            For c As Integer = 1 To columnas
                Dim valor As Object = Nothing
                hoja.Celdas.TryGetValue(New KeyValuePair(Of Integer, Integer)(f, c), valor)
                valores.Add(If(valor Is Nothing OrElse IsDBNull(valor), "", CStr(valor)))
            Next
            lineas.Add(String.Join(vbTab, valores))
        Next
        File.WriteAllLines(Filename, lineas)
    End Sub
End Class

Public Class Worksheet
    ''' <summary>The values put into cells, by (row, column) from 1.</summary>
    Friend ReadOnly Celdas As New Dictionary(Of KeyValuePair(Of Integer, Integer), Object)

    Public ReadOnly Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Range
        Get
            Return New Range(Me, RowIndex, ColumnIndex)
        End Get
    End Property

    ''' <summary>A cell by its A1 address, e.g. "B12".</summary>
    Public ReadOnly Property Range(Cell1 As String) As Range
        Get
            Dim letras As String = Cell1.TrimEnd("0123456789".ToCharArray()).ToUpperInvariant()
            Dim columna As Integer = 0
            For Each letra As Char In letras
                columna = columna * 26 + Asc(letra) - Asc("A"c) + 1
            Next
            Return New Range(Me, CInt(Cell1.Substring(letras.Length)), columna)
        End Get
    End Property
End Class

Public Class Range
    Private ReadOnly hoja As Worksheet, fila, columna As Integer

    Friend Sub New(hoja As Worksheet, fila As Integer, columna As Integer)
        Me.hoja = hoja : Me.fila = fila : Me.columna = columna
    End Sub

    Public Property Value As Object
        Get
            Dim v As Object = Nothing
            hoja.Celdas.TryGetValue(New KeyValuePair(Of Integer, Integer)(fila, columna), v)
            Return v
        End Get
        Set(v As Object)
            hoja.Celdas(New KeyValuePair(Of Integer, Integer)(fila, columna)) = v
        End Set
    End Property

    ''' <summary>Copies the rows of an ADO recordset from here down and right; returns how many.</summary>
    Public Function CopyFromRecordset(Data As Object) As Integer
        Dim n As Integer = 0
        Do Until Data.EOF
            For c As Integer = 0 To Data.Fields.Count - 1
                hoja.Celdas(New KeyValuePair(Of Integer, Integer)(fila + n, columna + c)) = Data.Fields.Item(c).Value
            Next
            n += 1
            Data.MoveNext()
        Loop
        Return n
    End Function
End Class
