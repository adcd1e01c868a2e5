Partial Class formHorarios
    Inherits System.Windows.Forms.Form

End Class
