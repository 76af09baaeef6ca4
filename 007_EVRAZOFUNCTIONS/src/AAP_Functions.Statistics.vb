''' <summary>
''' Statistics of the impact analyses (hiring, promotions, terminations), returned as the text that
''' the labels and report cells show: percentages as "12.5%", standard deviations as "2.35",
''' Fisher probabilities as "0.0123", and "N/A" where a figure cannot be computed.
''' A pair is always given as group A (men, non-minorities or the most favored group) then group
''' B; counts arrive as numbers, label texts or DataRow items.
''' For hiring and promotions the most favored group has the highest selection rate; for
''' terminations, the lowest termination rate.
''' </summary>
Partial Public Class AAP_Functions

    Private Const Stat_NA As String = "N/A"
    Private Const NonMin_Code As String = "Non-Min"
    Private Const Min_Code As String = "Min"
    ''' <summary>Race groups in column order; the short code of a most favored race group.</summary>
    Private Shared ReadOnly Race_Codes() As String = {"W", "B", "H", "A", "P", "N", "T"}
    Private Shared ReadOnly Race_Names() As String = {"Whites", "Blacks", "Hispanics", "Asians/Pacific Islanders", "Native Hawaiians", "American Indians/Alaska Natives", "Two or More Races"}

    Public ReadOnly Property femalesName As String = "Females"
    Public ReadOnly Property malesName As String = "Males"
    Public ReadOnly Property minoritiesName As String = "Minorities"
    Public ReadOnly Property nonMinoritiesName As String = "Non-Minorities"

