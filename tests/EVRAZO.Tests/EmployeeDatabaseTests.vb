Imports System.Reflection
Imports EVRAZO.FUNCTIONS

''' <summary>Step 2 (the employee database) on a plan made by SUBDATABASE.</summary>
Public Class EmployeeDatabaseTests
    Inherits TestPlan

    Public Sub New()
        ' Uses the TestPlan constructor that takes a plan name, here one containing a space.
        MyBase.New("Plan A")
    End Sub

    Private Shared Function Find(ByVal frm As Form, ByVal name As String) As Control
        Return frm.Controls.Find(name, True).Single()
    End Function

    Private Shared Sub Click(ByVal frm As Form, ByVal name As String)
        ' OnClick is protected, so reflection calls it to run the control's Click handlers.
        ' Picture boxes have no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(frm, name), {EventArgs.Empty})
    End Sub

    ''' <summary>Fills the entry panel: gender and ethnicity are combo indexes (1 Male, 2 Female; 4 Hispanic, 6 White).</summary>
    Private Shared Sub Enter(ByVal frm As Form, ByVal id As String, ByVal gender As Integer, ByVal race As Integer, ByVal title As String, ByVal jobGroup As String,
                             ByVal dept As String, ByVal grade As String, ByVal corporate As Boolean, ByVal hire As String)
        Find(frm, "txtEmpID").Text = id
        CType(Find(frm, "cmbGender"), ComboBox).SelectedIndex = gender
        CType(Find(frm, "CmbEthnicCode"), ComboBox).SelectedIndex = race
        Find(frm, "txtJobTitle").Text = title
        Find(frm, "TxtJobGroupCode").Text = jobGroup
        Find(frm, "TxtDept").Text = dept
        ' Every entry gets the same salary.
        Find(frm, "txtSal").Text = "25.50"
        Find(frm, "txtsalGrade").Text = grade
        CType(Find(frm, "chkCarporate"), CheckBox).Checked = corporate
        Find(frm, "TxtDateofHire").Text = hire
    End Sub

    ''' <summary>
    ''' Ordering by EmpID puts E100 in row 0 and E200 in row 1.
    ''' </summary>
    Private Function Employees() As DataTable
        Dim conn As New DB_CONNECTION(plan)
        conn.command_text("SELECT EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode, Emp_Department, Emp_CorporateInit, Emp_DateofHire FROM tblEmployee ORDER BY EmpID", True)
        Return conn.execute_dataset("tblEmployee").Tables(0)
    End Function

    <Fact>
    Public Sub Step2_employees_saved_edited_found_and_deleted_through_the_form()
        ' MsgBoxes answers with OK, which is how the delete confirmation below goes ahead.
        Using boxes As New MsgBoxes(DialogResult.OK), frm As New EVRAZO.Frm_EmployeeDatabase()
            frm.Show()
            ' Female, Hispanic, corporate, and a hire date in the current culture's short format,
            ' so the date round-trips through the text box.
            Enter(frm, "E100", 2, 4, "Clerk", "jg1", "Office", "A", True, #3/15/2020#.ToShortDateString())
            Click(frm, "pictureBoxSave")
            Enter(frm, "E200", 1, 6, "Manager", "JG2", "Office", "None", False, "")
            Click(frm, "pictureBoxSave")
            Assert.Equal("Employees : 2", Find(frm, "Lbl_Total_Count").Text)
            ' jg1 and JG2 count as two job groups.
            Assert.Equal("Job Groups : 2", Find(frm, "lbl_JobGroups").Text)
            ' The search matches the job title and loads that employee; the save then updates it.
            Find(frm, "txtSearch").Text = "manag"
            Click(frm, "pictureBoxSearch")
            Assert.Equal("E200", Find(frm, "txtEmpID").Text)
            Find(frm, "TxtDept").Text = "Sales"
            Click(frm, "pictureBoxSave")
            Dim rows As DataTable = Employees()
            ' "jg1" is stored upper-cased, gender and race as letters, and a checked corporate box
            ' as "X".
            Assert.Equal({"E100", "F", "H", "JG1", "Office", "X"}, Enumerable.Range(0, 6).Select(Function(i) rows.Rows(0)(i).ToString()))
            Assert.Equal(#3/15/2020#, CDate(rows.Rows(0)("Emp_DateofHire")))
            ' An unchecked corporate box stores an empty mark, and the department carries the
            ' "Sales" edit made after the search.
            Assert.Equal({"E200", "M", "W", "JG2", "Sales", ""}, Enumerable.Range(0, 6).Select(Function(i) rows.Rows(1)(i).ToString()))
            ' The reports count E200 only: E100 is a corporate initiative.
            Assert.Equal(1, New AAP_Functions(1, plan).Total_Employee())
            Find(frm, "txtSearch").Text = "E1"
            ' "E1" finds E100 by its ID, loading it so that the delete acts on it.
            Click(frm, "pictureBoxSearch")
            Click(frm, "pictureBoxDelete")
            Assert.Equal("Employees : 1", Find(frm, "Lbl_Total_Count").Text)
            ' Two inserts and one update each report a save, followed by the one confirmation.
            Assert.Equal({"Your data has been successfully saved.", "Your data has been successfully saved.", "Your data has been successfully saved.",
                          "Are you sure you want to delete this record?"}, boxes.Texts)
        End Using
        Assert.Equal({"E200"}, Employees().Rows.Cast(Of DataRow).Select(Function(r) r("EmpID").ToString()))
    End Sub

    <Fact>
    Public Sub Step2_save_with_an_empty_required_field_is_refused()
        Using boxes As New MsgBoxes(), frm As New EVRAZO.Frm_EmployeeDatabase()
            frm.Show()
            ' A department of a single space counts as empty.
            Enter(frm, "E100", 2, 4, "Clerk", "JG1", " ", "A", False, "")
            Click(frm, "pictureBoxSave")
            Assert.Equal({"Please enter the organizational unit or department."}, boxes.Texts)
        End Using
        ' The refused save stores no employee.
        Assert.Equal(0, Employees().Rows.Count)
    End Sub

    <Fact>
    Public Sub Step2_import_adds_a_new_job_group_under_the_code_its_employees_carry()
        Exec("INSERT INTO tblCompanyInfo (Company_Name, LastAAPYearStarted, LastAAPYearEnded, PeriodID) VALUES ('Acme', '01/01/2020', '12/31/2020', 1)")
        Dim source As New DataTable()
        For Each column As String In {"Name", "Gender", "Race", "Title", "JobGroup"}
            source.Columns.Add(column)
        Next
        ' An apostrophe in the job group code checks that the value reaches both tables intact.
        source.Rows.Add("E300", "F", "W", "Clerk", "O'B")
        Using boxes As New MsgBoxes(), frm As New EVRAZO.frmImportProgress()
            frm.tblSource = source
            ' The first five slots point at the five source columns in order, and the remaining
            ' slots hold -1.
            frm.intMatches = {0, 1, 2, 3, 4, -1, -1, -1, -1, -1, -1}
            frm.strSourceEmpName = "Name" : frm.strSourceJobColName = "Title" : frm.strSourceJGColName = "JobGroup"
            frm.Show()
            Dim deadline As Date = Date.Now.AddSeconds(60)
            ' The form runs on its own after Show. Messages are pumped until it disposes itself or
            ' 60 seconds pass.
            While Not frm.IsDisposed AndAlso Date.Now < deadline
                Application.DoEvents()
            End While
            Assert.Empty(boxes.Texts)
        End Using
        Assert.Equal("O'B", Scalar("SELECT Emp_JobGroupCode FROM tblEmployee"))
        ' The new job group record carries the same code as its employee.
        Assert.Equal("O'B", Scalar("SELECT JobGroupCode FROM tblJobGroups"))
    End Sub

    <Fact>
    Public Sub Step2_replace_import_cancelled_in_its_second_pass_keeps_the_employees_and_a_full_one_replaces_them()
        Exec("INSERT INTO tblCompanyInfo (Company_Name, LastAAPYearStarted, LastAAPYearEnded, PeriodID) VALUES ('Acme', '01/01/2020', '12/31/2020', 1)")
        Exec("INSERT INTO tblEmployee (EmpID, Emp_JobTitle, Emp_JobGroupCode, PeriodID) VALUES ('E100', 'Clerk', 'JG1', 1)")
        Dim source As New DataTable()
        For Each column As String In {"Name", "Gender", "Race", "Title", "JobGroup"}
            source.Columns.Add(column)
        Next
        source.Rows.Add("E300", "F", "W", "Clerk", "JG1")
        ' The first round cancels mid-import and the second runs to the end, on the same starting
        ' employee E100.
        For Each cancel As Boolean In {True, False}
            Using boxes As New MsgBoxes(), frm As New EVRAZO.frmImportProgress()
                frm.tblSource = source
                frm.intMatches = {0, 1, 2, 3, 4, -1, -1, -1, -1, -1, -1}
                frm.strSourceEmpName = "Name" : frm.strSourceJobColName = "Title" : frm.strSourceJGColName = "JobGroup"
                ' Replace mode rather than insert-or-update.
                frm.bInsertUpdate = False : frm.bReplaceInsert = True
                ' The user presses Close as the second pass starts.
                If cancel Then AddHandler frm.TextChanged, Sub() If frm.Text = "Import progress - Import data" Then Click(frm, "btnClose")
                ' The handler fires when the title switches to the second pass and presses Close
                ' then.
                frm.Show()
                Dim deadline As Date = Date.Now.AddSeconds(60)
                While Not frm.IsDisposed AndAlso Date.Now < deadline
                    Application.DoEvents()
                End While
                ' Only the cancelled round shows the abort message. The full round raises no box.
                Assert.Equal(If(cancel, {"The import operation has been aborted"}, New String() {}), boxes.Texts)
            End Using
            ' A cancelled replace keeps E100, and a completed one leaves only E300.
            Assert.Equal({If(cancel, "E100", "E300")}, Employees().Rows.Cast(Of DataRow).Select(Function(r) r("EmpID").ToString()))
        Next
    End Sub
End Class
