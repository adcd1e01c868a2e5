Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMeldavik As DevComponents.DotNetBar.LabelX

End Class
