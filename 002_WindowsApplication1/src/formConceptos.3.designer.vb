Partial Class formConceptos
    Inherits System.Windows.Forms.Form

End Class
