Partial Class formJornada
    Inherits System.Windows.Forms.Form

End Class
