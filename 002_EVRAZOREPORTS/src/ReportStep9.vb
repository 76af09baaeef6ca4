Imports EVRAZO.FUNCTIONS

Imports EVRAZO_CONNECTION
Imports System.Data.SqlClient


''' <summary>
''' Builds the termination impact table for one period. Each Generate call makes a new table
''' and a new dataset, so an instance can be called again.
''' </summary>
Public Class ReportStep9

    Private DB_LOCATION As String
    ''' <summary>
    ''' This starting table is never filled. Each Generate method calls its Create_table method
    ''' first, and that method replaces this field with a new table before any row is made from it.
    ''' </summary>
    Private ImpctAnaly_Data_table As New DataTable("TerminationStep9")
    ''' <summary>
    ''' This starting dataset is replaced in each Generate method before the table is attached. A
    ''' DataTable can belong to only one DataSet at a time, so each call pairs a new table with a
    ''' new dataset.
    ''' </summary>
    Private DS_ImpactTermination As New DataSet
    ''' <summary>
    ''' Reused for every row; each NewRow call replaces it with a fresh detached row.
    ''' </summary>
    Private ImpactTermination_row As DataRow
    ''' <summary>
    ''' Period_Id and DB_LOCATION are set once in the constructor and passed to every
    ''' AAP_Functions and adapter created below.
    ''' </summary>
    Private Period_Id As Integer
    ''' <summary>
    ''' Each instance has its own logger field. LogManager returns the same named logger for the
    ''' same type, so every instance writes under this class's name.
    ''' </summary>
    Private log As log4net.ILog
    ''' <summary>
    ''' XmlConfigurator.Configure reads log4net settings from the application configuration file
    ''' and runs on every construction.
    ''' </summary>
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        ' GetCurrentMethod().DeclaringType resolves to ReportStep9 here, so every message from
        ' this class carries that name without a hard-coded string.
        log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        log4net.Config.XmlConfigurator.Configure()
        ' Every method in this class writes ">>" on entry and "<<" on exit, so the log shows where
        ' each call starts and ends.
        log.Debug(">>")

        ' Neither value is checked here. A wrong period or location shows up only later, when the
        ' adapter or AAP_Functions uses it inside a Try block.
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION

        log.Debug("<<")

    End Sub


    ''' <summary>
    ''' Returns a dataset with one row per job group that had terminations. On any exception it
    ''' logs, shows a modal message box and returns Nothing, so callers must check for Nothing.
    ''' </summary>
    Public Function Generate_ReportStep9() As DataSet
        ' The matching "<<" is written either just before the Return or, after an exception, just
        ' before End Function.
        log.Debug(">>")

        ' Everything from building the schema to attaching the dataset is inside this one Try. A
        ' failure on any single job group therefore abandons the whole report, not just that row.
        Try

            ' A new AAP_Functions is created on each call from this instance's period and
            ' database location. All computed columns below come from it.
            Dim aap_fun As New AAP_Functions(Period_Id, DB_LOCATION)
            ' This must run before the first NewRow, because NewRow takes the schema of whatever
            ' table the field holds at that moment. It also throws away the table from an earlier
            ' call, so repeated calls never pile up rows.
            Create_table_ImpactHiring()

            ' Job groups come from the distinct Emp_JobGroupCode values of employees whose
            ' Emp_CorporateInit is not 'X' in either case. A null Emp_CorporateInit fails the
            ' <> test, so that employee adds no group. The inner joins drop any code missing
            ' from tblImpactAnalysisTermination or tblJobGroups. Only groups with
            ' Terminated_Total other than zero are kept, ordered by code. JobGrpCode joins
            ' code and name, so code 1A with name N gives '1A - N'. The bracketed subquery
            ' closed by '].' and UCase are Access SQL forms.
            Dim DA_ImpactAnalTermination_Data As New EVRAZO_CONNECTION.ADAPTER("SELECT tblImpactAnalysisTermination.Termination_Job_Total_Employee, tblImpactAnalysisTermination.Termination_Job_Male_Employee, tblImpactAnalysisTermination.Termination_Job_Female_Employee, tblImpactAnalysisTermination.Termination_Job_NonMinorities_Employee, tblImpactAnalysisTermination.Termination_Job_Minorities_Employee, tblImpactAnalysisTermination.Terminated_Total, tblImpactAnalysisTermination.Terminated_Males, tblImpactAnalysisTermination.Terminated_Female, tblImpactAnalysisTermination.Terminated_NonMinorities, tblImpactAnalysisTermination.Terminated_Minorities, tblImpactAnalysisTermination.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisTermination ON JGCode.JCode = tblImpactAnalysisTermination.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisTermination.Terminated_Total <> 0) ORDER BY JGCode.JCode;", DB_LOCATION)
            ' The dataset created here is replaced at once by the adapter's result, so only what
            ' RETURN_FILLED_DATASET returns is read.
            Dim Imp_Data As New DataSet
            ' The query runs at this point against DB_LOCATION. The Nothing and table-count checks
            ' below decide whether any rows are produced.
            Imp_Data = DA_ImpactAnalTermination_Data.RETURN_FILLED_DATASET

            ' When no data comes back, the table stays empty but is still attached and
            ' returned.
            If Not Imp_Data Is Nothing Then
                ' A returned dataset with no tables is treated the same as no data: the loop is
                ' skipped and an empty table is still returned.
                If Imp_Data.Tables.Count > 0 Then
                    ' Only the first table of the result is read. It holds the eleven count and
                    ' Notes columns plus the combined JobGrpCode.
                    Dim dt1 As DataTable = Imp_Data.Tables(0)
                    ' Rows arrive in the query's ORDER BY JGCode.JCode order, and they are added
                    ' in that same order. The report table is therefore sorted by job group code.
                    For Each ss As DataRow In dt1.Rows

                        ' The new row is detached and carries the current schema, with every
                        ' column DBNull until it is assigned below.
                        ImpactTermination_row = ImpctAnaly_Data_table.NewRow()

                        ' JobGroupCode holds the combined code-and-name text, not the bare
                        ' code.
                        ImpactTermination_row("JobGroupCode") = (ss("JobGrpCode"))
                        ' Every target column is typed String, so counts are stored as text;
                        ' for example, 12 becomes "12". DBNull stays DBNull.
                        ImpactTermination_row("Termination_Job_Total_Employee") = (ss("Termination_Job_Total_Employee"))
                        ImpactTermination_row("Termination_Job_Male_Employee") = (ss("Termination_Job_Male_Employee"))
                        ImpactTermination_row("Termination_Job_Female_Employee") = (ss("Termination_Job_Female_Employee"))
                        ImpactTermination_row("Termination_Job_NonMinorities_Employee") = (ss("Termination_Job_NonMinorities_Employee"))
                        ImpactTermination_row("Termination_Job_Minorities_Employee") = (ss("Termination_Job_Minorities_Employee"))

                        ' The WHERE clause drops rows where Terminated_Total is zero or null, so
                        ' every row reaching this line has a nonzero total. A group with 0
                        ' terminations appears in neither report.
                        ImpactTermination_row("Terminated_Total") = (ss("Terminated_Total"))
                        ' The per-group termination counts, unlike the total, can still be zero or
                        ' DBNull here.
                        ImpactTermination_row("Terminated_Males") = (ss("Terminated_Males"))
                        ImpactTermination_row("Terminated_Female") = (ss("Terminated_Female"))
                        ImpactTermination_row("Terminated_NonMinorities") = (ss("Terminated_NonMinorities"))
                        ImpactTermination_row("Terminated_Minorities") = (ss("Terminated_Minorities"))

                        ' All four pool values pass the job group's total employees and total
                        ' terminations. Only the group head count in the middle argument
                        ' changes.
                        ImpactTermination_row("Termination_Pool_Male_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Male_Employee")), (ss("Terminated_Total")))
                        ImpactTermination_row("Termination_Pool_Females_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Female_Employee")), (ss("Terminated_Total")))
                        ' The calculation functions read the raw values from the source row ss,
                        ' not the text copies already stored in this row. Any number conversion
                        ' therefore happens inside AAP_Functions.
                        ImpactTermination_row("Termination_Pool_NonMinorities_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_NonMinorities_Employee")), (ss("Terminated_Total")))
                        ImpactTermination_row("Termination_Pool_Minorities_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Minorities_Employee")), (ss("Terminated_Total")))

                        ' The total rate uses the job group totals. Each group rate pairs that
                        ' group's head count with that group's own terminations.
                        ImpactTermination_row("Rate_of_Termination_Total") = aap_fun.RateofSubmission((ss("Termination_Job_Total_Employee")), (ss("Terminated_Total")))
                        ' The male rate pairs the male head count with Terminated_Males. For
                        ' example, head count 20 with 5 terminated passes 20 and 5.
                        ImpactTermination_row("Rate_of_Termination_Male") = aap_fun.RateofSubmission((ss("Termination_Job_Male_Employee")), (ss("Terminated_Males")))
                        ImpactTermination_row("Rate_of_Termination_Female") = aap_fun.RateofSubmission((ss("Termination_Job_Female_Employee")), (ss("Terminated_Female")))
                        ImpactTermination_row("Rate_of_Termination_NonMinorities") = aap_fun.RateofSubmission((ss("Termination_Job_NonMinorities_Employee")), (ss("Terminated_NonMinorities")))
                        ImpactTermination_row("Rate_of_Termination_Minorities") = aap_fun.RateofSubmission((ss("Termination_Job_Minorities_Employee")), (ss("Terminated_Minorities")))

                        ' Adverse_impct_White receives the male/female comparison, as do
                        ' Standard_deviation_white and FishersExactTest_Women. In every such
                        ' call the male or nonminority arguments come before the female or
                        ' minority ones. Keep that order, because the functions take the two
                        ' groups by position.
                        ImpactTermination_row("Adverse_impct_White") = aap_fun.ImpactRatioTermination((ss("Termination_Job_Male_Employee")), (ss("Termination_Job_Female_Employee")), _
                                                                                                    (ss("Terminated_Males")), (ss("Terminated_Female")))
                        ' The minority pair follows the same order as the line above: the
                        ' nonminority head count and terminations come before the minority ones in
                        ' both argument pairs.
                        ImpactTermination_row("Adverse_impct_Minorities") = aap_fun.ImpactRatioTermination((ss("Termination_Job_NonMinorities_Employee")), (ss("Termination_Job_Minorities_Employee")), _
                                                                                                    (ss("Terminated_NonMinorities")), (ss("Terminated_Minorities")))

                        ' Unlike the impact ratio, this test also takes the job group totals. The
                        ' six arguments are total head count, the first and second group head
                        ' counts, total terminated, then first and second group terminations.
                        ImpactTermination_row("Standard_deviation_white") = aap_fun.TwoStandardDeviationTestTermination((ss("Termination_Job_Total_Employee")), _
                                                                                                         (ss("Termination_Job_Male_Employee")), (ss("Termination_Job_Female_Employee")), _
                                                                                                         (ss("Terminated_Total")), (ss("Terminated_Males")), (ss("Terminated_Female")))
                        ' This uses the same six-argument layout as the call above, with the
                        ' nonminority group in the first slot and the minority group in the
                        ' second.
                        ImpactTermination_row("Standard_deviation_Minorities") = aap_fun.TwoStandardDeviationTestTermination((ss("Termination_Job_Total_Employee")), _
                                                                                                         (ss("Termination_Job_NonMinorities_Employee")), (ss("Termination_Job_Minorities_Employee")), _
                                                                                                         (ss("Terminated_Total")), (ss("Terminated_NonMinorities")), (ss("Terminated_Minorities")))
                        ' The impact ratio is read back from this row as text, so the
                        ' Adverse_impct_White and Adverse_impct_Minorities assignments above
                        ' must come before these two Fisher calls. An unset column holds
                        ' DBNull, and the String cast would then throw InvalidCastException.
                        ImpactTermination_row("FishersExactTest_Women") = aap_fun.FisherExactProbabilityTestTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Male_Employee")), (ss("Termination_Job_Female_Employee")), (ss("Terminated_Males")), (ss("Terminated_Female")), CType(ImpactTermination_row("Adverse_impct_White"), String))
                        ' The Fisher test takes the total head count and both group head counts,
                        ' but not Terminated_Total, only the two group termination counts. The
                        ' ratio text comes last.
                        ImpactTermination_row("FishersExactTest_Minorities") = aap_fun.FisherExactProbabilityTestTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_NonMinorities_Employee")), (ss("Termination_Job_Minorities_Employee")), (ss("Terminated_NonMinorities")), (ss("Terminated_Minorities")), CType(ImpactTermination_row("Adverse_impct_Minorities"), String))

                        ' Notes are copied unchanged, including DBNull.
                        ImpactTermination_row("Notes") = ss("Notes")

                        ' The row joins the table only here, after every column is set. An
                        ' exception before this point leaves it out.
                        ImpctAnaly_Data_table.Rows.Add(ImpactTermination_row)
                    Next
                End If

            End If

            ' The table is attached once after the loop, whether or not any rows were added.
            DS_ImpactTermination = New DataSet
            ' The table attached here is the one created by Create_table_ImpactHiring at the start
            ' of this call. An earlier returned dataset keeps its own older table.
            DS_ImpactTermination.Tables.Add(ImpctAnaly_Data_table)

            ' The dataset passed here is the same object returned on the next lines, so anything
            ' InsertImageDataSet changes in it reaches the caller.
            aap_fun.InsertImageDataSet(DS_ImpactTermination)
            log.Debug("<<")
            Return DS_ImpactTermination

        Catch ex As Exception
            ' After the message box the function falls through to End Function and returns
            ' Nothing.
            log.Error("", ex)
            ' Only ex.Message is shown to the user. The full exception, with its stack trace, is
            ' written by log.Error just above.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try

        ' Reached only after an exception, so the caller gets Nothing.
        log.Debug("<<")
    End Function


    ''' <summary>
    ''' This runs the same query and row loop as Generate_ReportStep9, but builds the wider
    ''' MostFavored schema, fills the two MostFavored columns and uses the MostFavored variants of
    ''' the ratio and deviation tests. It also uses the Fisher test that reads both the ratio and
    ''' the deviation back from the row. Like the plain method, it shows a message box and returns
    ''' Nothing after an exception. Both methods share the same table field, so each call replaces
    ''' the table the other built, while datasets already returned keep their own.
    ''' </summary>
    Public Function Generate_ReportStep9_MostFavored() As DataSet
        ' The exit marker is written either before the Return or after the Catch block.
        log.Debug(">>")

        ' As in the plain report, one failing job group abandons the whole report.
        Try

            ' Each call gets a new AAP_Functions instance, built from the same period and location
            ' as the plain report.
            Dim aap_fun As New AAP_Functions(Period_Id, DB_LOCATION)
            ' Builds the wider schema with the two MostFavored columns. The keys written below
            ' must match it, since assigning to an unknown column name throws
            ' ArgumentException.
            Create_table_ImpactHiring_MostFavored()

            ' The SQL text is the same as in Generate_ReportStep9, so a change to the job-group
            ' selection or the Terminated_Total filter must be made in both places.
            Dim DA_ImpactAnalTermination_Data As New EVRAZO_CONNECTION.ADAPTER("SELECT tblImpactAnalysisTermination.Termination_Job_Total_Employee, tblImpactAnalysisTermination.Termination_Job_Male_Employee, tblImpactAnalysisTermination.Termination_Job_Female_Employee, tblImpactAnalysisTermination.Termination_Job_NonMinorities_Employee, tblImpactAnalysisTermination.Termination_Job_Minorities_Employee, tblImpactAnalysisTermination.Terminated_Total, tblImpactAnalysisTermination.Terminated_Males, tblImpactAnalysisTermination.Terminated_Female, tblImpactAnalysisTermination.Terminated_NonMinorities, tblImpactAnalysisTermination.Terminated_Minorities, tblImpactAnalysisTermination.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisTermination ON JGCode.JCode = tblImpactAnalysisTermination.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisTermination.Terminated_Total <> 0) ORDER BY JGCode.JCode;", DB_LOCATION)
            Dim Imp_Data As New DataSet
            ' A Nothing or table-less result leaves an empty MostFavored table, which is still
            ' attached and returned.
            Imp_Data = DA_ImpactAnalTermination_Data.RETURN_FILLED_DATASET

            If Not Imp_Data Is Nothing Then
                If Imp_Data.Tables.Count > 0 Then
                    Dim dt1 As DataTable = Imp_Data.Tables(0)
                    ' Rows are processed in ascending job group code order, as set by the query's
                    ' ORDER BY clause.
                    For Each ss As DataRow In dt1.Rows

                        ' This row takes the wider schema, so MostFavored_Female and
                        ' MostFavored_Minorities exist on it and start as DBNull.
                        ImpactTermination_row = ImpctAnaly_Data_table.NewRow()

                        ' The combined "code - name" text is stored in JobGroupCode here too.
                        ImpactTermination_row("JobGroupCode") = (ss("JobGrpCode"))
                        ImpactTermination_row("Termination_Job_Total_Employee") = (ss("Termination_Job_Total_Employee"))
                        ImpactTermination_row("Termination_Job_Male_Employee") = (ss("Termination_Job_Male_Employee"))
                        ImpactTermination_row("Termination_Job_Female_Employee") = (ss("Termination_Job_Female_Employee"))
                        ImpactTermination_row("Termination_Job_NonMinorities_Employee") = (ss("Termination_Job_NonMinorities_Employee"))
                        ImpactTermination_row("Termination_Job_Minorities_Employee") = (ss("Termination_Job_Minorities_Employee"))

                        ' The WHERE filter guarantees this value is nonzero, just as in the plain
                        ' report.
                        ImpactTermination_row("Terminated_Total") = (ss("Terminated_Total"))
                        ImpactTermination_row("Terminated_Males") = (ss("Terminated_Males"))
                        ImpactTermination_row("Terminated_Female") = (ss("Terminated_Female"))
                        ImpactTermination_row("Terminated_NonMinorities") = (ss("Terminated_NonMinorities"))
                        ImpactTermination_row("Terminated_Minorities") = (ss("Terminated_Minorities"))

                        ' The pool percentages and the five rates below are computed exactly as in
                        ' Generate_ReportStep9. Only the columns from MostFavored onward differ
                        ' between the two reports.
                        ImpactTermination_row("Termination_Pool_Male_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Male_Employee")), (ss("Terminated_Total")))
                        ImpactTermination_row("Termination_Pool_Females_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Female_Employee")), (ss("Terminated_Total")))
                        ImpactTermination_row("Termination_Pool_NonMinorities_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_NonMinorities_Employee")), (ss("Terminated_Total")))
                        ImpactTermination_row("Termination_Pool_Minorities_Per") = aap_fun.PercentageTermination((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Minorities_Employee")), (ss("Terminated_Total")))

                        ' A change to how rates are computed must be made in both Generate methods
                        ' to keep the two reports consistent.
                        ImpactTermination_row("Rate_of_Termination_Total") = aap_fun.RateofSubmission((ss("Termination_Job_Total_Employee")), (ss("Terminated_Total")))
                        ImpactTermination_row("Rate_of_Termination_Male") = aap_fun.RateofSubmission((ss("Termination_Job_Male_Employee")), (ss("Terminated_Males")))
                        ImpactTermination_row("Rate_of_Termination_Female") = aap_fun.RateofSubmission((ss("Termination_Job_Female_Employee")), (ss("Terminated_Female")))
                        ImpactTermination_row("Rate_of_Termination_NonMinorities") = aap_fun.RateofSubmission((ss("Termination_Job_NonMinorities_Employee")), (ss("Terminated_NonMinorities")))
                        ImpactTermination_row("Rate_of_Termination_Minorities") = aap_fun.RateofSubmission((ss("Termination_Job_Minorities_Employee")), (ss("Terminated_Minorities")))

                        ' The final flag is True for the male/female pair and False for the
                        ' nonminority/minority pair. The MostFavored, ImpactRatio,
                        ' TwoStandardDeviation and Fisher calls for one pair must all pass the
                        ' same flag.
                        ImpactTermination_row("MostFavored_Female") = aap_fun.MostFavoredTermination((ss("Termination_Job_Male_Employee")), (ss("Termination_Job_Female_Employee")), (ss("Terminated_Males")), (ss("Terminated_Female")), True)
                        ' Only the minority result goes through
                        ' MostFavoredNonMinMinToLongNames. The female result is stored exactly
                        ' as returned.
                        ImpactTermination_row("MostFavored_Minorities") = aap_fun.MostFavoredNonMinMinToLongNames(aap_fun.MostFavoredTermination((ss("Termination_Job_NonMinorities_Employee")), (ss("Termination_Job_Minorities_Employee")), (ss("Terminated_NonMinorities")), (ss("Terminated_Minorities")), False))

                        ' This replaces ImpactRatioTermination from the plain report and adds the
                        ' pair flag. True here matches the flag passed for MostFavored_Female.
                        ImpactTermination_row("Adverse_impct_White") = aap_fun.ImpactRatioMostFavoredTermination((ss("Termination_Job_Male_Employee")), (ss("Termination_Job_Female_Employee")), _
                                                                                                    (ss("Terminated_Males")), (ss("Terminated_Female")), True)
                        ' False matches the flag used for MostFavored_Minorities. The nonminority
                        ' arguments still come before the minority ones.
                        ImpactTermination_row("Adverse_impct_Minorities") = aap_fun.ImpactRatioMostFavoredTermination((ss("Termination_Job_NonMinorities_Employee")), (ss("Termination_Job_Minorities_Employee")), _
                                                                                                    (ss("Terminated_NonMinorities")), (ss("Terminated_Minorities")), False)

                        ' This takes the same six arguments as
                        ' TwoStandardDeviationTestTermination, plus the pair flag. Its result is
                        ' read back by the Fisher call for the same pair, so it must stay before
                        ' that call.
                        ImpactTermination_row("Standard_deviation_white") = aap_fun.TwoStandardDeviationTestMostFavoredTermination((ss("Termination_Job_Total_Employee")), _
                                                                                                         (ss("Termination_Job_Male_Employee")), (ss("Termination_Job_Female_Employee")), _
                                                                                                         (ss("Terminated_Total")), (ss("Terminated_Males")), (ss("Terminated_Female")), True)
                        ' The minority deviation is stored before the minority Fisher call, which
                        ' passes this column's value on.
                        ImpactTermination_row("Standard_deviation_Minorities") = aap_fun.TwoStandardDeviationTestMostFavoredTermination((ss("Termination_Job_Total_Employee")), _
                                                                                                         (ss("Termination_Job_NonMinorities_Employee")), (ss("Termination_Job_Minorities_Employee")), _
                                                                                                         (ss("Terminated_Total")), (ss("Terminated_NonMinorities")), (ss("Terminated_Minorities")), False)

                        ' This variant calls FisherExactProbabilityTest, not the Termination
                        ' one. It reads both the impact ratio and the standard deviation back
                        ' from this row, so the assignments above must run first. The ratio is
                        ' cast to String, and the standard deviation is passed as the stored
                        ' object.
                        ImpactTermination_row("FishersExactTest_Women") = aap_fun.FisherExactProbabilityTest((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_Male_Employee")), (ss("Termination_Job_Female_Employee")), (ss("Terminated_Males")), (ss("Terminated_Female")), CType(ImpactTermination_row("Adverse_impct_White"), String), ImpactTermination_row("Standard_deviation_white"), True)
                        ' The minority Fisher call reads Adverse_impct_Minorities and
                        ' Standard_deviation_Minorities from this row and passes False, matching
                        ' the flag used for that pair's other three calls.
                        ImpactTermination_row("FishersExactTest_Minorities") = aap_fun.FisherExactProbabilityTest((ss("Termination_Job_Total_Employee")), (ss("Termination_Job_NonMinorities_Employee")), (ss("Termination_Job_Minorities_Employee")), (ss("Terminated_NonMinorities")), (ss("Terminated_Minorities")), CType(ImpactTermination_row("Adverse_impct_Minorities"), String), ImpactTermination_row("Standard_deviation_Minorities"), False)

                        ' Notes are copied unchanged, including DBNull. The String column allows
                        ' nulls by default.
                        ImpactTermination_row("Notes") = ss("Notes")

                        ' The row is added only after all twenty-nine columns are set. An
                        ' exception before this line leaves the row out and ends the whole call.
                        ImpctAnaly_Data_table.Rows.Add(ImpactTermination_row)
                    Next
                End If

            End If

            DS_ImpactTermination = New DataSet
            ' The table attached here is the one just built by
            ' Create_table_ImpactHiring_MostFavored.
            DS_ImpactTermination.Tables.Add(ImpctAnaly_Data_table)

            ' InsertImageDataSet receives the dataset only after the table has been attached.
            aap_fun.InsertImageDataSet(DS_ImpactTermination)
            log.Debug("<<")
            ' The caller receives the same dataset that InsertImageDataSet was given.
            Return DS_ImpactTermination

        Catch ex As Exception
            log.Error("", ex)
            ' The message box blocks until the user dismisses it. The method then falls through to
            ' End Function.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try

        ' This is reached only after an exception, so the function returns Nothing here.
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Same columns as Create_table_ImpactHiring, plus MostFavored_Female and
    ''' MostFavored_Minorities after the rate columns. The order here sets the table's column
    ''' layout. The names must match the keys written in Generate_ReportStep9_MostFavored.
    ''' </summary>
    Public Sub Create_table_ImpactHiring_MostFavored()
        ' This is public, and it replaces the table field without touching any dataset already
        ' returned.
        log.Debug(">>")

        ' The table name matches the plain schema's, so consumers can tell the two layouts apart
        ' only by whether the MostFavored columns are present.
        ImpctAnaly_Data_table = New DataTable("TerminationStep9")

        ' A DataColumn created by name alone already defaults to String. The explicit assignment
        ' below keeps that type visible.
        Dim Dtcol2 As New DataColumn("JobGroupCode")
        ' Counts, percentages, ratios and test results all share this String type, so values
        ' are converted to text when assigned.
        Dtcol2.DataType = System.Type.GetType("System.String")
        ' Adding a second column with an existing name throws DuplicateNameException. Every name
        ' in this method is distinct.
        ImpctAnaly_Data_table.Columns.Add(Dtcol2)

        ' The ten count columns follow the same order as the query's first ten selected columns:
        ' five head counts, then five termination counts.
        Dim Termination_Job_Total_Employee_1 As New DataColumn("Termination_Job_Total_Employee")
        Termination_Job_Total_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Total_Employee_1)

        Dim Termination_Job_Male_Employee_1 As New DataColumn("Termination_Job_Male_Employee")
        Termination_Job_Male_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Male_Employee_1)

        Dim Termination_Job_Female_Employee_1 As New DataColumn("Termination_Job_Female_Employee")
        Termination_Job_Female_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Female_Employee_1)

        Dim Termination_Job_NonMinorities_Employee_1 As New DataColumn("Termination_Job_NonMinorities_Employee")
        Termination_Job_NonMinorities_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_NonMinorities_Employee_1)

        Dim Termination_Job_Minorities_Employee_1 As New DataColumn("Termination_Job_Minorities_Employee")
        Termination_Job_Minorities_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Minorities_Employee_1)

        ' Terminated_Total is stored as text, even though the query guarantees it is nonzero.
        Dim Terminated_Total_1 As New DataColumn("Terminated_Total")
        Terminated_Total_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Total_1)

        Dim Terminated_Males_1 As New DataColumn("Terminated_Males")
        Terminated_Males_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Males_1)

        Dim Terminated_Female_1 As New DataColumn("Terminated_Female")
        Terminated_Female_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Female_1)

        Dim Terminated_NonMinorities_1 As New DataColumn("Terminated_NonMinorities")
        Terminated_NonMinorities_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_NonMinorities_1)

        Dim Terminated_Minorities_1 As New DataColumn("Terminated_Minorities")
        Terminated_Minorities_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Minorities_1)


        ' The four pool columns hold the PercentageTermination results, one for each group.
        Dim Termination_Pool_Male_Per As New DataColumn("Termination_Pool_Male_Per")
        Termination_Pool_Male_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_Male_Per)

        Dim Termination_Pool_Females_Per As New DataColumn("Termination_Pool_Females_Per")
        Termination_Pool_Females_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_Females_Per)

        Dim Termination_Pool_NonMinorities_Per As New DataColumn("Termination_Pool_NonMinorities_Per")
        Termination_Pool_NonMinorities_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_NonMinorities_Per)

        Dim Termination_Pool_Minorities_Per As New DataColumn("Termination_Pool_Minorities_Per")
        Termination_Pool_Minorities_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_Minorities_Per)

        ' The five rate columns follow, with the total first, matching the order of the
        ' RateofSubmission calls.
        Dim Rate_of_Termination_Total As New DataColumn("Rate_of_Termination_Total")
        Rate_of_Termination_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Total)

        Dim Rate_of_Termination_Male As New DataColumn("Rate_of_Termination_Male")
        Rate_of_Termination_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Male)

        Dim Rate_of_Termination_Female As New DataColumn("Rate_of_Termination_Female")
        Rate_of_Termination_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Female)

        Dim Rate_of_Termination_NonMinorities As New DataColumn("Rate_of_Termination_NonMinorities")
        Rate_of_Termination_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_NonMinorities)

        Dim Rate_of_Termination_Minorities As New DataColumn("Rate_of_Termination_Minorities")
        Rate_of_Termination_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Minorities)

        ' Columns are read and written by name, so this position affects only column order when
        ' the table is listed or bound. It does not affect lookups.
        Dim MostFavored_Female As New DataColumn("MostFavored_Female")
        MostFavored_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(MostFavored_Female)

        Dim MostFavored_Minorities As New DataColumn("MostFavored_Minorities")
        MostFavored_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(MostFavored_Minorities)

        ' Adverse_impct_White holds the male/female ratio, which the Fisher calls later read back
        ' from the row.
        Dim Adverse_impct_White As New DataColumn("Adverse_impct_White")
        Adverse_impct_White.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_White)

        Dim Adverse_impct_Minorities As New DataColumn("Adverse_impct_Minorities")
        Adverse_impct_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_Minorities)

        ' The deviation columns are also read back by the MostFavored Fisher calls, so they must
        ' exist in this schema.
        Dim Standard_deviation_white As New DataColumn("Standard_deviation_white")
        Standard_deviation_white.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_white)

        Dim Standard_deviation_Minorities As New DataColumn("Standard_deviation_Minorities")
        Standard_deviation_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_Minorities)

        ' The Fisher results are the last computed columns before Notes.
        Dim FishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        FishersExactTest_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Women)

        Dim FishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        FishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Minorities)

        ' Notes is the final column in both schemas.
        Dim Notes_1 As New DataColumn("Notes")
        Notes_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Notes_1)

        ' After this, the field holds an empty table with twenty-nine String columns.
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Schema for the plain report. It has no MostFavored columns, so Generate_ReportStep9 must
    ''' not write them.
    ''' </summary>
    Public Sub Create_table_ImpactHiring()
        ' This is public, and like the MostFavored variant it replaces the shared table field each
        ' time it runs.
        log.Debug(">>")

        ' A new table is created on each call, so rows from an earlier report never carry over.
        ImpctAnaly_Data_table = New DataTable("TerminationStep9")

        ' The column order matches the MostFavored schema up to the rate columns.
        Dim Dtcol2 As New DataColumn("JobGroupCode")
        Dtcol2.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Dtcol2)

        Dim Termination_Job_Total_Employee_1 As New DataColumn("Termination_Job_Total_Employee")
        Termination_Job_Total_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Total_Employee_1)

        Dim Termination_Job_Male_Employee_1 As New DataColumn("Termination_Job_Male_Employee")
        Termination_Job_Male_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Male_Employee_1)

        Dim Termination_Job_Female_Employee_1 As New DataColumn("Termination_Job_Female_Employee")
        Termination_Job_Female_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Female_Employee_1)

        Dim Termination_Job_NonMinorities_Employee_1 As New DataColumn("Termination_Job_NonMinorities_Employee")
        Termination_Job_NonMinorities_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_NonMinorities_Employee_1)

        Dim Termination_Job_Minorities_Employee_1 As New DataColumn("Termination_Job_Minorities_Employee")
        Termination_Job_Minorities_Employee_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Job_Minorities_Employee_1)

        ' Termination counts are stored as text, just like the head counts above them.
        Dim Terminated_Total_1 As New DataColumn("Terminated_Total")
        Terminated_Total_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Total_1)

        Dim Terminated_Males_1 As New DataColumn("Terminated_Males")
        Terminated_Males_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Males_1)

        Dim Terminated_Female_1 As New DataColumn("Terminated_Female")
        Terminated_Female_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Female_1)

        Dim Terminated_NonMinorities_1 As New DataColumn("Terminated_NonMinorities")
        Terminated_NonMinorities_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_NonMinorities_1)

        Dim Terminated_Minorities_1 As New DataColumn("Terminated_Minorities")
        Terminated_Minorities_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Terminated_Minorities_1)


        ' The pool percentage columns sit in the same positions in both schemas.
        Dim Termination_Pool_Male_Per As New DataColumn("Termination_Pool_Male_Per")
        Termination_Pool_Male_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_Male_Per)

        Dim Termination_Pool_Females_Per As New DataColumn("Termination_Pool_Females_Per")
        Termination_Pool_Females_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_Females_Per)

        Dim Termination_Pool_NonMinorities_Per As New DataColumn("Termination_Pool_NonMinorities_Per")
        Termination_Pool_NonMinorities_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_NonMinorities_Per)

        Dim Termination_Pool_Minorities_Per As New DataColumn("Termination_Pool_Minorities_Per")
        Termination_Pool_Minorities_Per.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Termination_Pool_Minorities_Per)

        ' The five rate columns follow the pool columns in the same order as in the MostFavored
        ' schema.
        Dim Rate_of_Termination_Total As New DataColumn("Rate_of_Termination_Total")
        Rate_of_Termination_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Total)

        Dim Rate_of_Termination_Male As New DataColumn("Rate_of_Termination_Male")
        Rate_of_Termination_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Male)

        Dim Rate_of_Termination_Female As New DataColumn("Rate_of_Termination_Female")
        Rate_of_Termination_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Female)

        Dim Rate_of_Termination_NonMinorities As New DataColumn("Rate_of_Termination_NonMinorities")
        Rate_of_Termination_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_NonMinorities)

        Dim Rate_of_Termination_Minorities As New DataColumn("Rate_of_Termination_Minorities")
        Rate_of_Termination_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Termination_Minorities)


        ' Here the adverse impact columns come right after the rates, because this schema has no
        ' MostFavored columns between them.
        Dim Adverse_impct_White As New DataColumn("Adverse_impct_White")
        Adverse_impct_White.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_White)

        Dim Adverse_impct_Minorities As New DataColumn("Adverse_impct_Minorities")
        Adverse_impct_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_Minorities)

        ' The deviation columns are written by the plain report, but its Fisher calls read back
        ' only the ratio, not the deviation.
        Dim Standard_deviation_white As New DataColumn("Standard_deviation_white")
        Standard_deviation_white.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_white)

        Dim Standard_deviation_Minorities As New DataColumn("Standard_deviation_Minorities")
        Standard_deviation_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_Minorities)

        ' The Fisher columns must be added after the ratio columns only by name. The order in
        ' which the Generate method writes them is what matters.
        Dim FishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        FishersExactTest_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Women)

        Dim FishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        FishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Minorities)

        ' Notes is nullable, so a source DBNull copies in without error.
        Dim Notes_1 As New DataColumn("Notes")
        Notes_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Notes_1)

        ' After this, the field holds an empty table with twenty-seven String columns, two fewer
        ' than the MostFavored layout.
        log.Debug("<<")
    End Sub

End Class
