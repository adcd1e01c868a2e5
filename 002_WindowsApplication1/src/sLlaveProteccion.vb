''' <summary>
''' Holds values in name pairs: Serie, Modulo, legajos and the date each have an Otro counterpart.
''' </summary>
Public Structure sLlaveProteccion
    Dim Serie As String
    Dim Modulo As Integer
    Dim Fecha As Double
    Dim legajos As Integer
    Dim OtraFecha As Date
    Dim OtroSerie As String
    Dim OtroModulo As Integer
    Dim OtroLegajos As Double

End Structure
