' Zeroes every termination count on each tab of pnlMain and recomputes all the figures derived
' from those counts, and also handles the "use job group count" reset and the hover images of both
' picture buttons. The clear-all handler finds each tab's labels and text boxes by name inside the
' TabControlPanel that is the tab's first child. It then rebuilds the dependent counts from the
' existing employee counts and runs the calculation helpers in a fixed order, because later steps
' read label text written by earlier ones. Each tab's results are stored through Update_row under
' the tab's text before its Fisher exact tests run. The hover handlers only swap between paired
' background images from the project resources.
Option Explicit On

Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.MESSAGESTRING
Imports EVRAZO.SUBDATABASE
Imports DevComponents.DotNetBar

Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

#Region "Click Event"
    ''' <summary>
    ''' Runs once per child of pnlMain. Each child must hold a TabControlPanel at index 0, or CType
    ''' throws InvalidCastException. That panel must also contain a control under every name key
    ''' used below. Employee counts are kept as they are. Only termination counts go to zero, and
    ''' every percentage, rate, most-favored label, ratio, deviation and Fisher result is then
    ''' recomputed from them.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_Click(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.Click
        log.Debug(">>")
        ' Holds the current tab's text, which Update_row uses to identify the row to write. It
        ' stays empty only if the loop never runs.
        Dim wks_Title = ""
        ' If pnlMain has no children, the loop body never runs, so nothing is cleared and
        ' impact_Termination keeps whatever value it had before.
        For Each ctr As Control In pnlMain.Controls
            ' Form-level flag, set on every pass rather than once. It only becomes True when at
            ' least one tab exists.
            impact_Termination = True
            ' Handles to one tab's controls, grouped as totals, male/female,
            ' non-minority/minority, the seven race groups and the result labels. Each one is
            ' assigned by a lookup below before it is read on the same pass.
            Dim Total_Noof_Employee As Control
            Dim Male_Noof_Employee As Control
            Dim Female_Noof_Employee As Control
            Dim NonMinority_Noof_Employee As Control
            Dim Minority_Noof_Employee As Control
            Dim Total_Noof_Termination As Control
            Dim Male_Noof_Termination As Control
            Dim Female_Noof_Termination As Control
            Dim NonMinority_Noof_Termination As Control
            Dim Minority_Noof_Termination As Control
            Dim male_Termination_Percentage As Control
            Dim female_Termination_Percentage As Control
            Dim nonMinority_Termination_Percentage As Control
            Dim minority_Termination_Percentage As Control
            Dim total_Rate_of_Termination As Control
            Dim male_Rate_of_Termination As Control
            Dim female_Rate_of_Termination As Control
            Dim nonMinority_Rate_of_Termination As Control
            Dim minority_Rate_of_Termination As Control
            Dim Four_By_Five_Ratio1 As Control
            Dim Four_By_Five_Ratio2 As Control
            Dim Standard_Deviation1 As Control
            Dim Standard_Deviation2 As Control
            Dim Fishers_Exact1 As Control
            Dim Fishers_Exact2 As Control
            Dim Blacks_Noof_Employee As Control
            Dim Hispanic_Noof_Employee As Control
            Dim Asians_Noof_Employee As Control
            Dim NativeHawaiian_Noof_Employee As Control
            Dim NativeAmerican_Noof_Employee As Control
            Dim TwoOrMore_Noof_Employee As Control
            Dim Blacks_Noof_Termination As Control
            Dim Hispanic_Noof_Termination As Control
            Dim Asians_Noof_Termination As Control
            Dim NativeHawaiian_Noof_Termination As Control
            Dim NativeAmerican_Noof_Termination As Control
            Dim TwoOrMore_Noof_Termination As Control
            Dim Blacks_Termination_Percentage As Control
            Dim Hispanic_Termination_Percentage As Control
            Dim Asians_Termination_Percentage As Control
            Dim NativeHawaiian_Termination_Percentage As Control
            Dim NativeAmerican_Termination_Percentage As Control
            Dim TwoOrMore_Termination_Percentage As Control
            Dim Blacks_Rate_of_Termination As Control
            Dim Hispanic_Rate_of_Termination As Control
            Dim Asians_Rate_of_Termination As Control
            Dim NativeHawaiian_Rate_of_Termination As Control
            Dim NativeAmerican_Rate_of_Termination As Control
            Dim TwoOrMore_Rate_of_Termination As Control
            Dim Most_Favored_Female As Control
            Dim Most_Favored_Whites As Control
            Dim Most_Favored_BHAPNT As Control
            Dim Blacks_Impact_Ratio As Control
            Dim Hispanic_Impact_Ratio As Control
            Dim Asians_Impact_Ratio As Control
            Dim NativeHawaiian_Impact_Ratio As Control
            Dim NativeAmerican_Impact_Ratio As Control
            Dim TwoOrMore_Impact_Ratio As Control
            Dim Blacks_Std_Deviation As Control
            Dim Hispanic_Std_Deviation As Control
            Dim Asians_Std_Deviation As Control
            Dim NativeHawaiian_Std_Deviation As Control
            Dim NativeAmerican_Std_Deviation As Control
            Dim TwoOrMore_Std_Deviation As Control
            Dim Blacks_Fishers_Exact_Test As Control
            Dim Hispanics_Fishers_Exact_Test As Control
            Dim Asians_Fishers_Exact_Test As Control
            Dim NativeHawaiian_Fishers_Exact_Test As Control
            Dim NativeAmerican_Fishers_Exact_Test As Control
            Dim TwoOrMore_Fishers_Exact_Test As Control
            Dim Whites_Noof_Employee As Control
            Dim Whites_Noof_Termination As Control
            Dim Whites_Termination_Percentage As Control
            Dim Whites_Rate_of_Termination As Control
            Dim Whites_Impact_Ratio As Control
            Dim Whites_Std_Deviation As Control
            Dim Whites_Fisher_Exact_Test As Control
            ' A tab's Text doubles as its worksheet title, so renaming a tab changes which row
            ' Update_row targets.
            wks_Title = ctr.Text
            ' The string indexer of Control.ControlCollection matches a child by its Name property
            ' and returns Nothing when none matches. A misspelled or missing name therefore fails
            ' later, at the first .Text access, with a NullReferenceException rather than here.
            ' The *_Name values are form members holding those control names.
            Total_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_total_noofemployee_Name)
            Male_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_male_noofemployee_Name)
            Female_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_female_noofemployee_Name)
            NonMinority_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_nonminority_noofemployee_Name)
            Minority_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_minority_noofemployee_Name)
            ' The total and minority termination counts, and the per-race counts further down, are
            ' looked up under txt_ names. The male, female and non-minority counts use lbl_ names.
            Total_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_total_termination_Name)
            Male_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_male_termination_Name)
            Female_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_female_termination_Name)
            NonMinority_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_nonminority_termination_Name)
            Minority_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_minority_termination_Name)
            male_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_male_terminationpercentage_Name)
            female_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_female_terminationpercentage_Name)
            nonMinority_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_nonminority_terminationpercentage_Name)
            minority_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_minority_terminationpercentage_Name)
            total_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_total_rateoftermination_Name)
            male_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_male_rateoftermination_Name)
            female_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_female_rateoftermination_Name)
            nonMinority_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_nonminority_rateoftermination_Name)
            minority_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_minority_rateoftermination_Name)
            ' Both ratio labels are more than display targets. Their text is read again as inputs
            ' by the gender and minority Fisher tests below, so they must be filled first.
            Four_By_Five_Ratio1 = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_impact_ratio1_Name)
            Four_By_Five_Ratio2 = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_impact_ratio2_Name)
            Standard_Deviation1 = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_standard_deviation1_Name)
            Standard_Deviation2 = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_standard_deviation2_Name)
            ' The two overall Fisher result labels are filled at the very end, after Update_row.
            ' That call receives neither of them.
            Fishers_Exact1 = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Female_FisherExactTest_Name)
            Fishers_Exact2 = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Min_FisherExactTest_Name)
            Blacks_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Blacks_noofemployee_Name)
            Hispanic_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Hisp_noofemployee_Name)
            Asians_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(txt_AsianPI_noofemployee_Name)
            NativeHawaiian_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(txt_NativeHawaiian_noofemployee_Name)
            NativeAmerican_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Native_noofemployee_Name)
            TwoOrMore_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(txt_TwoorMore_noofemployee_Name)
            Blacks_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Blacks_nooftermination_Name)
            Hispanic_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Hisp_nooftermination_Name)
            Asians_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_AsianPI_nooftermination_Name)
            NativeHawaiian_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_NativeHawaiian_nooftermination_Name)
            NativeAmerican_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Native_nooftermination_Name)
            TwoOrMore_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_TwoorMore_nooftermination_Name)
            Blacks_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Blacks_terminationpercentage_Name)
            Hispanic_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Hisp_terminationpercentage_Name)
            Asians_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_AsianPI_terminationpercentage_Name)
            NativeHawaiian_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_NativeHawaiian_terminationpercentage_Name)
            NativeAmerican_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Native_terminationpercentage_Name)
            TwoOrMore_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_TwoorMore_terminationpercentage_Name)
            Blacks_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Blacks_Rt_Name)
            Hispanic_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Hisp_Rt_Name)
            Asians_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_AsianPI_Rt_Name)
            NativeHawaiian_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_NativeHawaiian_Rt_Name)
            NativeAmerican_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Native_Rt_Name)
            TwoOrMore_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_TwoorMore_Rt_Name)
            ' The three most-favored labels receive strings from AAPFunctions.
            ' Most_Favored_BHAPNT's text is read again as an input when the Fisher comparison
            ' values are chosen.
            Most_Favored_Female = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_MostFavored_MaleFemale_Name)
            Most_Favored_Whites = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_MostFavored_WhitesMinorities_Name)
            Most_Favored_BHAPNT = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_MostFavored_BHAPNT_Name)
            Blacks_Impact_Ratio = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Blacks_ImpctRatio_Name)
            Hispanic_Impact_Ratio = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Hisp_ImpctRatio_Name)
            Asians_Impact_Ratio = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_AsianPI_ImpctRatio_Name)
            NativeHawaiian_Impact_Ratio = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_NativeHawaiian_ImpctRatio_Name)
            NativeAmerican_Impact_Ratio = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Native_ImpctRatio_Name)
            TwoOrMore_Impact_Ratio = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_TwoorMore_ImpctRatio_Name)
            Blacks_Std_Deviation = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Blacks_StdDev_Name)
            Hispanic_Std_Deviation = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Hisp_StdDev_Name)
            Asians_Std_Deviation = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_AsianPI_StdDev_Name)
            NativeHawaiian_Std_Deviation = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_NativeHawaiian_StdDev_Name)
            NativeAmerican_Std_Deviation = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Native_StdDev_Name)
            TwoOrMore_Std_Deviation = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_TwoorMore_StdDev_Name)
            Blacks_Fishers_Exact_Test = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Blacks_FisherExactTest_Name)
            Hispanics_Fishers_Exact_Test = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Hisp_FisherExactTest_Name)
            Asians_Fishers_Exact_Test = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_AsianPI_FisherExactTest_Name)
            NativeHawaiian_Fishers_Exact_Test = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_NativeHawaiian_FisherExactTest_Name)
            NativeAmerican_Fishers_Exact_Test = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Native_FisherExactTest_Name)
            TwoOrMore_Fishers_Exact_Test = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_TwoorMore_FisherExactTest_Name)
            ' The Whites row has no separately entered counts in this handler. Its employee and
            ' termination counts are copied from the non-minority figures further down.
            Whites_Noof_Employee = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Whites_noofemployee_Name)
            Whites_Noof_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(txt_Whites_nooftermination_Name)
            Whites_Termination_Percentage = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Whites_terminationpercentage_Name)
            Whites_Rate_of_Termination = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Whites_Rt_Name)
            Whites_Impact_Ratio = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Whites_ImpctRatio_Name)
            Whites_Std_Deviation = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Whites_StdDev_Name)
            Whites_Fisher_Exact_Test = CType(ctr.Controls(0), TabControlPanel).Controls(lbl_Whites_FisherExactTest_Name)


            ' Zeroes every termination count that can be entered directly. Male and non-minority
            ' terminations are rebuilt as differences right after, and the Whites termination
            ' count is copied from non-minority. Female terminations stay at 0, and with it every
            ' derived termination count.
            Total_Noof_Termination.Text = "0"
            Male_Noof_Termination.Text = "0"
            Female_Noof_Termination.Text = "0"
            NonMinority_Noof_Termination.Text = "0"
            Minority_Noof_Termination.Text = "0"
            Blacks_Noof_Termination.Text = "0"
            Hispanic_Noof_Termination.Text = "0"
            Asians_Noof_Termination.Text = "0"
            NativeHawaiian_Noof_Termination.Text = "0"
            NativeAmerican_Noof_Termination.Text = "0"
            TwoOrMore_Noof_Termination.Text = "0"
            ' Male employees are defined as total minus female, and this relation is
            ' re-established on every clear. For example, Total 120 and Female 45 give CStr(75.0)
            ' = "75". CDbl throws InvalidCastException if either label holds non-numeric text,
            ' such as an empty string.
            Male_Noof_Employee.Text = CStr(CDbl(Total_Noof_Employee.Text) - CDbl(Female_Noof_Employee.Text))
            ' Non-minority is total minus minority. With Total 120 and Minority 30, the label
            ' becomes "90".
            NonMinority_Noof_Employee.Text = CStr(CDbl(Total_Noof_Employee.Text) - CDbl(Minority_Noof_Employee.Text))
            ' Both operands were just set to "0", so this always yields "0". Keeping the
            ' subtraction preserves the total = male + female relation if the zeroing above is
            ' changed.
            Male_Noof_Termination.Text = CStr(CDbl(Total_Noof_Termination.Text) - CDbl(Female_Noof_Termination.Text))
            ' Same rule for non-minority terminations: "0" − "0" gives "0" here.
            NonMinority_Noof_Termination.Text = CStr(CDbl(Total_Noof_Termination.Text) - CDbl(Minority_Noof_Termination.Text))
            ' Whites mirror non-minority, so with the numbers above Whites_Noof_Employee becomes
            ' "90". This must happen after the non-minority count is rebuilt, or Whites would
            ' receive the old value.
            Whites_Noof_Employee.Text = NonMinority_Noof_Employee.Text
            ' Whites terminations copy the freshly computed non-minority termination count, which
            ' is "0" after the clear.
            Whites_Noof_Termination.Text = NonMinority_Noof_Termination.Text
            ' Must run after male, non-minority and Whites counts are rebuilt, since it reads
            ' them. Of the termination counts it receives only the total and the Whites count. The
            ' other inputs are employee counts and the percentage labels it writes.
            Calculate_Percentage_of_Termition_Pool(Total_Noof_Employee, Male_Noof_Employee, Female_Noof_Employee, NonMinority_Noof_Employee, Minority_Noof_Employee, Total_Noof_Termination, male_Termination_Percentage, female_Termination_Percentage, nonMinority_Termination_Percentage, minority_Termination_Percentage, Blacks_Termination_Percentage, Hispanic_Termination_Percentage, Asians_Termination_Percentage, NativeHawaiian_Termination_Percentage, NativeAmerican_Termination_Percentage, TwoOrMore_Termination_Percentage, Blacks_Noof_Employee, Hispanic_Noof_Employee, Asians_Noof_Employee, NativeHawaiian_Noof_Employee, NativeAmerican_Noof_Employee, TwoOrMore_Noof_Employee, Whites_Noof_Employee, Whites_Noof_Termination, Whites_Termination_Percentage)
            ' Receives employee and termination counts for every group, plus one rate label per
            ' group. It runs after the counts are final so the rates reflect the zeroed
            ' terminations.
            Clalculate_Rate_OF_Termination(Total_Noof_Employee, Male_Noof_Employee, Female_Noof_Employee, NonMinority_Noof_Employee, Minority_Noof_Employee, Total_Noof_Termination, Male_Noof_Termination, Female_Noof_Termination, NonMinority_Noof_Termination, Minority_Noof_Termination, total_Rate_of_Termination, male_Rate_of_Termination, female_Rate_of_Termination, nonMinority_Rate_of_Termination, minority_Rate_of_Termination, Blacks_Noof_Employee, Blacks_Noof_Termination, Blacks_Rate_of_Termination, Hispanic_Noof_Employee, Hispanic_Noof_Termination, Hispanic_Rate_of_Termination, Asians_Noof_Employee, Asians_Noof_Termination, Asians_Rate_of_Termination, NativeHawaiian_Noof_Employee, NativeHawaiian_Noof_Termination, NativeHawaiian_Rate_of_Termination, NativeAmerican_Noof_Employee, NativeAmerican_Noof_Termination, NativeAmerican_Rate_of_Termination, TwoOrMore_Noof_Employee, TwoOrMore_Noof_Termination, TwoOrMore_Rate_of_Termination, Whites_Noof_Employee, Whites_Noof_Termination, Whites_Rate_of_Termination)
            ' Integer.MinValue is the starting value of these two variables. They go first into
            ' MostFavoredWBHAPNTTermination and later into Calculate_Standard_deviation, so moving
            ' the deviation call ahead of the most-favored call changes what it receives.
            Dim value1 As Integer = Integer.MinValue
            Dim value2 As Integer = Integer.MinValue
            ' These two start at 0 and are passed to MostFavored_ValuesFor_FisherExactTest before
            ' any group Fisher test reads them. Keep that call ahead of the tests that use them.
            Dim fisherValue1 As Integer
            Dim fisherValue2 As Integer
            ' CInt converts the label text using banker's rounding, so a fractional count such as
            ' "2.5" becomes 2. The final True flag marks the male/female comparison, and False on
            ' the next line marks the non-minority/minority one.
            Most_Favored_Female.Text = AAPFunctions.MostFavoredTermination(CInt(Male_Noof_Employee.Text), CInt(Female_Noof_Employee.Text), CInt(Male_Noof_Termination.Text), CInt(Female_Noof_Termination.Text), True)
            Most_Favored_Whites.Text = AAPFunctions.MostFavoredTermination(CInt(NonMinority_Noof_Employee.Text), CInt(Minority_Noof_Employee.Text), CInt(NonMinority_Noof_Termination.Text), CInt(Minority_Noof_Termination.Text), False)
            ' Compares the Whites count against the six other race groups, using employee counts
            ' first and termination counts second in the same group order. value1 and value2 are
            ' passed along with them.
            Most_Favored_BHAPNT.Text = AAPFunctions.MostFavoredWBHAPNTTermination(CInt(Whites_Noof_Employee.Text), CInt(Blacks_Noof_Employee.Text), CInt(Hispanic_Noof_Employee.Text), CInt(Asians_Noof_Employee.Text), CInt(NativeHawaiian_Noof_Employee.Text), CInt(NativeAmerican_Noof_Employee.Text), CInt(TwoOrMore_Noof_Employee.Text), CInt(Whites_Noof_Termination.Text), CInt(Blacks_Noof_Termination.Text), CInt(Hispanic_Noof_Termination.Text), CInt(Asians_Noof_Termination.Text), CInt(NativeHawaiian_Noof_Termination.Text), CInt(NativeAmerican_Noof_Termination.Text), CInt(TwoOrMore_Noof_Termination.Text), value1, value2)
            ' Fills the two overall ratio labels and one impact-ratio label per race group. The
            ' standard deviation step and every Fisher test read those labels afterwards, so this
            ' call must stay ahead of them.
            Calculate_Four_By_Five_Ratio(Four_By_Five_Ratio1, Four_By_Five_Ratio2, Male_Noof_Employee, Female_Noof_Employee, NonMinority_Noof_Employee, Minority_Noof_Employee, Male_Noof_Termination, Female_Noof_Termination, NonMinority_Noof_Termination, Minority_Noof_Termination, Blacks_Noof_Employee, Hispanic_Noof_Employee, Asians_Noof_Employee, NativeHawaiian_Noof_Employee, NativeAmerican_Noof_Employee, TwoOrMore_Noof_Employee, Blacks_Noof_Termination, Hispanic_Noof_Termination, Asians_Noof_Termination, NativeHawaiian_Noof_Termination, NativeAmerican_Noof_Termination, TwoOrMore_Noof_Termination, Blacks_Impact_Ratio, Hispanic_Impact_Ratio, Asians_Impact_Ratio, NativeHawaiian_Impact_Ratio, NativeAmerican_Impact_Ratio, TwoOrMore_Impact_Ratio, Whites_Noof_Employee, Whites_Noof_Termination, Whites_Impact_Ratio)
            ' Receives the impact-ratio labels that Calculate_Four_By_Five_Ratio just wrote, along
            ' with value1 and value2, so it depends on both earlier calls in this pass.
            Calculate_Standard_deviation(Total_Noof_Employee, Male_Noof_Employee, Female_Noof_Employee, NonMinority_Noof_Employee, Minority_Noof_Employee, Total_Noof_Termination, Male_Noof_Termination, Female_Noof_Termination, NonMinority_Noof_Termination, Minority_Noof_Termination, Standard_Deviation1, Standard_Deviation2, Blacks_Noof_Employee, Blacks_Noof_Termination, Blacks_Std_Deviation, Hispanic_Noof_Employee, Hispanic_Noof_Termination, Hispanic_Std_Deviation, Asians_Noof_Employee, Asians_Noof_Termination, Asians_Std_Deviation, NativeHawaiian_Noof_Employee, NativeHawaiian_Noof_Termination, NativeHawaiian_Std_Deviation, NativeAmerican_Noof_Employee, NativeAmerican_Noof_Termination, NativeAmerican_Std_Deviation, TwoOrMore_Noof_Employee, TwoOrMore_Noof_Termination, TwoOrMore_Std_Deviation, Whites_Noof_Employee, Whites_Noof_Termination, Whites_Std_Deviation, value1, value2, Whites_Impact_Ratio, Blacks_Impact_Ratio, Hispanic_Impact_Ratio, Asians_Impact_Ratio, NativeHawaiian_Impact_Ratio, NativeAmerican_Impact_Ratio, TwoOrMore_Impact_Ratio)
            ' Stores this tab's recomputed counts, percentages, rates, ratios and deviations under
            ' wks_Title. It runs before the Fisher tests, and neither the Fisher labels nor any
            ' race percentage, rate or deviation label is among its arguments.
            Update_row(wks_Title, Total_Noof_Employee, Male_Noof_Employee, Female_Noof_Employee, NonMinority_Noof_Employee, Minority_Noof_Employee, Total_Noof_Termination, Male_Noof_Termination, Female_Noof_Termination, NonMinority_Noof_Termination, Minority_Noof_Termination, male_Termination_Percentage, female_Termination_Percentage, nonMinority_Termination_Percentage, minority_Termination_Percentage, total_Rate_of_Termination, male_Rate_of_Termination, female_Rate_of_Termination, nonMinority_Rate_of_Termination, minority_Rate_of_Termination, Four_By_Five_Ratio1, Four_By_Five_Ratio2, Standard_Deviation1, Standard_Deviation2, Blacks_Noof_Employee, Hispanic_Noof_Employee, Asians_Noof_Employee, NativeHawaiian_Noof_Employee, NativeAmerican_Noof_Employee, TwoOrMore_Noof_Employee, Blacks_Noof_Termination, Hispanic_Noof_Termination, Asians_Noof_Termination, NativeHawaiian_Noof_Termination, NativeAmerican_Noof_Termination, TwoOrMore_Noof_Termination)

            ' Reads Most_Favored_BHAPNT's text from the line above along with all seven groups'
            ' counts, and produces fisherValue1 and fisherValue2 for the per-group tests that
            ' follow.
            AAPFunctions.MostFavored_ValuesFor_FisherExactTest(fisherValue1, fisherValue2, Most_Favored_BHAPNT.Text, CInt(Whites_Noof_Employee.Text), CInt(Whites_Noof_Termination.Text), CInt(Blacks_Noof_Employee.Text), CInt(Blacks_Noof_Termination.Text), CInt(Hispanic_Noof_Employee.Text), CInt(Hispanic_Noof_Termination.Text), CInt(Asians_Noof_Employee.Text), CInt(Asians_Noof_Termination.Text), CInt(NativeHawaiian_Noof_Employee.Text), CInt(NativeHawaiian_Noof_Termination.Text), CInt(NativeAmerican_Noof_Employee.Text), CInt(NativeAmerican_Noof_Termination.Text), CInt(TwoOrMore_Noof_Employee.Text), CInt(TwoOrMore_Noof_Termination.Text))
            ' The gender test gets the total, both group sizes and both termination counts. It
            ' also gets the overall ratio and deviation text computed earlier on this pass, which
            ' is why those steps must come first.
            Fishers_Exact1.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), CInt(Male_Noof_Employee.Text), CInt(Female_Noof_Employee.Text), CInt(Male_Noof_Termination.Text), CInt(Female_Noof_Termination.Text), Four_By_Five_Ratio1.Text, Standard_Deviation1.Text, True)
            ' Same test for non-minority against minority, with the False flag and the second
            ' ratio and deviation labels.
            Fishers_Exact2.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), CInt(NonMinority_Noof_Employee.Text), CInt(Minority_Noof_Employee.Text), CInt(NonMinority_Noof_Termination.Text), CInt(Minority_Noof_Termination.Text), Four_By_Five_Ratio2.Text, Standard_Deviation2.Text, False)
            ' Each race-group test uses fisherValue1 and fisherValue2 as the comparison group's
            ' employee and termination counts, then the group's own counts, impact ratio and
            ' deviation text. Whites is tested the same way as the other six groups.
            Whites_Fisher_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), fisherValue1, CInt(Whites_Noof_Employee.Text), fisherValue2, CInt(Whites_Noof_Termination.Text), Whites_Impact_Ratio.Text, Whites_Std_Deviation.Text, False)
            Blacks_Fishers_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), fisherValue1, CInt(Blacks_Noof_Employee.Text), fisherValue2, CInt(Blacks_Noof_Termination.Text), Blacks_Impact_Ratio.Text, Blacks_Std_Deviation.Text, False)
            Hispanics_Fishers_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), fisherValue1, CInt(Hispanic_Noof_Employee.Text), fisherValue2, CInt(Hispanic_Noof_Termination.Text), Hispanic_Impact_Ratio.Text, Hispanic_Std_Deviation.Text, False)
            Asians_Fishers_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), fisherValue1, CInt(Asians_Noof_Employee.Text), fisherValue2, CInt(Asians_Noof_Termination.Text), Asians_Impact_Ratio.Text, Asians_Std_Deviation.Text, False)
            NativeHawaiian_Fishers_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), fisherValue1, CInt(NativeHawaiian_Noof_Employee.Text), fisherValue2, CInt(NativeHawaiian_Noof_Termination.Text), NativeHawaiian_Impact_Ratio.Text, NativeHawaiian_Std_Deviation.Text, False)
            NativeAmerican_Fishers_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), fisherValue1, CInt(NativeAmerican_Noof_Employee.Text), fisherValue2, CInt(NativeAmerican_Noof_Termination.Text), NativeAmerican_Impact_Ratio.Text, NativeAmerican_Std_Deviation.Text, False)
            ' The last test on this tab. Nothing written here is passed to Update_row, since that
            ' call already ran.
            TwoOrMore_Fishers_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(CInt(Total_Noof_Employee.Text), fisherValue1, CInt(TwoOrMore_Noof_Employee.Text), fisherValue2, CInt(TwoOrMore_Noof_Termination.Text), TwoOrMore_Impact_Ratio.Text, TwoOrMore_Std_Deviation.Text, False)
        Next
        ' Reached after every tab has been processed. An exception on any tab leaves earlier tabs
        ' already cleared and later tabs untouched.
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Shows the hover image of the clear-all button. MouseLeave restores the normal image, so the
    ''' two resources must stay a matching pair.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseEnter
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity2
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Puts back the normal image set on hover entry.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseLeave
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity1
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Unlike clear-all, this does none of the recalculation in this file and hands the whole reset
    ''' to ResetValueInControls.
    ''' </summary>
    Private Sub pictureBoxUseJobGroupCount_Click(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.Click
        log.Debug(">>")
        Me.ResetValueInControls()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Hover image for the job-group-count button, undone in MouseLeave below.
    ''' </summary>
    Private Sub pictureBoxUseJobGroupCount_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.MouseEnter
        log.Debug(">>")
        pictureBoxUseJobGroupCount.BackgroundImage = My.Resources.UseJobGroupCount2
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Restores the normal image of the job-group-count button when the pointer leaves it.
    ''' </summary>
    Private Sub pictureBoxUseJobGroupCount_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.MouseLeave
        log.Debug(">>")
        pictureBoxUseJobGroupCount.BackgroundImage = My.Resources.UseJobGroupCount1
        log.Debug("<<")
    End Sub
#End Region

End Class
