Imports System.IO
Imports System.Reflection
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REPORTS

''' <summary>Steps 10 (action-oriented programs) and 12 (narratives): what the forms save is what the report builders read.</summary>
Public Class ActionOrientedProgramsNarrativesTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "evrazo_step1012_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly plan As String
    Private ReadOnly messages As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(folder)
        plan = Path.Combine(folder, "Step1012.aap")
        Call New EVRAZO.SUBDATABASE.SUBDATABASE(Path.Combine(folder, "main.aap")).Create_Sub_AAP_Database(plan)
        EVRAZO.Frm_MDI.DB_LOCATION = plan
        EVRAZO.Frm_MDI.Period_id = 1
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        For Each code As String In {"1A", "2B"}
            Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('e" & code & "', 'F', 'W', '" & code & "', 'N', 1)")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(folder, True)
        Catch
        End Try
    End Sub

    Private Sub Exec(ByVal sql As String)
        Dim conn As New DB_CONNECTION(plan)
        conn.command_text(sql, True)
        Assert.True(conn.execute_non_query(), sql)
    End Sub

    Private Function Scalar(ByVal sql As String) As String
        Dim conn As New DB_CONNECTION(plan)
        conn.command_text(sql, True)
        Return conn.execute_scalar()
    End Function

    ''' <summary>Runs a handler of the form (private ones too); message boxes it shows are answered and their texts kept.</summary>
    Private Sub Run(ByVal target As Form, ByVal name As String)
        Using boxes As New MsgBoxes()
            target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {target, EventArgs.Empty})
            messages.AddRange(boxes.Texts)
        End Using
    End Sub

    Private Shared Sub Fill(ByVal frm As Form, ByVal ParamArray entries() As String)
        For i As Integer = 0 To entries.Length - 1 Step 2
            frm.Controls.Find(entries(i), True).Single().Text = entries(i + 1)
        Next
    End Sub

    <Fact>
    Public Sub Step10_saves_targets_and_plans_per_job_group_that_the_AOP_report_reads_and_refuses_an_empty_target()
        Using frm As New EVRAZO.Frm_ActionOrientedPrograms()
            Run(frm, "Frm_ActionOrientedPrograms_Load")
            Dim list As ListBox = CType(frm.Controls.Find("lst_JobGroups", True).Single(), ListBox)
            Assert.Equal({"1A  Officials", "2B  "}, list.Items.Cast(Of String))
            Assert.Equal("None", frm.Controls.Find("txt_PlacementTrgt_W", True).Single().Text)
            Fill(frm, "txt_PlacementTrgt_W", "12.5%", "txt_PlacementTrgt_M", "None", "txt_Action_Plan_W", "Recruit women", "txt_Action_Plan_M", "Outreach")
            list.SelectedIndex = 1
            Fill(frm, "txt_Action_Plan_M", "Mentoring")
            Run(frm, "pictureBoxSave_Click")
            ' A second save updates the stored rows instead of adding to them.
            list.SelectedIndex = 0
            Fill(frm, "txt_PlacementTrgt_M", "8%")
            Run(frm, "pictureBoxSave_Click")
            Assert.Equal({"Your work has been saved.", "Your work has been saved."}, messages)
            Assert.Equal("2", Scalar("SELECT COUNT(*) FROM tblActionOrientedPrg WHERE PeriodID=1"))

            Dim rows = New ReportStep10(1, plan).Generate_ReportStep10().Tables(0).Rows.Cast(Of DataRow)
            Assert.Equal({"Officials|1A|12.5%|8%|Recruit women|Outreach", "|2B|None|None||Mentoring"},
                         rows.Select(Function(r) String.Join("|", {"JobGroupName", "JobGrpCode", "PlacementTrgt_W", "PlacementTrgt_M", "Action_Plan_W", "Action_Plan_M"}.Select(Function(c) r(c).ToString))))

            list.SelectedIndex = 1
            Fill(frm, "txt_PlacementTrgt_W", " ")
            list.SelectedIndex = 0
            Run(frm, "pictureBoxSave_Click")
            Assert.StartsWith("Please enter the placement targets", messages.Last())
            Assert.Equal(1, list.SelectedIndex)
            Assert.Equal("None", Scalar("SELECT PlacementTrgt_W FROM tblActionOrientedPrg WHERE JobGroupCode='2B' AND PeriodID=1"))
        End Using
    End Sub

    <Fact>
    Public Sub Step12_makes_the_narrative_record_the_step13_report_joins_and_refuses_an_empty_year()
        Exec("INSERT INTO tblCompanyInfo (Company_Name, LastAAPYearStarted, LastAAPYearEnded, PeriodID) VALUES ('Acme', '01/01/2020', '12/31/2020', 1)")
        Using frm As New EVRAZO.Frm_AAPNarratives()
            Run(frm, "Frm_AAPNarratives_Load")
            Run(frm, "pictureBoxSave_Click")
            Assert.Equal({"Please enter the current AAP year."}, messages)
            Assert.Equal("0", Scalar("SELECT COUNT(*) FROM tblNarativies"))

            Fill(frm, "txt_CurrentYear", "2020")
            Run(frm, "pictureBoxSave_Click")
            Fill(frm, "txt_CurrentYear", "2021")
            Run(frm, "pictureBoxSave_Click")
            Assert.Equal("Your work has been saved.", messages.Last())
        End Using

        Dim dtr As OleDbDataReader = New AAP_Functions(1, plan).Get_TBlCompanyInfo_TblNarativies_Record()
        Assert.True(dtr.Read())
        Assert.Equal("2021", dtr("CurrentYear"))
        Assert.False(dtr.Read())
        dtr.Close()
        ' The new record carries the step 13 counts, so the benchmark report reads it without error.
        Dim hasdata As Boolean = True
        Dim row As DataRow = New ReportStep13(1, plan).Generate_ReportStep13(hasdata).Tables(1).Rows(0)
        Assert.False(hasdata)
        Assert.Equal("0", row("totalapplicants").ToString)
        Assert.Equal("January 1, 2020, Through December 31, 2020", row("date"))
    End Sub
End Class