#Region "Helpers"

    ''' <summary>A count given as number, text or DataRow item; empty or null counts as 0.</summary>
    Private Shared Function Stat_Num(ByVal value As Object) As Double
        If value Is Nothing OrElse IsDBNull(value) OrElse CStr(value).Trim = "" Then Return 0
        Return CDbl(value)
    End Function

    ''' <summary>Selected / pool, NaN for an empty pool.</summary>
    Private Shared Function Stat_Rate(ByVal pool As Object, ByVal selected As Object) As Double
        Dim n As Double = Stat_Num(pool)
        If n <= 0 Then Return Double.NaN
        Return Stat_Num(selected) / n
    End Function

    Private Shared Function Stat_Percent(ByVal value As Double) As String
        If Double.IsNaN(value) OrElse Double.IsInfinity(value) Then Return Stat_NA
        Return String.Format("{0:0.0}", value) & "%"
    End Function

    ''' <summary>top / bottom as a percentage; N/A when either rate is missing or bottom is 0.</summary>
    Private Shared Function Stat_Ratio(ByVal top As Double, ByVal bottom As Double) As String
        If Double.IsNaN(top) OrElse Double.IsNaN(bottom) OrElse bottom = 0 Then Return Stat_NA
        Return Stat_Percent(top / bottom * 100)
    End Function

    ''' <summary>
    ''' Index of the most favored rate (highest, or lowest for terminations); the first one wins a
    ''' tie; -1 when no group has a pool.
    ''' </summary>
    Private Shared Function Stat_Best(ByVal rates() As Double, ByVal termination As Boolean) As Integer
        Dim best As Integer = -1
        For i As Integer = 0 To rates.Length - 1
            If Not Double.IsNaN(rates(i)) AndAlso (best < 0 OrElse If(termination, rates(i) < rates(best), rates(i) > rates(best))) Then best = i
        Next
        Return best
    End Function

    ''' <summary>
    ''' Z of the difference of the two selection rates, rate A minus rate B, over the standard error
    ''' sqrt(P(1-P)(1/nA + 1/nB)) with P the overall rate totalSelected / total; NaN when a pool is
    ''' empty or P is 0 or 1.
    ''' </summary>
    Private Shared Function Stat_Z(ByVal total As Object, ByVal poolA As Object, ByVal poolB As Object, ByVal totalSelected As Object, ByVal selectedA As Object, ByVal selectedB As Object) As Double
        Dim n As Double = Stat_Num(total), nA As Double = Stat_Num(poolA), nB As Double = Stat_Num(poolB)
        If n <= 0 OrElse nA <= 0 OrElse nB <= 0 Then Return Double.NaN
        Dim p As Double = Stat_Num(totalSelected) / n
        If p <= 0 OrElse p >= 1 Then Return Double.NaN
        Return (Stat_Num(selectedA) / nA - Stat_Num(selectedB) / nB) / Math.Sqrt(p * (1 - p) * (1 / nA + 1 / nB))
    End Function

    Private Shared Function Stat_Deviations(ByVal z As Double) As String
        If Double.IsNaN(z) Then Return Stat_NA
        z = Math.Round(z, 2)
        If z = 0 Then z = 0
        Return String.Format("{0:0.00}", z)
    End Function

    ''' <summary>
    ''' Two-tailed Fisher exact probability of the 2x2 table (selected and not selected of A and
    ''' of B): the sum of the probabilities of all tables with the same margins that are no more
    ''' likely than the observed one.
    ''' </summary>
    Private Shared Function Stat_Fisher(ByVal poolA As Object, ByVal poolB As Object, ByVal selectedA As Object, ByVal selectedB As Object) As String
        Dim a As Integer = CInt(Stat_Num(selectedA)), b As Integer = CInt(Stat_Num(poolA)) - a
        Dim c As Integer = CInt(Stat_Num(selectedB)), d As Integer = CInt(Stat_Num(poolB)) - c
        If a < 0 OrElse b < 0 OrElse c < 0 OrElse d < 0 OrElse a + b = 0 OrElse c + d = 0 Then Return Stat_NA
        Dim n As Integer = a + b + c + d, rowA As Integer = a + b, selected As Integer = a + c
        Dim logFact(n) As Double
        For i As Integer = 1 To n
            logFact(i) = logFact(i - 1) + Math.Log(i)
        Next
        Dim logP As Func(Of Integer, Double) = Function(x) logFact(rowA) + logFact(n - rowA) + logFact(selected) + logFact(n - selected) - logFact(n) _
            - logFact(x) - logFact(rowA - x) - logFact(selected - x) - logFact(n - rowA - selected + x)
        Dim observed As Double = logP(a), p As Double = 0
        For x As Integer = Math.Max(0, selected - (n - rowA)) To Math.Min(rowA, selected)
            Dim lp As Double = logP(x)
            If lp <= observed + 0.0000001 Then p += Math.Exp(lp)
        Next
        Return String.Format("{0:0.0000}", Math.Min(p, 1))
    End Function

    ''' <summary>Short code of the most favored of the seven race groups (7 pools, then 7 counts).</summary>
    Private Shared Function Stat_Race_Best(ByVal counts() As Object, ByVal termination As Boolean, ByRef pool As Integer, ByRef selected As Integer) As String
        Dim best As Integer = Stat_Best(Stat_Race_Rates(counts), termination)
        If best < 0 Then Return Stat_NA
        pool = CInt(Stat_Num(counts(best)))
        selected = CInt(Stat_Num(counts(best + 7)))
        Return Race_Codes(best)
    End Function

    Private Shared Function Stat_Race_Rates(ByVal counts() As Object) As Double()
        Dim rates(6) As Double
        For i As Integer = 0 To 6
            rates(i) = Stat_Rate(counts(i), counts(i + 7))
        Next
        Return rates
    End Function

    ''' <summary>Impact ratio of each race group against the most favored one.</summary>
    Private Shared Function Stat_Race_Ratios(ByVal counts() As Object, ByVal termination As Boolean) As Group
        Dim rates() As Double = Stat_Race_Rates(counts)
        Dim best As Integer = Stat_Best(rates, termination)
        Dim ratios(6) As String
        For i As Integer = 0 To 6
            If best < 0 Then
                ratios(i) = Stat_NA
            ElseIf termination Then
                ratios(i) = Stat_Ratio(rates(best), rates(i))
            Else
                ratios(i) = Stat_Ratio(rates(i), rates(best))
            End If
        Next
        Return New Group(ratios)
    End Function

#End Region

#Region "Rates and percentages"

    ''' <summary>Selection rate: selected / pool (pool first), e.g. 10 of 40 gives "25.0%".</summary>
    Public Function RateofSubmission(ByVal pool As Object, ByVal selected As Object) As String
        Return Stat_Percent(Stat_Rate(pool, selected) * 100)
    End Function

    ''' <summary>Share of the part in the total (total first).</summary>
    Public Function Percentage(ByVal total As Object, ByVal part As Object) As String
        Return Stat_Percent(Stat_Rate(total, part) * 100)
    End Function

    ''' <summary>As Percentage, but an empty total gives "0.0%" instead of N/A.</summary>
    Public Function Percentage_0(ByVal total As Object, ByVal part As Object) As String
        If Stat_Num(total) <= 0 Then Return Stat_Percent(0)
        Return Percentage(total, part)
    End Function

    ''' <summary>Share of a group in the termination pool; N/A while the job group has no terminations.</summary>
    Public Function PercentageTermination(ByVal totalEmployees As Object, ByVal groupEmployees As Object, ByVal terminatedTotal As Object) As String
        If Stat_Num(terminatedTotal) <= 0 Then Return Stat_NA
        Return Percentage(totalEmployees, groupEmployees)
    End Function

    ''' <summary>A report figure with one decimal; 0.0 for a value that is not a number.</summary>
    Public Function Format_Into_String_0(ByVal value As Double) As String
        If Double.IsNaN(value) OrElse Double.IsInfinity(value) Then value = 0
        Return String.Format("{0:0.0}", value)
    End Function

#End Region

#Region "Most favored group"

    ''' <summary>malesName/femalesName for the sex pair, "Non-Min"/"Min" for the race pair.</summary>
    Public Function MostFavored(ByVal poolA As Object, ByVal poolB As Object, ByVal selectedA As Object, ByVal selectedB As Object, ByVal isSexComparison As Boolean) As String
        Return Stat_Pair_Name(Stat_Best({Stat_Rate(poolA, selectedA), Stat_Rate(poolB, selectedB)}, False), isSexComparison)
    End Function

    Public Function MostFavoredTermination(ByVal poolA As Object, ByVal poolB As Object, ByVal terminatedA As Object, ByVal terminatedB As Object, ByVal isSexComparison As Boolean) As String
        Return Stat_Pair_Name(Stat_Best({Stat_Rate(poolA, terminatedA), Stat_Rate(poolB, terminatedB)}, True), isSexComparison)
    End Function

    Private Function Stat_Pair_Name(ByVal best As Integer, ByVal isSexComparison As Boolean) As String
        If best < 0 Then Return Stat_NA
        Dim names() As String = If(isSexComparison, {malesName, femalesName}, {NonMin_Code, Min_Code})
        Return names(best)
    End Function

    ''' <summary>Report name of the race pair's most favored code.</summary>
    Public Function MostFavoredNonMinMinToLongNames(ByVal shortName As String) As String
        If shortName = NonMin_Code Then Return nonMinoritiesName
        If shortName = Min_Code Then Return minoritiesName
        Return shortName
    End Function

    ''' <summary>
    ''' Code (W, B, H, A, P, N, T) of the most favored race group from the 7 pools then the 7
    ''' selected counts; its pool and selected count go to the last two arguments (left as they are
    ''' when no group has a pool, and then N/A is returned).
    ''' </summary>
    Public Function MostFavoredWBHAPNT(ByVal poolW As Object, ByVal poolB As Object, ByVal poolH As Object, ByVal poolA As Object, ByVal poolP As Object, ByVal poolN As Object, ByVal poolT As Object,
                                       ByVal selectedW As Object, ByVal selectedB As Object, ByVal selectedH As Object, ByVal selectedA As Object, ByVal selectedP As Object, ByVal selectedN As Object, ByVal selectedT As Object,
                                       ByRef mostFavoredPool As Integer, ByRef mostFavoredSelected As Integer) As String
        Return Stat_Race_Best({poolW, poolB, poolH, poolA, poolP, poolN, poolT, selectedW, selectedB, selectedH, selectedA, selectedP, selectedN, selectedT}, False, mostFavoredPool, mostFavoredSelected)
    End Function

    Public Function MostFavoredWBHAPNTTermination(ByVal poolW As Object, ByVal poolB As Object, ByVal poolH As Object, ByVal poolA As Object, ByVal poolP As Object, ByVal poolN As Object, ByVal poolT As Object,
                                                  ByVal terminatedW As Object, ByVal terminatedB As Object, ByVal terminatedH As Object, ByVal terminatedA As Object, ByVal terminatedP As Object, ByVal terminatedN As Object, ByVal terminatedT As Object,
                                                  ByRef mostFavoredPool As Integer, ByRef mostFavoredTerminated As Integer) As String
        Return Stat_Race_Best({poolW, poolB, poolH, poolA, poolP, poolN, poolT, terminatedW, terminatedB, terminatedH, terminatedA, terminatedP, terminatedN, terminatedT}, True, mostFavoredPool, mostFavoredTerminated)
    End Function

    Public Function MostFavoredWBHAPNTToLongNames(ByVal code As String) As String
        Dim i As Integer = Array.IndexOf(Race_Codes, code)
        Return If(i < 0, code, Race_Names(i))
    End Function

    ''' <summary>
    ''' Pool and selected count (pairs per group, W to T) of the group with the given code, into
    ''' the first two arguments; they keep their value for an unknown code.
    ''' </summary>
    Public Sub MostFavored_ValuesFor_FisherExactTest(ByRef pool As Integer, ByRef selected As Integer, ByVal mostFavoredCode As String,
                                                     ByVal poolW As Integer, ByVal selectedW As Integer, ByVal poolB As Integer, ByVal selectedB As Integer,
                                                     ByVal poolH As Integer, ByVal selectedH As Integer, ByVal poolA As Integer, ByVal selectedA As Integer,
                                                     ByVal poolP As Integer, ByVal selectedP As Integer, ByVal poolN As Integer, ByVal selectedN As Integer,
                                                     ByVal poolT As Integer, ByVal selectedT As Integer)
        Dim i As Integer = Array.IndexOf(Race_Codes, mostFavoredCode)
        If i < 0 Then Return
        pool = {poolW, poolB, poolH, poolA, poolP, poolN, poolT}(i)
        selected = {selectedW, selectedB, selectedH, selectedA, selectedP, selectedN, selectedT}(i)
    End Sub

#End Region

#Region "Impact ratios"

    ''' <summary>Rate of B / rate of A (pools, then selected counts).</summary>
    Public Function ImpactRatio(ByVal poolA As Object, ByVal poolB As Object, ByVal selectedA As Object, ByVal selectedB As Object) As String
        Return Stat_Ratio(Stat_Rate(poolB, selectedB), Stat_Rate(poolA, selectedA))
    End Function

    ''' <summary>Termination rate of A / termination rate of B.</summary>
    Public Function ImpactRatioTermination(ByVal poolA As Object, ByVal poolB As Object, ByVal terminatedA As Object, ByVal terminatedB As Object) As String
        Return Stat_Ratio(Stat_Rate(poolA, terminatedA), Stat_Rate(poolB, terminatedB))
    End Function

    ''' <summary>Rate of B / rate of the most favored of the pair (100.0% when B is the one).</summary>
    Public Function ImpactRatioMostFavored(ByVal poolA As Object, ByVal poolB As Object, ByVal selectedA As Object, ByVal selectedB As Object, ByVal isSexComparison As Boolean) As String
        Dim rates() As Double = {Stat_Rate(poolA, selectedA), Stat_Rate(poolB, selectedB)}
        Dim best As Integer = Stat_Best(rates, False)
        If best < 0 Then Return Stat_NA
        Return Stat_Ratio(rates(1), rates(best))
    End Function

    ''' <summary>Termination rate of the most favored of the pair / termination rate of B.</summary>
    Public Function ImpactRatioMostFavoredTermination(ByVal poolA As Object, ByVal poolB As Object, ByVal terminatedA As Object, ByVal terminatedB As Object, ByVal isSexComparison As Boolean) As String
        Dim rates() As Double = {Stat_Rate(poolA, terminatedA), Stat_Rate(poolB, terminatedB)}
        Dim best As Integer = Stat_Best(rates, True)
        If best < 0 Then Return Stat_NA
        Return Stat_Ratio(rates(best), rates(1))
    End Function

    ''' <summary>Impact ratios of the seven race groups against the most favored one (7 pools, 7 selected).</summary>
    Public Function ImpactRatioMostFavoredWBHAPNT(ByVal poolW As Object, ByVal poolB As Object, ByVal poolH As Object, ByVal poolA As Object, ByVal poolP As Object, ByVal poolN As Object, ByVal poolT As Object,
                                                  ByVal selectedW As Object, ByVal selectedB As Object, ByVal selectedH As Object, ByVal selectedA As Object, ByVal selectedP As Object, ByVal selectedN As Object, ByVal selectedT As Object) As Group
        Return Stat_Race_Ratios({poolW, poolB, poolH, poolA, poolP, poolN, poolT, selectedW, selectedB, selectedH, selectedA, selectedP, selectedN, selectedT}, False)
    End Function

    Public Function ImpactRatioMostFavoredWBHAPNTTermination(ByVal poolW As Object, ByVal poolB As Object, ByVal poolH As Object, ByVal poolA As Object, ByVal poolP As Object, ByVal poolN As Object, ByVal poolT As Object,
                                                             ByVal terminatedW As Object, ByVal terminatedB As Object, ByVal terminatedH As Object, ByVal terminatedA As Object, ByVal terminatedP As Object, ByVal terminatedN As Object, ByVal terminatedT As Object) As Group
        Return Stat_Race_Ratios({poolW, poolB, poolH, poolA, poolP, poolN, poolT, terminatedW, terminatedB, terminatedH, terminatedA, terminatedP, terminatedN, terminatedT}, True)
    End Function

