Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed compensation analysis report: the company header text objects over the CompensationAnalysis table.
''' </summary>
Public Class Crpt_CompensationAnalysis
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub
End Class
