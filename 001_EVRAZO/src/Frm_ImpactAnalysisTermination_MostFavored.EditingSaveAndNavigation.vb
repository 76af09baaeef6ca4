' Recalculates, saves and navigates a termination impact-analysis screen that shows one panel of
' counts and statistics per job group. When an edited text box loses focus, txt_Leave finds that
' job group's row in DSTerminations and derives the male, minority and white figures. It then runs
' the rate, ratio, standard-deviation and Fisher calculations and writes the results back through
' Update_row. SaveData hands the whole table to ITerminationYearDataConnection.UPDATE_DATASET and
' clears impact_Termination. The toolbar and two picture boxes then save, import, report, close or
' move to neighbouring screens, and the picture boxes first offer to save when that flag is set.
Imports System.Threading


Imports DevComponents.DotNetBar
Imports log4net

Imports Excel = Microsoft.Office.Interop.Excel
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.FUNCTIONS.AAP_Functions
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
	Inherits MDIChild


    ''' <summary>
    ''' Recomputes one job group's panel after any of its text boxes loses focus. Control names are
    ''' resolved against the edited box's own container, so every lookup stays within the panel that
    ''' was edited. A job group code that matches no row, or any conversion that fails, goes to the
    ''' Catch, which only logs.
    ''' </summary>
    Private Sub txt_Leave(sender As Object, e As EventArgs)
        log.Debug(">>")

        Try

            ' The job group code is the text of the text box's grandparent container. Single
            ' quotes are doubled so a code such as O'Neil still forms a valid Select filter.
            ' Taking element (0) assumes exactly one matching row; an empty result throws and goes
            ' to the Catch.
            DRTerminations = DSTerminations.Tables(0).Select("JobGroupCode = '" & Replace(CType(sender, TextBox).Parent.Parent.Text, "'", "''") & "'")(0)

            Dim txt As TextBox
            Dim lbl_total_noofemployee As Control
            Dim lbl_male_noofemployee As Control
            Dim lbl_female_noofemployee As Control
            Dim lbl_nonminority_noofemployee As Control
            Dim lbl_minority_noofemployee As Control
            Dim txt_total_termination As Control
            Dim lbl_male_termination As Control
            Dim lbl_female_termination As Control
            Dim lbl_nonminority_termination As Control
            Dim txt_minority_termination As Control
            Dim lbl_male_terminationpercentage As Control
            Dim lbl_female_terminationpercentage As Control
            Dim lbl_nonminority_terminationpercentage As Control
            Dim lbl_minority_terminationpercentage As Control
            Dim lbl_total_rateoftermination As Control
            Dim lbl_male_rateoftermination As Control
            Dim lbl_female_rateoftermination As Control
            Dim lbl_nonminority_rateoftermination As Control
            Dim lbl_minority_rateoftermination As Control
            Dim lbl_impact_ratio1 As Control
            Dim lbl_impact_ratio2 As Control
            Dim lbl_standard_deviation1 As Control
            Dim lbl_standard_deviation2 As Control
            Dim lbl_Female_FisherExactTest As Control
            Dim lbl_Min_FisherExactTest As Control

            Dim txt_Whites_noofemployee As Control
            Dim txt_Blacks_noofemployee As Control
            Dim txt_Hisp_noofemployee As Control
            Dim txt_AsianPI_noofemployee As Control
            Dim txt_NativeHawaiian_noofemployee As Control
            Dim txt_Native_noofemployee As Control
            Dim txt_TwoorMore_noofemployee As Control

            Dim txt_Whites_nooftermination As Control
            Dim txt_Blacks_nooftermination As Control
            Dim txt_Hisp_nooftermination As Control
            Dim txt_AsianPI_nooftermination As Control
            Dim txt_NativeHawaiian_nooftermination As Control
            Dim txt_Native_nooftermination As Control
            Dim txt_TwoorMore_nooftermination As Control

            Dim lbl_Whites_terminationPercentage As Control
            Dim lbl_Blacks_terminationPercentage As Control
            Dim lbl_Hisp_terminationPercentage As Control
            Dim lbl_AsianPI_terminationPercentage As Control
            Dim lbl_NativeHawaiian_terminationPercentage As Control
            Dim lbl_Native_terminationPercentage As Control
            Dim lbl_TwoorMore_terminationPercentage As Control

            Dim lbl_Whites_Rt As Control
            Dim lbl_Blacks_Rt As Control
            Dim lbl_Hisp_Rt As Control
            Dim lbl_AsianPI_Rt As Control
            Dim lbl_NativeHawaiian_Rt As Control
            Dim lbl_Native_Rt As Control
            Dim lbl_TwoorMore_Rt As Control

            Dim lbl_MostFavored_MaleFemale As Control
            Dim lbl_MostFavored_WhitesMinorities As Control
            Dim lbl_MostFavored_BHAPNT As Control

            Dim lbl_Whites_ImpctRatio As Control
            Dim lbl_Blacks_ImpctRatio As Control
            Dim lbl_Hisp_ImpctRatio As Control
            Dim lbl_AsianPI_ImpctRatio As Control
            Dim lbl_NativeHawaiian_ImpctRatio As Control
            Dim lbl_Native_ImpctRatio As Control
            Dim lbl_TwoorMore_ImpctRatio As Control

            Dim lbl_Whites_StdDev As Control
            Dim lbl_Blacks_StdDev As Control
            Dim lbl_Hisp_StdDev As Control
            Dim lbl_AsianPI_StdDev As Control
            Dim lbl_NativeHawaiian_StdDev As Control
            Dim lbl_Native_StdDev As Control
            Dim lbl_TwoorMore_StdDev As Control

            Dim lbl_Whites_FisherExactTest As Control
            Dim lbl_Blacks_FisherExactTest As Control
            Dim lbl_Hisp_FisherExactTest As Control
            Dim lbl_AsianPI_FisherExactTest As Control
            Dim lbl_NativeHawaiian_FisherExactTest As Control
            Dim lbl_Native_FisherExactTest As Control
            Dim lbl_TwoorMore_FisherExactTest As Control


            ' The table column holding a box's value has the same name as the text box, so
            ' DRTerminations(txt.Name) reads that box's stored value.
            txt = sender
            ' An emptied box is refilled from the stored row before validation, so clearing a
            ' field restores its last value and is not treated as zero.
            If txt.TextLength = 0 Then
                txt.Text = DRTerminations(txt.Name)
            End If

            ' Only the edited box is validated here. The other fields summed below with CDbl are
            ' assumed to hold numbers already.
            If IsNumeric(txt.Text) = True Then

                ' Each *_Name member holds a control name. Indexing the parent's Controls
                ' collection by that name returns the matching sibling in the same job group
                ' panel.
                lbl_total_noofemployee = txt.Parent.Controls(lbl_total_noofemployee_Name)
                lbl_male_noofemployee = txt.Parent.Controls(lbl_male_noofemployee_Name)
                lbl_female_noofemployee = txt.Parent.Controls(lbl_female_noofemployee_Name)
                lbl_nonminority_noofemployee = txt.Parent.Controls(lbl_nonminority_noofemployee_Name)
                lbl_minority_noofemployee = txt.Parent.Controls(lbl_minority_noofemployee_Name)

                txt_total_termination = txt.Parent.Controls(txt_total_termination_Name)
                lbl_male_termination = txt.Parent.Controls(lbl_male_termination_Name)
                lbl_female_termination = txt.Parent.Controls(lbl_female_termination_Name)
                lbl_nonminority_termination = txt.Parent.Controls(lbl_nonminority_termination_Name)
                txt_minority_termination = txt.Parent.Controls(txt_minority_termination_Name)

                lbl_male_terminationpercentage = txt.Parent.Controls(lbl_male_terminationpercentage_Name)
                lbl_female_terminationpercentage = txt.Parent.Controls(lbl_female_terminationpercentage_Name)
                lbl_nonminority_terminationpercentage = txt.Parent.Controls(lbl_nonminority_terminationpercentage_Name)
                lbl_minority_terminationpercentage = txt.Parent.Controls(lbl_minority_terminationpercentage_Name)

                lbl_total_rateoftermination = txt.Parent.Controls(lbl_total_rateoftermination_Name)
                lbl_male_rateoftermination = txt.Parent.Controls(lbl_male_rateoftermination_Name)
                lbl_female_rateoftermination = txt.Parent.Controls(lbl_female_rateoftermination_Name)
                lbl_nonminority_rateoftermination = txt.Parent.Controls(lbl_nonminority_rateoftermination_Name)
                lbl_minority_rateoftermination = txt.Parent.Controls(lbl_minority_rateoftermination_Name)

                lbl_impact_ratio1 = txt.Parent.Controls(lbl_impact_ratio1_Name)
                lbl_impact_ratio2 = txt.Parent.Controls(lbl_impact_ratio2_Name)

                lbl_standard_deviation1 = txt.Parent.Controls(lbl_standard_deviation1_Name)
                lbl_standard_deviation2 = txt.Parent.Controls(lbl_standard_deviation2_Name)

                lbl_Female_FisherExactTest = txt.Parent.Controls(lbl_Female_FisherExactTest_Name)
                lbl_Min_FisherExactTest = txt.Parent.Controls(lbl_Min_FisherExactTest_Name)

                txt_Whites_noofemployee = txt.Parent.Controls(txt_Whites_noofemployee_Name)
                txt_Blacks_noofemployee = txt.Parent.Controls(txt_Blacks_noofemployee_Name)
                txt_Hisp_noofemployee = txt.Parent.Controls(txt_Hisp_noofemployee_Name)
                txt_AsianPI_noofemployee = txt.Parent.Controls(txt_AsianPI_noofemployee_Name)
                txt_NativeHawaiian_noofemployee = txt.Parent.Controls(txt_NativeHawaiian_noofemployee_Name)
                txt_Native_noofemployee = txt.Parent.Controls(txt_Native_noofemployee_Name)
                txt_TwoorMore_noofemployee = txt.Parent.Controls(txt_TwoorMore_noofemployee_Name)

                txt_Whites_nooftermination = txt.Parent.Controls(txt_Whites_nooftermination_Name)
                txt_Blacks_nooftermination = txt.Parent.Controls(txt_Blacks_nooftermination_Name)
                txt_Hisp_nooftermination = txt.Parent.Controls(txt_Hisp_nooftermination_Name)
                txt_AsianPI_nooftermination = txt.Parent.Controls(txt_AsianPI_nooftermination_Name)
                txt_NativeHawaiian_nooftermination = txt.Parent.Controls(txt_NativeHawaiian_nooftermination_Name)
                txt_Native_nooftermination = txt.Parent.Controls(txt_Native_nooftermination_Name)
                txt_TwoorMore_nooftermination = txt.Parent.Controls(txt_TwoorMore_nooftermination_Name)

                lbl_Whites_terminationPercentage = txt.Parent.Controls(lbl_Whites_terminationPercentage_Name)
                lbl_Blacks_terminationPercentage = txt.Parent.Controls(lbl_Blacks_terminationPercentage_Name)
                lbl_Hisp_terminationPercentage = txt.Parent.Controls(lbl_Hisp_terminationPercentage_Name)
                lbl_AsianPI_terminationPercentage = txt.Parent.Controls(lbl_AsianPI_terminationPercentage_Name)
                lbl_NativeHawaiian_terminationPercentage = txt.Parent.Controls(lbl_NativeHawaiian_terminationPercentage_Name)
                lbl_Native_terminationPercentage = txt.Parent.Controls(lbl_Native_terminationPercentage_Name)
                lbl_TwoorMore_terminationPercentage = txt.Parent.Controls(lbl_TwoorMore_terminationPercentage_Name)

                lbl_Whites_Rt = txt.Parent.Controls(lbl_Whites_Rt_Name)
                lbl_Blacks_Rt = txt.Parent.Controls(lbl_Blacks_Rt_Name)
                lbl_Hisp_Rt = txt.Parent.Controls(lbl_Hisp_Rt_Name)
                lbl_AsianPI_Rt = txt.Parent.Controls(lbl_AsianPI_Rt_Name)
                lbl_NativeHawaiian_Rt = txt.Parent.Controls(lbl_NativeHawaiian_Rt_Name)
                lbl_Native_Rt = txt.Parent.Controls(lbl_Native_Rt_Name)
                lbl_TwoorMore_Rt = txt.Parent.Controls(lbl_TwoorMore_Rt_Name)

                lbl_MostFavored_MaleFemale = txt.Parent.Controls(lbl_MostFavored_MaleFemale_Name)
                lbl_MostFavored_WhitesMinorities = txt.Parent.Controls(lbl_MostFavored_WhitesMinorities_Name)
                lbl_MostFavored_BHAPNT = txt.Parent.Controls(lbl_MostFavored_BHAPNT_Name)

                lbl_Whites_ImpctRatio = txt.Parent.Controls(lbl_Whites_ImpctRatio_Name)
                lbl_Blacks_ImpctRatio = txt.Parent.Controls(lbl_Blacks_ImpctRatio_Name)
                lbl_Hisp_ImpctRatio = txt.Parent.Controls(lbl_Hisp_ImpctRatio_Name)
                lbl_AsianPI_ImpctRatio = txt.Parent.Controls(lbl_AsianPI_ImpctRatio_Name)
                lbl_NativeHawaiian_ImpctRatio = txt.Parent.Controls(lbl_NativeHawaiian_ImpctRatio_Name)
                lbl_Native_ImpctRatio = txt.Parent.Controls(lbl_Native_ImpctRatio_Name)
                lbl_TwoorMore_ImpctRatio = txt.Parent.Controls(lbl_TwoorMore_ImpctRatio_Name)

                lbl_Whites_StdDev = txt.Parent.Controls(lbl_Whites_StdDev_Name)
                lbl_Blacks_StdDev = txt.Parent.Controls(lbl_Blacks_StdDev_Name)
                lbl_Hisp_StdDev = txt.Parent.Controls(lbl_Hisp_StdDev_Name)
                lbl_AsianPI_StdDev = txt.Parent.Controls(lbl_AsianPI_StdDev_Name)
                lbl_NativeHawaiian_StdDev = txt.Parent.Controls(lbl_NativeHawaiian_StdDev_Name)
                lbl_Native_StdDev = txt.Parent.Controls(lbl_Native_StdDev_Name)
                lbl_TwoorMore_StdDev = txt.Parent.Controls(lbl_TwoorMore_StdDev_Name)

                lbl_Whites_FisherExactTest = txt.Parent.Controls(lbl_Whites_FisherExactTest_Name)
                lbl_Blacks_FisherExactTest = txt.Parent.Controls(lbl_Blacks_FisherExactTest_Name)
                lbl_Hisp_FisherExactTest = txt.Parent.Controls(lbl_Hisp_FisherExactTest_Name)
                lbl_AsianPI_FisherExactTest = txt.Parent.Controls(lbl_AsianPI_FisherExactTest_Name)
                lbl_NativeHawaiian_FisherExactTest = txt.Parent.Controls(lbl_NativeHawaiian_FisherExactTest_Name)
                lbl_Native_FisherExactTest = txt.Parent.Controls(lbl_Native_FisherExactTest_Name)
                lbl_TwoorMore_FisherExactTest = txt.Parent.Controls(lbl_TwoorMore_FisherExactTest_Name)


                ' Subtracting two Text values relies on late-bound numeric conversion. For
                ' example, a total of 50 and 20 females give 30 males.
                lbl_male_noofemployee.Text = lbl_total_noofemployee.Text - lbl_female_noofemployee.Text
                ' Minority employees are the sum of the six non-white groups. With Blacks 5,
                ' Hispanic 3, Asian/PI 2, Native Hawaiian 0, Native 1 and Two or More 1, the sum
                ' is 12, which leaves 38 non-minority employees out of 50.
                lbl_minority_noofemployee.Text = CDbl(txt_Blacks_noofemployee.Text) + CDbl(txt_Hisp_noofemployee.Text) + CDbl(txt_AsianPI_noofemployee.Text) + CDbl(txt_NativeHawaiian_noofemployee.Text) + CDbl(txt_Native_noofemployee.Text) + CDbl(txt_TwoorMore_noofemployee.Text)
                lbl_nonminority_noofemployee.Text = lbl_total_noofemployee.Text - lbl_minority_noofemployee.Text

                ' The Whites employee box is overwritten with the derived non-minority count, so
                ' anything typed into it directly is replaced on every recalculation.
                txt_Whites_noofemployee.Text = lbl_nonminority_noofemployee.Text

                ' Terminations are derived the same way as employees: males are total minus
                ' females, and minorities are the sum of the six groups. Non-minority terminations
                ' are the remainder, which is then copied into the Whites termination box.
                lbl_male_termination.Text = txt_total_termination.Text - lbl_female_termination.Text
                txt_minority_termination.Text = CDbl(txt_Blacks_nooftermination.Text) + CDbl(txt_Hisp_nooftermination.Text) + CDbl(txt_AsianPI_nooftermination.Text) + CDbl(txt_NativeHawaiian_nooftermination.Text) + CDbl(txt_Native_nooftermination.Text) + CDbl(txt_TwoorMore_nooftermination.Text)
                lbl_nonminority_termination.Text = txt_total_termination.Text - txt_minority_termination.Text

                txt_Whites_nooftermination.Text = lbl_nonminority_termination.Text

                ' The percentage and rate calculations read the derived counts set just above, so
                ' they must run after those assignments.
                Calculate_Percentage_of_Termition_Pool(lbl_total_noofemployee, lbl_male_noofemployee, lbl_female_noofemployee, lbl_nonminority_noofemployee, lbl_minority_noofemployee, txt_total_termination, lbl_male_terminationpercentage, lbl_female_terminationpercentage, lbl_nonminority_terminationpercentage, lbl_minority_terminationpercentage, lbl_Blacks_terminationPercentage, lbl_Hisp_terminationPercentage, lbl_AsianPI_terminationPercentage, lbl_NativeHawaiian_terminationPercentage, lbl_Native_terminationPercentage, lbl_TwoorMore_terminationPercentage, txt_Blacks_noofemployee, txt_Hisp_noofemployee, txt_AsianPI_noofemployee, txt_NativeHawaiian_noofemployee, txt_Native_noofemployee, txt_TwoorMore_noofemployee, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_terminationPercentage)
                Clalculate_Rate_OF_Termination(lbl_total_noofemployee, lbl_male_noofemployee, lbl_female_noofemployee, lbl_nonminority_noofemployee, lbl_minority_noofemployee, txt_total_termination, lbl_male_termination, lbl_female_termination, lbl_nonminority_termination, txt_minority_termination, lbl_total_rateoftermination, lbl_male_rateoftermination, lbl_female_rateoftermination, lbl_nonminority_rateoftermination, lbl_minority_rateoftermination, txt_Blacks_noofemployee, txt_Blacks_nooftermination, lbl_Blacks_Rt, txt_Hisp_noofemployee, txt_Hisp_nooftermination, lbl_Hisp_Rt, txt_AsianPI_noofemployee, txt_AsianPI_nooftermination, lbl_AsianPI_Rt, txt_NativeHawaiian_noofemployee, txt_NativeHawaiian_nooftermination, lbl_NativeHawaiian_Rt, txt_Native_noofemployee, txt_Native_nooftermination, lbl_Native_Rt, txt_TwoorMore_noofemployee, txt_TwoorMore_nooftermination, lbl_TwoorMore_Rt, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_Rt)

                ' Both indexes start at Integer.MinValue. They are passed to
                ' MostFavoredWBHAPNTTermination and then, as the same variables, to
                ' Calculate_Standard_deviation.
                Dim m_MostFavoredIndex1 As Integer = Integer.MinValue
                Dim m_MostFavoredIndex2 As Integer = Integer.MinValue

                ' The most-favoured labels are filled before Change_Color_RtHire because that call
                ' receives their Text and colours the rate labels from them.
                lbl_MostFavored_MaleFemale.Text = AAPFunctions.MostFavoredTermination(lbl_male_noofemployee.Text, lbl_female_noofemployee.Text, lbl_male_termination.Text, lbl_female_termination.Text, True)
                lbl_MostFavored_WhitesMinorities.Text = AAPFunctions.MostFavoredTermination(lbl_nonminority_noofemployee.Text, lbl_minority_noofemployee.Text, lbl_nonminority_termination.Text, txt_minority_termination.Text, False)
                lbl_MostFavored_BHAPNT.Text = AAPFunctions.MostFavoredWBHAPNTTermination(txt_Whites_noofemployee.Text, txt_Blacks_noofemployee.Text, txt_Hisp_noofemployee.Text, txt_AsianPI_noofemployee.Text, txt_NativeHawaiian_noofemployee.Text, txt_Native_noofemployee.Text, txt_TwoorMore_noofemployee.Text, txt_Whites_nooftermination.Text, txt_Blacks_nooftermination.Text, txt_Hisp_nooftermination.Text, txt_AsianPI_nooftermination.Text, txt_NativeHawaiian_nooftermination.Text, txt_Native_nooftermination.Text, txt_TwoorMore_nooftermination.Text, m_MostFavoredIndex1, m_MostFavoredIndex2)
                AAPFunctions.Change_Color_RtHire(lbl_male_rateoftermination, lbl_female_rateoftermination, lbl_nonminority_rateoftermination, lbl_minority_rateoftermination, lbl_Whites_Rt, lbl_Blacks_Rt, lbl_Hisp_Rt, lbl_AsianPI_Rt, lbl_NativeHawaiian_Rt, lbl_Native_Rt, lbl_TwoorMore_Rt, lbl_MostFavored_MaleFemale.Text, lbl_MostFavored_WhitesMinorities.Text, lbl_MostFavored_BHAPNT.Text)

                ' Calculate_Four_By_Five_Ratio fills the per-group impact-ratio labels, which
                ' Calculate_Standard_deviation receives next. Changing this order would make it
                ' read the previous values.
                Calculate_Four_By_Five_Ratio(lbl_impact_ratio1, lbl_impact_ratio2, lbl_male_noofemployee, lbl_female_noofemployee, lbl_nonminority_noofemployee, lbl_minority_noofemployee, lbl_male_termination, lbl_female_termination, lbl_nonminority_termination, txt_minority_termination, txt_Blacks_noofemployee, txt_Hisp_noofemployee, txt_AsianPI_noofemployee, txt_NativeHawaiian_noofemployee, txt_Native_noofemployee, txt_TwoorMore_noofemployee, txt_Blacks_nooftermination, txt_Hisp_nooftermination, txt_AsianPI_nooftermination, txt_NativeHawaiian_nooftermination, txt_Native_nooftermination, txt_TwoorMore_nooftermination, lbl_Blacks_ImpctRatio, lbl_Hisp_ImpctRatio, lbl_AsianPI_ImpctRatio, lbl_NativeHawaiian_ImpctRatio, lbl_Native_ImpctRatio, lbl_TwoorMore_ImpctRatio, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_ImpctRatio)
                Calculate_Standard_deviation(lbl_total_noofemployee, lbl_male_noofemployee, lbl_female_noofemployee, lbl_nonminority_noofemployee, lbl_minority_noofemployee, txt_total_termination, lbl_male_termination, lbl_female_termination, lbl_nonminority_termination, txt_minority_termination, lbl_standard_deviation1, lbl_standard_deviation2, txt_Blacks_noofemployee, txt_Blacks_nooftermination, lbl_Blacks_StdDev, txt_Hisp_noofemployee, txt_Hisp_nooftermination, lbl_Hisp_StdDev, txt_AsianPI_noofemployee, txt_AsianPI_nooftermination, lbl_AsianPI_StdDev, txt_NativeHawaiian_noofemployee, txt_NativeHawaiian_nooftermination, lbl_NativeHawaiian_StdDev, txt_Native_noofemployee, txt_Native_nooftermination, lbl_Native_StdDev, txt_TwoorMore_noofemployee, txt_TwoorMore_nooftermination, lbl_TwoorMore_StdDev, txt_Whites_noofemployee, txt_Whites_nooftermination, lbl_Whites_StdDev, m_MostFavoredIndex1, m_MostFavoredIndex2, lbl_Whites_ImpctRatio, lbl_Blacks_ImpctRatio, lbl_Hisp_ImpctRatio, lbl_AsianPI_ImpctRatio, lbl_NativeHawaiian_ImpctRatio, lbl_Native_ImpctRatio, lbl_TwoorMore_ImpctRatio)

                ' Update_row writes the recalculated panel back under the same job group code used
                ' for the lookup. The Fisher labels set below are not among the controls passed to
                ' it.
                Update_row(CType(sender, TextBox).Parent.Parent.Text, lbl_total_noofemployee, lbl_male_noofemployee, lbl_female_noofemployee, lbl_nonminority_noofemployee, lbl_minority_noofemployee, txt_total_termination, lbl_male_termination, lbl_female_termination, lbl_nonminority_termination, txt_minority_termination, lbl_male_terminationpercentage, lbl_female_terminationpercentage, lbl_nonminority_terminationpercentage, lbl_minority_terminationpercentage, lbl_total_rateoftermination, lbl_male_rateoftermination, lbl_female_rateoftermination, lbl_nonminority_rateoftermination, lbl_minority_rateoftermination, lbl_impact_ratio1, lbl_impact_ratio2, lbl_standard_deviation1, lbl_standard_deviation2, txt_Blacks_noofemployee, txt_Hisp_noofemployee, txt_AsianPI_noofemployee, txt_NativeHawaiian_noofemployee, txt_Native_noofemployee, txt_TwoorMore_noofemployee, txt_Blacks_nooftermination, txt_Hisp_nooftermination, txt_AsianPI_nooftermination, txt_NativeHawaiian_nooftermination, txt_Native_nooftermination, txt_TwoorMore_nooftermination)

                Dim m_MostFavoredValue1 As Integer
                Dim m_MostFavoredValue2 As Integer

                ' The CInt conversions throw if any group count is not a whole number, so the
                ' Fisher results would then be left with their earlier values.
                AAPFunctions.MostFavored_ValuesFor_FisherExactTest(m_MostFavoredValue1, m_MostFavoredValue2, lbl_MostFavored_BHAPNT.Text, CInt(txt_Whites_noofemployee.Text), CInt(txt_Whites_nooftermination.Text), CInt(txt_Blacks_noofemployee.Text), CInt(txt_Blacks_nooftermination.Text), CInt(txt_Hisp_noofemployee.Text), CInt(txt_Hisp_nooftermination.Text), CInt(txt_AsianPI_noofemployee.Text), CInt(txt_AsianPI_nooftermination.Text), CInt(txt_NativeHawaiian_noofemployee.Text), CInt(txt_NativeHawaiian_nooftermination.Text), CInt(txt_Native_noofemployee.Text), CInt(txt_Native_nooftermination.Text), CInt(txt_TwoorMore_noofemployee.Text), CInt(txt_TwoorMore_nooftermination.Text))


                ' The Fisher tests run last because they read the impact-ratio and
                ' standard-deviation labels computed above. The Boolean argument is True only for
                ' the male/female comparison.
                lbl_Female_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, lbl_male_noofemployee.Text, lbl_female_noofemployee.Text, lbl_male_termination.Text, lbl_female_termination.Text, lbl_impact_ratio1.Text, lbl_standard_deviation1.Text, True)
                lbl_Min_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, lbl_nonminority_noofemployee.Text, lbl_minority_noofemployee.Text, lbl_nonminority_termination.Text, txt_minority_termination.Text, lbl_impact_ratio2.Text, lbl_standard_deviation2.Text, False)

                ' In the per-group calls, m_MostFavoredValue1 and m_MostFavoredValue2 sit where
                ' the male employee and termination counts sit in the male/female call. Each group
                ' is therefore tested against the same comparison pair chosen by
                ' MostFavored_ValuesFor_FisherExactTest.
                lbl_Whites_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, m_MostFavoredValue1, txt_Whites_noofemployee.Text, m_MostFavoredValue2, txt_Whites_nooftermination.Text, lbl_Whites_ImpctRatio.Text, lbl_Whites_StdDev.Text, False)
                lbl_Blacks_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, m_MostFavoredValue1, txt_Blacks_noofemployee.Text, m_MostFavoredValue2, txt_Blacks_nooftermination.Text, lbl_Blacks_ImpctRatio.Text, lbl_Blacks_StdDev.Text, False)
                lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, m_MostFavoredValue1, txt_Hisp_noofemployee.Text, m_MostFavoredValue2, txt_Hisp_nooftermination.Text, lbl_Hisp_ImpctRatio.Text, lbl_Hisp_StdDev.Text, False)
                lbl_AsianPI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, m_MostFavoredValue1, txt_AsianPI_noofemployee.Text, m_MostFavoredValue2, txt_AsianPI_nooftermination.Text, lbl_AsianPI_ImpctRatio.Text, lbl_AsianPI_StdDev.Text, False)
                lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, m_MostFavoredValue1, txt_NativeHawaiian_noofemployee.Text, m_MostFavoredValue2, txt_NativeHawaiian_nooftermination.Text, lbl_NativeHawaiian_ImpctRatio.Text, lbl_NativeHawaiian_StdDev.Text, False)
                lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, m_MostFavoredValue1, txt_Native_noofemployee.Text, m_MostFavoredValue2, txt_Native_nooftermination.Text, lbl_Native_ImpctRatio.Text, lbl_Native_StdDev.Text, False)
                lbl_TwoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(lbl_total_noofemployee.Text, m_MostFavoredValue1, txt_TwoorMore_noofemployee.Text, m_MostFavoredValue2, txt_TwoorMore_nooftermination.Text, lbl_TwoorMore_ImpctRatio.Text, lbl_TwoorMore_StdDev.Text, False)
            Else
                ' For a non-numeric entry, focus returns to the box and the stored value is put
                ' back and selected, so the panel keeps its last consistent figures.
                MsgBox("This field must have a numeric value")
                txt.Focus()
                txt.Text = DRTerminations(txt.Name)
                txt.SelectAll()
            End If

        Catch ex As Exception

            ' The error is only logged, so a failed recalculation shows nothing to the user and
            ' leaves the labels partly updated.
            log.Error("", ex)

        End Try

        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Called from the Save toolbar item and from both navigation picture boxes. In the picture-box
    ''' handlers there is no Try, so a failed update leaves the handler before the screen closes.
    ''' </summary>
    Private Sub SaveData()

        log.Debug(">>")

        ' Writes the pending changes of the whole terminations table, covering every job group and
        ' not just the one last edited. SaveData has no handler of its own; when it is called from
        ' the toolbar, ItemClick logs and shows any failure.
        ITerminationYearDataConnection.UPDATE_DATASET(DSTerminations.Tables(0))

        ' Once the update succeeds, clears the unsaved-changes flag that the navigation handlers
        ' check before leaving the screen.
        impact_Termination = False

        log.Debug("<<")

    End Sub

    ''' <summary>
    ''' One handler serves every toolbar item and dispatches on the clicked item's Name. Names
    ''' matching no branch do nothing.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick

        log.Debug(">>")

        Try

            Dim m_BaseItem As DevComponents.DotNetBar.BaseItem = sender

            If m_BaseItem.Name = "btn_Save" Then

                SaveData()

            ElseIf m_BaseItem.Name = "btn_Import" Then

                ' The import dialog reuses the hiring import form, retitled for terminations. The
                ' dialog receives ImportImpactAnalysisTermination as a ThreadStart delegate to run
                ' the import.
                frmImportTermination = New frmImportImpactAnalysisForHiring
                frmImportTermination.Owner = Me
                frmImportTermination.Text = "Import No. of Terminations"
                frmImportTermination.ImportProc = New ThreadStart(AddressOf ImportImpactAnalysisTermination)
                ' ShowDialog blocks until the import dialog closes, so bImported is read only
                ' after the import has finished or been cancelled.
                frmImportTermination.ShowDialog()

                ' After a successful import, a fresh instance of this screen replaces the current
                ' one so that the imported figures are loaded anew. MdiParent is copied before
                ' Me.Close so the new form stays inside the same MDI container.
                If frmImportTermination.bImported Then

                    Dim Frm As New Frm_ImpactAnalysisTermination_MostFavored
                    Frm.MdiParent = Me.MdiParent
                    Me.Close()
                    Frm.Show()

                End If

                ' The dialog is disposed whether or not an import happened, and the field is
                ' cleared so no stale dialog is kept.
                frmImportTermination.Dispose()
                frmImportTermination = Nothing

            ElseIf m_BaseItem.Name = "btn_Report" Then

                ' The report opens only when the blank.gif image exists under the application's
                ' images folder. Otherwise the user is told to restart.
                If File.Exists(Application.StartupPath & "\\images\\blank.gif") Then

                    ' The report form is shown without a modal wait as a sibling MDI child, so
                    ' this screen stays open behind it.
                    Dim frm_Reporte As New Frm_Report_ImpactAnalysisTermination(2)
                    frm_Reporte.MdiParent = Me.MdiParent
                    frm_Reporte.Show()

                Else

                    MsgBox("File '" & Application.StartupPath & "\" & "images\blank.gif' does not exist at its original location. Please restart application.")

                End If

            ElseIf m_BaseItem.Name = "btn_Close" Then

                ' Closing from the toolbar does not itself check impact_Termination, unlike the
                ' picture-box handlers.
                Me.Close()

            End If

        Catch ex As Exception

            log.Error("", ex)

            ' Checked after logging. Only errors that CrystalReportesEngineMessageError recognises
            ' from the message text produce the install prompt; other failures show their error
            ' message.
            If CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If

        End Try

        log.Debug("<<")

    End Sub
    ''' <summary>
    ''' Moving focus to PictureBox5 makes any text box being edited lose focus and raise its Leave
    ''' event before the toolbar item acts.
    ''' </summary>
    Private Sub DotNetBarManager1_MouseDown(sender As Object, e As MouseEventArgs) Handles DotNetBarManager1.MouseDown
        PictureBox5.Focus()
    End Sub
	''' <summary>
	''' Colours a label red when its number is below 80 and black otherwise; the strNaN text is
	''' always shown in black. The function never assigns a return value.
	''' </summary>
	Public Function Change_Color(Sender As Label)

        log.Debug(">>")


		Dim pos As Short
		Dim number As Double

		If Sender.Text <> strNaN Then

			' When a "%" appears after the first character, only the text before it is parsed. For
			' example, "75.5%" gives pos 4, Mid returns "75.5" and the label turns red; "85" has
			' no "%", so IndexOf returns -1 and the whole text is parsed, which leaves it black.
			pos = CShort(Sender.Text.IndexOf("%"))
			If pos > 0 Then
                number = CDbl(Mid(Sender.Text, 1, pos))
            Else
                number = CDbl(Sender.Text)
            End If
			If number < 80 Then
				Sender.ForeColor = System.Drawing.Color.Red
			Else
				Sender.ForeColor = System.Drawing.Color.Black
			End If
		Else
			Sender.ForeColor = System.Drawing.Color.Black
		End If

        log.Debug("<<")

	End Function

	''' <summary>
	''' Goes back to the promotion step 8 screen after offering to save unsaved changes.
	''' </summary>
	Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click

        log.Debug(">>")

        ' Focus moves to the picture box first so that an edited text box leaves, and its changes
        ' are recalculated, before impact_Termination is checked.
        PictureBox4.Focus()

        ' Answering No discards the pending changes. In both cases the handler goes on to replace
        ' this screen.
        If impact_Termination Then
            If MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
                SaveData()
            End If
        End If

		' The next screen is given the same MDI parent before this form closes, and it is shown
		' after the close.
		Dim frm As New Frm_ImpactAnalysisPromotionStep8
		frm.MdiParent = Me.MdiParent
		Me.Close()
        frm.Show()

        log.Debug("<<")

    End Sub
    ''' <summary>
    ''' Moves forward to the action-oriented programs screen. It follows the same save prompt as
    ''' PictureBox4_Click and also calls CheckYourData before leaving.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click

        log.Debug(">>")

        PictureBox5.Focus()

        If impact_Termination Then
            If MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
                SaveData()
            End If
        End If

        ' CheckYourData runs after the optional save and before this form closes, so it sees the
        ' saved or discarded state.
        CheckYourData()

        ' The new form is created and given the MDI parent before Me.Close, as in the other
        ' navigation handlers.
        Dim frm As New Frm_ActionOrientedPrograms
        frm.MdiParent = Me.MdiParent
        Me.Close()
        frm.Show()

        log.Debug("<<")

    End Sub

End Class
