Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports EVRAZO.REPORTS

''' <summary>Reports of AAP_REPORT built over plan files made by SUBDATABASE.</summary>
Public Class ReportTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "evrazo_rpt_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(folder, True)
        Catch
        End Try
    End Sub

    ' A plan with the company header and, when asked, three job groups, four employees (one a corporate
    ' initiative) and the hiring counts of two groups, stored the way the program's screens store them.
    Private Function NewPlan(withRows As Boolean) As String
        Dim plan As String = Path.Combine(folder, withRows & ".aap")
        Dim subDb As New EVRAZO.SUBDATABASE.SUBDATABASE(Path.Combine(folder, "main.aap"))
        subDb.Create_Sub_AAP_Database(plan)
        Dim db As New DB_CONNECTION(plan)
        db.command_text("Insert Into tblCompanyInfo (Company_Name, Company_Address, Company_City, Company_State, Company_ZipCode, LastAAPYearStarted, LastAAPYearEnded, PeriodID) Values (?,?,?,?,?,?,?,1)", True)
        For Each v In {"Acme Steel", "1 Mill Road", "Pueblo", "CO", "81001", "01/01/2020", "12/31/2020"}
            db.add_parameter(v)
        Next
        db.execute_non_query()
        If Not withRows Then Return plan
        For Each jg In {"1A|Officials", "2B|Professionals", "3C|Technicians"}
            Dim p = jg.Split("|"c)
            db.command_text("Insert Into tblJobGroups (JobGroupCode,JobGroupName,PeriodID) Values ('" & p(0) & "','" & p(1) & "'," & 1 & ");", True)
            db.execute_non_query()
        Next
        Dim empCon As New ADAPTER("Select * From tblEmployee order by EmpID asc", plan)
        Dim emps As DataSet = empCon.RETURN_FILLED_DATASET
        For Each e In {"E1|F|W|1A|", "E2|M|B|1A|", "E3|F|H|2B|", "E4|M|W|3C|X"}
            Dim p = e.Split("|"c)
            Dim dr As DataRow = emps.Tables(0).NewRow
            dr("EmpID") = p(0) : dr("Emp_Gender") = p(1) : dr("Emp_Race") = p(2) : dr("Emp_JobTitle") = "Staff"
            dr("Emp_JobGroupCode") = p(3) : dr("Emp_Department") = "Mill" : dr("Emp_HourlyRate") = 20D : dr("Emp_PayGrade") = "G1"
            dr("Emp_CorporateInit") = p(4) : dr("Emp_DateofHire") = New Date(2015, 3, 2) : dr("Emp_Date_CurJob") = New Date(2019, 7, 1)
            dr("PeriodID") = 1
            emps.Tables(0).Rows.Add(dr)
        Next
        empCon.UPDATE_DATASET(emps.Tables(0))
        Dim hireCon As New ADAPTER("Select * From tblImpactAnalysisHiring where PeriodID=1 ORDER BY JobGroupCode ", plan)
        Dim hires As DataSet = hireCon.RETURN_FILLED_DATASET
        For Each h In {"1A|100|60|40|70|30|10|6|4|7|3", "2B|50|25|25|40|10|0|0|0|0|0"}
            Dim p = h.Split("|"c)
            Dim dr As DataRow = hires.Tables(0).NewRow
            dr("JobGroupCode") = p(0) : dr("PeriodID") = 1
            dr("Applicant_Job_Total") = p(1) : dr("Applicant_Job_Male") = p(2) : dr("Applicant_Job_Female") = p(3)
            dr("Applicant_Job_SexUnknown") = 0 : dr("Applicant_Job_NonMinorities") = p(4) : dr("Applicant_Job_Minorities") = p(5)
            dr("Applicant_Job_RaceUnknown") = 0 : dr("External_Hires_Total") = p(6) : dr("External_Hires_Males") = p(7)
            dr("External_Hires_Female") = p(8) : dr("External_Hires_NonMinorities") = p(9) : dr("External_Hires_Minorities") = p(10)
            hires.Tables(0).Rows.Add(dr)
        Next
        hireCon.UPDATE_DATASET(hires.Tables(0))
        Return plan
    End Function

    Private Shared Function Text(rpt As ReportDocument, name As String) As String
        Return CType(rpt.ReportDefinition.ReportObjects(name), TextObject).Text
    End Function

    Private Shared Function Rows(rpt As ReportDocument) As DataRowCollection
        Return rpt.Tables.First().Rows
    End Function

    <Fact>
    Public Sub Employee_job_group_and_hiring_reports_hold_the_plan_rows_and_the_company_header()
        Dim reports As New AAP_REPORT(1, NewPlan(True))

        Dim emp As ReportDocument = reports.Report_Step2()
        Assert.Equal("Acme Steel", Text(emp, "CompanyName"))
        Assert.Equal("Pueblo, CO 81001", Text(emp, "CompanyCSZ"))
        Assert.Equal("At:  12/31/2020", Text(emp, "CompanyLAYE"))
        Assert.Equal({"E1", "E2", "E3", "E4"}, Rows(emp).Cast(Of DataRow).Select(Function(r) CStr(r("EmpID"))))
        Assert.Equal("F", Rows(emp)(0)("Emp_Gender"))
        Assert.Equal("X%03/02/2015%07/01/2019", Rows(emp)(3)("Emp_CorporateInit"))

        ' The job group key lists groups with an employee outside the corporate office only.
        Dim jg As ReportDocument = reports.Report_Step3()
        Assert.Equal("1 Mill Road", Text(jg, "CompanyAddress"))
        Assert.Equal({"1A", "2B"}, Rows(jg).Cast(Of DataRow).Select(Function(r) CStr(r("JobGroupCode"))).OrderBy(Function(c) c))

        ' Hiring impact: one row per job group with hires, ratios computed from the counts.
        Dim hiring As ReportDocument = reports.Report_Step7(True)
        Assert.Equal("01/01/2020 Through 12/31/2020", Text(hiring, "CompanyLAYE"))
        Dim row As DataRow = Assert.Single(hiring.Tables.First(Function(t) t.TableName = "HiringAnalysisStep7").Rows.Cast(Of DataRow))
        Assert.Equal("1A - Officials", row("JobGrpCode"))
        Assert.Equal("10.0%", row("Rate_of_Hire_Total"))
        Assert.Equal("60.0%", row("Percentage_Pool_Male"))
    End Sub

    <Fact>
    Public Sub Reports_over_a_plan_with_no_rows()
        Dim reports As New AAP_REPORT(1, NewPlan(False))

        Dim emp As ReportDocument = reports.Report_Step2()
        Assert.Empty(Rows(emp))
        Assert.Equal("Acme Steel", Text(emp, "CompanyName"))

        ' An empty hiring analysis is not printed, and shows with every section suppressed.
        Assert.Null(reports.Report_Step7(True))
        Dim hiring As ReportDocument = reports.Report_Step7(False)
        Assert.All(hiring.ReportDefinition.Sections, Sub(s) Assert.True(s.SectionFormat.EnableSuppress))
    End Sub
End Class
