Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

    ''' <summary>
    ''' Builds one tab per job group from the plan's termination rows; empty counts become 0 and are
    ''' written back with the figures the tabs work out.
    ''' </summary>
    Public Sub Initialization()
        log.Debug(">>")
        ' Steps 8 and 9 share the employee counts: step 8's come first.
        AAPFunctions.UpadateFirstRowtblImpactAnalysisTermination()
        DSTerminations = ITerminationYearDataConnection.RETURN_FILLED_DATASET()
        If DSTerminations IsNot Nothing AndAlso DSTerminations.Tables.Count > 0 Then
            For Each DRTerminations In DSTerminations.Tables(0).Rows
                For Each dc As DataColumn In DSTerminations.Tables(0).Columns
                    If IsDBNull(DRTerminations(dc)) AndAlso dc.DataType IsNot GetType(String) Then DRTerminations(dc) = 0
                Next
                Dim strJobGroupCode As String = CStr(DRTerminations("JobGroupCode"))
                AddSegment(strJobGroupCode & " - " & AAPFunctions.FormattedjobGroupName(strJobGroupCode, DRTerminations("JobGroupName")), DRTerminations)
            Next
            ITerminationYearDataConnection.UPDATE_DATASET(DSTerminations.Tables(0))
        End If
        impact_Termination = False
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearStart & " through " & _Const.CompanyLastAAPYearEnded
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Share of each group in the termination pool (N/A while there are no terminations): pools
    ''' (total, male, female, non-minority, minority), total terminations, four share labels, six
    ''' race share labels, six race pools, then the Whites pool, terminations and share label.
    ''' </summary>
    Private Sub Calculate_Percentage_of_Termition_Pool(ByVal ParamArray c() As Control)
        Frm_ImpactAnalysisTermination.PoolShares(AAPFunctions, c)
        c(24).Text = AAPFunctions.PercentageTermination(c(0).Text, c(22).Text, c(5).Text)
    End Sub

    ''' <summary>
    ''' Termination rates: five pools, five termination counts, five rate labels, then for each race
    ''' (B, H, A, P, N, T, W) its pool, terminations and rate label.
    ''' </summary>
    Private Sub Clalculate_Rate_OF_Termination(ByVal ParamArray c() As Control)
        Frm_ImpactAnalysisTermination.TerminationRates(AAPFunctions, c)
    End Sub

    ''' <summary>
    ''' Impact ratios against the most favored group (lowest termination rate) of each comparison:
    ''' the two ratio labels, pools and terminations of male, female, non-minority and minority, six
    ''' race pools, six race terminations, six race ratio labels, then the Whites pool, terminations
    ''' and ratio label.
    ''' </summary>
    Private Sub Calculate_Four_By_Five_Ratio(ByVal ParamArray c() As Control)
        c(0).Text = AAPFunctions.ImpactRatioMostFavoredTermination(c(2).Text, c(3).Text, c(6).Text, c(7).Text, True)
        c(1).Text = AAPFunctions.ImpactRatioMostFavoredTermination(c(4).Text, c(5).Text, c(8).Text, c(9).Text, False)
        Dim g As Group = AAPFunctions.ImpactRatioMostFavoredWBHAPNTTermination(c(28).Text, c(10).Text, c(11).Text, c(12).Text, c(13).Text, c(14).Text, c(15).Text,
                                                                              c(29).Text, c(16).Text, c(17).Text, c(18).Text, c(19).Text, c(20).Text, c(21).Text)
        Dim ratios() As String = {g.BValue, g.HValue, g.AValue, g.PValue, g.NValue, g.TValue, g.WValue}
        For r As Integer = 0 To 6
            c(If(r < 6, 22 + r, 30)).Text = ratios(r)
        Next
    End Sub

    ''' <summary>
    ''' Standard deviations against the most favored group: five pools, five termination counts, the
    ''' two deviation labels, for each race (B, H, A, P, N, T, W) its pool, terminations and deviation
    ''' label, the most favored race group's pool and terminations, its seven ratio labels (W to T).
    ''' </summary>
    Private Sub Calculate_Standard_deviation(ByVal ParamArray c() As Object)
        c(10).Text = AAPFunctions.TwoStandardDeviationTestMostFavoredTermination(c(0).Text, c(1).Text, c(2).Text, c(5).Text, c(6).Text, c(7).Text, True)
        c(11).Text = AAPFunctions.TwoStandardDeviationTestMostFavoredTermination(c(0).Text, c(3).Text, c(4).Text, c(5).Text, c(8).Text, c(9).Text, False)
        For t As Integer = 0 To 6
            Dim k As Integer = 12 + 3 * t
            c(k + 2).Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(c(0).Text, c(33), c(k).Text, c(5).Text, c(34), c(k + 1).Text, c(If(t < 6, 36 + t, 35)).Text)
        Next
    End Sub

    ''' <summary>Writes the controls' texts into the job group's row (columns as in step 9's Update_row).</summary>
    Private Sub Update_row(ByVal JobGroupCode As String, ByVal ParamArray c() As Control)
        log.Debug(">>")
        DRTerminations = DSTerminations.Tables(0).Select("JobGroupCode = '" & Replace(JobGroupCode, "'", "''") & "'", "")(0)
        If Frm_ImpactAnalysisTermination.KeepTexts(DRTerminations, c) Then impact_Termination = True
        log.Debug("<<")
    End Sub

End Class
