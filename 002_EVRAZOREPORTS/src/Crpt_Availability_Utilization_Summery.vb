' Binds the embedded Crystal Reports layout Crpt_Availability_Utilization_Summery.rpt to a typed
' ReportClass, and adds a companion component through which a report cache obtains instances. The
' report class pins its resource names and maps five section properties onto section positions 0
' to 4. The ICachedReport wrapper answers the cache's questions with fixed values and builds a new
' report in CreateReport.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel



Public Class Crpt_Availability_Utilization_Summery
    Inherits ReportClass
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' A fixed name. Assignments are discarded by the empty setter.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Crpt_Availability_Utilization_Summery.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Must equal the embedded resource's qualified name for the layout to load. Like the other
    ''' overrides here, it ignores writes.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "EVRAZO.REPORTS.Crpt_Availability_Utilization_Summery.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Section properties are positional lookups into ReportDefinition.Sections. Here SectionN
    ''' reads index N-1, so Section3 reads index 2. If sections are added to or removed from the
    ''' .rpt, these can return the wrong band.
    ''' </summary>
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As Section
        Get
            ' The last index read is 4, which assumes the layout has at least five sections.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

''' <summary>
''' The icon shown in the toolbox comes from report.bmp in the assembly of ExportOptions.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedCrpt_Availability_Utilization_Summery
    Inherits Component
    Implements ICachedReport
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Always tells the cache that this report may be cached. The setter does nothing.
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
    ''' Always False for sharing database logon info, whatever is assigned.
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
    ''' Uses the library's default cache timeout and ignores any value set.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Each call returns a new report sited in this component's container. The report gets Nothing
    ''' when the component has no Site.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As Crpt_Availability_Utilization_Summery = New Crpt_Availability_Utilization_Summery
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    ''' <summary>
    ''' No customized key is supplied; the request is not examined.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
End Class
