' Handles the base class's Load event with an empty method, so loading runs no code here.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class FormRptFichaInfWeek    
    Private Sub FormRptFichaInfWeek_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
