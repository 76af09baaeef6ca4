Imports System.IO
Imports System.Reflection
Imports EVRAZO.MAINDATABASE

''' <summary>Change password, compensation analysis and the grid's combo column.</summary>
Public Class PasswordReportsGridTests
    Inherits TestPlan

    ''' <summary>Runs a handler of the form; the boxes it shows go to the test's own MsgBoxes.</summary>
    Private Shared Sub Fire(ByVal target As Object, ByVal name As String)
        ' Fire calls a non-public handler with the target as sender and empty event args. An
        ' unknown name leaves GetMethod returning Nothing and the call throwing.
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {target, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub UpdatePassword_changes_the_password_that_Login_checks()
        ' The main database lives beside the user's application data, as Frm_Login reads it; a real one is left alone.
        Dim appPath As String = Application.UserAppDataPath.Replace(Path.DirectorySeparatorChar & Path.GetFileName(Application.UserAppDataPath), "")
        Dim dbFolder As String = Path.Combine(appPath, "Database")
        Dim mainDb As String = Path.Combine(dbFolder, "AAP_Maker_Main.aap")
        ' When a real main database exists, the test returns at once so that file is never
        ' touched.
        If File.Exists(mainDb) Then Return
        ' The flag records whether the test made the folder, so the Finally block deletes only
        ' what the test created.
        Dim madeFolder As Boolean = Not Directory.Exists(dbFolder)
        Try
            Directory.CreateDirectory(dbFolder)
            ' The main database is built with just the tblUserLogin table and a password of old.
            Dim conn As New DB_CONNECTION(mainDb, True)
            conn.command_text("Create table `tblUserLogin` (`UserName` LONGTEXT, `Password` LONGTEXT);", True)
            conn.execute_non_query()
            Call New AAP_FIRST_RUN(appPath).Insert_Tbl_User_Login("EVRAZO EEO", "old")

            Using boxes As New MsgBoxes(), frm As New EVRAZO.Frm_UpdatePassword()
                Fill(frm, "txt_password", "new")
                ' The confirmation differs only by case, yet the save is refused and the stored
                ' password stays old.
                Fill(frm, "txt_confirm_password", "neW")
                Fire(frm, "btn_Save_Click")
                Assert.Equal("old", New AAP_FIRST_RUN(appPath).Get_Password())
                Fill(frm, "txt_confirm_password", "new")
                Fire(frm, "btn_Save_Click")
                Assert.Equal({"Password and password confirmation mismatched.", "Your password has been changed."}, boxes.Texts)
            End Using

            ' Login opens the plan given on the command line only with the right password.
            Using boxes As New MsgBoxes(), login As New EVRAZO.Frm_Login()
                ' DB_LOCATION is cleared so the Null assertion reflects only this login.
                EVRAZO.Frm_MDI.DB_LOCATION = Nothing
                EVRAZO.Frm_MDI.DB_LOCATION_CommandLine = plan
                Fill(login, "txtPassword", "old")
                ' With the wrong password only the mismatch box appears, and no plan is opened.
                login.check_User_Login()
                Assert.Equal({"Password mismatched!"}, boxes.Texts)
                Assert.Null(EVRAZO.Frm_MDI.DB_LOCATION)
                Fill(login, "txtPassword", "new")
                login.check_User_Login()
                ' The right password opens the command-line plan without showing another box.
                Assert.Equal(plan, EVRAZO.Frm_MDI.DB_LOCATION)
                Assert.Single(boxes.Texts)
            End Using
        Finally
            ' The test's main database is always removed, but its folder only when the test made
            ' it.
            File.Delete(mainDb)
            If madeFolder Then Directory.Delete(dbFolder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Compensation_analysis_needs_both_dates_of_every_employee_and_averages_by_group()
        Exec("INSERT INTO tblCompanyInfo (Company_Name, LastAAPYearStarted, LastAAPYearEnded, PeriodID) VALUES ('Acme', '01/01/2020', '12/31/2020', 1)")
        Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_HourlyRate, Emp_DateofHire, Emp_Date_CurJob, PeriodID) VALUES ('1', 'F', 'W', '1A', 20, '2010-12-31', '2015-12-31', 1)")
        ' Employee 2 has no current-job date, so dateAllEmp is False and no box is shown. The
        ' lowercase m is still counted as Male.
        Exec("INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_HourlyRate, Emp_DateofHire, PeriodID) VALUES ('2', 'm', 'B', '1A', 30, '2000-12-31', 1)")
        Using boxes As New MsgBoxes(), frm As New EVRAZO.Frm_Report(1, "3")
            Assert.False(frm.dateAllEmp)
            Assert.Empty(boxes.Texts)
        End Using
        Exec("UPDATE tblEmployee SET Emp_Date_CurJob='2018-12-31' WHERE EmpID='2'")
        Using boxes As New MsgBoxes(), frm As New EVRAZO.Frm_Report(1, "3")
            Assert.True(frm.dateAllEmp)
            Fire(frm, "Frm_Report_Load")
            Dim viewer = CType(frm.Controls.Find("CrystalReportViewer1", True).Single(), CrystalDecisions.Windows.Forms.CrystalReportViewer)
            Dim rows = CType(viewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Tables.Single().Rows
            Dim cells = Function(i As Integer) String.Join(" ", rows(i).ItemArray)
            ' Each row holds the group, its count, the average rate, years since hire and years in
            ' the current job, counted to the plan year's end of 12/31/2020. The female row gives
            ' 10 and 5 years from 2010 and 2015, and the male row gives 20 and 2 from 2000 and
            ' 2018.
            Assert.Equal({"1A Female 1 20 10 5", "1A Male 1 30 20 2", "1A Minority 1 30 20 2", "1A Non-Minority 1 20 10 5"},
                         Enumerable.Range(0, rows.Count).Select(cells).ToArray())
            Assert.Empty(boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Combo_column_lists_its_table_and_writes_the_pick_into_a_read_only_grid()
        ' As the import forms build their match grids: a read-only DataGrid, the choices passed to the constructor.
        Dim choices As New DataTable
        choices.Columns.Add("ComboItems")
        For Each item As String In {"- None -", "Name", "Dept"}
            choices.Rows.Add(item)
        Next
        Dim map As New DataTable
        map.Columns.Add("COLDISPLAY")
        map.Columns.Add("SourceColumns")
        map.Rows.Add("Employee", "Name")
        map.Rows.Add("Department", "- None -")
        Using frm As New Form(), grid As New DataGrid With {.Dock = DockStyle.Fill}
            Dim style As New DataGridTableStyle()
            style.GridColumnStyles.Add(New EVRAZO.DataGridTextBoxColumnWithColors With {.MappingName = "COLDISPLAY"})
            Dim combo As New EVRAZO.DataGridComboBoxColumn(choices, "ComboItems", "ComboItems") With {.MappingName = "SourceColumns"}
            style.GridColumnStyles.Add(combo)
            grid.TableStyles.Add(style)
            grid.DataSource = map
            grid.ReadOnly = True
            frm.Controls.Add(grid)
            ' The form is shown so the grid has its handle before a cell is selected.
            frm.Show()
            ' Selecting the combo cell of the Department row shows the combo box with that row's
            ' value.
            grid.CurrentCell = New DataGridCell(1, 1)
            Dim box As ComboBox = combo.ColumnComboBox
            Assert.True(box.Visible)
            Assert.Equal({"- None -", "Name", "Dept"}, box.Items.Cast(Of DataRowView).Select(Function(r) CStr(r(0))))
            Assert.Equal("- None -", box.Text)
            box.SelectedIndex = 2
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so its
            ' protected raiser is called by reflection.
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {EventArgs.Empty})
            ' Leaving the cell writes the pick into the read-only grid's table and hides the combo
            ' box.
            grid.CurrentCell = New DataGridCell(0, 0)
            Assert.Equal({"Name", "Dept"}, map.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(1))))
            Assert.False(box.Visible)
        End Using
    End Sub
End Class
