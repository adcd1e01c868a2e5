' Declares the class with an empty body, so it defines no fields, methods or event handlers.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class FormRptEntSaInfFecha

End Class