#End Region

#Region "Two standard deviation test"

    ''' <summary>
    ''' Number of standard deviations by which the selection rate of B falls below that of A
    ''' (negative when B does better): total pool, pool A, pool B, total selected, selected A,
    ''' selected B. Callers take 1.9 or more as significant.
    ''' </summary>
    Public Function TwoStandardDeviationTest(ByVal total As Object, ByVal poolA As Object, ByVal poolB As Object, ByVal totalSelected As Object, ByVal selectedA As Object, ByVal selectedB As Object) As String
        Return Stat_Deviations(Stat_Z(total, poolA, poolB, totalSelected, selectedA, selectedB))
    End Function

    ''' <summary>Standard deviations by which the termination rate of B exceeds that of A.</summary>
    Public Function TwoStandardDeviationTestTermination(ByVal total As Object, ByVal poolA As Object, ByVal poolB As Object, ByVal totalTerminated As Object, ByVal terminatedA As Object, ByVal terminatedB As Object) As String
        Return Stat_Deviations(-Stat_Z(total, poolA, poolB, totalTerminated, terminatedA, terminatedB))
    End Function

    ''' <summary>Test of B against the most favored of the pair: "0.00" when B is the most favored.</summary>
    Public Function TwoStandardDeviationTestMostFavored(ByVal total As Object, ByVal poolA As Object, ByVal poolB As Object, ByVal totalSelected As Object, ByVal selectedA As Object, ByVal selectedB As Object, ByVal isSexComparison As Boolean) As String
        Dim z As Double = Stat_Z(total, poolA, poolB, totalSelected, selectedA, selectedB)
        Return Stat_Deviations(If(z < 0, 0, z))
    End Function

    Public Function TwoStandardDeviationTestMostFavoredTermination(ByVal total As Object, ByVal poolA As Object, ByVal poolB As Object, ByVal totalTerminated As Object, ByVal terminatedA As Object, ByVal terminatedB As Object, ByVal isSexComparison As Boolean) As String
        Dim z As Double = -Stat_Z(total, poolA, poolB, totalTerminated, terminatedA, terminatedB)
        Return Stat_Deviations(If(z < 0, 0, z))
    End Function

    ''' <summary>
    ''' Termination test of a race group against the most favored group (its pool and terminations
    ''' in the second and fifth arguments); N/A when the group's impact ratio is N/A.
    ''' </summary>
    Public Function TwoStandardDeviationTestTerminationMostFavored(ByVal total As Object, ByVal mostFavoredPool As Object, ByVal groupPool As Object, ByVal totalTerminated As Object, ByVal mostFavoredTerminated As Object, ByVal groupTerminated As Object, ByVal impactRatio As Object) As String
        If Convert.ToString(impactRatio) = Stat_NA Then Return Stat_NA
        Return TwoStandardDeviationTestTermination(total, mostFavoredPool, groupPool, totalTerminated, mostFavoredTerminated, groupTerminated)
    End Function

#End Region

#Region "Fisher exact test"

    ''' <summary>
    ''' Two-tailed Fisher exact probability of the pair (pools, then selected counts); N/A where the
    ''' impact ratio or the standard deviation test is N/A. Callers take 0.05 or less as significant.
    ''' </summary>
    Public Function FisherExactProbabilityTest(ByVal total As Object, ByVal poolA As Object, ByVal poolB As Object, ByVal selectedA As Object, ByVal selectedB As Object, ByVal impactRatio As Object, ByVal twoStandardDeviation As Object, Optional ByVal isSexComparison As Boolean = False) As String
        If Convert.ToString(impactRatio) = Stat_NA OrElse Convert.ToString(twoStandardDeviation) = Stat_NA Then Return Stat_NA
        Return Stat_Fisher(poolA, poolB, selectedA, selectedB)
    End Function

    Public Function FisherExactProbabilityTestTermination(ByVal total As Object, ByVal poolA As Object, ByVal poolB As Object, ByVal terminatedA As Object, ByVal terminatedB As Object, ByVal impactRatio As Object) As String
        If Convert.ToString(impactRatio) = Stat_NA Then Return Stat_NA
        Return Stat_Fisher(poolA, poolB, terminatedA, terminatedB)
    End Function

#End Region

End Class
