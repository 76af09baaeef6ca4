Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.Drawing
Imports System.ComponentModel

''' <summary>
''' Presents an embedded Crystal Reports layout as a typed ReportClass and provides an ICachedReport
''' component for it. The report class identifies its .rpt through two resource-name properties and
''' exposes the first five sections by index. The companion returns constant values for each caching
''' question and, through CreateReport, gives the cache a new report that shares the component's
''' Site.
''' </summary>
Public Class Crpt_Impact_Analysis_Termination_RacialGroups_MostFavored
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Exact file name of the embedded .rpt; the empty Set means this value cannot be overridden.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Crpt_Impact_Analysis_Termination_RacialGroups_MostFavored.rpt"
        End Get
        Set
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Since embedded resources take the root namespace plus file name, this string must change
    ''' along with either name, or the layout fails to load.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "EVRAZO.REPORTS.Crpt_Impact_Analysis_Termination_RacialGroups_MostFavored.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Section1 through Section5 read indexes 0 through 4, so they depend on the .rpt keeping at
    ''' least five sections in that order; the attributes keep them out of the property grid and
    ''' designer code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

''' <summary>
''' Gives the report cache a factory for this report; every policy property returns a fixed value.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCrpt_Impact_Analysis_Termination_RacialGroups_MostFavored
    Inherits Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Uses the library's default timeout for cached entries; writes to this property are dropped.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As Crpt_Impact_Analysis_Termination_RacialGroups_MostFavored = New Crpt_Impact_Analysis_Termination_RacialGroups_MostFavored
        ' Each request from the cache gets a new report, sited in this component's container.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing adds no request-specific part to the cache key for any request.
        Return Nothing
    End Function
End Class
