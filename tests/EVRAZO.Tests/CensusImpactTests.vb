Imports EVRAZO.FUNCTIONS

''' <summary>Census areas and impact-analysis rows of AAP_Functions on a plan file made by SUBDATABASE.</summary>
Public Class CensusImpactTests
    Inherits TestPlan

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own AAP_Functions for
    ''' period 1 on its own plan.
    ''' </summary>
    Private ReadOnly aap As New AAP_Functions(1, plan)

    ''' <summary>
    ''' Reads the first row and turns each named column into a boxed Double, so it can be compared
    ''' with an Object() of doubles by value. The reader is closed even when the assertion fails.
    ''' </summary>
    Private Shared Function Read(ByVal reader As OleDbDataReader, ByVal ParamArray columns() As String) As Object()
        Try
            Assert.True(reader.Read())
            Return columns.Select(Function(c) CObj(CDbl(reader(c)))).ToArray()
        Finally
            reader.Close()
        End Try
    End Function

    <Fact>
    Public Sub Census_areas_are_stored_read_updated_and_removed()
        ' An empty census gives 0, not an error.
        Assert.Equal(0, aap.GetMaxCensusID())
        Assert.True(aap.InsertCensusInfo(1, "1A", "North", "ACS", True))
        Assert.True(aap.InsertCensusInfo(2, "1A", "South", "ACS", True))
        For Each sex As String In {"M", "F", "T"}
            ' Slot 0 is the CensusID, slot 1 the sex, and the last slot the weight: 60 for area 1,
            ' and 40 for area 2's single T row.
            aap.InsertCensusData({"1", sex, "50", "20", "5", "6", "1", "4", "80", "4", "60"})
        Next
        aap.InsertCensusData({"2", "T", "50", "20", "5", "6", "1", "4", "80", "4", "40"})
        Assert.Equal(2, aap.GetMaxCensusID())
        ' Both code and area match regardless of case. An area with no record gives -1.
        Assert.Equal(1, aap.GetExistingCensusID("1a", "NORTH"))
        Assert.Equal(-1, aap.GetExistingCensusID("1A", "East"))

        Dim areas As DataTable = aap.GetJGCensusIDAndArea("1A").Tables(0)
        ' Column 1 of the result is the area name, with North before South.
        Assert.Equal(New Object() {"North", "South"}, areas.Rows.Cast(Of DataRow).Select(Function(r) r(1)).ToArray())

        ' The census screen's update carries the weight; an import's (flag True) keeps it.
        aap.UpdateCensusData({"1", "F", "51", "21", "5", "6", "1", "4", "79", "4", "70"}, False)
        ' With the flag True, lowercase "m" still finds the M row. Its value becomes 52, but its
        ' weight stays 60 and the 0 passed is ignored. The T row is untouched.
        aap.UpdateCensusData({"1", "m", "52", "22", "5", "6", "1", "4", "78", "4", "0"}, True)
        Dim data As DataTable = aap.GetCensusData(1).Tables(0)
        Dim bySex = data.Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r(2)), Function(r) New Double() {CDbl(r(3)), CDbl(r(11))})
        Assert.Equal({51.0, 70.0}, bySex("F"))
        Assert.Equal({52.0, 60.0}, bySex("M"))
        Assert.Equal({50.0, 60.0}, bySex("T"))

        ' Removing area 2 drops its data and its area record, leaving North alone for 1A.
        aap.RemoveAreaFromJobGroup(2)
        Assert.Equal(0, aap.GetCensusData(2).Tables(0).Rows.Count)
        Assert.Equal(1, aap.GetJGCensusIDAndArea("1A").Tables(0).Rows.Count)
        ' The lowercase code still clears every area of 1A, together with the data of area 1.
        aap.RemoveAllAreasFromJobGroup("1a")
        Assert.Equal(0, aap.GetJGCensusIDAndArea("1A").Tables(0).Rows.Count)
        Assert.Equal(0, aap.GetCensusData(1).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub Census_history_and_imports_are_keyed_by_job_group_and_area_with_caller_quoting()
        ' Callers double quotes in job group (slot 0) and area (slot 28), as for SQL literals.
        Dim fldact(29) As String
        ' Slots 1, 10 and 19 hold "M", and the other slots from 1 to 27 hold their own index as
        ' text.
        fldact(0) = "1A" : fldact(28) = "Prince George''s" : fldact(29) = "25"
        For i As Integer = 1 To 27 : fldact(i) = If(i Mod 9 = 1, "M", CStr(i)) : Next
        aap.InsertCensusDataHistory(fldact)
        ' A repeated insert. The check below still returns 1 for the lowercase code and area.
        aap.InsertCensusDataHistory(fldact)
        Assert.Equal(1, aap.ExistJobGroupCodeHistory("1a", "prince george''s"))
        fldact(2) = "99" : fldact(29) = Nothing
        ' Slot 2 becomes 99 and slot 29 becomes Nothing. Afterwards column 30 still reads 25, so
        ' the Nothing did not overwrite it under this call.
        aap.UpdateCensusDataHistory(fldact, True)

        Dim conn As New DB_CONNECTION(plan)
        conn.command_text("SELECT * FROM tblCensusDataHistory", True)
        Dim history As DataRow = conn.execute_dataset("h").Tables(0).Rows(0)
        ' The doubled quote is stored as one apostrophe in column 2, and slot 2's 99 lands in
        ' column 4.
        Assert.Equal("Prince George's", history(2))
        Assert.Equal(99.0, CDbl(history(4)))
        Assert.Equal(25.0, CDbl(history(30)))

        ' No import row exists yet, so the check gives 0.
        Assert.Equal(0, aap.ExistJobGroupCodeimport("1A", "Prince George''s"))
        aap.InsertCensusDataImport(fldact)
        fldact(3) = "7"
        aap.UpdateCensusDataImport(fldact)
        Dim jgs As OleDbDataReader = aap.distinct_JGCode()
        Assert.True(jgs.Read()) : Assert.Equal("1A", jgs("JGCode")) : Assert.False(jgs.Read()) : jgs.Close()
        Dim areas As OleDbDataReader = aap.get_distinct_CensusArea("1A")
        Assert.True(areas.Read()) : Assert.Equal("Prince George's", areas("CensusArea")) : areas.Close()
        ' Total1 comes from slot 2 (99) and Minority1 from slot 3, updated to 7.
        Assert.Equal(New Object() {99.0, 7.0}, Read(aap.JobGroupCodeimport("1A", "Prince George''s"), "Total1", "Minority1"))

        aap.DeleteTblCensusDataHistory()
        Assert.Equal(0, aap.ExistJobGroupCodeHistory("1A", "Prince George''s"))
    End Sub

    <Fact>
    Public Sub Hiring_and_termination_rows_are_inserted_then_updated()
        Dim applicants As Integer() = Enumerable.Range(1, 14).ToArray()
        Dim hires As Integer() = Enumerable.Range(101, 14).ToArray()
        Dim texts As String() = Enumerable.Range(0, 16).Select(Function(i) "t" & i).ToArray()
        aap.InsertHiringJGData("1A", applicants, hires, texts)
        ' Changing applicants(13), hires(12) and texts(15) shows which columns those slots feed
        ' after the update.
        applicants(13) = 40 : hires(12) = 140 : texts(15) = "2.5"
        aap.UpdateHiringJGData("1A", applicants, hires, texts)
        Dim r As OleDbDataReader = aap.GetHiringJGInfo("1A")
        Assert.True(r.Read())
        ' Applicant_Job_Total is applicants(0) = 1 and External_Hires_Total is hires(0) = 101. The
        ' TwoorMoreRaces columns hold the new 40 and 140.
        Assert.Equal({1.0, 40.0, 101.0, 140.0}, {"Applicant_Job_Total", "Applicant_TwoorMoreRaces_T_1", "External_Hires_Total", "Hire_TwoorMoreRaces_T_1"}.Select(Function(c) CDbl(r(c))).ToArray())
        Assert.Equal("t0", r("Applicant_Pool_Male")) : Assert.Equal("2.5", r("Standard_deviation_Minorities"))
        r.Close()

        Dim employees As Integer() = {10, 6, 4, 7, 3, 7, 1, 1, 0, 1, 0, 0, 0}
        Dim terminated As Integer() = {4, 2, 2, 2, 2, 2, 1, 0, 0, 1, 0, 0, 0}
        Dim results(12) As String
        ' The calculation fills the 13 result slots from the two count arrays before they are
        ' stored.
        aap.CalculateJGAnalysisForTermination(employees, terminated, results)
        aap.InsertTerminationsJGData("1A", employees, terminated, results)
        terminated(0) = 5 : terminated(11) = 1
        aap.CalculateJGAnalysisForTermination(employees, terminated, results)
        aap.UpdateTerminationsJGData("1A", employees, terminated, results)
        ' Terminated_Total follows terminated(0) = 5 and Terminated_TwoorMoreRaces_T_3 follows
        ' terminated(11) = 1.
        Assert.Equal(New Object() {10.0, 5.0, 1.0}, Read(aap.GetTerminationsJGInfo("1A"), "Termination_Job_Total_Employee", "Terminated_Total", "Terminated_TwoorMoreRaces_T_3"))
        r = aap.GetTerminationsJGInfo("1A")
        Assert.True(r.Read())
        Assert.Equal(aap.RateofSubmission(10, 5), r("Rate_of_Termination_Total"))
        ' The stored ratio equals one computed from slots 3 and 4 of employees (7, 3) and of
        ' terminated (2, 2).
        Assert.Equal(aap.ImpactRatioTermination(7, 3, 2, 2), r("Adverse_impct_Minorities"))
        r.Close()
    End Sub

    <Fact>
    Public Sub New_job_groups_get_promotion_rows_whose_employee_counts_reach_terminations()
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('2B', 'Technicians', 1)")
        Exec("INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('1', '1A', '', 1)")
        ' 1A's employee has an empty corporate mark and 2B's has 'x'.
        Exec("INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('2', '2B', 'x', 1)")
        Assert.Equal(2, aap.GetAllDistinctJobGroups(False).Tables(0).Rows.Count)
        ' With True, only 1A is returned: 2B, whose one employee carries 'x', drops out.
        Assert.Equal("1A", aap.GetAllDistinctJobGroups(True).Tables(0).Rows.Cast(Of DataRow).Single()(0))
        aap.InsertNewJobGroupPromotions()
        ' The second call must run without error. 2B still reads zero employees afterwards.
        aap.InsertNewJobGroupPromotions()
        Assert.Equal(New Object() {0.0, 0.0}, Read(aap.GetPromotionsJGInfo("2B"), "totalemployee", "Promoted_TwoorMoreRaces_T_2"))

        Dim employees As Integer() = {10, 6, 4, 7, 3, 7, 1, 1, 0, 1, 0, 0}
        Dim promoted As Integer() = {4, 2, 2, 2, 2, 2, 1, 0, 0, 1, 0, 0}
        Dim results(12) As String
        aap.CalculateJGAnalysisForPromotion(employees, promoted, results)
        aap.UpdatePromotionsJGData("1A", employees, promoted, results)
        Dim r As OleDbDataReader = aap.GetPromotionsJGInfo("1A")
        Assert.True(r.Read())
        ' The arguments come from employees(0) = 10 and employees(4) = 3.
        Assert.Equal(aap.Percentage(10, 3), r("minoritypromotionpercentage"))
        ' The arguments come from employees(3) = 7 and promoted(3) = 2.
        Assert.Equal(aap.RateofSubmission(7, 2), r("nonminorityrateofpromotion"))
        ' Slots 0, 3 and 4 of employees (10, 7, 3) and of promoted (4, 2, 2).
        Assert.Equal(aap.TwoStandardDeviationTest(10, 7, 3, 4, 2, 2), r("standarddeviation2"))
        r.Close()

        aap.InsertTerminationsJGData("1A", New Integer(11) {}, New Integer(11) {}, New String(12) {})
        aap.UpadateFirstRowtblImpactAnalysisTermination()
        ' After the call, 1A's zeroed termination row holds the employee counts saved in its
        ' promotion row (10 in total, 3 minorities, 1 in the Black column), while Terminated_Total
        ' stays 0.
        Assert.Equal(New Object() {10.0, 3.0, 1.0, 0.0}, Read(aap.GetTerminationsJGInfo("1A"), "Termination_Job_Total_Employee", "Termination_Job_Minorities_Employee", "Termination_BlackorAfricanAmerican_B_3", "Terminated_Total"))
    End Sub

    <Fact>
    Public Sub Census_race_value_or_area_name_left_then_the_previous_step_asks_to_save_the_edit()
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        Assert.True(aap.InsertCensusInfo(1, "1A", "North", "ACS", True))
        For Each sex As String In {"M", "F", "T"}
            aap.InsertCensusData({"1", sex, "50", "20", "5", "6", "1", "4", "80", "4", "100"})
        Next
        ' Each edit gives a text box, its new text, and the leave handler that records the change.
        For Each edit As String() In {({"txtMBlackVal", "7", "LeaveRaceTextbox"}), ({"txtCensusArea", "South", "LeaveCensusAreaTextbox"})}
            Using frm As New EVRAZO.Frm_CensusDatabase()
                frm.Show()
                Run(frm, "btnShowHideAreas_Click", frm.Controls.Find("btnShowHideAreas", True).Single(), EventArgs.Empty)
                Dim box As Control = frm.Controls.Find(edit(0), True).Single()
                box.Text = edit(1)
                Run(frm, edit(2), box, EventArgs.Empty)
                ' PictureBox5 leads to the previous step. With an edit pending, it asks to save
                ' first.
                Assert.Contains("You have made changes to your AAP. Do you want to save them?", RunHandler(frm, "PictureBox5_Click"))
            End Using
            ' The previous step left a Frm_FeederDatabase open. It is disposed here so that the
            ' next round's Single finds only its own form.
            Application.OpenForms.OfType(Of EVRAZO.Frm_FeederDatabase)().Single().Dispose()
        Next
    End Sub

    <Fact>
    Public Sub Census_import_opens_on_a_period_without_job_groups()
        ' Nothing in this test adds job groups, so period 1 has none when the import form loads.
        Using boxes As New MsgBoxes(), frm As New EVRAZO.frmImportCensus()
            frm.Show()
            ' A Load that throws leaves the form disposed, never shown.
            Assert.True(frm.Visible)
            Assert.Empty(boxes.Texts)
        End Using
    End Sub
End Class
