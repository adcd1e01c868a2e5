' Stands in for Crystal Reports' CrystalDecisions.Shared (the report renderer's shared types):
' the indexed collections of a report, its data-source connections, ExportOptions and RequestContext.
Imports System.Collections.Generic

Namespace CrystalDecisions.Shared

    ''' <summary>
    ''' An indexed collection of a report (sections, formula fields, connections). The .rpt layout
    ''' that would fill it is not here, so an item is made the first time its index is read and
    ''' keeps what the code sets on it.
    ''' </summary>
    Public Class ReportObjects(Of T As New)
        Friend ReadOnly Items As New List(Of T)

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                While Items.Count <= index
                    Items.Add(New T)
                End While
                Return Items(index)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A report's data-source connection: keeps the server (for a file source, its path), database
    ''' and integrated-security flag that the code sets.
    ''' </summary>
    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property IntegratedSecurity As Boolean

        Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal useIntegratedSecurity As Boolean)
            ServerName = server
            DatabaseName = database
            IntegratedSecurity = useIntegratedSecurity
        End Sub
    End Class

    ''' <summary>Named by the report classes' toolbox attribute only.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>The request handed to ICachedReport.GetCustomizedCacheKey.</summary>
    Public Class RequestContext
    End Class

End Namespace
