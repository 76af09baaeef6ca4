' Builds a workforce analysis table for one period: for each department supplied by AAP_Functions,
' employee rows are read in order and folded into one row per job title, counting employees by
' gender (F or M) and race code, followed by a department TOTAL row.
' Generate_ReportWorkForceAnalysis drives the run, calling Create_Table for the schema and
' SetWAPerJob whenever a job ends, which writes the counts and adds them into department
' accumulators. Those accumulators are added into grand accumulators that feed a final GRAND TOTAL
' row. Hourly rates give each job a minimum, total and average, used to sort jobs within each
' department and written as text into Job_Level, after which the three salary columns are dropped.
' The table is wrapped in a DataSet, passed to InsertImageDataSet and returned.
Imports EVRAZO.FUNCTIONS
Imports Jet.OleDb

Public Class ReportWorkForceAnalysis
    ''' <summary>
    ''' Report table kept for the life of the object; Create_Table rebuilds its columns and
    ''' Generate_ReportWorkForceAnalysis fills it, sorts it and places it in the returned DataSet.
    ''' </summary>
    Dim dt As New DataTable("WorkForceAnalysis")
    ''' <summary>
    ''' Period and database location are only stored here; they are handed to the AAP_Functions
    ''' constructor that supplies the departments and employee rows.
    ''' </summary>
    Dim Period_ID As Integer
    ''' <summary>
    ''' Reader over one department's employee rows; job grouping relies on rows with the same
    ''' Emp_JobTitle arriving next to each other, since a title change is what closes a job row.
    ''' </summary>
    Private dtr_Analysis_Data As Jet.OleDb.OleDbDataReader
    ''' <summary>
    ''' Reader over the distinct departments; it stays open for the whole outer loop and is closed
    ''' once the GRAND TOTAL row is built, or in Finally.
    ''' </summary>
    Dim dtr As OleDbDataReader
    Dim Dep_Check As Boolean
    Dim DB_LOCATION As String

    'Group Variable
    Dim Var_F_Asian As Integer = 0
    Dim Var_F_Black As Integer = 0
    Dim Var_F_Hispanic As Integer = 0
    Dim Var_F_Native As Integer = 0
    Dim Var_F_Hawaiian As Integer = 0
    Dim Var_F_Two As Integer = 0
    Dim Var_F_White As Integer = 0
    Dim Var_F_Total As Integer = 0
    Dim Var_M_Asian As Integer = 0
    Dim Var_M_Black As Integer = 0
    Dim Var_M_Hispanic As Integer = 0
    Dim Var_M_Native As Integer = 0
    Dim Var_M_Hawaiian As Integer = 0
    Dim Var_M_Two As Integer = 0
    Dim Var_M_White As Integer = 0
    Dim Var_M_Total As Integer = 0
    ''' <summary>
    ''' Var_G_Total and the Var_F_ and Var_M_ fields above are the department accumulators:
    ''' SetWAPerJob adds each finished job into them, the TOTAL row reads them, and they are zeroed
    ''' at the end of every department.
    ''' </summary>
    Dim Var_G_Total As Integer = 0

    'Department Variable
    Dim Var_GF_Asian As Integer = 0
    Dim Var_GF_Black As Integer = 0
    Dim Var_GF_Hispanic As Integer = 0
    Dim Var_GF_Native As Integer = 0
    Dim Var_GF_Hawaiian As Integer = 0
    Dim Var_GF_Two As Integer = 0
    Dim Var_GF_White As Integer = 0
    Dim Var_GF_Total As Integer = 0
    Dim Var_GM_Asian As Integer = 0
    Dim Var_GM_Black As Integer = 0
    Dim Var_GM_Hispanic As Integer = 0
    Dim Var_GM_Native As Integer = 0
    Dim Var_GM_Hawaiian As Integer = 0
    Dim Var_GM_Two As Integer = 0
    Dim Var_GM_White As Integer = 0
    Dim Var_GM_Total As Integer = 0
    ''' <summary>
    ''' Var_GG_Total and the Var_GF_ and Var_GM_ fields above collect every department's TOTAL
    ''' figures for the GRAND TOTAL row; they start at zero when the object is built and nothing
    ''' here resets them.
    ''' </summary>
    Dim Var_GG_Total As Integer = 0

    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Configures log4net from the XML configuration and keeps the period and database location for
    ''' the later AAP_Functions call; no data is read here.
    ''' </summary>
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Title of the job being counted; a reader row whose Emp_JobTitle differs from it opens a new
    ''' job row. It is set to empty after each department so the next department's first row opens a
    ''' new job.
    ''' </summary>
    Private strLastJob As String

    ''' <summary>
    ''' Running lowest hourly rate of the current job; Decimal.MaxValue means no rate has been seen
    ''' yet.
    ''' </summary>
    Private decSalMin As Decimal

    ''' <summary>
    ''' Per-job counters for the job being read, one per gender and race code; zeroed each time a
    ''' new job starts and handed to SetWAPerJob when it ends.
    ''' </summary>
    Private F_Asian As Integer
    Private F_Black As Integer
    Private F_Hispanic As Integer
    Private F_Native As Integer
    Private F_Hawaiian As Integer
    Private F_White As Integer
    Private F_Two As Integer
    Private M_Asian As Integer
    Private M_Black As Integer
    Private M_Hispanic As Integer
    Private M_Native As Integer
    Private M_Hawaiian As Integer
    Private M_White As Integer
    Private M_Two As Integer
    Private G_Total As Integer
    ''' <summary>
    ''' Last department read; it labels the GRAND TOTAL row.
    ''' </summary>
    Private strLastDept As String
    ''' <summary>
    ''' Pay grade text, or "None" when blank or null, taken when a job starts with a rate or a lower
    ''' rate is found.
    ''' </summary>
    Private strJobLevel As String
    Private decTemp As Decimal
    ''' <summary>
    ''' Writes one finished job's counts into dr, derives F_Total, M_Total and G_Total, and adds all
    ''' of them into the department accumulators. Nothing is written or summed when dr is Nothing,
    ''' as before a department's first job. The parameters shadow the same-named fields and take Two
    ''' and Hawaiian last, so callers must keep that order. Example: F_Asian 2, F_White 1 and
    ''' M_Black 4 give F_Total 3, M_Total 4 and G_Total 7, and Var_G_Total grows by 7.
    ''' </summary>
    Public Sub SetWAPerJob(ByRef dr As DataRow, ByVal F_Asian As Integer, ByVal F_Black As Integer, ByVal F_Hispanic As Integer, ByVal F_Native As Integer, ByVal F_White As Integer,
                    ByVal M_Asian As Integer, ByVal M_Black As Integer, ByVal M_Hispanic As Integer, ByVal M_Native As Integer, ByVal M_White As Integer, ByVal F_Two As Integer, ByVal M_Two As Integer, ByVal F_Hawaiian As Integer, ByVal M_Hawaiian As Integer)
        If dr Is Nothing Then
            Return
        End If
        Dim F_Total As Integer = 0
        Dim M_Total As Integer = 0

        F_Total = F_Asian + F_Black + F_Hispanic + F_Native + F_White + F_Two + F_Hawaiian
        M_Total = M_Asian + M_Black + M_Hispanic + M_Native + M_White + M_Two + M_Hawaiian

        dr("F_Asian") = F_Asian
        dr("F_Black") = F_Black
        dr("F_Hispanic") = F_Hispanic
        dr("F_Native") = F_Native
        dr("F_Hawaiian") = F_Hawaiian
        dr("F_Two") = F_Two
        dr("F_White") = F_White
        dr("F_Total") = F_Total
        dr("M_Asian") = M_Asian
        dr("M_Black") = M_Black
        dr("M_Hispanic") = M_Hispanic
        dr("M_Native") = M_Native
        dr("M_Hawaiian") = M_Hawaiian
        dr("M_Two") = M_Two
        dr("M_White") = M_White
        dr("M_Total") = M_Total
        ' Sums the two values just stored, so G_Total equals F_Total plus M_Total.
        dr("G_Total") = dr("F_Total") + dr("M_Total")

        ' sum totals
        Var_F_Asian += F_Asian
        Var_F_Black += F_Black
        Var_F_Hispanic += F_Hispanic
        Var_F_Native += F_Native
        Var_F_Hawaiian += F_Hawaiian
        Var_F_Two += F_Two
        Var_F_White += F_White
        Var_F_Total += F_Total

        Var_M_Asian += M_Asian
        Var_M_Black += M_Black
        Var_M_Hispanic += M_Hispanic
        Var_M_Native += M_Native
        Var_M_Hawaiian += M_Hawaiian
        Var_M_Two += M_Two
        Var_M_White += M_White
        Var_M_Total += M_Total

        ' Uses the local totals, so this equals the sum of G_Total over the jobs written for the
        ' department.
        Var_G_Total = Var_G_Total + F_Total + M_Total
    End Sub

    ''' <summary>
    ''' Runs the whole report: one pass per department builds job rows and a TOTAL row, then
    ''' averages are computed, rows are sorted and a GRAND TOTAL row is appended. On any exception
    ''' the error is logged and shown in a message box, and the function ends without a Return, so
    ''' the caller receives Nothing.
    ''' </summary>
    Public Function Generate_ReportWorkForceAnalysis() As DataSet
        log.Debug(">>")
        Try
            Dim Wa As EVRAZO.FUNCTIONS.AAP_Functions
            Wa = New AAP_Functions(Period_ID, DB_LOCATION)
            ' The schema must exist before any NewRow call below.
            Create_Table()

            'gets distinct department
            dtr = Wa.Distinct_EmpDepartment

            ' Row of the job being counted; Nothing until a department's first job opens one, and
            ' set back to Nothing after each department.
            Dim dr As DataRow
            While (dtr.Read())

                strLastDept = CStr(dtr("Department"))
                Dep_Check = True
                dtr_Analysis_Data = Wa.Get_WorkForceAnalysis_Data(CStr(dtr("Department"))) 'gets workforce data
                ' Each department starts with no minimum rate.
                decSalMin = Decimal.MaxValue

                While dtr_Analysis_Data.Read
                    ' Same job as the previous row: only the salary figures change here, while the
                    ' gender and race count below runs for every row.
                    If (strLastJob = dtr_Analysis_Data("Emp_JobTitle")) Then ' increment employee count by gender and race
                        If Not IsDBNull(dtr_Analysis_Data("Emp_HourlyRate")) Then
                            decTemp = dtr_Analysis_Data("Emp_HourlyRate")
                            ' A lower rate replaces the minimum and also refreshes the pay grade
                            ' on the matching rows; the rate is added to SalTotal in both
                            ' branches.
                            If decSalMin > decTemp Then
                                decSalMin = decTemp
                                For x As Integer = 0 To dt.Rows.Count - 1 'this is use for getting the min and total salary of the same job
                                    ' Matches rows of this department whose title is the job title
                                    ' with or without the trailing * mark, since corporate rows
                                    ' are stored with it; the loop scans the whole table, so every
                                    ' row of the department with that title is updated.
                                    If (dt.Rows(x)("JobTitle") = dtr_Analysis_Data("Emp_JobTitle") Or dt.Rows(x)("JobTitle") = dtr_Analysis_Data("Emp_JobTitle") & "*") And dt.Rows(x)("Dept") = dtr("Department") Then
                                        dt.Rows(x)("SalMin") = decSalMin
                                        dt.Rows(x)("SalTotal") += decTemp
                                        If Not IsDBNull(dtr_Analysis_Data("Emp_PayGrade")) Then
                                            If dtr_Analysis_Data("Emp_PayGrade").ToString.Length <> 0 Then
                                                strJobLevel = dtr_Analysis_Data("Emp_PayGrade")
                                            Else
                                                strJobLevel = "None"
                                            End If
                                        Else
                                            strJobLevel = "None"
                                        End If
                                        dt.Rows(x)("Job_Level") = strJobLevel

                                    End If
                                Next
                            Else
                                For x As Integer = 0 To dt.Rows.Count - 1 'this is use for getting the min and total salary of the same job
                                    If (dt.Rows(x)("JobTitle") = dtr_Analysis_Data("Emp_JobTitle") Or dt.Rows(x)("JobTitle") = dtr_Analysis_Data("Emp_JobTitle") & "*") And dt.Rows(x)("Dept") = dtr("Department") Then
                                        dt.Rows(x)("SalTotal") += decTemp
                                    End If
                                Next
                            End If
                        End If

                    Else

                        'Set Employee count for previous job
                        SetWAPerJob(dr, F_Asian, F_Black, F_Hispanic, F_Native, F_White, M_Asian, M_Black, M_Hispanic, M_Native, M_White, F_Two, M_Two, F_Hawaiian, M_Hawaiian)

                        ' Counters are cleared only after SetWAPerJob has copied them, so the
                        ' previous job keeps its counts and the row being read starts the new job
                        ' at zero.
                        F_Asian = 0
                        F_Black = 0
                        F_Hispanic = 0
                        F_Native = 0
                        F_Hawaiian = 0
                        F_White = 0
                        F_Two = 0
                        M_Asian = 0
                        M_Black = 0
                        M_Hispanic = 0
                        M_Native = 0
                        M_Hawaiian = 0
                        M_White = 0
                        M_Two = 0

                        'New job
                        strLastJob = CStr(dtr_Analysis_Data("Emp_JobTitle"))
                        ' The new row is added to the table at once; its counts stay empty until
                        ' SetWAPerJob fills them when the title changes or the department ends.
                        dr = dt.NewRow
                        ' Pay grade is read only when the job's first row has a rate; otherwise
                        ' strJobLevel keeps its value from earlier rows.
                        If Not IsDBNull(dtr_Analysis_Data("Emp_HourlyRate")) Then
                            decSalMin = dtr_Analysis_Data("Emp_HourlyRate")
                            If Not IsDBNull(dtr_Analysis_Data("Emp_PayGrade")) Then
                                If dtr_Analysis_Data("Emp_PayGrade").ToString.Length <> 0 Then
                                    strJobLevel = dtr_Analysis_Data("Emp_PayGrade")
                                Else
                                    strJobLevel = "None"
                                End If
                            Else
                                strJobLevel = "None"
                            End If
                        Else
                            decSalMin = Decimal.MaxValue
                        End If
                        dr("SalMin") = decSalMin
                        ' A job whose first row has no rate starts SalTotal at 0 rather than
                        ' Decimal.MaxValue, so later rates add to a real sum.
                        dr("SalTotal") = If(IsDBNull(dtr_Analysis_Data("Emp_HourlyRate")), 0D, decSalMin)
                        dr("Dept") = dtr("Department")
                        dr("JobGrpCode") = dtr_Analysis_Data("Emp_JobGroupCode")
                        If Not IsDBNull(dtr_Analysis_Data("Emp_CorporateInit")) Then
                            ' An X or x in Emp_CorporateInit appends * to the stored title;
                            ' strLastJob keeps the plain title for comparisons.
                            If dtr_Analysis_Data("Emp_CorporateInit") = "X" Or dtr_Analysis_Data("Emp_CorporateInit") = "x" Then
                                dr("JobTitle") = strLastJob + "*"
                            Else
                                dr("JobTitle") = strLastJob
                            End If
                        Else
                            dr("JobTitle") = strLastJob
                        End If
                        dr("Job_Level") = strJobLevel
                        dt.Rows.Add(dr)
                    End If

                    ' Every row, new job or not, is counted here. A gender other than F or M, or a
                    ' race code outside A, B, H, N, P, W and T, is not counted, so such an
                    ' employee appears in no total although their rate may still be in SalTotal.
                    If dtr_Analysis_Data("Emp_Gender") = "F" Then
                        Select Case dtr_Analysis_Data("Emp_Race")
                            Case "A"
                                F_Asian += 1
                            Case "B"
                                F_Black += 1
                            Case "H"
                                F_Hispanic += 1
                            Case "N"
                                F_Native += 1
                            Case "P"
                                F_Hawaiian += 1
                            Case "W"
                                F_White += 1
                            Case "T"
                                F_Two += 1
                        End Select
                    ElseIf dtr_Analysis_Data("Emp_Gender") = "M" Then
                        Select Case dtr_Analysis_Data("Emp_Race")
                            Case "A"
                                M_Asian += 1
                            Case "B"
                                M_Black += 1
                            Case "H"
                                M_Hispanic += 1
                            Case "N"
                                M_Native += 1
                            Case "P"
                                M_Hawaiian += 1
                            Case "W"
                                M_White += 1
                            Case "T"
                                M_Two += 1
                        End Select
                    End If
                End While
                ' The department's last job gets the current minimum and pay grade once more
                ' before its counts are written.
                If dr IsNot Nothing Then
                    dr("SalMin") = decSalMin
                    dr("Job_Level") = strJobLevel
                End If

                ' Closes the last job, moving its counts into the department accumulators the
                ' TOTAL row reads. In an empty department dr is Nothing and the TOTAL row shows
                ' zeros.
                SetWAPerJob(dr, F_Asian, F_Black, F_Hispanic, F_Native, F_White, M_Asian, M_Black, M_Hispanic, M_Native, M_White, F_Two, M_Two, F_Hawaiian, M_Hawaiian)
                dr = dt.NewRow
                dr("Dept") = dtr("Department")
                ' SalMin Decimal.MaxValue and SalTotal Decimal.MinValue below act as markers: the
                ' averaging loop gives this row SalAvg Decimal.MaxValue, so it sorts after every
                ' job of its department and keeps an empty Job_Level.
                dr("JobTitle") = "TOTAL"
                dr("JobGrpCode") = String.Empty
                dr("F_Asian") = Var_F_Asian
                dr("F_Black") = Var_F_Black
                dr("F_Hispanic") = Var_F_Hispanic
                dr("F_Native") = Var_F_Native
                dr("F_Hawaiian") = Var_F_Hawaiian
                dr("F_Two") = Var_F_Two
                dr("F_White") = Var_F_White
                dr("F_Total") = Var_F_Total
                dr("M_Asian") = Var_M_Asian
                dr("M_Black") = Var_M_Black
                dr("M_Hispanic") = Var_M_Hispanic
                dr("M_Native") = Var_M_Native
                dr("M_Hawaiian") = Var_M_Hawaiian
                dr("M_Two") = Var_M_Two
                dr("M_White") = Var_M_White
                dr("M_Total") = Var_M_Total
                dr("G_Total") = Var_G_Total
                dr("Job_Level") = String.Empty
                dr("SalMin") = Decimal.MaxValue
                dr("SalTotal") = Decimal.MinValue
                dt.Rows.Add(dr)

                ' Folds this department into the grand accumulators before the department ones are
                ' zeroed below.
                Var_GF_Asian += Var_F_Asian
                Var_GF_Black += Var_F_Black
                Var_GF_Hispanic += Var_F_Hispanic
                Var_GF_Native += Var_F_Native
                Var_GF_Hawaiian += Var_F_Hawaiian
                Var_GF_Two += Var_F_Two
                Var_GF_White += Var_F_White
                Var_GF_Total += Var_F_Total

                Var_GM_Asian += Var_M_Asian
                Var_GM_Black += Var_M_Black
                Var_GM_Hispanic += Var_M_Hispanic
                Var_GM_Native += Var_M_Native
                Var_GM_Hawaiian += Var_M_Hawaiian
                Var_GM_Two += Var_M_Two
                Var_GM_White += Var_M_White
                Var_GM_Total += Var_M_Total

                Var_GG_Total += Var_G_Total

                If Not dtr_Analysis_Data.IsClosed Then
                    dtr_Analysis_Data.Close()
                End If

                ' Zeroing here keeps one department's figures out of the next department's TOTAL
                ' row.
                Var_F_Asian = 0
                Var_F_Black = 0
                Var_F_Hispanic = 0
                Var_F_Native = 0
                Var_F_Hawaiian = 0
                Var_F_Two = 0
                Var_F_White = 0
                Var_F_Total = 0
                Var_M_Asian = 0
                Var_M_Black = 0
                Var_M_Hispanic = 0
                Var_M_Native = 0
                Var_M_Hawaiian = 0
                Var_M_Two = 0
                Var_M_White = 0
                Var_M_Total = 0
                Var_G_Total = 0
                ' With dr Nothing the next department's first SetWAPerJob call does nothing, and
                ' the empty strLastJob makes its first row open a new job.
                dr = Nothing
                strLastJob = String.Empty
            End While

            ' SalAvg is SalTotal divided by G_Total, or 0 when G_Total is 0. Example: three
            ' counted employees at rates 10, 12 and 14 give SalTotal 36 and SalAvg 12, and
            ' Job_Level becomes the text "12.00", replacing the pay grade stored earlier. TOTAL
            ' rows, recognised by SalTotal Decimal.MinValue, keep their Job_Level and get SalAvg
            ' Decimal.MaxValue.
            For x As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(x)("G_Total") = 0 Then
                    dt.Rows(x)("SalAvg") = 0
                Else
                    dt.Rows(x)("SalAvg") = dt.Rows(x)("SalTotal") / dt.Rows(x)("G_Total")
                End If
                If dt.Rows(x)("SalTotal") <> Decimal.MinValue Then
                    dt.Rows(x)("Job_Level") = String.Format("{0:0.00}", dt.Rows(x)("SalAvg"))
                Else
                    dt.Rows(x)("SalAvg") = Decimal.MaxValue
                End If
            Next

            'arrange the total salary by Salary Average, Salary Minimum and Department in ascending order
            'this is use for arranging the table by ascending order
            Dim dtData As DataTable
            Dim drData() As DataRow
            ' Rows are selected from a copy because clearing dt next would remove rows selected
            ' from dt itself; the copy's rows are then added back to dt by value through
            ' ItemArray.
            dtData = dt.Copy
            ' Order is department, then average rate, then minimum rate, all ascending; the empty
            ' filter keeps every row.
            drData = dtData.Select("", "Dept, SalAvg, SalMin")

            dt.Rows.Clear() 'clear the Datatable and its value

            'insert the ascending rows order by it the previous table
            For x As Integer = 0 To drData.Length - 1
                dr = dt.NewRow
                dr.ItemArray = drData(x).ItemArray
                dt.Rows.Add(dr)
            Next

            ' Added after sorting so it stays last; it carries the last department's name, and its
            ' salary columns stay empty because they are removed below.
            dr = dt.NewRow
            dr("Dept") = strLastDept
            dr("JobTitle") = "GRAND TOTAL"
            dr("JobGrpCode") = String.Empty
            dr("F_Asian") = Var_GF_Asian
            dr("F_Black") = Var_GF_Black
            dr("F_Hispanic") = Var_GF_Hispanic
            dr("F_Native") = Var_GF_Native
            dr("F_Hawaiian") = Var_GF_Hawaiian
            dr("F_Two") = Var_GF_Two
            dr("F_White") = Var_GF_White
            dr("F_Total") = Var_GF_Total
            dr("M_Asian") = Var_GM_Asian
            dr("M_Black") = Var_GM_Black
            dr("M_Hispanic") = Var_GM_Hispanic
            dr("M_Native") = Var_GM_Native
            dr("M_Hawaiian") = Var_GM_Hawaiian
            dr("M_Two") = Var_GM_Two
            dr("M_White") = Var_GM_White
            dr("M_Total") = Var_GM_Total
            dr("G_Total") = Var_GG_Total
            dr("Job_Level") = String.Empty
            dt.Rows.Add(dr)

            If Not dtr.IsClosed Then
                dtr.Close()
            End If
            Dim dtable As New DataSet
            ' The salary columns serve only averaging and ordering and are dropped before the
            ' table is returned.
            dt.Columns.Remove("SalMin")
            dt.Columns.Remove("SalTotal")
            dt.Columns.Remove("SalAvg")
            dtable.Tables.Add(dt)
            Wa.InsertImageDataSet(dtable)
            log.Debug("<<")
            Return dtable
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        Finally
            ' Runs on success and failure, closing whichever reader is still open; readers already
            ' closed above are skipped.
            If dtr_Analysis_Data IsNot Nothing AndAlso Not dtr_Analysis_Data.IsClosed Then
                dtr_Analysis_Data.Close()
            End If
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then
                dtr.Close()
            End If
        End Try
        ' Reached only after an exception, since the success path returns inside Try.
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Rebuilds the schema: four text columns, seventeen Int32 count columns and three Decimal
    ''' salary columns. Columns are cleared first so a repeated call does not add duplicates.
    ''' </summary>
    Public Sub Create_Table()
        log.Debug(">>")
        dt.Columns.Clear()

        Dim ColDept As New DataColumn("Dept")
        ColDept.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(ColDept)

        Dim ColJobTitle As New DataColumn("JobTitle")
        ColJobTitle.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(ColJobTitle)

        Dim ColJobGrpCode As New DataColumn("JobGrpCode")
        ColJobGrpCode.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(ColJobGrpCode)

        Dim ColF_Asian As New DataColumn("F_Asian")
        ColF_Asian.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_Asian)

        Dim ColF_Black As New DataColumn("F_Black")
        ColF_Black.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_Black)

        Dim ColF_Hispanic As New DataColumn("F_Hispanic")
        ColF_Hispanic.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_Hispanic)

        Dim ColF_Native As New DataColumn("F_Native")
        ColF_Native.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_Native)

        Dim ColF_Hawaiian As New DataColumn("F_Hawaiian")
        ColF_Hawaiian.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_Hawaiian)

        Dim ColF_Two As New DataColumn("F_Two")
        ColF_Two.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_Two)

        Dim ColF_White As New DataColumn("F_White")
        ColF_White.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_White)

        Dim ColF_Total As New DataColumn("F_Total")
        ColF_Total.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColF_Total)

        Dim ColM_Asian As New DataColumn("M_Asian")
        ColM_Asian.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_Asian)

        Dim ColM_Black As New DataColumn("M_Black")
        ColM_Black.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_Black)

        Dim ColM_Hispanic As New DataColumn("M_Hispanic")
        ColM_Hispanic.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_Hispanic)

        Dim ColM_Native As New DataColumn("M_Native")
        ColM_Native.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_Native)

        Dim ColM_Hawaiian As New DataColumn("M_Hawaiian")
        ColM_Hawaiian.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_Hawaiian)

        Dim ColM_Two As New DataColumn("M_Two")
        ColM_Two.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_Two)

        Dim ColM_White As New DataColumn("M_White")
        ColM_White.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_White)

        Dim ColM_Total As New DataColumn("M_Total")
        ColM_Total.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColM_Total)

        Dim ColG_Total As New DataColumn("G_Total")
        ColG_Total.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(ColG_Total)

        ' Text because it holds a pay grade, "None", an empty string or the formatted average
        ' rate.
        Dim ColJob_Level As New DataColumn("Job_Level")
        ColJob_Level.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(ColJob_Level)

        ' Decimal type lets the Decimal.MaxValue and Decimal.MinValue markers be stored directly.
        Dim ColMinSal As New DataColumn("SalMin")
        ColMinSal.DataType = System.Type.GetType("System.Decimal")
        dt.Columns.Add(ColMinSal)

        Dim ColAvgSal As New DataColumn("SalAvg")
        ColAvgSal.DataType = System.Type.GetType("System.Decimal")
        dt.Columns.Add(ColAvgSal)

        Dim ColTotal_Salary As New DataColumn("SalTotal")
        ColTotal_Salary.DataType = System.Type.GetType("System.Decimal")
        dt.Columns.Add(ColTotal_Salary)
        log.Debug("<<")
    End Sub


End Class
