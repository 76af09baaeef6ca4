Imports EVRAZO.REPORTS

''' <summary>Steps 13 (protected veterans) and 14 (disabled individuals): what the forms save is what the report builders read.</summary>
Public Class Step13Step14Tests
    Inherits TestPlan

    ''' <summary>
    ''' Runs after the TestPlan constructor has made the fresh period 1 plan, and seeds it with one
    ''' company, job group 1A only, and one employee in each of 1A and 2B, so 2B has employees but
    ''' no job group row.
    ''' </summary>
    Public Sub New()
        Exec("INSERT INTO tblCompanyInfo (Company_Name, LastAAPYearStarted, LastAAPYearEnded, PeriodID) VALUES ('Acme', '01/01/2020', '12/31/2020', 1)")
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        For Each code As String In {"1A", "2B"}
            Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, PeriodID) VALUES ('e" & code & "', 'F', 'W', '" & code & "', 1)")
        Next
    End Sub

    <Fact>
    Public Sub Step13_saves_the_veterans_columns_the_benchmark_report_reads_and_refuses_an_empty_count()
        ' The row step 12 made keeps its own columns and the step 14 ones.
        Exec("INSERT INTO tblNarativies (CurrentYear, PeriodID, Total_applicants_disabled, Total_disabled, Total_hires_14, Total_hires_disabled, WorkforceTarget, EntireWorkforce) VALUES ('2020', 1, 0, 9, 0, 0, 7, 0)")
        Using frm As New EVRAZO.Frm_Step13()
            ' RunHandler invokes the private handler by reflection; message box texts are appended
            ' to the base Messages list, which messages names because Visual Basic ignores case.
            RunHandler(frm, "Frm_Step13_Load")
            Fill(frm, "txt_Total_applicants", "200", "txt_Total_veterans", "20", "txt_Total_hires", "50", "txt_Total_hires_veterans", "2", "txt_VEVRAA", "5.5")
            RunHandler(frm, "pictureBoxSave_Click")
            ' The single text shows the load and save raised no other box.
            Assert.Equal({"Your work has been saved."}, messages)

            Dim hasdata As Boolean
            Dim row As DataRow = New ReportStep13(1, plan).Generate_ReportStep13(hasdata).Tables(1).Rows(0)
            Assert.True(hasdata)
            ' The hire share is derived from the saved counts: 2 veteran hires of 50 hires gives
            ' 4.0%.
            Assert.Equal({"200", "20", "50", "2", "4.0%", "5.5%"}, {"totalapplicants", "totalveteran", "totalhires", "hiresveteran", "Procenthiresveterans", "VEVRAA"}.Select(Function(c) row(c).ToString))
            Assert.StartsWith("In compliance with 41 CFR 60-300.45", row("Result").ToString)
            ' The save updated the row inserted above rather than replacing it, so CurrentYear and
            ' the step 14 column Total_disabled keep their values.
            Assert.Equal("2020", Scalar("SELECT CurrentYear FROM tblNarativies WHERE PeriodID=1"))
            Assert.Equal("9", Scalar("SELECT Total_disabled FROM tblNarativies WHERE PeriodID=1"))

            Fill(frm, "txt_Total_hires", "")
            RunHandler(frm, "pictureBoxSave_Click")
            ' An empty count is refused with a message instead of being saved.
            Assert.StartsWith("Please enter whole numbers", messages.Last())
            ' The refused save left the earlier value of 50 in place.
            Assert.Equal("50", Scalar("SELECT Total_hires FROM tblNarativies WHERE PeriodID=1"))
        End Using
    End Sub

    <Fact>
    Public Sub Step14_saves_the_totals_and_one_share_per_job_group_that_the_utilization_report_reads()
        Using frm As New EVRAZO.Frm_Step14()
            ' No tblNarativies row yet: the form makes one with the upgrade defaults.
            RunHandler(frm, "Frm_Step14_Load")
            ' The load created the row, and its WorkforceTarget default shows in the box.
            Assert.Equal("7", frm.Controls.Find("txt_WorkforceTarget", True).Single().Text)
            Fill(frm, "txt_Total_applicants_disabled", "300", "txt_Total_disabled", "15", "txt_Total_hires_14", "40", "txt_Total_hires_disabled", "3",
                 "txt_EntireWorkforce", "6.5", "Txt_Disability0", "3.5", "Txt_Disability1", "9")
            RunHandler(frm, "pictureBoxSave_Click")
            ' A second save replaces the job group rows instead of adding to them.
            Fill(frm, "Txt_Disability1", "10")
            ' Changes the 2B share from 9 to 10 before saving again.
            RunHandler(frm, "pictureBoxSave_Click")
            Assert.Equal({"Your work has been saved.", "Your work has been saved."}, messages)
            ' Two rows after two saves means the second save replaced the job group rows instead
            ' of adding to them.
            Assert.Equal("2", Scalar("SELECT COUNT(*) FROM TblStep14Jobs WHERE PeriodID=1"))

            Dim hasdata As Boolean
            Dim ds As DataSet = New ReportStep14(1, plan).Generate_ReportStep14(hasdata)
            Assert.True(hasdata)
            ' The boxes map to job groups in order, Txt_Disability0 to 1A and Txt_Disability1 to
            ' 2B. 2B has no tblJobGroups row, so its name is blank, and its share is the 10 from
            ' the second save.
            Assert.Equal({"1A    Officials|3.5%", "2B    |10%"}, ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("JobGrpCode").ToString & "|" & r("ProtectedGrp_W").ToString))
            Dim row As DataRow = ds.Tables(1).Rows(0)
            ' Step 14 reuses step 13's column names. Its fifth value is 7.0%, not 3 of 40.
            Assert.Equal({"300", "15", "40", "3", "7.0%", "6.5%"}, {"totalapplicants", "totalveteran", "totalhires", "hiresveteran", "Procenthiresveterans", "VEVRAA"}.Select(Function(c) row(c).ToString))

            Fill(frm, "Txt_Disability0", "")
            RunHandler(frm, "pictureBoxSave_Click")
            Assert.StartsWith("Please enter whole numbers", messages.Last())
            ' The refused save kept the stored 3.5 for 1A.
            Assert.Equal("3.5", Scalar("SELECT Disability FROM TblStep14Jobs WHERE JobGroupCode='1A' AND PeriodID=1"))
        End Using
    End Sub
End Class
