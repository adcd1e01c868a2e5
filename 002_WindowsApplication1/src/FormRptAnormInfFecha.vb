' Declares the class with an empty body, adding no members or handlers.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class FormRptAnormInfFecha

End Class
