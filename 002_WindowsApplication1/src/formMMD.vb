Partial Public Class formMMD

    Inherits System.Windows.Forms.Form

End Class
