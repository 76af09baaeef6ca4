Imports System.IO
Imports EVRAZO.FUNCTIONS

''' <summary>Report data getters of AAP_Functions on a plan file made by SUBDATABASE.</summary>
Public Class ReportDataTests
    Inherits TestPlan

    Private ReadOnly aap As New AAP_Functions(1, plan)

    Public Sub New()
        ' Job group 2A feeds 1A; the X employee is a corporate initiative and counts nowhere.
        For Each e As String() In {New String() {"1", "F", "B", "2A", ""}, New String() {"2", "M", "H", "2A", ""},
                                   New String() {"3", "F", "W", "2A", ""}, New String() {"4", "M", "W", "2A", "X"},
                                   New String() {"5", "F", "P", "2A", ""},
                                   New String() {"6", "M", "A", "1A", ""}, New String() {"7", "F", "N", "1A", ""}}
            Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES (?,?,?,?,?,1)", e)
        Next
        Exec("INSERT INTO tblFeederJobs (JobGroupCode, Feedergroup, PeriodID) VALUES ('1A','2A',1)")
        Exec("INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID) VALUES (1,'North','1A',1)")
        Exec("INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID) VALUES (1,'South','1A',2)")
        Exec("INSERT INTO tblCensusData (CensusID, Sex, Black, Weight) VALUES (1,'M',4,33)")
        Exec("INSERT INTO tblCensusData (CensusID, Sex, Black, Weight) VALUES (1,'F',7,33)")
        Exec("INSERT INTO tblCensusData (CensusID, Sex, Black, Weight) VALUES (2,'F',20,67)")
        Exec("INSERT INTO tblAvlAnalysis (JobGroupCode, extFactorWeight, intFactorWeight, PeriodId) VALUES ('1A',62.5,37.5,1)")
    End Sub

    <Fact>
    Public Sub Feeder_pool_counts_employees_of_the_feeder_groups_without_corporate_initiatives()
        Dim feeders As ArrayList = aap.Get_Feeder_Group("1A")
        Assert.Equal(New Object() {"2A"}, feeders.ToArray())
        Assert.Equal(4.0, aap.Calculate_Feeder_Total(feeders))
        Assert.Equal(3.0, aap.Calculate_Feeder_Female(feeders))
        Assert.Equal(3.0, aap.Calculate_Feeder_Minority(feeders))
        Assert.Equal(1.0, aap.Calculate_Feeder_Female_Black(feeders))
        Assert.Equal(1.0, aap.Calculate_Feeder_Male_Hispanic(feeders))
        Assert.Equal(1.0, aap.Calculate_Feeder_Female_Others(feeders))
        Assert.Equal(1.0, aap.Calculate_Feeder_Hawaiian(feeders))
        Assert.Equal(0.0, aap.Calculate_Feeder_Total(aap.Get_Feeder_Group("2A")))
    End Sub

    <Fact>
    Public Sub Census_availability_sums_the_weighted_areas_and_defaults_the_external_factor_to_100()
        Dim conn As New DB_CONNECTION(plan)
        Assert.Equal(2.31 + 13.4, aap.Census_Black_Female("1A", conn), 3)
        Assert.Equal(1.32, aap.Census_Black_Male("1A", conn), 3)
        Assert.Equal(0.0, aap.Census_Hispanic_Female("1A", conn))
        Assert.Equal(62.5, aap.Census_ext_Factor("1A", conn))
        Assert.Equal(100.0, aap.Census_ext_Factor("2A", conn))
        Assert.Equal(4.0, aap.get_Total_Employee("2A", conn))
        Assert.Equal(1.0, aap.Get_Total_OtherFemale("2A", conn))
    End Sub

    <Fact>
    Public Sub Job_groups_and_total_leave_out_corporate_initiatives()
        Assert.Equal(New Object() {"1A", "2A"}, aap.Get_Distinct_JobGroupCode().ToArray())
        Assert.Equal(6, aap.Total_Employee())
        Assert.Equal(6, aap.Fill_Dtg_Employee().Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub InsertImageDataSet_puts_the_logo_on_the_first_row_only_when_the_file_exists()
        Dim logo As String = Path.Combine(folder, "logo.png")
        File.WriteAllBytes(logo, New Byte() {1, 2, 3})
        Exec("INSERT INTO tblCompanyInfo (Company_LogoPath, PeriodID) VALUES (?,1)", logo)
        Dim ds As New DataSet
        ds.Tables.Add("report").Columns.Add("x")
        ds.Tables(0).Rows.Add("a")
        ds.Tables(0).Rows.Add("b")
        ' The program ships images\blank.gif beside its exe.
        Dim blank As String = Path.Combine(Application.StartupPath, "images", "blank.gif")
        Directory.CreateDirectory(Path.GetDirectoryName(blank))
        If Not File.Exists(blank) Then File.WriteAllBytes(blank, New Byte() {71, 73, 70})
        aap.InsertImageDataSet(ds)
        Assert.Equal(New Byte() {1, 2, 3}, ds.Tables(0).Rows(0)("Image"))
        Assert.Equal(File.ReadAllBytes(blank), ds.Tables(0).Rows(1)("Image"))

        File.Delete(logo)
        ds.Tables(0).Columns.Remove("Image")
        aap.InsertImageDataSet(ds)
        Assert.Equal(File.ReadAllBytes(blank), ds.Tables(0).Rows(0)("Image"))
    End Sub

    <Fact>
    Public Sub Employees_saved_in_step_2_get_their_step_8_and_9_rows_so_the_executive_summary_builds()
        ' One employee typed in for each job group of the plan, saved as the Step 2 form saves.
        Using frm As New EVRAZO.Frm_EmployeeDatabase()
            frm.Show()
            For Each e As String() In {New String() {"8", "Clerk", "2a"}, New String() {"9", "Manager", "1A"}}
                Fill(frm, "txtEmpID", e(0), "txtJobTitle", e(1), "TxtJobGroupCode", e(2), "TxtDept", "Office", "txtsalGrade", "A")
                CType(frm.Controls.Find("cmbGender", True)(0), ComboBox).SelectedIndex = 2
                CType(frm.Controls.Find("CmbEthnicCode", True)(0), ComboBox).SelectedIndex = 6
                Assert.Equal({"Your data has been successfully saved."}, RunHandler(frm, "pictureBoxSave_Click"))
            Next
        End Using
        Using boxes As New MsgBoxes()
            Dim summary As DataTable = New EVRAZO.REPORTS.ReportExecutiveSummary(1, plan).Generate_ReportReportExecutiveSummary_MostFavored().Tables(0)
            Assert.Empty(boxes.Texts)
            Assert.Equal({"1A", "2A"}, summary.Rows.Cast(Of DataRow).Select(Function(r) r("JobGroup").ToString().Trim()))
            Assert.Equal({"0", "0"}, summary.Rows.Cast(Of DataRow).Select(Function(r) r("TotalTerminationsAllEmps").ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub Table_of_contents_report_lists_the_stock_entries_before_step_11_is_opened()
        Dim toc As DataTable = CType(New EVRAZO.REPORTS.ReportStep11(1, plan).Generate_ReportStep11(), DataSet).Tables(0)
        Assert.Equal(20, toc.Rows.Count)
        Assert.Equal("a. Confidentiality and Preliminary Statement", toc.Rows(1)("Description").ToString().Trim())
    End Sub

    <Fact>
    Public Sub Availability_placement_goal_and_management_planning_summaries_list_job_groups_that_have_no_name()
        ' The plan has employees in 1A and 2A but no job group names.
        Using boxes As New MsgBoxes()
            Dim utilization As DataTable = New EVRAZO.REPORTS.ReportAvailabilityandUtilizationSummery(1, plan).GenerateAvailabilityandUtilization().Tables(0)
            Dim goals As DataTable = New EVRAZO.REPORTS.ReportPlacementGoalsSummary(1, plan).GeneratePlacementGoalsSummary().Tables(0)
            Dim planning As DataTable = CType(New EVRAZO.REPORTS.Report_ManagementPlanning(1, plan).Generate_ReportManagementPlanning(), DataSet).Tables(0)
            Assert.Empty(boxes.Texts)
            For Each t As DataTable In {utilization, goals, planning}
                Assert.Equal({"1A|", "2A|"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("JobGroup").ToString() & "|" & r("JobGroupName").ToString()))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Most_favored_executive_summary_builds_for_job_groups_without_a_termination_analysis()
        Using boxes As New MsgBoxes()
            Dim summary As DataTable = New EVRAZO.REPORTS.ReportExecutiveSummary(1, plan).Generate_ReportReportExecutiveSummary_MostFavored().Tables(0)
            Assert.Empty(boxes.Texts)
            Assert.Equal({"No", "No"}, summary.Rows.Cast(Of DataRow).Select(Function(r) r("TerminationSSFemales").ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub Workforce_analysis_averages_the_rates_of_a_job_led_by_a_blank_rate_or_a_corporate_employee()
        ' Aide's first employee has no rate; Clerk's first is a corporate initiative, so the row is "Clerk*".
        For Each e As Object() In {New Object() {"10", "F", "W", "Aide", DBNull.Value, ""}, New Object() {"11", "M", "W", "Aide", 12D, ""},
                                   New Object() {"12", "F", "B", "Clerk", 10D, "X"}, New Object() {"13", "M", "H", "Clerk", 20D, ""}}
            Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobTitle, Emp_HourlyRate, Emp_CorporateInit, Emp_Department, Emp_JobGroupCode, PeriodID) VALUES (?,?,?,?,?,?,'Mill','2A',1)", e)
        Next
        Using boxes As New MsgBoxes()
            Dim rows = New EVRAZO.REPORTS.ReportWorkForceAnalysis(1, plan).Generate_ReportWorkForceAnalysis().Tables(0).Rows.Cast(Of DataRow)
            Assert.Empty(boxes.Texts)
            Assert.Equal("6.00", rows.Single(Function(r) r("JobTitle").ToString() = "Aide")("Job_Level"))
            Assert.Equal("15.00", rows.Single(Function(r) r("JobTitle").ToString() = "Clerk*")("Job_Level"))
        End Using
    End Sub

    <Fact>
    Public Sub Job_group_analysis_shows_the_asian_share_alone_in_the_asian_percent_cells()
        ' A man of two or more races ('T') joins 1A beside its Asian man and Native woman.
        Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('8','M','T','1A','',1)")
        Using boxes As New MsgBoxes()
            Dim rows = CType(New EVRAZO.REPORTS.ReportJobGroupAnalysis(1, plan).Generate_ReportJobGroupAnalysis(), DataSet).Tables(0).Rows.Cast(Of DataRow)
            Assert.Empty(boxes.Texts)
            Assert.Equal({"Total|1|14%|0%", "1A|1|33%|0%"}, rows.Take(2).Select(Function(r) r("JobGroupCode") & "|" & r("Asian_MaleN") & "|" & r("Asian_MaleP") & "|" & r("Asian_FeMaleP")))
        End Using
    End Sub

End Class
