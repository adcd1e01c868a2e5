''' <summary>
''' Pairs a concept or justification id with an export code, type and value, and carries the
''' concept's label and code and a from/to pair kept as strings.
''' </summary>
Public Class cConceptoExpo
    Public idConcepto As Long
    Public idJustificacion As Long
    Public Tipo As String
    Public CodigoExpo As String
    Public valor As Long


    Public concepto_etiqueta As String
    Public concepto_codigo As String

    Public fecha_desde As String
    Public fecha_hasta As String

End Class
