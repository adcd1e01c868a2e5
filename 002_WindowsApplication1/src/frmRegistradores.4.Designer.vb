Partial Class frmRegistradores
    Inherits System.Windows.Forms.Form

End Class
