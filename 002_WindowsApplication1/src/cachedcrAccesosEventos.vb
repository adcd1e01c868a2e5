Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel


''' <summary>
''' A component that lets a viewer obtain the access events report through the cached-report interface.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions),"report.bmp")>  _
Public Class CachedcrAccesosEventos
    Inherits Component
    Implements ICachedReport
    
    ''' <summary>
    ''' Always reports the report as cacheable. The setter discards values, so only an override can
    ''' change this.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Always false; assignments are ignored.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Uses the library's default cache timeout, and the setter has no effect.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Each call builds a new report instance and passes it this component's Site, so the report
    ''' belongs to the same container.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As crAccesosEventos = New crAccesosEventos()
        rpt.Site = Site
        Return rpt
    End Function
    
    ''' <summary>
    ''' Nothing supplies no custom cache key for any request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
    
End Class
