Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisTermination
    Inherits MDIChild

    ''' <summary>
    ''' Columns of a job group's row in the order Update_row takes its controls: employees, terminations
    ''' (total, male, female, non-minority, minority), pool shares, rates, impact ratios, standard
    ''' deviations, then the six race pools and the six race terminations.
    ''' </summary>
    Friend Shared ReadOnly UpdateRowColumns() As String = Split("Termination_Job_Total_Employee,Termination_Job_Male_Employee,Termination_Job_Female_Employee,Termination_Job_NonMinorities_Employee,Termination_Job_Minorities_Employee," &
        "Terminated_Total,Terminated_Males,Terminated_Female,Terminated_NonMinorities,Terminated_Minorities," &
        "Termination_Pool_Male_Per,Termination_Pool_Females_Per,Termination_Pool_NonMinorities_Per,Termination_Pool_Minorities_Per," &
        "Rate_of_Termination_Total,Rate_of_Termination_Male,Rate_of_Termination_Female,Rate_of_Termination_NonMinorities,Rate_of_Termination_Minorities," &
        "Adverse_impct_White,Adverse_impct_Minorities,Standard_deviation_white,Standard_deviation_Minorities," &
        "Termination_BlackorAfricanAmerican_B_3,Termination_HispanicorLatino_H_3,Termination_AsianPacificIslander_A_3,Termination_NativeHawaiian_I_3,Termination_AmericanIndian_AlaskanNative_N_3,Termination_TwoorMoreRaces_T_3," &
        "Terminated_BlackorAfricanAmerican_B_3,Terminated_HispanicorLatino_H_3,Terminated_AsianPacificIslander_A_3,Terminated_NativeHawaiian_I_3,Terminated_AmericanIndian_AlaskanNative_N_3,Terminated_TwoorMoreRaces_T_3", ",")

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
    ''' (total, male, female, non-minority, minority), total terminations, the four share labels,
    ''' the six race share labels, the six race pools.
    ''' </summary>
    Private Sub Calculate_Percentage_of_Termition_Pool(ByVal ParamArray c() As Control)
        PoolShares(AAPFunctions, c)
    End Sub

    Friend Shared Sub PoolShares(ByVal f As AAP_Functions, ByVal c() As Control)
        For i As Integer = 1 To 4
            c(5 + i).Text = f.PercentageTermination(c(0).Text, c(i).Text, c(5).Text)
        Next
        For r As Integer = 0 To 5
            c(10 + r).Text = f.PercentageTermination(c(0).Text, c(16 + r).Text, c(5).Text)
        Next
    End Sub

    ''' <summary>
    ''' Termination rates: five pools, five termination counts, five rate labels, then for each race
    ''' its pool, terminations and rate label.
    ''' </summary>
    Private Sub Clalculate_Rate_OF_Termination(ByVal ParamArray c() As Control)
        TerminationRates(AAPFunctions, c)
    End Sub

    Friend Shared Sub TerminationRates(ByVal f As AAP_Functions, ByVal c() As Control)
        For i As Integer = 0 To 4
            c(10 + i).Text = f.RateofSubmission(c(i).Text, c(5 + i).Text)
        Next
        For k As Integer = 15 To c.Length - 1 Step 3
            c(k + 2).Text = f.RateofSubmission(c(k).Text, c(k + 1).Text)
        Next
    End Sub

    ''' <summary>
    ''' Impact ratios (four-fifths rule): women against men, minorities and each race against
    ''' non-minorities. Arguments: the two ratio labels, pools and terminations of male, female,
    ''' non-minority and minority, the six race pools, six race terminations, six race ratio labels.
    ''' </summary>
    Private Sub Calculate_Four_By_Five_Ratio(ByVal ParamArray c() As Control)
        c(0).Text = AAPFunctions.ImpactRatioTermination(c(2).Text, c(3).Text, c(6).Text, c(7).Text)
        c(1).Text = AAPFunctions.ImpactRatioTermination(c(4).Text, c(5).Text, c(8).Text, c(9).Text)
        For r As Integer = 0 To 5
            c(22 + r).Text = AAPFunctions.ImpactRatioTermination(c(4).Text, c(10 + r).Text, c(8).Text, c(16 + r).Text)
        Next
    End Sub

    ''' <summary>
    ''' Standard deviations of the termination rates, against men and against non-minorities: five
    ''' pools, five termination counts, the two deviation labels, then for each race its pool,
    ''' terminations and deviation label.
    ''' </summary>
    Private Sub Calculate_Standard_deviation(ByVal ParamArray c() As Control)
        c(10).Text = AAPFunctions.TwoStandardDeviationTestTermination(c(0).Text, c(1).Text, c(2).Text, c(5).Text, c(6).Text, c(7).Text)
        c(11).Text = AAPFunctions.TwoStandardDeviationTestTermination(c(0).Text, c(3).Text, c(4).Text, c(5).Text, c(8).Text, c(9).Text)
        For k As Integer = 12 To c.Length - 1 Step 3
            c(k + 2).Text = AAPFunctions.TwoStandardDeviationTestTermination(c(0).Text, c(3).Text, c(k).Text, c(5).Text, c(8).Text, c(k + 1).Text)
        Next
    End Sub

    ''' <summary>Writes the controls' texts into the job group's row, in UpdateRowColumns order.</summary>
    Private Sub Update_row(ByVal JobGroupCode As String, ByVal ParamArray c() As Control)
        log.Debug(">>")
        DRTerminations = DSTerminations.Tables(0).Select("JobGroupCode = '" & Replace(JobGroupCode, "'", "''") & "'", "")(0)
        If KeepTexts(DRTerminations, c) Then impact_Termination = True
        log.Debug("<<")
    End Sub

    ''' <summary>Writes the controls' texts into dr, in UpdateRowColumns order; True when a value changed.</summary>
    Friend Shared Function KeepTexts(ByVal dr As DataRow, ByVal c() As Control) As Boolean
        For i As Integer = 0 To c.Length - 1
            If dr(UpdateRowColumns(i)).ToString <> c(i).Text Then
                dr(UpdateRowColumns(i)) = c(i).Text
                KeepTexts = True
            End If
        Next
    End Function

End Class
