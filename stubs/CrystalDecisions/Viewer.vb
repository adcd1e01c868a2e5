' Stands in for Crystal Reports' CrystalDecisions.Windows.Forms.CrystalReportViewer (the report
' renderer's viewer control): it shows the name of its report source and what the code set on it.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        ''' <summary>
        ''' Unlike Crystal Reports' viewer, which renders the report's pages under a toolbar, this
        ''' stub shows only a few lines of plain text in one read-only box.
        ''' </summary>
        Private ReadOnly txtReport As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both, .WordWrap = False, .TabStop = False}
        Private oReportSource As Object

        Public Property ActiveViewIndex As Integer
        Public Property ShowLogo As Boolean = True
        Public Property ToolPanelWidth As Integer
        Public Property SelectionFormula As String

        Public Sub New()
            Controls.Add(txtReport)
        End Sub

        Public Property ReportSource As Object
            Get
                Return oReportSource
            End Get
            Set(ByVal value As Object)
                oReportSource = value
                RefreshReport()
            End Set
        End Property

        ''' <summary>Shows the report's name, its data sources, formula field texts and selection formula.</summary>
        Public Sub RefreshReport()
            Dim lines As New List(Of String)
            If TypeOf oReportSource Is ReportClass Then
                lines.Add("Report: " & CType(oReportSource, ReportClass).ResourceName)
            ElseIf oReportSource IsNot Nothing Then
                lines.Add("Report: " & oReportSource.ToString())
            End If
            Dim rpt As ReportDocument = TryCast(oReportSource, ReportDocument)
            If rpt IsNot Nothing Then
                For Each cnx In rpt.DataSourceConnections.Items
                    lines.Add("Data source: " & cnx.ServerName & " " & cnx.DatabaseName)
                Next
                For i As Integer = 0 To rpt.DataDefinition.FormulaFields.Items.Count - 1
                    lines.Add("Formula " & i & ": " & rpt.DataDefinition.FormulaFields(i).Text)
                Next
            End If
            If Not String.IsNullOrEmpty(SelectionFormula) Then lines.Add("Selection: " & SelectionFormula)
            txtReport.Lines = lines.ToArray()
        End Sub
    End Class

End Namespace
