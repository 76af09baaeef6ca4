Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REPORTS

''' <summary>Steps 10 (action-oriented programs) and 12 (narratives): what the forms save is what the report builders read.</summary>
Public Class ActionOrientedProgramsNarrativesTests
    Inherits TestPlan

    ''' <summary>
    ''' Only 1A gets a job group record, while employees sit in both 1A and 2B. 2B therefore reaches
    ''' the form with an empty name: the list shows "2B  " and the report row for 2B has an empty
    ''' JobGroupName.
    ''' </summary>
    Public Sub New()
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
        For Each code As String In {"1A", "2B"}
            Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('e" & code & "', 'F', 'W', '" & code & "', 'N', 1)")
        Next
    End Sub

    <Fact>
    Public Sub Step10_saves_targets_and_plans_per_job_group_that_the_AOP_report_reads_and_refuses_an_empty_target()
        Using frm As New EVRAZO.Frm_ActionOrientedPrograms()
            RunHandler(frm, "Frm_ActionOrientedPrograms_Load")
            Dim list As ListBox = CType(frm.Controls.Find("lst_JobGroups", True).Single(), ListBox)
            ' List items are the code, two spaces, then the name.
            Assert.Equal({"1A  Officials", "2B  "}, list.Items.Cast(Of String))
            ' With nothing stored yet, a placement target box shows "None".
            Assert.Equal("None", frm.Controls.Find("txt_PlacementTrgt_W", True).Single().Text)
            ' Fill takes pairs of control name and text. These edits belong to 1A, the job group
            ' selected after Load.
            Fill(frm, "txt_PlacementTrgt_W", "12.5%", "txt_PlacementTrgt_M", "None", "txt_Action_Plan_W", "Recruit women", "txt_Action_Plan_M", "Outreach")
            ' Moving the selection to 2B keeps 1A's edits, since the report later shows them. 2B
            ' only gets "Mentoring", so its targets stay at "None".
            list.SelectedIndex = 1
            Fill(frm, "txt_Action_Plan_M", "Mentoring")
            RunHandler(frm, "pictureBoxSave_Click")
            ' A second save updates the stored rows instead of adding to them.
            list.SelectedIndex = 0
            Fill(frm, "txt_PlacementTrgt_M", "8%")
            ' A second save after changing 1A's M target to 8%. The row count staying at 2 shows
            ' that the save updated the stored rows.
            RunHandler(frm, "pictureBoxSave_Click")
            Assert.Equal({"Your work has been saved.", "Your work has been saved."}, messages)
            Assert.Equal("2", Scalar("SELECT COUNT(*) FROM tblActionOrientedPrg WHERE PeriodID=1"))

            Dim rows = New ReportStep10(1, plan).Generate_ReportStep10().Tables(0).Rows.Cast(Of DataRow)
            ' Each report row is joined with "|". 1A combines its first fill (12.5%, both plans)
            ' with the later 8%.
            Assert.Equal({"Officials|1A|12.5%|8%|Recruit women|Outreach", "|2B|None|None||Mentoring"},
                         rows.Select(Function(r) String.Join("|", {"JobGroupName", "JobGrpCode", "PlacementTrgt_W", "PlacementTrgt_M", "Action_Plan_W", "Action_Plan_M"}.Select(Function(c) r(c).ToString))))

            list.SelectedIndex = 1
            ' A lone space counts as empty. Then 1A is selected and saved, so the check covers
            ' every job group, not just the one on screen.
            Fill(frm, "txt_PlacementTrgt_W", " ")
            list.SelectedIndex = 0
            RunHandler(frm, "pictureBoxSave_Click")
            Assert.StartsWith("Please enter the placement targets", messages.Last())
            ' After the refusal, the selection returns to 2B, the group with the empty target, and
            ' its stored value stays at "None".
            Assert.Equal(1, list.SelectedIndex)
            Assert.Equal("None", Scalar("SELECT PlacementTrgt_W FROM tblActionOrientedPrg WHERE JobGroupCode='2B' AND PeriodID=1"))
        End Using
    End Sub

    <Fact>
    Public Sub Step12_makes_the_narrative_record_the_step13_report_joins_and_refuses_an_empty_year()
        ' The company dates feed the report's "date" field, checked at the end.
        Exec("INSERT INTO tblCompanyInfo (Company_Name, LastAAPYearStarted, LastAAPYearEnded, PeriodID) VALUES ('Acme', '01/01/2020', '12/31/2020', 1)")
        Using frm As New EVRAZO.Frm_AAPNarratives()
            RunHandler(frm, "Frm_AAPNarratives_Load")
            ' A save with no current year is refused before any narrative row exists.
            RunHandler(frm, "pictureBoxSave_Click")
            Assert.Equal({"Please enter the current AAP year."}, messages)
            Assert.Equal("0", Scalar("SELECT COUNT(*) FROM tblNarativies"))

            Fill(frm, "txt_CurrentYear", "2020")
            RunHandler(frm, "pictureBoxSave_Click")
            ' A second save with another year. The reader below yields one row holding "2021", so
            ' this save replaced the first rather than adding to it.
            Fill(frm, "txt_CurrentYear", "2021")
            RunHandler(frm, "pictureBoxSave_Click")
            Assert.Equal("Your work has been saved.", messages.Last())
        End Using

        Dim dtr As OleDbDataReader = New AAP_Functions(1, plan).Get_TBlCompanyInfo_TblNarativies_Record()
        Assert.True(dtr.Read())
        Assert.Equal("2021", dtr("CurrentYear"))
        Assert.False(dtr.Read())
        dtr.Close()
        ' The new record carries the step 13 counts, so the benchmark report reads it without error.
        Dim hasdata As Boolean = True
        ' hasdata goes in as True and comes back False because the plan has no applicants, and
        ' totalapplicants reads 0.
        Dim row As DataRow = New ReportStep13(1, plan).Generate_ReportStep13(hasdata).Tables(1).Rows(0)
        Assert.False(hasdata)
        Assert.Equal("0", row("totalapplicants").ToString)
        Assert.Equal("January 1, 2020, Through December 31, 2020", row("date"))
    End Sub
End Class
