Imports EVRAZO.FUNCTIONS
Imports log4net
Imports log4net.Config

''' <summary>
''' Compensation analysis (reportKind "3", the only kind the program opens): per job group, the number of
''' employees, average hourly rate, years of service and years in current job of women, men, minorities
''' and non-minorities, at the end of the plan year. dateAllEmp tells the caller whether every employee of
''' the period has both dates, without which the report is not shown.
''' </summary>
Public Class Frm_Report
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' False when any employee of the period lacks a hire date or a current-job date. It stays
    ''' False if the query fails before the loop.
    ''' </summary>
    Public dateAllEmp As Boolean
    Private employees As DataTable
    Private Period_ID As Integer

    Public Sub New(ByVal periodId As Integer, ByVal reportKind As String)
        InitializeComponent()
        XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = periodId
        Try
            ' Reads, once and only for this period, just the columns the report needs.
            employees = Command("SELECT Emp_JobGroupCode, Emp_Gender, Emp_Race, Emp_HourlyRate, Emp_DateofHire, Emp_Date_CurJob FROM tblEmployee WHERE PeriodID=?", periodId).execute_dataset("tblEmployee").Tables(0)
            dateAllEmp = True
            For Each emp As DataRow In employees.Rows
                ' Convert.ToString turns a database null into "", so null dates count as missing
                ' too.
                If Convert.ToString(emp("Emp_DateofHire")).Trim = "" Or Convert.ToString(emp("Emp_Date_CurJob")).Trim = "" Then dateAllEmp = False
            Next
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub Frm_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log.Debug(">>")
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized
        ' As on the other report forms, only a registered copy prints or exports.
        If Not New REGISTRY.AAP_Registry().REGISTRY_STATUS() = "REGISTEROK" Then
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If
        Try
            ' Built at load time from the employees read in the constructor.
            CrystalReportViewer1.ReportSource = Get_CompensationReport()
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds the report from the employees read at construction; the years run to the plan end date.
    ''' </summary>
    Private Function Get_CompensationReport() As REPORTS.Crpt_CompensationAnalysis
        Dim aapcom As New AAPCOMPONENTS(Period_ID, Frm_MDI.DB_LOCATION)
        Dim asOf As Date
        ' Falls back to today when the stored plan end date is not a date.
        If Not Date.TryParse(aapcom.CompanyLastAAPYearEnded, asOf) Then asOf = Date.Today

        ' Keyed by job group and group name. Each key holds four running sums: head count, hourly
        ' rate, years of service and years in the current job.
        Dim sums As New Dictionary(Of String, Double())
        For Each emp As DataRow In employees.Rows
            Dim gender As String = UCase(Convert.ToString(emp("Emp_Gender")).Trim)
            Dim race As String = UCase(Convert.ToString(emp("Emp_Race")).Trim)
            ' An employee adds to at most two groups. Gender F or M picks Female or Male. A blank
            ' race adds to none, W adds to Non-Minority, and any other code adds to Minority. A
            ' woman with race B adds to both Female and Minority.
            For Each grp As String In {If(gender = "F", "Female", If(gender = "M", "Male", "")), If(race = "", "", If(race = "W", "Non-Minority", "Minority"))}
                If grp = "" Then Continue For
                ' The tab separates the job group from the group name, and the split below
                ' recovers both parts.
                Dim key As String = Convert.ToString(emp("Emp_JobGroupCode")) & vbTab & grp
                If Not sums.ContainsKey(key) Then sums(key) = New Double(3) {}
                sums(key)(0) += 1
                ' Val yields 0 for a rate that is not numeric, which lowers the average instead of
                ' throwing.
                sums(key)(1) += Val(Convert.ToString(emp("Emp_HourlyRate")))
                ' Days are turned into years with 365.25, so 730.5 days count as 2.0 years.
                sums(key)(2) += (asOf - CDate(emp("Emp_DateofHire"))).TotalDays / 365.25
                sums(key)(3) += (asOf - CDate(emp("Emp_Date_CurJob"))).TotalDays / 365.25
            Next
        Next

        Dim table As New DataTable("CompensationAnalysis")
        table.Columns.Add("JobGroup")
        table.Columns.Add("Group")
        table.Columns.Add("Employees", GetType(Integer))
        table.Columns.Add("AverageHourlyRate", GetType(Double))
        table.Columns.Add("AverageYearsOfService", GetType(Double))
        table.Columns.Add("AverageYearsInCurrentJob", GetType(Double))
        For Each item As KeyValuePair(Of String, Double()) In sums
            Dim s() As Double = item.Value
            ' Each key exists only after a count of 1, so the division is never by zero. Rates of
            ' 15 and 20 average 17.5.
            table.Rows.Add(item.Key.Split(vbTab)(0), item.Key.Split(vbTab)(1), s(0), Math.Round(s(1) / s(0), 2), Math.Round(s(2) / s(0), 1), Math.Round(s(3) / s(0), 1))
        Next
        ' Sorting goes through the view and ToTable, so the report receives rows in job group then
        ' group order. The columns are strings, so "10" sorts before "2".
        table.DefaultView.Sort = "JobGroup, Group"
        Dim ds As New DataSet
        ds.Tables.Add(table.DefaultView.ToTable())

        Dim report As New REPORTS.Crpt_CompensationAnalysis
        CType(report.ReportDefinition.ReportObjects("CompanyName"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName
        CType(report.ReportDefinition.ReportObjects("CompanyAddress"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress
        ' The address line is formatted as city, comma, state, then zip.
        CType(report.ReportDefinition.ReportObjects("CompanyCSZ"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip
        ' Shows the stored end date text as written, not the parsed date used for the years.
        CType(report.ReportDefinition.ReportObjects("CompanyLAYE"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded
        report.SetDataSource(ds)
        Return report
    End Function

    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        Export(CrystalReportViewer1)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' The zoom level is the combo box's selected value converted to an integer.
        CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
End Class
