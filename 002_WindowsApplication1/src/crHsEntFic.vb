Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' A strongly typed wrapper over the embedded hours-by-clocking report.
''' </summary>
Public Class crHsEntFic
    Inherits ReportClass
    
    Public Overrides Property ResourceName() As String
        Get
            ' The empty setter means ResourceName cannot be changed by assignment.
            Return "crHsEntFic.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always returns True, whatever is assigned.
            Return true
        End Get
        Set 
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property FullResourceName() As String
        Get
            ' The base report class resolves the embedded .rpt through this namespace-qualified
            ' name, so it has to track the root namespace and the file name.
            Return "WindowsApplication1.crHsEntFic.rpt"
        End Get
        Set 
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from the property grid and from designer serialization. Every read fetches the
    ''' section from ReportDefinition by position.
    ''' </summary>
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This layout has no group sections, so each SectionN maps straight to index N minus
            ' 1, from 0 through 4.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 4 is the last one used, so the report needs at least five sections. Reordering
            ' them in the report changes what these accessors return.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class
