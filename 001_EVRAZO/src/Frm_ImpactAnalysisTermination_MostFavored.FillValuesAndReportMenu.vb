' Fills one job group's termination impact-analysis panel and opens the related termination
' reports. FillValueInControl writes the headcounts and terminations by sex, minority status and
' race into the named controls of one child panel, and derives the male, non-minority and Whites
' counts from them. It then runs the calculation steps in a fixed order: pool percentages,
' termination rates, most-favored group, impact ratios, standard deviations, row update and Fisher
' exact tests. Later steps read label text that earlier steps wrote, so the order carries data
' from step to step. The menu handlers open a termination report form beside this form in the same
' MDI parent, and the step links pass the clicked link to Frm_MDI.GoToStep.
Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

#Region "METHODS"

    ''' <summary>
    ''' Entry point for one job group. The counts arrive as Doubles and are written into controls as
    ''' text, and every later step reads that text back rather than the arguments. The male and
    ''' non-minority headcount and termination arguments end up overwritten by derived values, so
    ''' the derived boxes are what the calculations use. It sets impact_Termination only if every
    ''' step finishes, because there is no Try block and any exception leaves the method early.
    ''' </summary>
    Public Sub FillValueInControl(ByVal JobGroupCode As String, ByVal inc As Int32, ByVal totalemployee As Double, ByVal maleemployee As Double, ByVal femaleemployee As Double, ByVal nonminorityemployee As Double, ByVal minorityemployee As Double, ByVal BTotal As Double, ByVal HTotal As Double, ByVal ATotal As Double, ByVal ITotal As Double, ByVal NTotal As Double, ByVal TTotal As Double, ByVal totalTerminated As Double, ByVal femaleTerminated As Double, ByVal maleTerminated As Double, ByVal minorityTerminated As Double, ByVal nonminorityTerminated As Double, _
                      ByVal Terminated_BlackorAfricanAmerican_B_3 As Double, _
                      ByVal Terminated_HispanicorLatino_H_3 As Double, _
                      ByVal Terminated_AsianPacificIslander_A_3 As Double, _
                      ByVal Terminated_NativeHawaiian_I_3 As Double, _
                      ByVal Terminated_AmericanIndian_AlaskanNative_N_3 As Double, _
                      ByVal Terminated_TwoorMoreRaces_T_3 As Double)

        ' The ">>" and "<<" debug lines mark entry and exit, so a log with ">>" but no "<<" shows
        ' the method threw part way through.
        log.Debug(">>")

        ' Stores the DSTerminations row for this job group in the form-level DRTerminations.
        ' Single quotes are doubled so a code such as O'1 still forms a valid Select filter.
        ' Indexing with (0) expects at least one matching row; with none, the indexer throws and
        ' nothing on the panel is filled.
        DRTerminations = DSTerminations.Tables(0).Select("JobGroupCode='" & Replace(JobGroupCode, "'", "''") & "'", "")(0)



        ' Each variable holds a reference to a control on the target panel, found by key name.
        ' Controls(name) gives Nothing for a key that is not there, and the first .Text assignment
        ' on such a variable then throws a NullReferenceException.
        Dim txt_total_noofemployee, txt_male_noofemployee, txt_female_noofemployee, txt_nonminority_noofemployee, txt_minority_noofemployee As Control
        Dim txt_total_termination, txt_male_termination, txt_female_termination, txt_nonminority_termination, txt_minority_termination As Control
        Dim lbl_male_terminationpercentage, lbl_female_terminationpercentage, lbl_nonminority_terminationpercentage, lbl_minority_terminationpercentage As Control
        Dim txt_Blacks_noofemployee, txt_Hisp_noofemployee, txt_AsianPI_noofemployee, txt_NativeHawaiian_noofemployee, txt_Native_noofemployee, txt_TwoorMore_noofemployee As Control
        Dim txt_Blacks_nooftermination, txt_Hisp_nooftermination, txt_AsianPI_nooftermination, txt_NativeHawaiian_nooftermination, txt_Native_nooftermination, txt_TwoorMore_nooftermination As Control
        Dim lbl_Blacks_terminationpercentage, lbl_Hisp_terminationpercentage, lbl_AsianPI_terminationpercentage, lbl_NativeHawaiian_terminationpercentage, lbl_Native_terminationpercentage, lbl_TwoorMore_terminationpercentage As Control
        Dim lbl_female_rateoftermination, lbl_male_rateoftermination, lbl_total_rateoftermination As Control
        Dim lbl_minority_rateoftermination, lbl_nonminority_rateoftermination As Control
        Dim lbl_Blacks_Rt, lbl_Hisp_Rt, lbl_AsianPI_Rt, lbl_NativeHawaiian_Rt, lbl_Native_Rt, lbl_TwoorMore_Rt As Control
        Dim lbl_Blacks_ImpctRatio, lbl_Hisp_ImpctRatio, lbl_AsianPI_ImpctRatio, lbl_NativeHawaiian_ImpctRatio, lbl_Native_ImpctRatio, lbl_TwoorMore_ImpctRatio As Control

        Dim lbl_impact_ratio1, lbl_impact_ratio2 As Control
        Dim lbl_standard_deviation1, lbl_standard_deviation2 As Control
        Dim lbl_Female_FisherExactTest, lbl_Min_FisherExactTest As Control
        Dim lbl_Blacks_StdDev, lbl_Hisp_StdDev, lbl_AsianPI_StdDev, lbl_NativeHawaiian_StdDev, lbl_Native_StdDev, lbl_TwoorMore_StdDev As Control
        Dim lbl_Blacks_FisherExactTest, lbl_Hisp_FisherExactTest, lbl_AsianPI_FisherExactTest, lbl_NativeHawaiian_FisherExactTest, lbl_Native_FisherExactTest, lbl_TwoorMore_FisherExactTest As Control

        Dim txt_Whites_noofemployee, txt_Whites_nooftermination As Control
        Dim lbl_Whites_terminationpercentage, lbl_Whites_Rt, lbl_Whites_ImpctRatio As Control
        Dim lbl_Whites_StdDev, lbl_Whites_FisherExactTest As Control
        Dim lbl_MostFavored_MaleFemale, lbl_MostFavored_WhitesMinorities, lbl_MostFavored_BHAPNT As Control


        ' pnlMain.Controls(inc) picks the child panel for this job group by position. Its first
        ' child, Controls(0), holds every named control, so inc must match the order in which the
        ' panels were added.
        txt_total_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(lbl_total_noofemployee_Name)
        txt_male_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(lbl_male_noofemployee_Name)
        txt_female_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(lbl_female_noofemployee_Name)
        txt_nonminority_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(lbl_nonminority_noofemployee_Name)
        txt_minority_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(lbl_minority_noofemployee_Name)
        txt_total_termination = pnlMain.Controls(inc).Controls(0).Controls(txt_total_termination_Name)
        txt_male_termination = pnlMain.Controls(inc).Controls(0).Controls(lbl_male_termination_Name)
        txt_female_termination = pnlMain.Controls(inc).Controls(0).Controls(lbl_female_termination_Name)
        txt_nonminority_termination = pnlMain.Controls(inc).Controls(0).Controls(lbl_nonminority_termination_Name)
        txt_minority_termination = pnlMain.Controls(inc).Controls(0).Controls(txt_minority_termination_Name)

        ' Percentage and rate labels are fetched here, but only the calculation helpers further
        ' down write their text.
        lbl_male_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_male_terminationpercentage_Name)
        lbl_female_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_female_terminationpercentage_Name)
        lbl_nonminority_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_nonminority_terminationpercentage_Name)
        lbl_minority_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_minority_terminationpercentage_Name)
        lbl_total_rateoftermination = pnlMain.Controls(inc).Controls(0).Controls(lbl_total_rateoftermination_Name)

        lbl_male_rateoftermination = pnlMain.Controls(inc).Controls(0).Controls(lbl_male_rateoftermination_Name)
        lbl_female_rateoftermination = pnlMain.Controls(inc).Controls(0).Controls(lbl_female_rateoftermination_Name)
        lbl_nonminority_rateoftermination = pnlMain.Controls(inc).Controls(0).Controls(lbl_nonminority_rateoftermination_Name)
        lbl_minority_rateoftermination = pnlMain.Controls(inc).Controls(0).Controls(lbl_minority_rateoftermination_Name)


        ' The two summary impact-ratio and standard-deviation labels are also read back by the sex
        ' and minority Fisher tests at the end. Those calls take their text, so the labels must be
        ' filled first.
        lbl_impact_ratio1 = pnlMain.Controls(inc).Controls(0).Controls(lbl_impact_ratio1_Name)
        lbl_impact_ratio2 = pnlMain.Controls(inc).Controls(0).Controls(lbl_impact_ratio2_Name)
        lbl_standard_deviation1 = pnlMain.Controls(inc).Controls(0).Controls(lbl_standard_deviation1_Name)
        lbl_standard_deviation2 = pnlMain.Controls(inc).Controls(0).Controls(lbl_standard_deviation2_Name)
        lbl_Female_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_Female_FisherExactTest_Name)
        lbl_Min_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_Min_FisherExactTest_Name)


        ' Six race groups follow, each with a headcount box, a termination box and percentage,
        ' rate, impact ratio, standard deviation and Fisher labels.
        txt_Blacks_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(txt_Blacks_noofemployee_Name)
        txt_Hisp_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(txt_Hisp_noofemployee_Name)
        txt_AsianPI_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(txt_AsianPI_noofemployee_Name)
        txt_NativeHawaiian_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(txt_NativeHawaiian_noofemployee_Name)
        txt_Native_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(txt_Native_noofemployee_Name)
        txt_TwoorMore_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(txt_TwoorMore_noofemployee_Name)

        txt_Blacks_nooftermination = pnlMain.Controls(inc).Controls(0).Controls(txt_Blacks_nooftermination_Name)
        txt_Hisp_nooftermination = pnlMain.Controls(inc).Controls(0).Controls(txt_Hisp_nooftermination_Name)
        txt_AsianPI_nooftermination = pnlMain.Controls(inc).Controls(0).Controls(txt_AsianPI_nooftermination_Name)
        txt_NativeHawaiian_nooftermination = pnlMain.Controls(inc).Controls(0).Controls(txt_NativeHawaiian_nooftermination_Name)
        txt_Native_nooftermination = pnlMain.Controls(inc).Controls(0).Controls(txt_Native_nooftermination_Name)
        txt_TwoorMore_nooftermination = pnlMain.Controls(inc).Controls(0).Controls(txt_TwoorMore_nooftermination_Name)


        lbl_Blacks_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_Blacks_terminationpercentage_Name)
        lbl_Hisp_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_Hisp_terminationpercentage_Name)
        lbl_AsianPI_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_AsianPI_terminationpercentage_Name)
        lbl_NativeHawaiian_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_NativeHawaiian_terminationpercentage_Name)
        lbl_Native_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_Native_terminationpercentage_Name)
        lbl_TwoorMore_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_TwoorMore_terminationpercentage_Name)



        lbl_Blacks_Rt = pnlMain.Controls(inc).Controls(0).Controls(lbl_Blacks_Rt_Name)
        lbl_Hisp_Rt = pnlMain.Controls(inc).Controls(0).Controls(lbl_Hisp_Rt_Name)
        lbl_AsianPI_Rt = pnlMain.Controls(inc).Controls(0).Controls(lbl_AsianPI_Rt_Name)
        lbl_NativeHawaiian_Rt = pnlMain.Controls(inc).Controls(0).Controls(lbl_NativeHawaiian_Rt_Name)
        lbl_Native_Rt = pnlMain.Controls(inc).Controls(0).Controls(lbl_Native_Rt_Name)
        lbl_TwoorMore_Rt = pnlMain.Controls(inc).Controls(0).Controls(lbl_TwoorMore_Rt_Name)


        ' The three most-favored labels hold the group chosen in each comparison. The race one is
        ' read back at the Fisher value step, so its text steers the comparison counts for every
        ' race test.
        lbl_MostFavored_MaleFemale = pnlMain.Controls(inc).Controls(0).Controls(lbl_MostFavored_MaleFemale_Name)
        lbl_MostFavored_WhitesMinorities = pnlMain.Controls(inc).Controls(0).Controls(lbl_MostFavored_WhitesMinorities_Name)
        lbl_MostFavored_BHAPNT = pnlMain.Controls(inc).Controls(0).Controls(lbl_MostFavored_BHAPNT_Name)

        lbl_Blacks_ImpctRatio = pnlMain.Controls(inc).Controls(0).Controls(lbl_Blacks_ImpctRatio_Name)
        lbl_Hisp_ImpctRatio = pnlMain.Controls(inc).Controls(0).Controls(lbl_Hisp_ImpctRatio_Name)
        lbl_AsianPI_ImpctRatio = pnlMain.Controls(inc).Controls(0).Controls(lbl_AsianPI_ImpctRatio_Name)
        lbl_NativeHawaiian_ImpctRatio = pnlMain.Controls(inc).Controls(0).Controls(lbl_NativeHawaiian_ImpctRatio_Name)
        lbl_Native_ImpctRatio = pnlMain.Controls(inc).Controls(0).Controls(lbl_Native_ImpctRatio_Name)
        lbl_TwoorMore_ImpctRatio = pnlMain.Controls(inc).Controls(0).Controls(lbl_TwoorMore_ImpctRatio_Name)

        lbl_Blacks_StdDev = pnlMain.Controls(inc).Controls(0).Controls(lbl_Blacks_StdDev_Name)
        lbl_Hisp_StdDev = pnlMain.Controls(inc).Controls(0).Controls(lbl_Hisp_StdDev_Name)
        lbl_AsianPI_StdDev = pnlMain.Controls(inc).Controls(0).Controls(lbl_AsianPI_StdDev_Name)
        lbl_NativeHawaiian_StdDev = pnlMain.Controls(inc).Controls(0).Controls(lbl_NativeHawaiian_StdDev_Name)
        lbl_Native_StdDev = pnlMain.Controls(inc).Controls(0).Controls(lbl_Native_StdDev_Name)
        lbl_TwoorMore_StdDev = pnlMain.Controls(inc).Controls(0).Controls(lbl_TwoorMore_StdDev_Name)


        lbl_Blacks_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_Blacks_FisherExactTest_Name)
        lbl_Hisp_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_Hisp_FisherExactTest_Name)
        lbl_AsianPI_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_AsianPI_FisherExactTest_Name)
        lbl_NativeHawaiian_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_NativeHawaiian_FisherExactTest_Name)
        lbl_Native_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_Native_FisherExactTest_Name)
        lbl_TwoorMore_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_TwoorMore_FisherExactTest_Name)


        ' Whites controls are looked up apart from the other race groups because their values are
        ' copied from the non-minority boxes rather than passed in.
        txt_Whites_noofemployee = pnlMain.Controls(inc).Controls(0).Controls(txt_Whites_noofemployee_Name)
        txt_Whites_nooftermination = pnlMain.Controls(inc).Controls(0).Controls(txt_Whites_nooftermination_Name)
        lbl_Whites_terminationpercentage = pnlMain.Controls(inc).Controls(0).Controls(lbl_Whites_terminationpercentage_Name)
        lbl_Whites_Rt = pnlMain.Controls(inc).Controls(0).Controls(lbl_Whites_Rt_Name)
        lbl_Whites_ImpctRatio = pnlMain.Controls(inc).Controls(0).Controls(lbl_Whites_ImpctRatio_Name)
        lbl_Whites_StdDev = pnlMain.Controls(inc).Controls(0).Controls(lbl_Whites_StdDev_Name)
        lbl_Whites_FisherExactTest = pnlMain.Controls(inc).Controls(0).Controls(lbl_Whites_FisherExactTest_Name)

        ' Each Double is converted to text with the current culture, so 12.0 shows as "12". All
        ' arithmetic below works from these strings.
        txt_total_noofemployee.Text = totalemployee
        txt_male_noofemployee.Text = maleemployee
        txt_female_noofemployee.Text = femaleemployee
        txt_nonminority_noofemployee.Text = nonminorityemployee
        txt_minority_noofemployee.Text = minorityemployee


        ' Race headcounts are written straight from their arguments. The Whites headcount is not
        ' among them and is filled from the non-minority box further down.
        txt_Blacks_noofemployee.Text = BTotal
        txt_Hisp_noofemployee.Text = HTotal
        txt_AsianPI_noofemployee.Text = ATotal
        txt_NativeHawaiian_noofemployee.Text = ITotal
        txt_Native_noofemployee.Text = NTotal
        txt_TwoorMore_noofemployee.Text = TTotal

        ' Only total, female, minority and the six race terminations come from arguments here; the
        ' remaining termination boxes are filled from these.
        txt_total_termination.Text = totalTerminated
        txt_female_termination.Text = femaleTerminated
        txt_minority_termination.Text = minorityTerminated
        txt_Blacks_nooftermination.Text = Terminated_BlackorAfricanAmerican_B_3
        txt_Hisp_nooftermination.Text = Terminated_HispanicorLatino_H_3
        txt_AsianPI_nooftermination.Text = Terminated_AsianPacificIslander_A_3
        txt_NativeHawaiian_nooftermination.Text = Terminated_NativeHawaiian_I_3
        txt_Native_nooftermination.Text = Terminated_AmericanIndian_AlaskanNative_N_3
        txt_TwoorMore_nooftermination.Text = Terminated_TwoorMoreRaces_T_3

        ' Text subtraction is late-bound: "10" - "4" becomes 6 and is written back as "6". This
        ' replaces the maleemployee value written above, so male is always total minus female.
        ' Text that is not numeric throws InvalidCastException here.
        txt_male_noofemployee.Text = txt_total_noofemployee.Text - txt_female_noofemployee.Text
        ' Non-minority headcount is derived the same way. For example, total 10 and minority 3
        ' give 7, whatever nonminorityemployee held.
        txt_nonminority_noofemployee.Text = txt_total_noofemployee.Text - txt_minority_noofemployee.Text

        ' Male and non-minority terminations are derived from the total, female and minority
        ' terminations written above, not from their own arguments. For example, 6 total and 2
        ' female give 4 male. These lines must run before any rate or ratio step reads the male or
        ' non-minority boxes.
        txt_male_termination.Text = txt_total_termination.Text - txt_female_termination.Text
        txt_nonminority_termination.Text = txt_total_termination.Text - txt_minority_termination.Text


        ' Whites take the non-minority counts. With the example above, the Whites headcount is 7,
        ' and Whites terminations equal total minus minority terminations.
        txt_Whites_noofemployee.Text = txt_nonminority_noofemployee.Text
        txt_Whites_nooftermination.Text = txt_nonminority_termination.Text



        ' Runs after every count box holds its final value, so the percentages use the derived
        ' male, non-minority and Whites counts. It is passed the total termination box, not the
        ' male or female termination boxes.
        Calculate_Percentage_of_Termition_Pool(txt_total_noofemployee, txt_male_noofemployee, txt_female_noofemployee, txt_nonminority_noofemployee, txt_minority_noofemployee, txt_total_termination, lbl_male_terminationpercentage, lbl_female_terminationpercentage, lbl_nonminority_terminationpercentage, lbl_minority_terminationpercentage, lbl_Blacks_terminationpercentage, lbl_Hisp_terminationpercentage, lbl_AsianPI_terminationpercentage, lbl_NativeHawaiian_terminationpercentage, lbl_Native_terminationpercentage, lbl_TwoorMore_terminationpercentage, txt_Blacks_noofemployee, txt_Hisp_noofemployee, txt_AsianPI_noofemployee, txt_NativeHawaiian_noofemployee, txt_Native_noofemployee, txt_TwoorMore_noofemployee, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_terminationpercentage)

        ' Receives each headcount box paired with its termination box and its rate label, race
        ' group by race group, including Whites.
        Clalculate_Rate_OF_Termination(txt_total_noofemployee, txt_male_noofemployee, txt_female_noofemployee, txt_nonminority_noofemployee, txt_minority_noofemployee, txt_total_termination, txt_male_termination, txt_female_termination, txt_nonminority_termination, txt_minority_termination, lbl_total_rateoftermination, lbl_male_rateoftermination, lbl_female_rateoftermination, lbl_nonminority_rateoftermination, lbl_minority_rateoftermination, txt_Blacks_noofemployee, txt_Blacks_nooftermination, lbl_Blacks_Rt, txt_Hisp_noofemployee, txt_Hisp_nooftermination, lbl_Hisp_Rt, txt_AsianPI_noofemployee, txt_AsianPI_nooftermination, lbl_AsianPI_Rt, txt_NativeHawaiian_noofemployee, txt_NativeHawaiian_nooftermination, lbl_NativeHawaiian_Rt, txt_Native_noofemployee, txt_Native_nooftermination, lbl_Native_Rt, txt_TwoorMore_noofemployee, txt_TwoorMore_nooftermination, lbl_TwoorMore_Rt, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_Rt)

        ' Both values start at Integer.MinValue. The same variables go into the race most-favored
        ' call and then into the standard deviation step, so whatever they hold after the first
        ' call reaches the second.
        Dim cwbhanptD, cwbhanptL As Integer
        cwbhanptD = Integer.MinValue
        cwbhanptL = Integer.MinValue
        ' The last argument tells the shared function which pair is compared: True for male and
        ' female, False for non-minority and minority.
        lbl_MostFavored_MaleFemale.Text = AAPFunctions.MostFavoredTermination(txt_male_noofemployee.Text, txt_female_noofemployee.Text, txt_male_termination.Text, txt_female_termination.Text, True)
        lbl_MostFavored_WhitesMinorities.Text = AAPFunctions.MostFavoredTermination(txt_nonminority_noofemployee.Text, txt_minority_noofemployee.Text, txt_nonminority_termination.Text, txt_minority_termination.Text, False)
        ' Compares Whites and the six race groups using the headcount and termination text filled
        ' above.
        lbl_MostFavored_BHAPNT.Text = AAPFunctions.MostFavoredWBHAPNTTermination(txt_Whites_noofemployee.Text, txt_Blacks_noofemployee.Text, txt_Hisp_noofemployee.Text, txt_AsianPI_noofemployee.Text, txt_NativeHawaiian_noofemployee.Text, txt_Native_noofemployee.Text, txt_TwoorMore_noofemployee.Text, txt_Whites_nooftermination.Text, txt_Blacks_nooftermination.Text, txt_Hisp_nooftermination.Text, txt_AsianPI_nooftermination.Text, txt_NativeHawaiian_nooftermination.Text, txt_Native_nooftermination.Text, txt_TwoorMore_nooftermination.Text, cwbhanptD, cwbhanptL)


        ' Both integers start at 0 (the Integer default) and are passed into the call below. Every
        ' race Fisher test later uses them as its comparison counts.
        Dim intNotFemale_Fisher_EmployeeNot_Whites, intNotFemale_Fisher_Terminated_NotWHITES As Integer
        ' Must run after the race most-favored label is set, because it takes that label's text.
        ' CInt turns each box into an Integer and rounds halves to even, so a text of "2.5"
        ' becomes 2.
        AAPFunctions.MostFavored_ValuesFor_FisherExactTest(intNotFemale_Fisher_EmployeeNot_Whites, intNotFemale_Fisher_Terminated_NotWHITES, lbl_MostFavored_BHAPNT.Text, CInt(txt_Whites_noofemployee.Text), CInt(txt_Whites_nooftermination.Text), CInt(txt_Blacks_noofemployee.Text), CInt(txt_Blacks_nooftermination.Text), CInt(txt_Hisp_noofemployee.Text), CInt(txt_Hisp_nooftermination.Text), CInt(txt_AsianPI_noofemployee.Text), CInt(txt_AsianPI_nooftermination.Text), CInt(txt_NativeHawaiian_noofemployee.Text), CInt(txt_NativeHawaiian_nooftermination.Text), CInt(txt_Native_noofemployee.Text), CInt(txt_Native_nooftermination.Text), CInt(txt_TwoorMore_noofemployee.Text), CInt(txt_TwoorMore_nooftermination.Text))


        ' Writes the summary and per-race impact ratio labels. It runs before the standard
        ' deviation step, which is passed the race impact ratio labels, and before the Fisher
        ' tests, which read the summary ones.
        Calculate_Four_By_Five_Ratio(lbl_impact_ratio1, lbl_impact_ratio2, txt_male_noofemployee, txt_female_noofemployee, txt_nonminority_noofemployee, txt_minority_noofemployee, txt_male_termination, txt_female_termination, txt_nonminority_termination, txt_minority_termination, txt_Blacks_noofemployee, txt_Hisp_noofemployee, txt_AsianPI_noofemployee, txt_NativeHawaiian_noofemployee, txt_Native_noofemployee, txt_TwoorMore_noofemployee, txt_Blacks_nooftermination, txt_Hisp_nooftermination, txt_AsianPI_nooftermination, txt_NativeHawaiian_nooftermination, txt_Native_nooftermination, txt_TwoorMore_nooftermination, lbl_Blacks_ImpctRatio, lbl_Hisp_ImpctRatio, lbl_AsianPI_ImpctRatio, lbl_NativeHawaiian_ImpctRatio, lbl_Native_ImpctRatio, lbl_TwoorMore_ImpctRatio, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_ImpctRatio)
        ' Takes the counts, the cwbhanpt values and the race impact ratio labels together, so it
        ' relies on both the most-favored call and the ratio step having run first.
        Calculate_Standard_deviation(txt_total_noofemployee, txt_male_noofemployee, txt_female_noofemployee, txt_nonminority_noofemployee, txt_minority_noofemployee, txt_total_termination, txt_male_termination, txt_female_termination, txt_nonminority_termination, txt_minority_termination, lbl_standard_deviation1, lbl_standard_deviation2, txt_Blacks_noofemployee, txt_Blacks_nooftermination, lbl_Blacks_StdDev, txt_Hisp_noofemployee, txt_Hisp_nooftermination, lbl_Hisp_StdDev, txt_AsianPI_noofemployee, txt_AsianPI_nooftermination, lbl_AsianPI_StdDev, txt_NativeHawaiian_noofemployee, txt_NativeHawaiian_nooftermination, lbl_NativeHawaiian_StdDev, txt_Native_noofemployee, txt_Native_nooftermination, lbl_Native_StdDev, txt_TwoorMore_noofemployee, txt_TwoorMore_nooftermination, lbl_TwoorMore_StdDev, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_StdDev, cwbhanptD, cwbhanptL, lbl_Whites_ImpctRatio, lbl_Blacks_ImpctRatio, lbl_Hisp_ImpctRatio, lbl_AsianPI_ImpctRatio, lbl_NativeHawaiian_ImpctRatio, lbl_Native_ImpctRatio, lbl_TwoorMore_ImpctRatio)

        ' Receives the job group code and the summary, percentage, rate, ratio and deviation
        ' controls. It runs before the Fisher tests, and no Fisher label or Whites control is
        ' among its arguments.
        Update_row(JobGroupCode, txt_total_noofemployee, txt_male_noofemployee, txt_female_noofemployee, txt_nonminority_noofemployee, txt_minority_noofemployee, txt_total_termination, txt_male_termination, txt_female_termination, txt_nonminority_termination, txt_minority_termination, lbl_male_terminationpercentage, lbl_female_terminationpercentage, lbl_nonminority_terminationpercentage, lbl_minority_terminationpercentage, lbl_total_rateoftermination, lbl_male_rateoftermination, lbl_female_rateoftermination, lbl_nonminority_rateoftermination, lbl_minority_rateoftermination, lbl_impact_ratio1, lbl_impact_ratio2, lbl_standard_deviation1, lbl_standard_deviation2, txt_Blacks_noofemployee, txt_Hisp_noofemployee, txt_AsianPI_noofemployee, txt_NativeHawaiian_noofemployee, txt_Native_noofemployee, txt_TwoorMore_noofemployee, txt_Blacks_nooftermination, txt_Hisp_nooftermination, txt_AsianPI_nooftermination, txt_NativeHawaiian_nooftermination, txt_Native_nooftermination, txt_TwoorMore_nooftermination)

        ' Female test: total, male and female headcounts, male and female terminations, plus the
        ' impact ratio and deviation label text for this pair, with True marking the sex
        ' comparison.
        lbl_Female_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, txt_male_noofemployee.Text, txt_female_noofemployee.Text, txt_male_termination.Text, txt_female_termination.Text, lbl_impact_ratio1.Text, lbl_standard_deviation1.Text, True)
        ' Minority test with the non-minority and minority counts and the second summary ratio and
        ' deviation labels; False marks the minority comparison.
        lbl_Min_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, txt_nonminority_noofemployee.Text, txt_minority_noofemployee.Text, txt_nonminority_termination.Text, txt_minority_termination.Text, lbl_impact_ratio2.Text, lbl_standard_deviation2.Text, False)
        ' Whites and each race group below share one comparison: the two integers from the Fisher
        ' value step stand in the second and fourth argument positions. Only the group's own
        ' counts, ratio and deviation text change from call to call.
        lbl_Whites_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, intNotFemale_Fisher_EmployeeNot_Whites, txt_Whites_noofemployee.Text, intNotFemale_Fisher_Terminated_NotWHITES, txt_Whites_nooftermination.Text, lbl_Whites_ImpctRatio.Text, lbl_Whites_StdDev.Text, False)
        lbl_Blacks_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, intNotFemale_Fisher_EmployeeNot_Whites, txt_Blacks_noofemployee.Text, intNotFemale_Fisher_Terminated_NotWHITES, txt_Blacks_nooftermination.Text, lbl_Blacks_ImpctRatio.Text, lbl_Blacks_StdDev.Text, False)
        lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, intNotFemale_Fisher_EmployeeNot_Whites, txt_Hisp_noofemployee.Text, intNotFemale_Fisher_Terminated_NotWHITES, txt_Hisp_nooftermination.Text, lbl_Hisp_ImpctRatio.Text, lbl_Hisp_StdDev.Text, False)
        lbl_AsianPI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, intNotFemale_Fisher_EmployeeNot_Whites, txt_AsianPI_noofemployee.Text, intNotFemale_Fisher_Terminated_NotWHITES, txt_AsianPI_nooftermination.Text, lbl_AsianPI_ImpctRatio.Text, lbl_AsianPI_StdDev.Text, False)
        lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, intNotFemale_Fisher_EmployeeNot_Whites, txt_NativeHawaiian_noofemployee.Text, intNotFemale_Fisher_Terminated_NotWHITES, txt_NativeHawaiian_nooftermination.Text, lbl_NativeHawaiian_ImpctRatio.Text, lbl_NativeHawaiian_StdDev.Text, False)
        lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, intNotFemale_Fisher_EmployeeNot_Whites, txt_Native_noofemployee.Text, intNotFemale_Fisher_Terminated_NotWHITES, txt_Native_nooftermination.Text, lbl_Native_ImpctRatio.Text, lbl_Native_StdDev.Text, False)
        lbl_TwoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, intNotFemale_Fisher_EmployeeNot_Whites, txt_TwoorMore_noofemployee.Text, intNotFemale_Fisher_Terminated_NotWHITES, txt_TwoorMore_nooftermination.Text, lbl_TwoorMore_ImpctRatio.Text, lbl_TwoorMore_StdDev.Text, False)

        ' Set only once every step above has finished; an exception anywhere earlier leaves the
        ' flag as it was.
        impact_Termination = True
        log.Debug("<<")
    End Sub


#End Region

#Region "EventSingoutFromModule"
    ''' <summary>
    ''' Opens the termination report in summary mode as another child of this form's MDI parent. It
    ''' first checks that images\blank.gif exists under the startup path and shows a restart message
    ''' if it is missing.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")
        Try
            If System.IO.File.Exists(Application.StartupPath + "\\images\\blank.gif") Then
                'and then call to next form for view report 
                With New Frm_Report_ImpactAnalysisTermination(enumCurrentJobGroupTotalReport.ImpactAnalysisTerminationSummary)
                    ' Giving the report the same MdiParent opens it beside this form inside the
                    ' main window rather than as a separate top-level window.
                    .MdiParent = Me.MdiParent
                    .Show()
                End With
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            ' Errors are shown, not rethrown. Messages that CrystalReportesEngineMessageError
            ' recognises become the install prompt, and any other message is shown as it is. The
            ' exit log line runs in either case.
            Dim msg As String = ex.Message
            If AAP_Functions.CrystalReportesEngineMessageError(msg) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If
        End Try

        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Opens the same report form with the FiveByFivePrev mode, using the same file check and error
    ''' handling as the summary handler.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")
        Try
            If System.IO.File.Exists(Application.StartupPath + "\\images\\blank.gif") Then
                'and then call to next form for view report 
                With New Frm_Report_ImpactAnalysisTermination(enumCurrentJobGroupTotalReport.ImpactAnalysisTerminationFiveByFivePrev)
                    .MdiParent = Me.MdiParent
                    .Show()
                End With
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            Dim msg As String = ex.Message
            If AAP_Functions.CrystalReportesEngineMessageError(msg) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If
        End Try

        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' One handler serves all twelve step links. It passes the clicked link on as sender, so
    ''' GoToStep gets the link itself to tell the steps apart.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep12.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep1.LinkClicked
        Frm_MDI.GoToStep(sender)
    End Sub
#End Region


End Class
