Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed compensation analysis report: the company header text objects over the CompensationAnalysis table.
''' </summary>
Public Class Crpt_CompensationAnalysis
    Inherits ReportClass

    Public Sub New()
        MyBase.New(5, "CompanyName", "CompanyAddress", "CompanyCSZ", "CompanyLAYE")
    End Sub
End Class
