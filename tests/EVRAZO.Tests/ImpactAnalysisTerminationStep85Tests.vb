Imports System.Drawing
Imports EVRAZO.FUNCTIONS

''' <summary>Steps 8.5 (competitive promotions) and 9 (terminations): the job group tabs of the forms on a plan made by SUBDATABASE.</summary>
Public Class ImpactAnalysisTerminationStep85Tests
    Inherits ImpactPlan

    ''' <summary>
    ''' Seeds job group 1A of period 1 with a termination row of twelve zero counts in each array
    ''' and thirteen N/A results. xUnit builds a new instance for each test, so each Step 9 and 8.5
    ''' test starts from this row.
    ''' </summary>
    Public Sub New()
        Call New AAP_Functions(1, plan).InsertTerminationsJGData("1A", New Integer(11) {}, New Integer(11) {}, Enumerable.Repeat("N/A", 13).ToArray())
    End Sub

    ''' <summary>
    ''' Reads the Text of each named control on the tab, in the order given, so several labels can
    ''' be checked in one assertion. A name that is not on the tab makes Controls(n) return Nothing
    ''' and the lambda throw.
    ''' </summary>
    Private Shared Function Texts(ByVal tab As Control, ByVal ParamArray names() As String) As String()
        Return names.Select(Function(n) tab.Controls(n).Text).ToArray()
    End Function

    <Fact>
    Public Sub Step9_job_group_count_fills_the_pool_and_terminations_left_are_recomputed_and_saved()
        Using frm As New EVRAZO.Frm_ImpactAnalysisTermination()
            frm.Initialization()
            Dim t As Control = Tab(frm)
            Assert.Equal("1A", t.Parent.Text)
            ' The counts come from the six seeded employees: 4 men, 2 women, 4 non-minorities
            ' (three white men and a white woman), and 2 minorities (the black woman and the
            ' hispanic man).
            Run(frm, "pictureBoxUseJobGroupCount_Click", frm, EventArgs.Empty)
            Assert.Equal({"6", "4", "2", "4", "2", "1", "1"}, Texts(t, "Termination_Job_Total_Employee", "lbl_male_noofemployee", "Termination_Job_Female_Employee", "lbl_nonminority_noofemployee", "Termination_Job_Minorities_Employee", "Termination_BlackorAfricanAmerican_B_3", "Termination_HispanicorLatino_H_3"))

            ' Both women terminated, one of them black: no man, 1 minority, 1 non-minority.
            TypeInto(t, "Terminated_Total", "2", "Terminated_Female", "2", "Terminated_BlackorAfricanAmerican_B_3", "1")
            ' Men terminated = 2 total − 2 women = 0. Minorities are the sum of the race boxes (1
            ' black), and non-minorities are 2 − 1 = 1.
            Assert.Equal({"0", "1", "1"}, Texts(t, "lbl_male_termination", "Terminated_Minorities", "lbl_nonminority_termination"))
            ' The men's percentage is their share of the pool (4 of 6 = 66.7%). The rates are 2 of
            ' 6 overall, 0 of 4 men and 2 of 2 women.
            Assert.Equal({"66.7%", "33.3%", "0.0%", "100.0%"}, Texts(t, "lbl_male_terminationpercentage", "lbl_total_rateoftermination", "lbl_male_rateoftermination", "lbl_female_rateoftermination"))
            ' Men's termination rate 0% over women's 100%; non-minorities 25% over minorities 50%, over blacks 100%.
            Assert.Equal({"0.0%", "50.0%", "25.0%"}, Texts(t, "lbl_impact_ratio1", "lbl_impact_ratio2", "lbl_Blacks_ImpctRatio"))
            ' 0.0% is under the 80% line, so the label turns red.
            Assert.Equal(Color.Red, t.Controls("lbl_impact_ratio1").ForeColor)
            ' 2.45 matches a pooled two-proportion z: (100% − 0%) / √(⅓·⅔·(½+¼)) = √6. 0.0667 is
            ' 1/15, the chance that both terminations fall on the two women out of C(6,2) = 15
            ' pairs.
            Assert.Equal({"2.45", "0.0667"}, Texts(t, "lbl_standard_deviation1", "lbl_Female_FisherExactTest"))

            Run(frm, "pictureBoxSave_Click", frm, EventArgs.Empty)
            Assert.Contains("Your work has been saved.", messages)
            Assert.Equal({2.0, 1.0, 6.0}, {"Terminated_Total", "Terminated_Minorities", "Termination_Job_Total_Employee"}.Select(Function(c) CDbl(Stored("tblImpactAnalysisTermination", c))))
            ' The columns named White hold the sex comparison here: its 0.0% ratio and its 2.45
            ' deviation.
            Assert.Equal({"0.0%", "100.0%", "2.45"}, {"Adverse_impct_White", "Rate_of_Termination_Female", "Standard_deviation_white"}.Select(Function(c) Stored("tblImpactAnalysisTermination", c)))

            ' Text that is not a number is refused, and the box returns to the saved 2.
            TypeInto(t, "Terminated_Total", "abc")
            Assert.Contains("This field must have a numeric value", messages)
            Assert.Equal("2", t.Controls("Terminated_Total").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Step9_most_favored_compares_with_the_lowest_termination_rate_and_warns_of_terminations_over_the_pool()
        Using frm As New EVRAZO.Frm_ImpactAnalysisTermination_MostFavored()
            frm.Initialization()
            Dim t As Control = Tab(frm)
            ' Men = 10 − 4 = 6 and minorities = 2 + 2 = 4 in the pool. For terminations, men = 3 −
            ' 2 = 1 and minorities = 1 + 1 = 2.
            TypeInto(t, "Termination_Job_Total_Employee", "10", "Termination_Job_Female_Employee", "4", "Termination_BlackorAfricanAmerican_B_3", "2", "Termination_HispanicorLatino_H_3", "2",
                     "Terminated_Total", "3", "Terminated_Female", "2", "Terminated_BlackorAfricanAmerican_B_3", "1", "Terminated_HispanicorLatino_H_3", "1")
            ' Men 1 of 6, women 2 of 4; whites (non-minorities) 1 of 6, blacks and hispanics 1 of 2.
            Assert.Equal({"Males", "Non-Min", "W"}, Texts(t, "lbl_MostFavored_MaleFemale", "lbl_MostFavored_WhitesMinorities", "lbl_MostFavored_BHAPNT"))
            ' For terminations the lowest rate is most favored, and each ratio is that rate over
            ' the group's own rate. Men 16.7% over women 50% gives 33.3%, and whites over blacks
            ' gives the same. Whites measured against themselves give 100.0%.
            Assert.Equal({"33.3%", "33.3%", "33.3%", "100.0%"}, Texts(t, "lbl_impact_ratio1", "lbl_impact_ratio2", "lbl_Blacks_ImpctRatio", "lbl_Whites_ImpctRatio"))
            Assert.Equal(Color.Red, t.Controls("lbl_Blacks_ImpctRatio").ForeColor)
            ' 1.13 matches (50% − 16.7%) / √(0.3·0.7·(¼+⅙)). Whites compared with themselves give
            ' 0.00.
            Assert.Equal({"1.13", "0.00"}, Texts(t, "lbl_standard_deviation1", "lbl_Whites_StdDev"))
            Run(frm, "SaveData")
            Assert.Equal("33.3%", Stored("tblImpactAnalysisTermination", "Adverse_impct_Minorities"))

            ' Five women terminated out of a pool of four breaks the row 2 ≤ row 1 check.
            TypeInto(t, "Terminated_Female", "5")
            Run(frm, "CheckYourData")
            Assert.Contains("Please double check your data. For each job group, row 2 cannot be greater than row 1.", messages)
        End Using
    End Sub

    <Fact>
    Public Sub Step85_competitive_promotions_left_are_recomputed_and_saved()
        Using frm As New EVRAZO.Frm_ImpactAnalysisforPromotions_Step85()
            frm.Initialization()
            Dim t As Control = Tab(frm)
            TypeInto(t, "totalemployee", "10", "femaleemployee", "4", "Promotion_BlackorAfricanAmerican_B_2", "2", "Promotion_HispanicorLatino_H_2", "2",
                     "totalpromotion", "4", "femalepromotion", "1", "Promoted_BlackorAfricanAmerican_B_2", "1")
            ' The derived values are men 10 − 4 = 6, minorities 2 + 2 = 4, non-minorities 6, men
            ' promoted 4 − 1 = 3, minorities promoted 1 (black), and non-minorities promoted 3.
            Assert.Equal({"6", "4", "6", "3", "1", "3"}, Texts(t, "lbl_male_noofemployee", "minorityemployee", "lbl_non_minoritynoofemployee", "lbl_male_noofpromotion", "minoritypromotion", "lbl_non_minority_noofpromotion"))
            ' Women 1 of 4 (25%) against men 3 of 6 (50%); blacks 1 of 2 against non-minorities 3 of 6.
            Assert.Equal({"50.0%", "25.0%", "50.0%", "100.0%", "0.79"}, Texts(t, "lbl_male_rateofpromotion", "lbl_femalerateofpromotion", "lbl_impact_ratio_1", "lbl_Blacks_ImpctRatio", "lbl_standarddeviation_1"))
            ' 0.79 is 25 points over √(0.4·0.6·(⅙+¼)) = 0.316. The women's 50.0% ratio is under
            ' 80%, so the label turns red.
            Assert.Equal(Color.Red, t.Controls("lbl_impact_ratio_1").ForeColor)
            ' Blacks at 100.0% are neither red nor green, so the ratio label keeps the default
            ' black.
            Assert.Equal(Color.Black, t.Controls("lbl_Blacks_ImpctRatio").ForeColor)
            Assert.NotEqual("N/A", t.Controls("lbl_Female_FisherExactTest").Text)

            ' This form saves to its own table, tblImpactAnalysisPromotion85.
            Run(frm, "pictureBoxSave_Click", frm, EventArgs.Empty)
            Assert.Equal({10.0, 3.0}, {"totalemployee", "malepromotion"}.Select(Function(c) CDbl(Stored("tblImpactAnalysisPromotion85", c))))
            Assert.Equal("50.0%", Stored("tblImpactAnalysisPromotion85", "impactratio1"))
        End Using
    End Sub

    <Fact>
    Public Sub Step85_most_favored_compares_with_the_highest_promotion_rate()
        Using frm As New EVRAZO.Frm_ImpactAnalysisforPromotions_Step85_MostFavored()
            frm.Initialization()
            Dim t As Control = Tab(frm)
            TypeInto(t, "totalemployee", "10", "femaleemployee", "4", "Promotion_BlackorAfricanAmerican_B_2", "2", "Promotion_HispanicorLatino_H_2", "2",
                     "totalpromotion", "4", "femalepromotion", "2", "Promoted_HispanicorLatino_H_2", "1")
            ' Men 2 of 6, women 2 of 4; whites 3 of 6, hispanics 1 of 2, blacks none.
            Assert.Equal({"6", "3", "Females", "W"}, Texts(t, "txt_Whites_noofemployee", "txt_Whites_noofpromotion", "lbl_MostFavored_MaleFemale", "lbl_MostFavored_BHAPNT"))
            ' For promotions the highest rate is most favored. Women are that group, so their
            ' ratio is 100.0%; blacks have 0 of 2 promoted.
            Assert.Equal({"100.0%", "0.0%", "100.0%"}, Texts(t, "lbl_impact_ratio_1", "lbl_Blacks_ImpctRatio", "lbl_Hisp_ImpctRatio"))
            Assert.Equal(Color.Red, t.Controls("lbl_Blacks_ImpctRatio").ForeColor)
            Assert.Equal(Color.Green, t.Controls("lbl_Whites_Rt").ForeColor)
            ' IsTimeToSaveData writes the tab, as the stored ratio read back shows.
            Run(frm, "IsTimeToSaveData")
            Assert.Equal("100.0%", Stored("tblImpactAnalysisPromotion85", "impactratio1"))
        End Using
    End Sub

    <Fact>
    Public Sub Step85_save_that_cannot_reach_the_plan_still_offers_to_save_the_changes()
        Using frm As New EVRAZO.Frm_ImpactAnalysisforPromotions_Step85()
            frm.Initialization()
            TypeInto(Tab(frm), "totalemployee", "10")
            ' Moving the plan file away makes the save throw part way through.
            System.IO.File.Move(Plan, Plan & ".away")
            Assert.ThrowsAny(Of Exception)(Sub() Run(frm, "pictureBoxSave_Click", frm, EventArgs.Empty))
            System.IO.File.Move(Plan & ".away", Plan)
            ' After the file returns, IsTimeToSaveData still writes the typed 10. The failed save
            ' did not drop the change, and the plan's boxes are answered Yes.
            Run(frm, "IsTimeToSaveData")
            Assert.Equal(10.0, CDbl(Stored("tblImpactAnalysisPromotion85", "totalemployee")))
        End Using
    End Sub

End Class
