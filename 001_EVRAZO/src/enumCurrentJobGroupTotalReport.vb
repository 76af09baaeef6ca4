''' <summary>
''' Which termination report Frm_Report_ImpactAnalysisTermination shows (its isSummaryReport values).
''' </summary>
Public Enum enumCurrentJobGroupTotalReport As Integer
    ImpactAnalysisTerminationSummary = 2
    ImpactAnalysisTerminationFiveByFivePrev = 3
End Enum
