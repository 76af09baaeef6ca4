Imports System.IO
Imports System.Reflection

''' <summary>Steps 5 (availability factor weights) and 6 (prior year progress) on plans made by SUBDATABASE.</summary>
Public Class AvailabilityPriorYearTests
    Inherits TestPlan

    Public Sub New()
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        ' 1A: 4 white men; its feeder 2A: a black woman and a white man. Census of 1A: 50% women.
        For Each emp As String() In {({"M", "W", "1A"}), ({"M", "W", "1A"}), ({"M", "W", "1A"}), ({"M", "W", "1A"}), ({"F", "B", "2A"}), ({"M", "W", "2A"})}
            ' The parameter array binds gender, race and job group to the three ?s in order. Every
            ' row shares the EmpID 'e'.
            Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('e', ?, ?, ?, 'N', 1)", emp)
        Next
        ' 2A is the feeder group of 1A. The single census area holds only a women row: total 50,
        ' weight 100.
        Exec("INSERT INTO tblFeederJobs (JobGroupCode, Feedergroup, PeriodID) VALUES ('1A', '2A', 1)")
        Exec("INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID) VALUES (1, 'North', '1A', 1)")
        Exec("INSERT INTO tblCensusData (CensusID, Sex, Total, Weight) VALUES (1, 'F', 50, 100)")
    End Sub

    ''' <summary>
    ''' Single throws unless exactly one control has that name, so a renamed grid fails here instead
    ''' of yielding a wrong table.
    ''' </summary>
    Private Shared Function Grid(ByVal frm As Form, ByVal name As String) As DataTable
        Return CType(CType(frm.Controls.Find(name, True).Single(), DataGridView).DataSource, DataTable)
    End Function

    ''' <summary>
    ''' The Shared location and period of Frm_MDI must be set before the form is built. Show runs
    ''' Load, which reads them.
    ''' </summary>
    Private Function Open(Of T As {Form, New})() As T
        EVRAZO.Frm_MDI.DB_LOCATION = plan
        EVRAZO.Frm_MDI.Period_id = 1
        Dim frm As New T()
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub Step5_external_weight_saved_is_the_weight_of_the_availability_analysis_and_an_empty_one_is_refused()
        Using frm As EVRAZO.Frm_AvailabilityAnalysis = Open(Of EVRAZO.Frm_AvailabilityAnalysis)()
            Dim weights As DataTable = Grid(frm, "grid_Avl")
            ' One row for 1A and one for its feeder 2A, in that order.
            Assert.Equal({"1A", "2A"}, weights.Rows.Cast(Of DataRow).Select(Function(r) r("JobGroupCode").ToString))
            ' No stored weight: all external.
            Assert.Equal("100", weights.Rows(0)("extFactorWeight"))
            weights.Rows(0)("extFactorWeight") = "60"
            ' Setting the external weight alone recomputes the internal one in the bound table:
            ' 100 - 60 = 40.
            Assert.Equal("40", weights.Rows(0)("intFactorWeight"))
            ' RunHandler's result holds the message texts the handler raised.
            Assert.Contains("Your work has been saved.", RunHandler(frm, "pictureBoxSave_Click"))

            weights.Rows(1)("extFactorWeight") = ""
            ' An empty external weight is refused, and the message names the job group.
            Assert.Equal({"Please enter an external factor weight from 0 to 100 for job group 2A."}, RunHandler(frm, "pictureBoxSave_Click"))
        End Using
        ' 1A: census 50% women weighted 60, feeder 50% women weighted 40: 50% available.
        Dim row As DataRow = New EVRAZO.REPORTS.ReportStep5_1(1, plan).Generate_ReportStep5_1().Tables(0).Rows(0)
        ' Census women 50% × weight 60% = 30.0%. Feeder 2A has 1 woman of 2 employees, so 50% ×
        ' 40% = 20.0%. Avl_F is 30 + 20 = 50.0%.
        Assert.Equal({"60.0%", "40.0%", "30.0%", "20.0%", "50.0%"}, {row("Weight"), row("Weight1"), row("W_Females"), row("W_Females1"), row("Avl_F")})
    End Sub

    <Fact>
    Public Sub Step6_goals_imported_from_last_years_plan_and_placements_saved_are_what_the_progress_report_reads()
        ' Last year's plan: 1A had 4 men and 50% women available, so a 50% goal for women and none for minorities.
        Dim lastYear As String = Make(folder, "LastYear")
        For i As Integer = 1 To 4
            ExecOn(lastYear, "INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('e', 'M', 'W', '1A', 'N', 1)")
        Next
        ExecOn(lastYear, "INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        ExecOn(lastYear, "INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID) VALUES (1, 'North', '1A', 1)")
        ExecOn(lastYear, "INSERT INTO tblCensusData (CensusID, Sex, Total, Weight) VALUES (1, 'F', 50, 100)")
        ' The preview form is given last year's plan path directly. Showing it must raise no
        ' message box.
        Dim preview As New EVRAZO.Frm_ImportPreviousYearGoalValue(lastYear)
        Using boxes As New MsgBoxes()
            preview.Show()
            Assert.Empty(boxes.Texts)
        End Using
        Dim jobGroups As CheckedListBox = preview.Controls.Find("lst_jobGroupCode", True).Cast(Of CheckedListBox).Single()
        Assert.Equal({"1A"}, jobGroups.Items.Cast(Of Object).Select(Function(i) i.ToString))
        jobGroups.SetItemChecked(0, True)
        ' Importing the checked job group leaves a Frm_PriorYearAnalysis open, which the next
        ' block picks out of the open forms.
        RunHandler(preview, "pictureBoxImport_Click")

        Using frm As EVRAZO.Frm_PriorYearAnalysis = Application.OpenForms.OfType(Of EVRAZO.Frm_PriorYearAnalysis).Single()
            Dim progress As DataTable = Grid(frm, "grid_PYP")
            Dim row As DataRow = progress.Select("JobGroupCode='1A'").Single()
            ' The imported goals arrive formatted: "50.0" for women and "None" for minorities.
            Assert.Equal({"50.0", "None"}, {row("FemPlacementGoal"), row("MinPlacementGoal")})
            row("TotalPlacement") = "5"
            row("FemActualPlacement") = "3"
            ' 50% of 5 placements: 2.5 expected, 3 placed.
            Assert.Equal({"2.5", "1"}, {row("FemExpectedPlacement"), row("FemMetGoal")})
            Assert.Contains("Your work has been saved.", RunHandler(frm, "pictureBoxSave_Click"))

            row("TotalPlacement") = ""
            ' Emptying the total placements makes the save stop with a message naming 1A.
            Assert.Equal({"Please enter a valid 'Total Placements' for job group 1A."}, RunHandler(frm, "pictureBoxSave_Click"))
        End Using
        ' Only 1A has a job group record, so the report holds its row alone.
        Dim report As DataRow = CType(New EVRAZO.REPORTS.ReportStep6(1, plan).Generate_ReportStep6(), DataSet).Tables(0).Rows.Cast(Of DataRow).Single()
        ' The percent is 3 placed of 5 = 60.0%, and the minority goal "None" comes through as
        ' WPlacementGoal.
        Assert.Equal({"50.0%", "5", "2.5", "3", "60.0%", "1", "None"},
                     {report("PlacementGoal"), report("TotalPlacement"), report("ExpectedPlacement"), report("ActualPlacement"), report("ActualPlacementPercent"), report("MetGoal"), report("WPlacementGoal")})

        ' Opened again, the step shows what was saved.
        Using frm As EVRAZO.Frm_PriorYearAnalysis = Open(Of EVRAZO.Frm_PriorYearAnalysis)()
            Dim row As DataRow = Grid(frm, "grid_PYP").Select("JobGroupCode='1A'").Single()
            ' Read back from storage, the goal shows as "50", not the "50.0" shown right after
            ' import.
            Assert.Equal({"50", "5", "3", "2.5", "1"}, {row("FemPlacementGoal"), row("TotalPlacement"), row("FemActualPlacement"), row("FemExpectedPlacement"), row("FemMetGoal")})
        End Using
    End Sub

    <Fact>
    Public Sub Step6_import_lists_last_years_plans_of_the_documents_folder_and_opens_the_one_picked()
        ' The picker lists plans from the EVRAZO folder under My Documents, so the plan must go
        ' there. madeDocs records whether this test created that folder.
        Dim docs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "EVRAZO")
        Dim madeDocs As Boolean = Not Directory.Exists(docs)
        ' A random suffix keeps the file from clashing with a plan the user already has there.
        Dim name As String = "LastYear" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim lastYear As String = Path.Combine(Directory.CreateDirectory(docs).FullName, name & ".aap")
        Try
            ' Make writes the plan file at the path computed above, which ExecOn then fills.
            Make(docs, name, name)
            ExecOn(lastYear, "INSERT INTO tblCompanyInfo (LastAAPYearEnded, PeriodID) VALUES ('12/31/2021', 1)")
            ExecOn(lastYear, "INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, PeriodID) VALUES ('e', '1A', 1)")
            ' The current plan ends a year after the one being imported.
            Exec("INSERT INTO tblCompanyInfo (LastAAPYearEnded, PeriodID) VALUES ('12/31/2022', 1)")
            Using frm As EVRAZO.Frm_ImportPreviousYearGoal = Open(Of EVRAZO.Frm_ImportPreviousYearGoal)()
                ' List items are plan names without the .aap extension.
                frm.Controls.Find("lst_PrevAAP", True).Cast(Of ListBox).Single().SelectedItem = name
                RunHandler(frm, "pictureBoxNext_Click")
            End Using
            Using preview As EVRAZO.Frm_ImportPreviousYearGoalValue = Application.OpenForms.OfType(Of EVRAZO.Frm_ImportPreviousYearGoalValue).Single()
                ' The preview lists 1A, taken from the employee of the picked plan, which has no
                ' job group record.
                Assert.Equal({"1A"}, preview.Controls.Find("lst_jobGroupCode", True).Cast(Of CheckedListBox).Single().Items.Cast(Of Object).Select(Function(i) i.ToString))
            End Using
        Finally
            ' The Finally removes the plan even when an assertion fails. The folder is deleted
            ' only if this test made it.
            File.Delete(lastYear)
            If madeDocs Then Directory.Delete(docs, True)
        End Try
    End Sub
End Class
