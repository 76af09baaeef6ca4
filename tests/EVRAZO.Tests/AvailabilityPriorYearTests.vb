Imports System.IO
Imports System.Reflection

''' <summary>Steps 5 (availability factor weights) and 6 (prior year progress) on plans made by SUBDATABASE.</summary>
Public Class AvailabilityPriorYearTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "evrazo_step56_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly plan As String

    Public Sub New()
        Directory.CreateDirectory(folder)
        plan = NewPlan("Plan.aap")
        Exec(plan, "INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        ' 1A: 4 white men; its feeder 2A: a black woman and a white man. Census of 1A: 50% women.
        For Each emp As String() In {({"M", "W", "1A"}), ({"M", "W", "1A"}), ({"M", "W", "1A"}), ({"M", "W", "1A"}), ({"F", "B", "2A"}), ({"M", "W", "2A"})}
            Exec(plan, "INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('e', ?, ?, ?, 'N', 1)", emp)
        Next
        Exec(plan, "INSERT INTO tblFeederJobs (JobGroupCode, Feedergroup, PeriodID) VALUES ('1A', '2A', 1)")
        Exec(plan, "INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID) VALUES (1, 'North', '1A', 1)")
        Exec(plan, "INSERT INTO tblCensusData (CensusID, Sex, Total, Weight) VALUES (1, 'F', 50, 100)")
    End Sub

    Private Function NewPlan(ByVal name As String) As String
        Dim file As String = Path.Combine(folder, name)
        Call New EVRAZO.SUBDATABASE.SUBDATABASE(Path.Combine(folder, "main.aap")).Create_Sub_AAP_Database(file)
        Return file
    End Function

    Private Shared Sub Exec(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim conn As New DB_CONNECTION(file)
        conn.command_text(sql, True)
        For Each value As Object In values
            conn.add_parameter(value)
        Next
        Assert.True(conn.execute_non_query(), sql)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(folder, True)
        Catch
        End Try
    End Sub

    ''' <summary>Runs a handler of a form (private ones too); the texts of the message boxes it shows are returned.</summary>
    Private Shared Function Run(ByVal target As Object, ByVal name As String) As List(Of String)
        Using boxes As New MsgBoxes()
            target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {target, EventArgs.Empty})
            Return boxes.Texts
        End Using
    End Function

    Private Shared Function Grid(ByVal frm As Form, ByVal name As String) As DataTable
        Return CType(CType(frm.Controls.Find(name, True).Single(), DataGridView).DataSource, DataTable)
    End Function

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
            Assert.Equal({"1A", "2A"}, weights.Rows.Cast(Of DataRow).Select(Function(r) r("JobGroupCode").ToString))
            ' No stored weight: all external.
            Assert.Equal("100", weights.Rows(0)("extFactorWeight"))
            weights.Rows(0)("extFactorWeight") = "60"
            Assert.Equal("40", weights.Rows(0)("intFactorWeight"))
            Assert.Contains("Your work has been saved.", Run(frm, "pictureBoxSave_Click"))

            weights.Rows(1)("extFactorWeight") = ""
            Assert.Equal({"Please enter an external factor weight from 0 to 100 for job group 2A."}, Run(frm, "pictureBoxSave_Click"))
        End Using
        ' 1A: census 50% women weighted 60, feeder 50% women weighted 40: 50% available.
        Dim row As DataRow = New EVRAZO.REPORTS.ReportStep5_1(1, plan).Generate_ReportStep5_1().Tables(0).Rows(0)
        Assert.Equal({"60.0%", "40.0%", "30.0%", "20.0%", "50.0%"}, {row("Weight"), row("Weight1"), row("W_Females"), row("W_Females1"), row("Avl_F")})
    End Sub

    <Fact>
    Public Sub Step6_goals_imported_from_last_years_plan_and_placements_saved_are_what_the_progress_report_reads()
        ' Last year's plan: 1A had 4 men and 50% women available, so a 50% goal for women and none for minorities.
        Dim lastYear As String = NewPlan("LastYear.aap")
        For i As Integer = 1 To 4
            Exec(lastYear, "INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('e', 'M', 'W', '1A', 'N', 1)")
        Next
        Exec(lastYear, "INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        Exec(lastYear, "INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID) VALUES (1, 'North', '1A', 1)")
        Exec(lastYear, "INSERT INTO tblCensusData (CensusID, Sex, Total, Weight) VALUES (1, 'F', 50, 100)")
        EVRAZO.Frm_MDI.DB_LOCATION = plan
        EVRAZO.Frm_MDI.Period_id = 1
        Dim preview As New EVRAZO.Frm_ImportPreviousYearGoalValue(lastYear)
        Using boxes As New MsgBoxes()
            preview.Show()
            Assert.Empty(boxes.Texts)
        End Using
        Dim jobGroups As CheckedListBox = preview.Controls.Find("lst_jobGroupCode", True).Cast(Of CheckedListBox).Single()
        Assert.Equal({"1A"}, jobGroups.Items.Cast(Of Object).Select(Function(i) i.ToString))
        jobGroups.SetItemChecked(0, True)
        Run(preview, "pictureBoxImport_Click")

        Using frm As EVRAZO.Frm_PriorYearAnalysis = Application.OpenForms.OfType(Of EVRAZO.Frm_PriorYearAnalysis).Single()
            Dim progress As DataTable = Grid(frm, "grid_PYP")
            Dim row As DataRow = progress.Select("JobGroupCode='1A'").Single()
            Assert.Equal({"50.0", "None"}, {row("FemPlacementGoal"), row("MinPlacementGoal")})
            row("TotalPlacement") = "5"
            row("FemActualPlacement") = "3"
            ' 50% of 5 placements: 2.5 expected, 3 placed.
            Assert.Equal({"2.5", "1"}, {row("FemExpectedPlacement"), row("FemMetGoal")})
            Assert.Contains("Your work has been saved.", Run(frm, "pictureBoxSave_Click"))

            row("TotalPlacement") = ""
            Assert.Equal({"Please enter a valid 'Total Placements' for job group 1A."}, Run(frm, "pictureBoxSave_Click"))
        End Using
        ' Only 1A has a job group record, so the report holds its row alone.
        Dim report As DataRow = CType(New EVRAZO.REPORTS.ReportStep6(1, plan).Generate_ReportStep6(), DataSet).Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"50.0%", "5", "2.5", "3", "60.0%", "1", "None"},
                     {report("PlacementGoal"), report("TotalPlacement"), report("ExpectedPlacement"), report("ActualPlacement"), report("ActualPlacementPercent"), report("MetGoal"), report("WPlacementGoal")})

        ' Opened again, the step shows what was saved.
        Using frm As EVRAZO.Frm_PriorYearAnalysis = Open(Of EVRAZO.Frm_PriorYearAnalysis)()
            Dim row As DataRow = Grid(frm, "grid_PYP").Select("JobGroupCode='1A'").Single()
            Assert.Equal({"50", "5", "3", "2.5", "1"}, {row("FemPlacementGoal"), row("TotalPlacement"), row("FemActualPlacement"), row("FemExpectedPlacement"), row("FemMetGoal")})
        End Using
    End Sub

    <Fact>
    Public Sub Step6_import_lists_last_years_plans_of_the_documents_folder_and_opens_the_one_picked()
        Dim docs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "EVRAZO")
        Dim madeDocs As Boolean = Not Directory.Exists(docs)
        Dim name As String = "LastYear" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim lastYear As String = Path.Combine(Directory.CreateDirectory(docs).FullName, name & ".aap")
        Try
            Dim subDb As New EVRAZO.SUBDATABASE.SUBDATABASE(Path.Combine(folder, "main.aap"))
            subDb.Create_Sub_AAP_Database(lastYear)
            subDb.Insert_First_AAP(name, lastYear)
            Exec(lastYear, "INSERT INTO tblCompanyInfo (LastAAPYearEnded, PeriodID) VALUES ('12/31/2021', 1)")
            Exec(lastYear, "INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, PeriodID) VALUES ('e', '1A', 1)")
            Exec(plan, "INSERT INTO tblCompanyInfo (LastAAPYearEnded, PeriodID) VALUES ('12/31/2022', 1)")
            Using frm As EVRAZO.Frm_ImportPreviousYearGoal = Open(Of EVRAZO.Frm_ImportPreviousYearGoal)()
                frm.Controls.Find("lst_PrevAAP", True).Cast(Of ListBox).Single().SelectedItem = name
                Run(frm, "pictureBoxNext_Click")
            End Using
            Using preview As EVRAZO.Frm_ImportPreviousYearGoalValue = Application.OpenForms.OfType(Of EVRAZO.Frm_ImportPreviousYearGoalValue).Single()
                Assert.Equal({"1A"}, preview.Controls.Find("lst_jobGroupCode", True).Cast(Of CheckedListBox).Single().Items.Cast(Of Object).Select(Function(i) i.ToString))
            End Using
        Finally
            File.Delete(lastYear)
            If madeDocs Then Directory.Delete(docs, True)
        End Try
    End Sub
End Class
