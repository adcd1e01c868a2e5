''' <summary>
''' Shows the result of a clock connection test; frmRegistradores fills lvResultado before
''' opening it.
''' </summary>
Public Class formResultado

End Class
