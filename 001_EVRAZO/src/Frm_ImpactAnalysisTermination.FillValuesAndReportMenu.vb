' Fills one job group's row of the termination impact grid, and opens two termination impact
' report views. FillValueInControl receives precomputed headcounts and termination counts and
' writes them into fixed child positions of one row panel. It then derives the male and
' non-minority figures by subtraction and runs the pool share, termination rate, four-fifths ratio
' and standard deviation helpers on those same controls, followed by Update_row and the Fisher
' exact tests. Every step reads and writes control Text, so the call order matters: later steps
' consume what earlier steps put on screen. Each menu handler checks for an image file, opens a
' Frm_Report_ImpactAnalysisTermination as a sibling MDI child, and turns Crystal Reports engine
' failures into an install prompt.
Imports System.IO
Partial Public Class Frm_ImpactAnalysisTermination
    Inherits MDIChild

    ''' <summary>
    ''' The caller passes the row index inc within pnlMain and the counts for one job group. The
    ''' maleemployee, nonminorityemployee, maleTerminated and nonminorityTerminated values are
    ''' written to their cells but replaced by derived values before any helper runs. As a result,
    ''' only the total, female, minority and race figures shape the results.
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


        ' The >> and << markers bracket the method in the debug log. An exception anywhere below
        ' skips the closing marker and leaves impact_Termination unchanged.
        log.Debug(">>")
        ' Single quotes are doubled so the code stays a valid literal in the DataTable filter; for
        ' example, A'1 becomes JobGroupCode='A''1'. Indexing (0) keeps only the first match when
        ' codes repeat, and throws IndexOutOfRangeException when none match, before any control is
        ' touched. The matched row is kept in the field DRTerminations, not a local.
        DRTerminations = DSTerminations.Tables(0).Select("JobGroupCode='" & Replace(JobGroupCode, "'", "''") & "'", "")(0) 'seleecting row from the dataset

        ' Each job group row is pnlMain.Controls(inc), and its first child holds the cells in a
        ' fixed order. Positions 11-15 are headcounts (total, male, female, non-minority,
        ' minority), 16-20 the same split for terminations, and 21-24 the pool shares. Inserting
        ' or reordering child controls when the row is built shifts every position and points each
        ' lookup at the wrong cell.
        Dim JobGroupTotalEmployee As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(11)
        Dim JobGroupmaleemployee As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(12)
        Dim JobGroupfemaleTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(13)
        Dim JobGroupNonMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(14)
        Dim JobGroupminorityTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(15)
        Dim JobGroupTerminatedTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(16)
        Dim JobGroupTerminatedMale As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(17)
        Dim JobGroupTerminatedFemale As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(18)
        Dim JobGroupTerminatedNonMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(19)
        Dim JobGroupTerminatedMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(20)
        Dim JobGroupPool_Male As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(21)

        ' Positions 25-29 hold rates in the same total, male, female, non-minority, minority
        ' order, 30-31 the gender and minority four-fifths ratios, and 32-33 the gender and
        ' minority standard deviations.
        Dim JobGroupPool_Female As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(22)
        Dim JobGroupPool_NonMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(23)
        Dim JobGroupPool_Minority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(24)
        Dim JobGroupRate_Total As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(25)
        Dim JobGroupRate_Male As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(26)
        Dim JobGroupRate_Female As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(27)
        Dim JobGroupRate_NonMinority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(28)
        Dim JobGroupRate_Minority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(29)
        Dim JobGroupFourByFive_Gender As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(30)
        Dim JobGroupFourByFive_Minority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(31)
        Dim JobGroup_SdTerm_Gender As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(32)
        Dim JobGroup_SdTerm_Minority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(33)

        ' The gender and minority Fisher results sit at 36 and 37; positions 34-35 and 38-44 are
        ' not read by this method.
        Dim JobGroupFisherExctProab_Gender As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(36)
        Dim JobGroupFisherExctProab_Minority As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(37)

        Dim JobGroupBlackorAfricanAmericanTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(45)
        Dim JobGroupHispanicorLatinoTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(52)
        Dim JobGroupAsianPacificIslanderTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(59)
        Dim JobGroupNativeHawaiianTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(66)
        Dim JobGroupAmericanIndianAlaskaTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(73)
        Dim JobGroupTwoorMoreRacesTotal As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(80)


        '*******************************************************************************************
        'Impact Analysis of  terminations involuntary by race

        Dim JobGroupTerminated_B_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(46)
        ' Terminated counts sit at offset +1 in each race block, so B is at 46 and T at 81.
        Dim JobGroupTerminated_H_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(53)
        Dim JobGroupTerminated_A_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(60)
        Dim JobGroupTerminated_I_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(67)
        Dim JobGroupTerminated_N_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(74)
        Dim JobGroupTerminated_T_Count As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(81)


        ' Pool shares sit at offset +2 in each race block, so 45 + 2 = 47 for B and 80 + 2 = 82
        ' for T.
        Dim JobGroupPool_B As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(47)
        Dim JobGroupPool_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(54)
        Dim JobGroupPool_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(61)
        Dim JobGroupPool_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(68)
        Dim JobGroupPool_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(75)
        Dim JobGroupPool_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(82)

        ' Rates sit at offset +3 in each race block.
        Dim JobGroupRate_B As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(48)
        Dim JobGroupRate_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(55)
        Dim JobGroupRate_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(62)
        Dim JobGroupRate_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(69)
        Dim JobGroupRate_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(76)
        Dim JobGroupRate_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(83)

        ' Four-fifths ratios sit at offset +4 in each race block; the Fisher calls at the end read
        ' these cells.
        Dim JobGroupFourByFive_B As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(49)
        Dim JobGroupFourByFive_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(56)
        Dim JobGroupFourByFive_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(63)
        Dim JobGroupFourByFive_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(70)
        Dim JobGroupFourByFive_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(77)
        Dim JobGroupFourByFive_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(84)

        ' Standard deviations sit at offset +5 in each race block.
        Dim JobGroupSd_B As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(50)
        Dim JobGroupSd_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(57)
        Dim JobGroupSd_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(64)
        Dim JobGroupSd_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(71)
        Dim JobGroupSd_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(78)
        Dim JobGroupSd_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(85)

        ' Offset +6 (51, 58, 65, 72, 79, 86) holds the race-level Fisher results written at the
        ' end of this method.
        Dim JobGroupFisherExctProab_B As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(51)
        Dim JobGroupFisherExctProab_H As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(58)

        Dim JobGroupFisherExctProab_A As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(65)

        Dim JobGroupFisherExctProab_I As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(72)
        Dim JobGroupFisherExctProab_N As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(79)
        Dim JobGroupFisherExctProab_T As Control = pnlMain.Controls.Item(inc).Controls(0).Controls(86)
        '*******************************************************************************************


        'Assigining the value in control of Terminated
        JobGroupTotalEmployee.Text = totalemployee
        ' Text is a String, so each Double is converted to its string form (12 becomes "12"). The
        ' subtractions further down convert these strings back to numbers.
        JobGroupmaleemployee.Text = maleemployee
        JobGroupfemaleTotal.Text = femaleemployee
        JobGroupNonMinority.Text = nonminorityemployee
        JobGroupminorityTotal.Text = minorityemployee

        ' The race headcounts are written unchanged and are not checked against the minority
        ' total.
        JobGroupBlackorAfricanAmericanTotal.Text = BTotal
        JobGroupHispanicorLatinoTotal.Text = HTotal
        JobGroupAsianPacificIslanderTotal.Text = ATotal
        JobGroupNativeHawaiianTotal.Text = ITotal
        JobGroupAmericanIndianAlaskaTotal.Text = NTotal
        JobGroupTwoorMoreRacesTotal.Text = TTotal

        ' The termination counts are written before the derivations below, which read the total,
        ' female and minority cells.
        JobGroupTerminatedTotal.Text = totalTerminated
        JobGroupTerminatedMale.Text = maleTerminated
        JobGroupTerminatedFemale.Text = femaleTerminated
        JobGroupTerminatedNonMinority.Text = nonminorityTerminated
        JobGroupTerminatedMinority.Text = minorityTerminated

        ' These six terminated counts come straight from the caller and are not derived from any
        ' other cell.
        JobGroupTerminated_B_Count.Text = Terminated_BlackorAfricanAmerican_B_3
        JobGroupTerminated_H_Count.Text = Terminated_HispanicorLatino_H_3
        JobGroupTerminated_A_Count.Text = Terminated_AsianPacificIslander_A_3
        JobGroupTerminated_I_Count.Text = Terminated_NativeHawaiian_I_3
        JobGroupTerminated_N_Count.Text = Terminated_AmericanIndian_AlaskanNative_N_3
        JobGroupTerminated_T_Count.Text = Terminated_TwoorMoreRaces_T_3

        ' The male and non-minority headcounts are rebuilt from the total, overwriting the values
        ' just written from the parameters; with a total of 40 and 15 female, the male cell
        ' becomes 25. The String minus String relies on implicit numeric conversion, so a
        ' non-numeric Text would raise InvalidCastException.
        JobGroupmaleemployee.Text = JobGroupTotalEmployee.Text - JobGroupfemaleTotal.Text
        JobGroupNonMinority.Text = JobGroupTotalEmployee.Text - JobGroupminorityTotal.Text


        ' The same derivation applies to terminations: 6 terminated with 2 female leaves 4 male.
        ' This keeps each pair summing to the total no matter what the caller passed.
        JobGroupTerminatedMale.Text = JobGroupTerminatedTotal.Text - JobGroupTerminatedFemale.Text
        JobGroupTerminatedNonMinority.Text = JobGroupTerminatedTotal.Text - JobGroupTerminatedMinority.Text


        ' Pool shares are filled first, from the headcount and race total cells. The terminated
        ' total is the only termination figure passed, so this step reads no per-group termination
        ' count.
        Calculate_Percentage_of_Termition_Pool(JobGroupTotalEmployee, JobGroupmaleemployee, JobGroupfemaleTotal,
                                               JobGroupNonMinority, JobGroupminorityTotal,
                                               JobGroupTerminatedTotal, JobGroupPool_Male,
                                               JobGroupPool_Female,
                                               JobGroupPool_NonMinority, JobGroupPool_Minority,
                                               JobGroupPool_B, JobGroupPool_H,
                                               JobGroupPool_A,
                                               JobGroupPool_I, JobGroupPool_N, JobGroupPool_T,
                                               JobGroupBlackorAfricanAmericanTotal, JobGroupHispanicorLatinoTotal,
                                               JobGroupAsianPacificIslanderTotal,
                                               JobGroupNativeHawaiianTotal, JobGroupAmericanIndianAlaskaTotal,
                                               JobGroupTwoorMoreRacesTotal)

        ' Rate cells are handled for the total, gender and minority groups, then for each race as
        ' a triple of headcount cell, terminated count cell and rate cell, in B, H, A, I, N, T
        ' order.
        Clalculate_Rate_OF_Termination(JobGroupTotalEmployee, JobGroupmaleemployee,
                                       JobGroupfemaleTotal, JobGroupNonMinority,
                                       JobGroupminorityTotal,
                                       JobGroupTerminatedTotal,
                                       JobGroupTerminatedMale, JobGroupTerminatedFemale,
                                       JobGroupTerminatedNonMinority,
                                       JobGroupTerminatedMinority,
                                       JobGroupRate_Total,
                                       JobGroupRate_Male,
                                       JobGroupRate_Female,
                                       JobGroupRate_NonMinority,
                                       JobGroupRate_Minority,
                                       JobGroupBlackorAfricanAmericanTotal,
                                       JobGroupTerminated_B_Count,
                                       JobGroupRate_B,
                                       JobGroupHispanicorLatinoTotal,
                                       JobGroupTerminated_H_Count,
                                       JobGroupRate_H,
                                       JobGroupAsianPacificIslanderTotal,
                                       JobGroupTerminated_A_Count,
                                       JobGroupRate_A,
                                       JobGroupNativeHawaiianTotal,
                                       JobGroupTerminated_I_Count,
                                       JobGroupRate_I,
                                       JobGroupAmericanIndianAlaskaTotal,
                                       JobGroupTerminated_N_Count,
                                       JobGroupRate_N,
                                       JobGroupTwoorMoreRacesTotal,
                                       JobGroupTerminated_T_Count,
                                       JobGroupRate_T)

        ' This must run before the Fisher calls below, because every four-fifths cell they read
        ' (gender, minority and each race) is handed to this helper first. It receives the male
        ' and non-minority cells already rebuilt above.
        Calculate_Four_By_Five_Ratio(JobGroupFourByFive_Gender, JobGroupFourByFive_Minority,
                                     JobGroupmaleemployee, JobGroupfemaleTotal,
                                     JobGroupNonMinority, JobGroupminorityTotal,
                                     JobGroupTerminatedMale, JobGroupTerminatedFemale,
                                     JobGroupTerminatedNonMinority, JobGroupTerminatedMinority,
                                     JobGroupBlackorAfricanAmericanTotal, JobGroupHispanicorLatinoTotal,
                                     JobGroupAsianPacificIslanderTotal, JobGroupNativeHawaiianTotal,
                                     JobGroupAmericanIndianAlaskaTotal, JobGroupTwoorMoreRacesTotal,
                                     JobGroupTerminated_B_Count, JobGroupTerminated_H_Count,
                                     JobGroupTerminated_A_Count,
                                     JobGroupTerminated_I_Count, JobGroupTerminated_N_Count, JobGroupTerminated_T_Count,
                                     JobGroupFourByFive_B, JobGroupFourByFive_H,
                                     JobGroupFourByFive_A,
                                     JobGroupFourByFive_I, JobGroupFourByFive_N, JobGroupFourByFive_T)
        ' Standard deviation cells for gender, minority and each race are handled from the
        ' headcount and terminated cells. Within this method, only Update_row receives them
        ' afterwards.
        Calculate_Standard_deviation(JobGroupTotalEmployee, JobGroupmaleemployee, JobGroupfemaleTotal,
                                     JobGroupNonMinority, JobGroupminorityTotal,
                                     JobGroupTerminatedTotal, JobGroupTerminatedMale,
                                     JobGroupTerminatedFemale, JobGroupTerminatedNonMinority,
                                     JobGroupTerminatedMinority,
                                     JobGroup_SdTerm_Gender, JobGroup_SdTerm_Minority,
                                     JobGroupBlackorAfricanAmericanTotal, JobGroupTerminated_B_Count,
                                     JobGroupSd_B,
                                     JobGroupHispanicorLatinoTotal, JobGroupTerminated_H_Count,
                                     JobGroupSd_H,
                                     JobGroupAsianPacificIslanderTotal, JobGroupTerminated_A_Count,
                                     JobGroupSd_A,
                                     JobGroupNativeHawaiianTotal, JobGroupTerminated_I_Count,
                                     JobGroupSd_I,
                                     JobGroupAmericanIndianAlaskaTotal, JobGroupTerminated_N_Count,
                                     JobGroupSd_N,
                                     JobGroupTwoorMoreRacesTotal, JobGroupTerminated_T_Count,
                                     JobGroupSd_T)


        'update the particular row of the ddataset.
        Update_row(JobGroupCode, JobGroupTotalEmployee, JobGroupmaleemployee,
                   JobGroupfemaleTotal, JobGroupNonMinority,
                   JobGroupminorityTotal, JobGroupTerminatedTotal,
                   JobGroupTerminatedMale, JobGroupTerminatedFemale,
                   JobGroupTerminatedNonMinority, JobGroupTerminatedMinority, JobGroupPool_Male,
                   JobGroupPool_Female, JobGroupPool_NonMinority, JobGroupPool_Minority,
                   JobGroupRate_Total, JobGroupRate_Male,
                   JobGroupRate_Female,
                   JobGroupRate_NonMinority, JobGroupRate_Minority,
                   JobGroupFourByFive_Gender,
                   JobGroupFourByFive_Minority, JobGroup_SdTerm_Gender,
                   JobGroup_SdTerm_Minority,
                   JobGroupBlackorAfricanAmericanTotal, JobGroupHispanicorLatinoTotal,
                   JobGroupAsianPacificIslanderTotal, JobGroupNativeHawaiianTotal,
                   JobGroupAmericanIndianAlaskaTotal, JobGroupTwoorMoreRacesTotal,
                   JobGroupTerminated_B_Count, JobGroupTerminated_H_Count,
                   JobGroupTerminated_A_Count,
                   JobGroupTerminated_I_Count, JobGroupTerminated_N_Count, JobGroupTerminated_T_Count)


        ' The gender test takes the total, male and female headcounts, the male and female
        ' terminations, and the gender four-fifths text. All of these are strings read from the
        ' cells after the helpers have run, and the result is written to position 36.
        JobGroupFisherExctProab_Gender.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupmaleemployee.Text,
                                                                                    JobGroupfemaleTotal.Text, JobGroupTerminatedMale.Text,
                                                                                    JobGroupTerminatedFemale.Text, JobGroupFourByFive_Gender.Text)

        ' The minority test has the same shape, with non-minority and minority in place of male
        ' and female; its result goes to position 37.
        JobGroupFisherExctProab_Minority.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                    JobGroupminorityTotal.Text, JobGroupTerminatedNonMinority.Text,
                                                                                    JobGroupTerminatedMinority.Text, JobGroupFourByFive_Minority.Text)

        ' Each race test uses non-minority as the comparison group. It sets the race headcount and
        ' race terminations against the non-minority headcount and terminations, and passes the
        ' race's own four-fifths cell last.
        JobGroupFisherExctProab_B.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                JobGroupBlackorAfricanAmericanTotal.Text, JobGroupTerminatedNonMinority.Text,
                                                                                JobGroupTerminated_B_Count.Text, JobGroupFourByFive_B.Text)

        JobGroupFisherExctProab_H.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                    JobGroupHispanicorLatinoTotal.Text, JobGroupTerminatedNonMinority.Text,
                                                                                    JobGroupTerminated_H_Count.Text, JobGroupFourByFive_H.Text)

        JobGroupFisherExctProab_A.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                     JobGroupAsianPacificIslanderTotal.Text, JobGroupTerminatedNonMinority.Text,
                                                                                     JobGroupTerminated_A_Count.Text, JobGroupFourByFive_A.Text)

        JobGroupFisherExctProab_I.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                     JobGroupNativeHawaiianTotal.Text, JobGroupTerminatedNonMinority.Text,
                                                                                     JobGroupTerminated_I_Count.Text, JobGroupFourByFive_I.Text)

        JobGroupFisherExctProab_N.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                     JobGroupAmericanIndianAlaskaTotal.Text, JobGroupTerminatedNonMinority.Text,
                                                                                     JobGroupTerminated_N_Count.Text, JobGroupFourByFive_N.Text)


        JobGroupFisherExctProab_T.Text = AAPFunctions.FisherExactProbabilityTestTermination(JobGroupTotalEmployee.Text, JobGroupNonMinority.Text,
                                                                                    JobGroupTwoorMoreRacesTotal.Text, JobGroupTerminatedNonMinority.Text,
                                                                                    JobGroupTerminated_T_Count.Text, JobGroupFourByFive_T.Text)


        '************************************************************************************************************************************
        impact_Termination = True
        ' impact_Termination is set only after every cell and Fisher result for this row has been
        ' written; an exception earlier in the method leaves the flag as it was.
        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' Opens the termination impact report through the report form's parameterless constructor. Any
    ''' exception while creating or showing it is reported in a message box instead of propagating.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")
        Try

            ' The report opens only when images\blank.gif exists under the application's startup
            ' folder. Otherwise the user gets a restart prompt and no report form is created.
            If File.Exists(Application.StartupPath & "\\images\\blank.gif") Then

                Dim Frm_Report_ImpactAnalysisTermination_Instace As New Frm_Report_ImpactAnalysisTermination()
                ' Assigning this form's MdiParent makes the report a sibling child in the same MDI
                ' container, not a child of this form.
                Frm_Report_ImpactAnalysisTermination_Instace.MdiParent = MdiParent
                Frm_Report_ImpactAnalysisTermination_Instace.Show()
            Else
                ' Execution continues to the closing log line after this message, so the handler
                ' ends normally with nothing opened.
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If

        Catch ex As Exception
            ' Errors whose message CrystalReportesEngineMessageError recognises are replaced by
            ' the prompt text from PleaseInstallTheCrystalReports. All other messages are shown as
            ' they are.
            Dim errstring As String = ex.Message
            If FUNCTIONS.AAP_Functions.CrystalReportesEngineMessageError(errstring) Then
                MsgBox(FUNCTIONS.AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If
        End Try
        ' This line sits after the Try block, so the exit marker is logged whether or not an
        ' exception was caught.
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Follows the same flow as the handler above, but builds the report form through the
    ''' constructor overload that accepts the argument 0.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")

        Try
            ' The same startup-folder image check gates this report; a missing file produces the
            ' restart prompt.
            If File.Exists(Application.StartupPath & "\\images\\blank.gif") Then

                Dim Frm_Report_ImpactAnalysisTermination_Instace As New Frm_Report_ImpactAnalysisTermination(0)
                Frm_Report_ImpactAnalysisTermination_Instace.MdiParent = MdiParent
                Frm_Report_ImpactAnalysisTermination_Instace.Show()
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            Dim errstring As String = ex.Message
            If FUNCTIONS.AAP_Functions.CrystalReportesEngineMessageError(errstring) Then
                MsgBox(FUNCTIONS.AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If
        End Try


        ' As above, the exit marker is logged after the Try block, even when an exception was
        ' caught.
        log.Debug("<<")
    End Sub

End Class
