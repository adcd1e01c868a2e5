' Declares a class with no members here, compiled with Option Strict off so that late binding is
' allowed.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class FormRptFichaInfPausa

End Class
