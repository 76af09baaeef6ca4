' Fills a caller-supplied string array with job group hiring statistics from parallel applicant
' and external-hire count arrays, using AAPFunctions for every computed value.
Imports System
Imports System.Windows.Forms

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits MDIChild

    ''' <summary>
    ''' Applicants needs at least seven elements, ExtHires five and Results sixteen; only Results is
    ''' written, in place.
    ''' </summary>
    Public Sub CalculateJGAnalysisForHiring(ByRef Applicants() As Integer, ByRef ExtHires() As Integer, ByRef Results() As String)
        log.Debug(">>")

        ' Applicants(3) gets no percentage here and is used only in the first deviation test.
        Results(0) = AAPFunctions.Percentage(Applicants(0), Applicants(1))
        Results(1) = AAPFunctions.Percentage(Applicants(0), Applicants(2))
        Results(2) = AAPFunctions.Percentage(Applicants(0), Applicants(4))
        Results(3) = AAPFunctions.Percentage(Applicants(0), Applicants(5))
        Results(4) = AAPFunctions.Percentage(Applicants(0), Applicants(6))

        ' ExtHires has no entries for Applicants(3) or (6), so slots 8 and 11 hold fixed "N/A"
        ' text.
        Results(5) = AAPFunctions.RateofSubmission(Applicants(0), ExtHires(0))
        Results(6) = AAPFunctions.RateofSubmission(Applicants(1), ExtHires(1))
        Results(7) = AAPFunctions.RateofSubmission(Applicants(2), ExtHires(2))
        Results(8) = "N/A"
        Results(9) = AAPFunctions.RateofSubmission(Applicants(4), ExtHires(3))
        Results(10) = AAPFunctions.RateofSubmission(Applicants(5), ExtHires(4))
        Results(11) = "N/A"

        Results(12) = AAPFunctions.ImpactRatio(Applicants(1), Applicants(2), ExtHires(1), ExtHires(2))
        Results(13) = AAPFunctions.ImpactRatio(Applicants(4), Applicants(5), ExtHires(3), ExtHires(4))
        ' Applicants(0) is reduced first, e.g. 100 minus 20 passes 80.
        Results(14) = AAPFunctions.TwoStandardDeviationTest((Applicants(0) - Applicants(3)), (Applicants(1)), (Applicants(2)), _
                                                            ExtHires(0), ExtHires(1), ExtHires(2))
        Results(15) = AAPFunctions.TwoStandardDeviationTest((Applicants(0) - Applicants(6)), (Applicants(4)), (Applicants(5)), _
                                                            ExtHires(0), ExtHires(3), ExtHires(4))
        log.Debug("<<")
    End Sub

End Class
