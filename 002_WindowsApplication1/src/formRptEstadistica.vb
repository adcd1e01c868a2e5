' Imports the Crystal Reports engine and shared namespaces for a class that declares no members
' here.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class formRptEstadistica

End Class
