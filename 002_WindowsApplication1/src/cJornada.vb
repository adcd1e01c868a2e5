''' <summary>
''' Holds one day row of a schedule: day text and number, entry and exit values, three Ext slots, up
''' to three concept and quantity pairs, entry limits and pause values. Inicializar and
''' LimpiarValores set the same value fields. Inicializar also resets ID, IDHorario and Operacion,
''' which LimpiarValores keeps, so a row can be cleared without changing its identity or its
''' IDHorario.
''' </summary>
Public Class cJornada
    Public ID As Integer
    Public IDHorario As Integer
    Public DiasStr As String
    Public DiaNum As Int32
    Public E1 As Integer
    Public E2 As Integer
    Public S1 As Integer
    Public S2 As Integer
    Public ExE As Integer
    Public ExS As Integer
    Public Ext1 As Integer
    Public Ext2 As Integer
    Public Ext3 As Integer

    Public Concepto1 As Integer
    Public Concepto2 As Integer
    Public Concepto3 As Integer
    Public Cantidad1 As Integer
    Public Cantidad2 As Integer
    Public Cantidad3 As Integer

    Public EntradaTope As String
    Public EntradaMinima As String

    Public PausaE As Integer
    Public PausaS As Integer
    Public PausaTiempo As Integer
    Public CambioDia As Integer


    Public Operacion As Integer
    Public Cambio As Boolean

    Sub Inicializar()
        Me.ID = -1
        Me.IDHorario = -1
        Me.DiasStr = ""
        Me.DiaNum = 0
        Me.E1 = -9999
        Me.E2 = -9999
        Me.S1 = -9999
        Me.S2 = -9999
        Me.ExE = -9999
        Me.ExS = -9999
        Me.Ext1 = -1
        Me.Ext2 = -1
        Me.Ext3 = -1
        Me.Concepto1 = -1
        Me.Concepto2 = -1
        Me.Concepto3 = -1
        Me.Cantidad1 = 0
        Me.Cantidad2 = 0
        Me.Cantidad3 = 0
        ' EntradaTope is a String, so -9999 is stored as the text "-9999"; comparing it with the
        ' Integer time fields needs a conversion.
        Me.EntradaTope = -9999
        Me.PausaE = -9999
        Me.PausaS = -9999
        Me.PausaTiempo = 0
        Me.Operacion = tVIEW
    End Sub
    ''' <summary>
    ''' Neither routine sets Cambio, EntradaMinima or CambioDia, so those keep whatever they held.
    ''' </summary>
    Sub LimpiarValores()
        Me.DiasStr = ""
        Me.DiaNum = 0
        Me.E1 = -9999
        Me.E2 = -9999
        Me.S1 = -9999
        Me.S2 = -9999
        Me.ExE = -9999
        Me.ExS = -9999
        Me.Ext1 = -1
        Me.Ext2 = -1
        Me.Ext3 = -1
        Me.Concepto1 = -1
        Me.Concepto2 = -1
        Me.Concepto3 = -1
        Me.Cantidad1 = 0
        Me.Cantidad2 = 0
        Me.Cantidad3 = 0
        Me.EntradaTope = -9999
        Me.PausaE = -9999
        Me.PausaS = -9999
        Me.PausaTiempo = 0
    End Sub
End Class
