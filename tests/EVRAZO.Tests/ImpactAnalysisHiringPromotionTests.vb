Imports System.Drawing

''' <summary>Steps 7 (hiring) and 8 (promotions): the job group tabs of the forms on a plan made by SUBDATABASE.</summary>
Public Class ImpactAnalysisHiringPromotionTests
    Inherits ImpactPlan

    <Fact>
    Public Sub Step7_counts_left_in_a_tab_are_recomputed_against_the_most_favored_group_and_saved()
        Using frm As New EVRAZO.Frm_AdvImpactAnalysisHiringStep7()
            Run(frm, "Initialization")
            Dim t As Control = Tab(frm)
            Assert.Equal("1A", t.Parent.Text)
            For Each entry As String() In {({"txt_Total_Applicant", "100"}), ({"txt_Female_Applicant", "40"}), ({"txt_Blacks_Applicant", "20"}),
                                           ({"txt_Total_ExtHire", "10"}), ({"txt_Female_ExtHire", "2"}), ({"txt_Blacks_ExtHire", "1"})}
                TypeInto(t, entry(0), entry(1))
            Next
            ' Derived counts: 60 men, 20 minorities (= whites 80); hires 8 men, 1 minority, 9 whites.
            Assert.Equal({"60", "20", "80", "80", "8", "1", "9"}, {"lbl_Male_Applicant", "txt_Min_Applicant", "txt_NonMin_Applicant", "txt_Whites_Applicant_Name", "lbl_Male_ExtHire", "txt_Min_ExtHire", "txt_NonMin_ExtHire"}.Select(Function(n) t.Controls(n).Text))
            Assert.Equal("13.3%", t.Controls("lbl_Male_RtHire").Text)
            Assert.Equal("5.0%", t.Controls("lbl_Female_RtHire").Text)
            ' Women's rate 5.0% against men's 13.3%: 37.5%, below 80% and shown red.
            Assert.Equal("37.5%", t.Controls("lbl_Female_ImpctRatio").Text)
            Assert.Equal(Color.Red, t.Controls("lbl_Female_ImpctRatio").ForeColor)
            Assert.Equal(Color.Green, t.Controls("lbl_Male_RtHire").ForeColor)
            ' Blacks 1 of 20 (5%) against the most favored race group, whites 9 of 80 (11.25%).
            Assert.Equal("W", t.Controls("lbl_MostFavored_BHAPNT").Text)
            Assert.Equal("44.4%", t.Controls("lbl_Blacks_ImpctRatio").Text)
            Assert.NotEqual("N/A", t.Controls("lbl_Female_StdDev").Text)
            Assert.NotEqual("N/A", t.Controls("lbl_Blacks_FisherExactTest").Text)

            Run(frm, "pictureBoxSave_Click", frm, EventArgs.Empty)
            Assert.Contains("Your work has been saved.", messages)
            Assert.Equal(100.0, CDbl(Stored("tblImpactAnalysisHiring", "Applicant_Job_Total")))
            Assert.Equal(60.0, CDbl(Stored("tblImpactAnalysisHiring", "Applicant_Job_Male")))
            Assert.Equal(20.0, CDbl(Stored("tblImpactAnalysisHiring", "Applicant_BlackorAfricanAmerican_B_1")))
            Assert.Equal("13.3%", Stored("tblImpactAnalysisHiring", "Rate_of_Hire_Male"))

            ' Text that is not a number is refused and the stored count comes back.
            TypeInto(t, "txt_Female_Applicant", "abc")
            Assert.Contains("This field must have a numeric value", messages)
            Assert.Equal("40", t.Controls("txt_Female_Applicant").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Step8_job_group_count_fills_the_pool_and_promotions_left_are_recomputed_saved_and_checked()
        Using frm As New EVRAZO.Frm_ImpactAnalysisPromotionStep8()
            Run(frm, "Initialization")
            Dim t As Control = Tab(frm)
            Run(frm, "pictureBoxUseJobGroupCount_Click", frm, EventArgs.Empty)
            ' 6 employees: 2 women, 4 men, minorities B + H = 2, non-minorities 4.
            Assert.Equal({"6", "4", "2", "4", "2", "1", "1"}, {"totalemployee", "lbl_male_noofemployee", "femaleemployee", "lbl_non_minoritynoofemployee", "minorityemployee", "Promotion_BlackorAfricanAmerican_B_2", "Promotion_HispanicorLatino_H_2"}.Select(Function(n) t.Controls(n).Text))

            TypeInto(t, "totalpromotion", "3")
            TypeInto(t, "Promoted_HispanicorLatino_H_2", "1")
            ' 3 men promoted (75%), no women (0%): the women's ratio against the men is 0.0%.
            Assert.Equal("3", t.Controls("lbl_male_noofpromotion").Text)
            Assert.Equal("75.0%", t.Controls("lbl_male_rateofpromotion").Text)
            Assert.Equal("0.0%", t.Controls("lbl_impact_ratio_1").Text)
            Assert.Equal(Color.Red, t.Controls("lbl_impact_ratio_1").ForeColor)
            ' Hispanics 1 of 1 promoted are the most favored race group; whites 2 of 4 reach 50.0% of it.
            Assert.Equal("H", t.Controls("lbl_MostFavored_BHAPNT").Text)
            Assert.Equal("50.0%", t.Controls("lbl_Whites_ImpctRatio").Text)

            Run(frm, "pictureBoxSave_Click", frm, EventArgs.Empty)
            Assert.Equal(6.0, CDbl(Stored("tblImpactAnalysisPromotion", "totalemployee")))
            Assert.Equal(3.0, CDbl(Stored("tblImpactAnalysisPromotion", "malepromotion")))
            Assert.Equal("0.0%", Stored("tblImpactAnalysisPromotion", "impactratio1"))

            ' More women promoted than in the pool: the form's check warns.
            TypeInto(t, "femalepromotion", "3")
            Run(frm, "CheckYourData")
            Assert.Contains("Please double check your data. For each job group, row 2 cannot be greater than row 1.", messages)
        End Using
    End Sub

    <Fact>
    Public Sub Step8_most_favored_report_names_the_favored_minority_group_from_the_race_counts()
        ' Imported totals say 1 minority employee and no minority promotion; the race counts say 2 Blacks, both promoted.
        Exec("INSERT INTO tblImpactAnalysisPromotion (JobGroupCode, PeriodID, totalemployee, maleemployee, femaleemployee, nonminorityemployee, minorityemployee, " &
             "totalpromotion, malepromotion, femalepromotion, nonminoritypromotion, minoritypromotion, Promotion_BlackorAfricanAmerican_B_2, Promotion_HispanicorLatino_H_2, " &
             "Promotion_AsianPacificIslander_A_2, Promotion_NativeHawaiian_I_2, Promotion_AmericanIndian_AlaskanNative_N_2, Promotion_TwoorMoreRaces_T_2, Promoted_BlackorAfricanAmerican_B_2, " &
             "Promoted_HispanicorLatino_H_2, Promoted_AsianPacificIslander_A_2, Promoted_NativeHawaiian_I_2, Promoted_AmericanIndian_AlaskanNative_N_2, Promoted_TwoorMoreRaces_T_2) " &
             "VALUES ('1A',1,6,4,2,4,1,3,2,1,1,0,2,0,0,0,0,0,2,0,0,0,0,0)")
        Dim row As DataRow = Assert.Single(New EVRAZO.REPORTS.Step8_RacialGroup(1, plan).Generate_ReportStep8_RacialGroups_MostFavored().Tables(0).Rows.Cast(Of DataRow))
        ' Minorities 2 of 2 promoted against non-minorities 1 of 4.
        Assert.Equal("2", row("minorityemployee"))
        Assert.Equal("Minorities", row("MostFavored_Minorities"))
    End Sub

End Class

''' <summary>A plan whose job group 1A holds 3 white men, 1 white woman, 1 black woman and 1 hispanic man; boxes are answered Yes.</summary>
Public MustInherit Class ImpactPlan
    Inherits TestPlan

    Protected Sub New()
        MyBase.New(answer:=DialogResult.Yes)
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        For Each emp As String() In {({"M", "W"}), ({"M", "W"}), ({"M", "W"}), ({"F", "W"}), ({"F", "B"}), ({"M", "H"})}
            Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('e', '" & emp(0) & "', '" & emp(1) & "', '1A', 'N', 1)")
        Next
    End Sub

    Protected Function Stored(ByVal table As String, ByVal column As String) As String
        Return Scalar("SELECT " & column & " FROM " & table & " WHERE JobGroupCode='1A' AND PeriodID=1")
    End Function

    ''' <summary>Types counts into boxes of the 1A tab and leaves each, as the user does.</summary>
    Protected Sub TypeInto(ByVal tab As Control, ByVal ParamArray entries() As String)
        For i As Integer = 0 To entries.Length - 1 Step 2
            tab.Controls(entries(i)).Text = entries(i + 1)
            Run(tab.Controls(entries(i)), "OnLeave", EventArgs.Empty)
        Next
    End Sub

    Protected Shared Function Tab(ByVal frm As Form) As Control
        Return frm.Controls.Find("TabControlPanelD", True).Single()
    End Function
End Class
