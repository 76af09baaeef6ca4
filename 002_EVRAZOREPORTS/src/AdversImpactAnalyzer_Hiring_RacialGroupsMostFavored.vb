' Binds a Crystal Reports layout, stored as an embedded .rpt resource, to a strongly typed
' ReportClass that callers can create directly with New. The resource-name overrides return fixed
' names and ignore any value assigned to them. The five section properties give indexed access to
' the report definition's sections in layout order.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Summary description for AdversImpactAnalyzer_Hiring_RacialGroupsMostFavored.
''' </summary>
Public Class AdversImpactAnalyzer_Hiring_RacialGroupsMostFavored
    Inherits ReportClass

    ''' <summary>
    ''' The setter is empty, so the name cannot be changed at runtime. Keep this short name and
    ''' FullResourceName in step with the embedded .rpt if it is renamed.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "AdversImpactAnalyzer_Hiring_RacialGroupsMostFavored.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "EVRAZO.REPORTS.AdversImpactAnalyzer_Hiring_RacialGroupsMostFavored.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Hidden from the property browser and from designer code serialization, because each section
    ''' is read live from ReportDefinition. Section1 to Section5 read indexes 0 to 4 of
    ''' ReportDefinition.Sections.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class
