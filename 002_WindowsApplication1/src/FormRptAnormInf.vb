' Attaches an empty handler to the base class's Load event, so loading does no extra work.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class FormRptAnormInf       
    Private Sub FormRptAnormInf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
