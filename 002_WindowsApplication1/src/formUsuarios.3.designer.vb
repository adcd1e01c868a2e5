Partial Class formUsuarios
    Inherits System.Windows.Forms.Form

End Class
