Imports EVRAZO.MAINDATABASE
Imports EVRAZO.REGISTRY
Imports EVRAZO.FUNCTIONS
Imports System.Data.SqlClient
Imports log4net
Imports EVRAZO.MESSAGESTRING

Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild
    
    ''' <summary>
    ''' Applicants needs at least 7 entries, ExtHires at least 5 and Results at least 16, or an
    ''' index is out of range. Every Results slot from 0 to 15 is overwritten.
    ''' </summary>
    Public Sub CalculateJGAnalysisForHiring(ByRef Applicants As Integer(), ByRef ExtHires As Integer(), ByRef Results As String())
        log.Debug(">>")

        'No. of Males vs No. of Females Selection Rate of Qualified Selection Rate of Non-Minority Male  vs Selection Rate of Non Minority Females Selection Rate of Minority Male vs Selection Rate of Minority Female
        Results(0) = AAPFunctions.Percentage(Applicants(0), Applicants(1))
        Results(1) = AAPFunctions.Percentage(Applicants(0), Applicants(2))
        Results(2) = AAPFunctions.Percentage(Applicants(0), Applicants(4))
        
        Results(3) = AAPFunctions.Percentage(Applicants(0), Applicants(5))
        Results(4) = AAPFunctions.Percentage(Applicants(0), Applicants(6))

        'Selection Rate Total Applicants Selection Rate of Male Applicants  vs Selection Rate of Female Applicants Selection Rate of Non Minority Male  vs Selection Rate of Non Minority Females Selection Rate of Minority Male vs Selection Rate of Minority Female
        Results(5) = AAPFunctions.RateofSubmission(Applicants(0), ExtHires(0))
        Results(6) = AAPFunctions.RateofSubmission(Applicants(1), ExtHires(1))
        Results(7) = AAPFunctions.RateofSubmission(Applicants(2), ExtHires(2))
        ' The fixed "N/A" keeps slots 8 and 11 in the result layout without computing a rate.
        Results(8) = "N/A"
        ' From here the ExtHires index runs one below the Applicants index: Applicants(4) pairs
        ' with ExtHires(3), and Applicants(5) with ExtHires(4).
        Results(9) = AAPFunctions.RateofSubmission(Applicants(4), ExtHires(3))
        Results(10) = AAPFunctions.RateofSubmission(Applicants(5), ExtHires(4))
        Results(11) = "N/A"

        'Impact Ratio Impact Ratio for Males vs Females Impact Ratio for Non-Minority Male  vs Impact Ratio for Non Minority Female Impact Ratio for Minority Male  vs Impact Ratio for Minority Female
        Results(12) = AAPFunctions.ImpactRatio(Applicants(1), Applicants(2), ExtHires(1), ExtHires(2))
        Results(13) = AAPFunctions.ImpactRatio(Applicants(4), Applicants(5), ExtHires(3), ExtHires(4))

        'Two Standard Deviation Test of Selection Rate Males vs Females Non-Minority Male vs Non-Minority Female Minority Male vs Minority Female
        Results(14) = AAPFunctions.TwoStandardDeviationTest(Applicants(0) - Applicants(3), Applicants(1), Applicants(2), ExtHires(0), ExtHires(1), ExtHires(2))
        Results(15) = AAPFunctions.TwoStandardDeviationTest(Applicants(0) - Applicants(6), Applicants(4), Applicants(5), ExtHires(0), ExtHires(3), ExtHires(4))

        log.Debug("<<")

    End Sub
End Class
