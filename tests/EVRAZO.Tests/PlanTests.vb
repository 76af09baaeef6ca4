Imports EVRAZO.FUNCTIONS

''' <summary>Plan, table of contents, write-ups, header and menu state on a plan made by SUBDATABASE.</summary>
Public Class PlanTests
    Inherits TestPlan

    ''' <summary>
    ''' In VB, field initialisers run after the MyBase.New call. By then, plan already names the
    ''' file that the base class made for "Plan A", and every call here uses period 1.
    ''' </summary>
    Private ReadOnly aap As New AAP_Functions(1, plan)

    Public Sub New()
        MyBase.New("Plan A")
    End Sub

    Private Sub Add_Employee(ByVal id As String, ByVal gender As String, ByVal race As String, ByVal code As String, ByVal dept As String, Optional ByVal corporate As String = "")
        ' The "?" markers are bound by position, so the arguments must follow the order of the
        ' column list. PeriodID is fixed at 1 to match aap.
        Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_Department, Emp_CorporateInit, PeriodID) VALUES (?,?,?,?,?,?,1)", id, gender, race, code, dept, corporate)
    End Sub

    ''' <summary>The values of one column the reader holds, read to the end; the reader is closed.</summary>
    Private Shared Function Column(ByVal dtr As Jet.OleDb.OleDbDataReader, ByVal name As String) As List(Of String)
        ' Reads every row, then closes the reader so the next query on the plan starts fresh. Each
        ' value is converted to String as it is added.
        Dim values As New List(Of String)
        While dtr.Read()
            values.Add(dtr(name))
        End While
        dtr.Close()
        Return values
    End Function

    <Fact>
    Public Sub Table_of_contents_add_update_delete_and_duplicate_check()
        ' The second call checks a period that is already inserted. The table of contents must
        ' still hold exactly 20 rows.
        aap._Check_Insert_Period_ID()
        aap._Check_Insert_Period_ID()
        Dim toc As DataTable = aap.Bind_TOC_Data().Tables(0)
        Assert.Equal(20, toc.Rows.Count)
        ' Sub-entries carry a ContentID padded with three spaces; row 1 is "   a".
        Assert.Equal("   a", toc.Rows(1)("ContentID"))

        ' _Check_Description returns True when a description is absent and free to add. "Exhibits"
        ' is already listed, while "Appendix" is not until it is added.
        Assert.False(aap._Check_Description("Exhibits"))
        Assert.True(aap._Check_Description("Appendix"))
        aap.Add_Toc_Description("Appendix")
        Assert.False(aap._Check_Description("Appendix"))
        ' The added entry gets the next top-level ContentID, "14".
        Assert.Equal("14", aap.Bind_TOC_Data().Tables(0).Select("Description='Appendix'")(0)("ContentID"))

        ' Update finds its row by ContentID. Delete needs the padded id exactly as it is stored.
        aap.Update_Toc_Description("Appendix B", "14")
        aap.Delete_TOC_Description("   a")
        toc = aap.Report_TOC().Tables(0)
        ' One row added and one removed leaves 20. The renamed entry comes last in report order,
        ' at row 19, and row 1 now holds the entry that followed the deleted one.
        Assert.Equal(20, toc.Rows.Count)
        Assert.Empty(toc.Select("Description='Confidentiality and Preliminary Statement'"))
        Assert.Equal("Appendix B", toc.Rows(19)("Description"))
        Assert.Equal("Executive Summary 11246 Narrative", toc.Rows(1)(2))
    End Sub

    <Fact>
    Public Sub Table_of_contents_row_clicked_in_the_sorted_grid_shows_its_own_text()
        Using frm As New EVRAZO.Frm_Table_Contents()
            frm.Show()
            Dim grid As DataGridView = CType(frm.Controls.Find("grid_TOC", True).Single(), DataGridView)
            ' Sorting in descending order makes displayed row 0 differ from data row 0. The
            ' handler passes only if it reads the clicked row's own cell.
            grid.Sort(grid.Columns("Description"), System.ComponentModel.ListSortDirection.Descending)
            grid.CurrentCell = grid.Rows(0).Cells("Description")
            Run(frm, "grid_TOC_MouseUp", grid, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Assert.Equal(grid.Rows(0).Cells("Description").Value, frm.Controls.Find("txt_toc", True).Single().Text)
        End Using
    End Sub

    <Fact>
    Public Sub Table_of_contents_deletes_only_a_clicked_row_and_shows_a_failed_toolbar_save()
        Using frm As New EVRAZO.Frm_Table_Contents()
            frm.Show()
            Dim grid As DataGridView = CType(frm.Controls.Find("grid_TOC", True).Single(), DataGridView)
            Dim text As Control = frm.Controls.Find("txt_toc", True).Single()
            text.Text = "Appendix"
            ' Without a clicked row, delete is refused with one message, and the table still has
            ' 20 rows.
            Assert.Equal({"Select content which you want to delete!"}, RunHandler(frm, "pictureBoxDelete_Click"))
            Assert.Equal(20, aap.Bind_TOC_Data().Tables(0).Rows.Count)

            Run(frm, "grid_TOC_MouseUp", grid, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            text.Text = "Appendix"
            ' Overwriting the plan with text makes the toolbar save fail. The test requires that
            ' this failure produces at least one message.
            System.IO.File.WriteAllText(plan, "damaged plan file")
            ' DotNetBarManager1 is a non-public property, so it is read through reflection to
            ' reach the toolbar's btn_Save item.
            Dim bar = CType(frm.GetType().GetProperty("DotNetBarManager1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm), DevComponents.DotNetBar.DotNetBarManager)
            Assert.NotEmpty(Run(frm, "DotNetBarManager1_ItemClick", bar.GetItem("btn_Save"), EventArgs.Empty))
        End Using
    End Sub

    <Fact>
    Public Sub Plan_name_is_read_and_renamed()
        Assert.Equal("Plan A", aap.Get_AAPName())
        aap.UpdateAAPNAME("Plan B")
        Assert.Equal("Plan B", aap.Get_AAPName())
        ' Check_Db_File reads the stored name straight from the file, so it sees the rename too.
        Assert.Equal("Plan B", New EVRAZO.SUBDATABASE.SUBDATABASE("").Check_Db_File(plan))
    End Sub

    <Fact>
    Public Sub Action_plan_write_up_per_department()
        Add_Employee("1", "M", "W", "1A", "Sales")
        Add_Employee("2", "F", "B", "1A", "Sales")
        Add_Employee("3", "F", "W", "2A", "Plant")
        ' An employee with no department is left out. The distinct departments come back sorted:
        ' Plant before Sales.
        Add_Employee("4", "F", "W", "2A", Nothing)
        Assert.Equal({"Plant", "Sales"}, Column(aap.Get_EmployeeDepartment(), "Emp_Dept"))

        ' The count is 0 before any insert. Update replaces the text instead of adding a row, so
        ' the count stays 1, and an empty write-up reads back as "".
        Assert.Equal(0, aap.Get_Count_AOP_WriteUP("Sales"))
        aap.Insert_AOP_WriteUp("Sales", "Recruit at job fairs")
        aap.Insert_AOP_WriteUp("Plant", "")
        aap.Update_AOP_WriteUp("Sales", "Mentoring")
        Assert.Equal(1, aap.Get_Count_AOP_WriteUP("Sales"))
        Assert.Equal("Mentoring", aap.Get_AOP_ActionPlan("Sales"))
        Assert.Equal("", aap.Get_AOP_ActionPlan("Plant"))
    End Sub

    <Fact>
    Public Sub Job_group_look_ups_of_the_feeder_screen()
        Add_Employee("1", "M", "W", "2A", "")
        Add_Employee("2", "F", "B", "1A", "")
        Add_Employee("3", "F", "B", "1A", "")
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A','Officials',1)")
        Exec("INSERT INTO HistoryJobGroup (JobGroupCode, JobGroupName) VALUES ('2A','Technicians')")
        Exec("INSERT INTO tblFeederJobs (JobGroupCode, Feedergroup, PeriodID) VALUES ('1A','3C',1)")
        Exec("INSERT INTO tblFeederJobs (JobGroupCode, Feedergroup, PeriodID) VALUES ('1A','2A',1)")

        ' Distinct codes come only from employees and are sorted: 1A, 2A.
        Assert.Equal({"1A", "2A"}, Column(aap.distinct_empjobgroupcode(), "JCode"))
        Assert.Equal(2, aap.distinct_empjobgroupcodeData().Tables(0).Select("Emp_JobGroupCode IN ('1A','2A')").Length)
        ' Feeders are joined with ", " in sorted order, although 3C was stored first. A code with
        ' no feeders gives "".
        Assert.Equal("2A, 3C", aap.get_TblFeederJobs_Record("1A"))
        Assert.Equal("", aap.get_TblFeederJobs_Record("2A"))
        Assert.Equal("Officials", aap.get_TblJobGroups_Record("1A"))
        ' 2A is missing from tblJobGroups, and its name is still found, from HistoryJobGroup.
        Assert.Equal("Technicians", aap.FormattedjobGroupName("2A", 0))
    End Sub

    <Fact>
    Public Sub Employee_import_refreshes_the_step_8_and_9_pools()
        Add_Employee("1", "M", "W", "1A", "")
        Add_Employee("2", "F", "B", "1A", "")
        ' Employee 3's lower-case gender and race must still be counted. Employee 4 has a
        ' corporate initiative, "x", which keeps it out of the pools.
        Add_Employee("3", "f", "p", "1A", "")
        Add_Employee("4", "M", "H", "1A", "", "x")
        Exec("INSERT INTO tblImpactAnalysisPromotion (JobGroupCode, PeriodID, totalemployee, malepromotion) VALUES ('1A',1,99,5)")
        Exec("INSERT INTO tblImpactAnalysisPromotion (JobGroupCode, PeriodID, totalemployee) VALUES ('9Z',1,99)")
        Exec("INSERT INTO tblImpactAnalysisTermination (JobGroupCode, PeriodID) VALUES ('1A',1)")
        aap.UpdateDataStep89()

        Dim conn As New DB_CONNECTION(plan)
        conn.command_text("SELECT * FROM tblImpactAnalysisPromotion ORDER BY JobGroupCode", True)
        Dim promotion As DataTable = conn.execute_dataset("p").Tables(0)
        ' The expected values trace the employees: 3 counted, since employee 4 is left out. There
        ' is 1 male, and 2 females because "f" counts. There is 1 non-minority (W) and 2
        ' minorities (B and p). White, Black and Native Hawaiian each get 1, with "p" counted as
        ' Native Hawaiian. Hispanic is 0 because employee 4 is out. The stored malepromotion of 5
        ' is kept.
        Assert.Equal({3, 1, 2, 1, 2, 1, 1, 0, 0, 1, 0, 0, 5}, {"totalemployee", "maleemployee", "femaleemployee", "nonminorityemployee", "minorityemployee",
            "Promotion_White_W_2", "Promotion_BlackorAfricanAmerican_B_2", "Promotion_HispanicorLatino_H_2", "Promotion_AsianPacificIslander_A_2",
            "Promotion_NativeHawaiian_I_2", "Promotion_AmericanIndian_AlaskanNative_N_2", "Promotion_TwoorMoreRaces_T_2", "malepromotion"}.Select(Function(c) CInt(promotion.Rows(0)(c))))
        ' The 9Z row has no employees, so its stored total of 99 is reset to 0.
        Assert.Equal(0, CInt(promotion.Rows(1)("totalemployee")))
        conn.command_text("SELECT Termination_Job_Minorities_Employee, Termination_NativeHawaiian_I_3 FROM tblImpactAnalysisTermination", True)
        Dim termination As DataRow = conn.execute_dataset("t").Tables(0).Rows(0)
        ' The termination row gets the same two minorities, with the same "p" employee in the
        ' Native Hawaiian column.
        Assert.Equal(2, CInt(termination(0)))
        Assert.Equal(1, CInt(termination(1)))
    End Sub

    <Fact>
    Public Sub Header_comes_from_the_company_row_of_the_period()
        Exec("INSERT INTO tblCompanyInfo (Company_Name, Company_Address, Company_City, Company_State, Company_ZipCode, LastAAPYearStarted, LastAAPYearEnded, PeriodID) VALUES ('Acme','1 Main St','Austin','TX','78701','01/01/2023','12/31/2023',1)")
        Exec("INSERT INTO tblCensusSource (PeriodId, CensusSource) VALUES (1,'2010 EEO Tabulation')")
        Dim header As New AAPCOMPONENTS(1, plan)
        Assert.Equal("Acme|1 Main St|Austin|TX|78701|01/01/2023|12/31/2023|2010 EEO Tabulation",
                     String.Join("|", header.CompanyName, header.CompanyAddress, header.CompanyCity, header.CompanyState, header.Companyzip,
                                 header.CompanyLastAAPYearstart, header.CompanyLastAAPYearEnded, header.Census_Source_Data))
        ' Period 2 has no company row, so the header fields read as empty.
        Assert.Equal("", New AAPCOMPONENTS(2, plan).CompanyName)
    End Sub

    <Fact>
    Public Sub Menu_steps_open_as_the_plan_fills()
        AAP_MENU_ARRAY.DB_LOCATION = plan
        Dim menu As New AAP_MENU_ARRAY
        menu.Init_array()
        ' On an empty plan, steps 1 and 2 are closed.
        Assert.False(AAP_MENU_ARRAY.Menu_Array(1))
        Assert.False(AAP_MENU_ARRAY.Menu_Array(2))

        Exec("INSERT INTO tblCompanyInfo (Company_Name, PeriodID) VALUES ('Acme',1)")
        Add_Employee("1", "M", "W", "1A", "")
        Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A','Officials',1)")
        ' Company, employee and job group rows open steps 1 and 2, while step 4 stays closed until
        ' census rows exist.
        menu.Init_array()
        Assert.True(AAP_MENU_ARRAY.Menu_Array(1))
        Assert.True(AAP_MENU_ARRAY.Menu_Array(2))
        Assert.False(AAP_MENU_ARRAY.Menu_Array.Item(4))

        Exec("INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID) VALUES (1,'North','1A',1)")
        menu.Init_array()
        Assert.True(AAP_MENU_ARRAY.Menu_Array.Item(4))
    End Sub

    <Fact>
    Public Sub Feeder_picker_checks_every_stored_feeder_still_listed()
        Add_Employee("1", "M", "W", "1A", "")
        Add_Employee("2", "F", "B", "2A", "")
        Add_Employee("3", "F", "B", "3C", "")
        ' 2B has no employee left, so the picker does not list it.
        For Each feeder As String In {"2A", "2B", "3C"}
            Exec("INSERT INTO tblFeederJobs (JobGroupCode, Feedergroup, PeriodID) VALUES ('1A',?,1)", feeder)
        Next
        Using frm As New EVRAZO.Frm_FeederDatabase()
            RunHandler(frm, "Frm_FeederDatabase_Load")
            Run(frm, "Rad_Select_Check_Changed", frm.Controls.Find("Rad0", True).Single(), EventArgs.Empty)
            Assert.Equal({"2A", "3C"}, CType(frm.Controls.Find("chk_jobcode", True).Single(), CheckedListBox).CheckedItems.Cast(Of Object).Select(Function(i) i.ToString()))
        End Using
    End Sub
End Class
