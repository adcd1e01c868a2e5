' Stands in for Crystal Reports' CrystalDecisions.CrystalReports.Engine (the report renderer's
' report objects): ReportDocument and ReportClass keep what the code sets on them.
Imports System.ComponentModel
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property DataSourceConnections As New ReportObjects(Of ConnectionInfo)
    End Class

    ''' <summary>A report compiled into the program; the subclasses name their embedded .rpt.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New ReportObjects(Of Section)
    End Class

    Public Class Section
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New ReportObjects(Of FormulaFieldDefinition)
    End Class

    Public Class FormulaFieldDefinition
        Public Property Text As String
    End Class

End Namespace
