' Stand-in for Rockey4NDClass, the Rockey4ND USB licence key's library. No key is present on this
' machine: every call answers ERR_NO_ROCKEY and fills nothing, so no licence check passes.

Public Class Rockey4ND
    Private Const ERR_NO_ROCKEY As UInteger = &H80300003UI

    Public Function Rockey(func As UShort, ByRef handle As UShort, ByRef lp1 As UInteger, ByRef lp2 As UInteger, ByRef p1 As UShort, ByRef p2 As UShort, ByRef p3 As UShort, ByRef p4 As UShort, buffer() As Byte) As UInteger
        Return ERR_NO_ROCKEY
    End Function
End Class
