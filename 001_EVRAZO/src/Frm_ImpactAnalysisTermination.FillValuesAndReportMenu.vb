Imports System.IO
Partial Public Class Frm_ImpactAnalysisTermination
    Inherits MDIChild

    ''' <summary>
    ''' Fills one job group's panel and saves its results to that group's row in DSTerminations. inc
    ''' is the index of the group's panel in pnlMain.Controls. There is no Try block here, so a
    ''' missing row or a bad control index goes to the caller. In that case impact_Termination is
    ''' not set and the closing log line is not written.
    ''' </summary>
    Sub FillValueInControl(ByVal JobGroupCode As String, ByVal inc As Integer, ByVal totalemployee As Double,
                           ByVal maleemployee As Double, ByVal femaleemployee As Double, ByVal nonminorityemployee As Double, ByVal minorityemployee As Double, ByVal BTotal As Double, ByVal HTotal As Double, ByVal ATotal As Double, ByVal ITotal As Double, ByVal NTotal As Double, ByVal TTotal As Double,
                           ByVal totalTerminated As Double, ByVal femaleTerminated As Double, ByVal maleTerminated As Double,
                           ByVal minorityTerminated As Double, ByVal nonminorityTerminated As Double,
                           ByVal Terminated_BlackorAfricanAmerican_B_3 As Double,
                           ByVal Terminated_HispanicorLatino_H_3 As Double,
                           ByVal Terminated_AsianPacificIslander_A_3 As Double,
                           ByVal Terminated_NativeHawaiian_I_3 As Double,
                           ByVal Terminated_AmericanIndian_AlaskanNative_N_3 As Double,
                           ByVal Terminated_TwoorMoreRaces_T_3 As Double)


        log.Debug(">>")
        ' Any apostrophe in the job group code is doubled because DataTable.Select wraps string
        ' values in single quotes. A code such as O'Neil would otherwise end the literal early and
        ' break the filter. Taking (0) means a code with no row throws IndexOutOfRangeException.
        ' If several rows match, the first one is used.
        DRTerminations = DSTerminations.Tables(0).Select("JobGroupCode='" & Replace(JobGroupCode, "'", "''") & "'", "")(0) 'seleecting row from the dataset

        ' Every field is found by its position, not by its name. The path is the job group's panel
        ' at pnlMain.Controls(inc), then that panel's first child, then a fixed child index. If a
        ' control is added, removed or reordered in that layout, every index after it points at a
        ' different field. Nothing here checks for that.
        Dim JobGroupTotalEmployee As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(11)
        Dim JobGroupmaleemployee As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(12)
        Dim JobGroupfemaleTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(13)
        Dim JobGroupNonMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(14)
        Dim JobGroupminorityTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(15)
        Dim JobGroupBlackorAfricanAmericanTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(16)
        Dim JobGroupHispanicorLatinoTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(17)
        Dim JobGroupAsianPacificIslanderTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(18)
        Dim JobGroupNativeHawaiianTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(19)
        Dim JobGroupAmericanIndianAlaskaTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(20)
        Dim JobGroupTwoorMoreRacesTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(21)

        Dim JobGroupTotalTerminated As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(22)
        Dim JobGroupTerminatedMale As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(23)
        Dim JobGroupTerminatedFemale As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(24)
        Dim JobGroupTerminatedMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(25)
        Dim JobGroupTerminatedNonMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(26)
        Dim JobGroupTerminatedBlackorAfricanAmerican As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(27)
        Dim JobGroupTerminatedHispanicorLatino As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(28)
        Dim JobGroupTerminatedAsianPacificIslander As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(29)
        Dim JobGroupTerminatedNativeHawaiian As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(30)
        Dim JobGroupTerminatedAmericanIndianAlaskaNative As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(31)
        Dim JobGroupTerminatedTwoorMoreRaces As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(32)
        Dim JobGroup_SdTerm_Minority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(33)

        Dim JobGroupFisherExctProab_Gender As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(36)
        Dim JobGroupFisherExctProab_Minority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(37)

        ' The race section is laid out in blocks of seven. Each block starts with a race total at
        ' 45 + 7k, for k = 0 to 5: 45, 52, 59, 66, 73, 80. The Dim lines below take the later
        ' slots in turn. For example, offset +1 gives 46, 53, 60, 67, 74 and 81.
        Dim JobGroupTerminatedBlackorAfricanAmerican_Total As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(45)
        Dim JobGroupTerminatedHispanicorLatino_Total As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(52)
        Dim JobGroupTerminatedAsianPacificIslander_Total As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(59)
        Dim JobGroupTerminatedNativeHawaiian_Total As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(66)
        Dim JobGroupTerminatedAmericanIndianAlaskaNative_Total As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(73)
        Dim JobGroupTerminatedTwoorMoreRaces_Total As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(80)


        '*******************************************************************************************
        'Impact Analysis of  terminations involuntary by race

        Dim JobGroup_BtoH_Under_4_5_Rule_B_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(46)
        Dim JobGroup_SdTerm_B_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(53)
        Dim JobGroup_Bto_H_FourByFiveRule_Racial_B_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(60)
        Dim JobGroupTerminated_I_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(67)
        Dim JobGroupTerminated_N_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(74)
        Dim JobGroupTerminated_T_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(81)


        Dim JobGroupBtToA_Under_4_5_Rule_B_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(47)
        Dim JobGroup_SdTerm_B_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(54)
        Dim JobGroup_Bto_A_FourByFiveRule_Racial_B_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(61)
        Dim JobGroupPool_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(68)
        Dim JobGroupPool_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(75)
        Dim JobGroupPool_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(82)

        Dim JobGroup_BtoI_Under_5_9_Rule_B_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(48)
        Dim JobGroup_SdTerm_B_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(55)
        Dim JobGroup_Bto_I_FourByFiveRule_Racial_B_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(62)
        Dim JobGroupRate_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(69)
        Dim JobGroupRate_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(76)
        Dim JobGroupRate_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(83)

        Dim JobGroupBtToN_Under_9_Rule_B_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(49)
        Dim JobGroup_SdTerm_B_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(56)
        Dim JobGroup_Bto_N_FourByFiveRule_Racial_B_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(63)
        Dim JobGroupFourByFive_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(70)
        Dim JobGroupFourByFive_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(77)
        Dim JobGroupFourByFive_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(84)

        Dim JobGroupBtToT_Under_4_5_Rule_B_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(50)
        Dim JobGroup_SdTerm_B_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(57)
        Dim JobGroup_Bto_T_FourByFiveRule_Racial_B_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(64)
        Dim JobGroupSd_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(71)
        Dim JobGroupSd_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(78)
        Dim JobGroupSd_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(85)

        ' Offset +6 (51, 58, 65, 72, 79, 86) holds the race-level Fisher results written at the
        ' end of this method. Whatever these controls are named, they take their value from those
        ' calls.
        Dim JobGroupTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(51)
        Dim JobGroup_SdTerm_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(58)

        Dim JobGroupHtoI_Under_5_9_Rule_H_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(65)

        Dim JobGroupHtoA_Under_4_5_Rule_H_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(72)
        Dim JobGroupHtoN_Under_9_Rule_H_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(79)
        Dim JobGroupHtoT_Under_4_5_Rule_H_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(86)
        '*******************************************************************************************


        'Assigining the value in control of Terminated
        JobGroupTotalEmployee.Text = totalemployee
        JobGroupmaleemployee.Text = maleemployee
        JobGroupfemaleTotal.Text = femaleemployee
        JobGroupNonMinority.Text = nonminorityemployee
        JobGroupminorityTotal.Text = minorityemployee

        ' These six race totals are the block heads (45 to 80). The calculation steps and the
        ' Fisher tests below read them from Text, so they have to be written before those calls.
        JobGroupTerminatedBlackorAfricanAmerican_Total.Text = BTotal
        JobGroupTerminatedHispanicorLatino_Total.Text = HTotal
        JobGroupTerminatedAsianPacificIslander_Total.Text = ATotal
        JobGroupTerminatedNativeHawaiian_Total.Text = ITotal
        JobGroupTerminatedAmericanIndianAlaskaNative_Total.Text = NTotal
        JobGroupTerminatedTwoorMoreRaces_Total.Text = TTotal

        JobGroupBlackorAfricanAmericanTotal.Text = totalTerminated
        JobGroupHispanicorLatinoTotal.Text = maleTerminated
        JobGroupAsianPacificIslanderTotal.Text = femaleTerminated
        JobGroupNativeHawaiianTotal.Text = nonminorityTerminated
        JobGroupAmericanIndianAlaskaTotal.Text = minorityTerminated

        JobGroup_BtoH_Under_4_5_Rule_B_H.Text = Terminated_BlackorAfricanAmerican_B_3
        JobGroup_SdTerm_B_H.Text = Terminated_HispanicorLatino_H_3
        JobGroup_Bto_H_FourByFiveRule_Racial_B_H.Text = Terminated_AsianPacificIslander_A_3
        JobGroupTerminated_I_Count.Text = Terminated_NativeHawaiian_I_3
        JobGroupTerminated_N_Count.Text = Terminated_AmericanIndian_AlaskanNative_N_3
        JobGroupTerminated_T_Count.Text = Terminated_TwoorMoreRaces_T_3

        ' The male and non-minority counts are recalculated from the Text just written above. This
        ' replaces the values set from maleemployee and nonminorityemployee. For example, total 40
        ' and female 15 gives male 25, and total 40 and minority 12 gives non-minority 28. The
        ' subtraction converts Text to Double at run time, so an empty or non-numeric Text throws
        ' InvalidCastException. These lines must stay after the assignments they read.
        JobGroupmaleemployee.Text = JobGroupTotalEmployee.Text - JobGroupfemaleTotal.Text
        JobGroupNonMinority.Text = JobGroupTotalEmployee.Text - JobGroupminorityTotal.Text


        JobGroupHispanicorLatinoTotal.Text = JobGroupBlackorAfricanAmericanTotal.Text - JobGroupAsianPacificIslanderTotal.Text
        JobGroupNativeHawaiianTotal.Text = JobGroupBlackorAfricanAmericanTotal.Text - JobGroupAmericanIndianAlaskaTotal.Text


        ' The four calculation steps, Update_row and the Fisher tests share many of the same
        ' controls and read values back through Text. Keep this order when editing, because moving
        ' a step changes which values the later steps see.
        Calculate_Percentage_of_Termition_Pool(JobGroupTotalEmployee, JobGroupmaleemployee, JobGroupfemaleTotal,
                                               JobGroupNonMinority, JobGroupminorityTotal,
                                               JobGroupBlackorAfricanAmericanTotal, JobGroupTwoorMoreRacesTotal,
                                               JobGroupTotalTerminated,
                                               JobGroupTerminatedMale, JobGroupTerminatedFemale,
                                               JobGroupBtToA_Under_4_5_Rule_B_A, JobGroup_SdTerm_B_A,
                                               JobGroup_Bto_A_FourByFiveRule_Racial_B_A,
                                               JobGroupPool_I, JobGroupPool_N, JobGroupPool_T,
                                               JobGroupTerminatedBlackorAfricanAmerican_Total, JobGroupTerminatedHispanicorLatino_Total,
                                               JobGroupTerminatedAsianPacificIslander_Total,
                                               JobGroupTerminatedNativeHawaiian_Total, JobGroupTerminatedAmericanIndianAlaskaNative_Total,
                                               JobGroupTerminatedTwoorMoreRaces_Total)

        Clalculate_Rate_OF_Termination(JobGroupTotalEmployee, JobGroupmaleemployee,
                                       JobGroupfemaleTotal, JobGroupNonMinority,
                                       JobGroupminorityTotal,
                                       JobGroupBlackorAfricanAmericanTotal,
                                       JobGroupHispanicorLatinoTotal, JobGroupAsianPacificIslanderTotal,
                                       JobGroupNativeHawaiianTotal,
                                       JobGroupAmericanIndianAlaskaTotal,
                                       JobGroupTerminatedMinority,
                                       JobGroupTerminatedNonMinority,
                                       JobGroupTerminatedBlackorAfricanAmerican,
                                       JobGroupTerminatedHispanicorLatino,
                                       JobGroupTerminatedAsianPacificIslander,
                                       JobGroupTerminatedBlackorAfricanAmerican_Total,
                                       JobGroup_BtoH_Under_4_5_Rule_B_H,
                                       JobGroup_BtoI_Under_5_9_Rule_B_I,
                                       JobGroupTerminatedHispanicorLatino_Total,
                                       JobGroup_SdTerm_B_H,
                                       JobGroup_SdTerm_B_I,
                                       JobGroupTerminatedAsianPacificIslander_Total,
                                       JobGroup_Bto_H_FourByFiveRule_Racial_B_H,
                                       JobGroup_Bto_I_FourByFiveRule_Racial_B_I,
                                       JobGroupTerminatedNativeHawaiian_Total,
                                       JobGroupTerminated_I_Count,
                                       JobGroupRate_I,
                                       JobGroupTerminatedAmericanIndianAlaskaNative_Total,
                                       JobGroupTerminated_N_Count,
                                       JobGroupRate_N,
                                       JobGroupTerminatedTwoorMoreRaces_Total,
                                       JobGroupTerminated_T_Count,
                                       JobGroupRate_T)

        Calculate_Four_By_Five_Ratio(JobGroupTerminatedNativeHawaiian, JobGroupTerminatedAmericanIndianAlaskaNative,
                                     JobGroupmaleemployee, JobGroupfemaleTotal,
                                     JobGroupNonMinority, JobGroupminorityTotal,
                                     JobGroupHispanicorLatinoTotal, JobGroupAsianPacificIslanderTotal,
                                     JobGroupNativeHawaiianTotal, JobGroupAmericanIndianAlaskaTotal,
                                     JobGroupTerminatedBlackorAfricanAmerican_Total, JobGroupTerminatedHispanicorLatino_Total,
                                     JobGroupTerminatedAsianPacificIslander_Total, JobGroupTerminatedNativeHawaiian_Total,
                                     JobGroupTerminatedAmericanIndianAlaskaNative_Total, JobGroupTerminatedTwoorMoreRaces_Total,
                                     JobGroup_BtoH_Under_4_5_Rule_B_H, JobGroup_SdTerm_B_H,
                                     JobGroup_Bto_H_FourByFiveRule_Racial_B_H,
                                     JobGroupTerminated_I_Count, JobGroupTerminated_N_Count, JobGroupTerminated_T_Count,
                                     JobGroupBtToN_Under_9_Rule_B_N, JobGroup_SdTerm_B_N,
                                     JobGroup_Bto_N_FourByFiveRule_Racial_B_N,
                                     JobGroupFourByFive_I, JobGroupFourByFive_N, JobGroupFourByFive_T)
        Calculate_Standard_deviation(JobGroupTotalEmployee, JobGroupmaleemployee, JobGroupfemaleTotal,
                                     JobGroupNonMinority, JobGroupminorityTotal,
                                     JobGroupBlackorAfricanAmericanTotal, JobGroupHispanicorLatinoTotal,
                                     JobGroupAsianPacificIslanderTotal, JobGroupNativeHawaiianTotal,
                                     JobGroupAmericanIndianAlaskaTotal,
                                     JobGroupTerminatedTwoorMoreRaces, JobGroup_SdTerm_Minority,
                                     JobGroupTerminatedBlackorAfricanAmerican_Total, JobGroup_BtoH_Under_4_5_Rule_B_H,
                                     JobGroupBtToT_Under_4_5_Rule_B_T,
                                     JobGroupTerminatedHispanicorLatino_Total, JobGroup_SdTerm_B_H,
                                     JobGroup_SdTerm_B_T,
                                     JobGroupTerminatedAsianPacificIslander_Total, JobGroup_Bto_H_FourByFiveRule_Racial_B_H,
                                     JobGroup_Bto_T_FourByFiveRule_Racial_B_T,
                                     JobGroupTerminatedNativeHawaiian_Total, JobGroupTerminated_I_Count,
                                     JobGroupSd_I,
                                     JobGroupTerminatedAmericanIndianAlaskaNative_Total, JobGroupTerminated_N_Count,
                                     JobGroupSd_N,
                                     JobGroupTerminatedTwoorMoreRaces_Total, JobGroupTerminated_T_Count,
                                     JobGroupSd_T)


        'update the particular row of the ddataset.
        Update_row(JobGroupCode, JobGroupTotalEmployee, JobGroupmaleemployee,
                   JobGroupfemaleTotal, JobGroupNonMinority,
                   JobGroupminorityTotal, JobGroupBlackorAfricanAmericanTotal,
                   JobGroupHispanicorLatinoTotal, JobGroupAsianPacificIslanderTotal,
                   JobGroupNativeHawaiianTotal, JobGroupAmericanIndianAlaskaTotal, JobGroupTwoorMoreRacesTotal,
                   JobGroupTotalTerminated, JobGroupTerminatedMale, JobGroupTerminatedFemale,
                   JobGroupTerminatedMinority, JobGroupTerminatedNonMinority,
                   JobGroupTerminatedBlackorAfricanAmerican,
                   JobGroupTerminatedHispanicorLatino, JobGroupTerminatedAsianPacificIslander,
                   JobGroupTerminatedNativeHawaiian,
                   JobGroupTerminatedAmericanIndianAlaskaNative, JobGroupTerminatedTwoorMoreRaces,
                   JobGroup_SdTerm_Minority,
                   JobGroupTerminatedBlackorAfricanAmerican_Total, JobGroupTerminatedHispanicorLatino_Total,
                   JobGroupTerminatedAsianPacificIslander_Total, JobGroupTerminatedNativeHawaiian_Total,
                   JobGroupTerminatedAmericanIndianAlaskaNative_Total, JobGroupTerminatedTwoorMoreRaces_Total,
                   JobGroup_BtoH_Under_4_5_Rule_B_H, JobGroup_SdTerm_B_H,
                   JobGroup_Bto_H_FourByFiveRule_Racial_B_H,
                   JobGroupTerminated_I_Count, JobGroupTerminated_N_Count, JobGroupTerminated_T_Count)


        ' The Fisher test gets the counts as Text strings and its result is written straight back
        ' to Text. These Fisher results are produced after Update_row has run, and none of the
        ' controls they fill is passed to that call.
        JobGroupFisherExctProab_Gender.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupmaleemployee.Text,
                                                                                    JobGroupfemaleTotal.Text, JobGroupHispanicorLatinoTotal.Text,
                                                                                    JobGroupAsianPacificIslanderTotal.Text, JobGroupTerminatedNativeHawaiian.Text)

        JobGroupFisherExctProab_Minority.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                    JobGroupminorityTotal.Text, JobGroupNativeHawaiianTotal.Text,
                                                                                    JobGroupAmericanIndianAlaskaTotal.Text, JobGroupTerminatedAmericanIndianAlaskaNative.Text)

        ' Each race-level test passes the same first two arguments as the minority test: total
        ' employees and non-minority count. The race-specific arguments change from one call to
        ' the next. Keep the argument order when adding a race, because each call is matched to
        ' its target control by position only.
        JobGroupTotal.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                JobGroupTerminatedBlackorAfricanAmerican_Total.Text, JobGroupNativeHawaiianTotal.Text,
                                                                                JobGroup_BtoH_Under_4_5_Rule_B_H.Text, JobGroupBtToN_Under_9_Rule_B_N.Text)

        JobGroup_SdTerm_H.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                    JobGroupTerminatedHispanicorLatino_Total.Text, JobGroupNativeHawaiianTotal.Text,
                                                                                    JobGroup_SdTerm_B_H.Text, JobGroup_SdTerm_B_N.Text)

        JobGroupHtoI_Under_5_9_Rule_H_I.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                     JobGroupTerminatedAsianPacificIslander_Total.Text, JobGroupNativeHawaiianTotal.Text,
                                                                                     JobGroup_Bto_H_FourByFiveRule_Racial_B_H.Text, JobGroup_Bto_N_FourByFiveRule_Racial_B_N.Text)

        JobGroupHtoA_Under_4_5_Rule_H_A.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                     JobGroupTerminatedNativeHawaiian_Total.Text, JobGroupNativeHawaiianTotal.Text,
                                                                                     JobGroupTerminated_I_Count.Text, JobGroupFourByFive_I.Text)

        JobGroupHtoN_Under_9_Rule_H_N.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                     JobGroupTerminatedAmericanIndianAlaskaNative_Total.Text, JobGroupNativeHawaiianTotal.Text,
                                                                                     JobGroupTerminated_N_Count.Text, JobGroupFourByFive_N.Text)


        JobGroupHtoT_Under_4_5_Rule_H_T.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                    JobGroupTerminatedTwoorMoreRaces_Total.Text, JobGroupNativeHawaiianTotal.Text,
                                                                                    JobGroupTerminated_T_Count.Text, JobGroupFourByFive_T.Text)


        '************************************************************************************************************************************
        impact_Termination = True
        log.Debug("<<")
    End Sub


    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")
        Try

            ' Visual Basic has no escape sequences, so this path really contains doubled
            ' backslashes. Windows path handling treats a repeated separator as one, which is why
            ' this check still finds the file. The error message below uses single backslashes.
            If File.Exists(Application.StartupPath & "\\images\\blank.gif") Then

                ' Each click opens a new report window. Setting MdiParent to this form's parent
                ' before Show places the report as a sibling child in the same MDI container.
                Dim Frm_Report_ImpactAnalysisTermination_Instace As New Frm_Report_ImpactAnalysisTermination()
                Frm_Report_ImpactAnalysisTermination_Instace.MdiParent = MdiParent
                Frm_Report_ImpactAnalysisTermination_Instace.Show()
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If

        Catch ex As Exception
            Dim errstring As String = ex.Message
            ' A Crystal Reports engine failure is recognised from its message text and replaced
            ' with the install prompt. Any other exception shows its own message.
            If FUNCTIONS.AAP_Functions.CrystalReportesEngineMessageError(errstring) Then
                MsgBox(FUNCTIONS.AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If
        End Try
        ' This line is outside the Try, so the exit is logged even after a handled error.
        log.Debug("<<")
    End Sub

    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")

        Try
            If File.Exists(Application.StartupPath & "\\images\\blank.gif") Then

                ' The two report menu items differ only in this constructor call. The summary item
                ' uses the parameterless constructor, and this item uses the overload that takes
                ' 0.
                Dim Frm_Report_ImpactAnalysisTermination_Instace As New Frm_Report_ImpactAnalysisTermination(0)
                Frm_Report_ImpactAnalysisTermination_Instace.MdiParent = MdiParent
                Frm_Report_ImpactAnalysisTermination_Instace.Show()
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            Dim errstring As String = ex.Message
            ' Errors are handled the same way as in the summary handler, so a change to one should
            ' be copied to the other.
            If FUNCTIONS.AAP_Functions.CrystalReportesEngineMessageError(errstring) Then
                MsgBox(FUNCTIONS.AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If
        End Try


        log.Debug("<<")
    End Sub

End Class
