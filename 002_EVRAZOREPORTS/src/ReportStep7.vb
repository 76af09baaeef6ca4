' Builds the hiring impact analysis for one period as a DataSet that holds a single table named
' "HiringAnalysisStep7", in a standard variant and a most-favored variant. Each generate method
' replaces the shared table field with a new table and calls its matching Create_table method to
' add the columns. It then runs the same Access query over job groups with external hires and
' copies each result row's applicant and hire counts into the table. It also adds figures computed
' by AAP_Functions for that row. The table field and the current-row field are shared by all
' methods, so the column layout must be built after the new table exists and before any row is
' made, and two calls on one instance must not overlap. On any exception the error is logged and
' shown in a message box, and the generate method returns Nothing.
Imports log4net
Imports System.Reflection
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
Public Class ReportStep7
    ''' <summary>
    ''' Each report method puts a new table here and builds its columns. Its name identifies it
    ''' inside the returned DataSet.
    ''' </summary>
    Dim ImpctAnaly_Data_table As New DataTable("HiringAnalysisStep7")
    ''' <summary>
    ''' Holds the row being filled for the current query row. It is shared instance state, so each
    ''' loop pass replaces it with a fresh NewRow from the current table before setting values.
    ''' </summary>
    Dim ImpactHiring_row As DataRow
    ''' <summary>
    ''' Database location given to the constructor. It is passed unchanged to both AAP_Functions and
    ''' ADAPTER, so the query and the computations read the same database.
    ''' </summary>
    Dim DB_LOCATION As String
    Dim strsql As String
    ''' <summary>
    ''' Reporting period given to the constructor. This class only passes it to AAP_Functions and
    ''' never uses it in its own query.
    ''' </summary>
    Dim Period_ID As Integer
    ''' <summary>
    ''' The logger is named after the declaring type, found through reflection. Every method writes
    ''' "&gt;&gt;" on entry and "&lt;&lt;" on exit at Debug level.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New(PeriodId As Integer, DBLocation As String)
        ' log4net is configured from the application's XML configuration each time an instance is
        ' created, before the first log call is made.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = PeriodId
        DB_LOCATION = DBLocation
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds the standard report, which compares fixed group pairs: males against females and
    ''' non-minorities against minorities. It returns a DataSet containing the filled table. If any
    ''' step throws, it returns Nothing after logging the error and showing the message.
    ''' </summary>
    Public Function Generate_ReportStep7() As DataSet
        log.Debug(">>")
        Try
            ' AAP_Functions is created once per call with the same period and database location,
            ' and it is used for every computed column and for the final InsertImageDataSet step.
            Dim AAPFunctions As New AAP_Functions(Period_ID, DB_LOCATION)
            ' A new table is needed on every call because a DataTable can belong to only one
            ' DataSet. Reusing the table already added to a DataSet returned earlier would make
            ' Tables.Add throw on the second call.
            ImpctAnaly_Data_table = New DataTable("HiringAnalysisStep7")
            ' This must come after the table is replaced and before NewRow is called. Otherwise
            ' the row would have no columns, and setting Item by name would throw.
            Create_table_ImpactHiring()

            ' The bracketed subquery followed by a period is Access/Jet syntax for a derived
            ' table. It yields each distinct employee job group code whose corporate flag,
            ' uppercased, is not 'X'. Those codes are joined to the hiring analysis table and to
            ' the job group names. Only groups with a non-zero external hire total are kept,
            ' ordered by code. JobGrpCode joins the code and the name, so code "1A" with name
            ' "Managers" becomes "1A - Managers".
            Dim ADAP As New ADAPTER("SELECT tblImpactAnalysisHiring.Applicant_Job_Total, tblImpactAnalysisHiring.Applicant_Job_Male, tblImpactAnalysisHiring.Applicant_Job_Female, tblImpactAnalysisHiring.Applicant_Job_SexUnknown, tblImpactAnalysisHiring.Applicant_Job_NonMinorities, tblImpactAnalysisHiring.Applicant_Job_Minorities, tblImpactAnalysisHiring.Applicant_Job_RaceUnknown, tblImpactAnalysisHiring.External_Hires_Total, tblImpactAnalysisHiring.External_Hires_Males, tblImpactAnalysisHiring.External_Hires_Female, tblImpactAnalysisHiring.External_Hires_NonMinorities, tblImpactAnalysisHiring.External_Hires_Minorities, tblImpactAnalysisHiring.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisHiring ON JGCode.JCode = tblImpactAnalysisHiring.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode Where tblImpactAnalysisHiring.External_Hires_Total <> 0 ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim DS As New DataSet
            ' The DataSet from the New line is discarded and replaced by the adapter's result. If
            ' that result is Nothing or has no tables, the loop is skipped and the report still
            ' returns with an empty table that has all its columns.
            DS = ADAP.RETURN_FILLED_DATASET
            If DS IsNot Nothing Then
                If DS.Tables.Count > 0 Then
                    Dim DT As DataTable = DS.Tables(0)
                    ' Each query row produces exactly one report row, in the query's job group
                    ' order.
                    For Each DR As DataRow In DT.Rows
                        ImpactHiring_row = ImpctAnaly_Data_table.NewRow

                        ' The raw counts are copied as they are. Because every report column is
                        ' typed String, the counts are held as text in the report.
                        ImpactHiring_row.Item("JobGrpCode") = DR.Item("JobGrpCode")
                        ImpactHiring_row.Item("Applicant_Job_Total") = DR.Item("Applicant_Job_Total")
                        ImpactHiring_row.Item("Applicant_Job_Male") = DR.Item("Applicant_Job_Male")
                        ImpactHiring_row.Item("Applicant_Job_Female") = DR.Item("Applicant_Job_Female")
                        ImpactHiring_row.Item("Applicant_Job_SexUnknown") = DR.Item("Applicant_Job_SexUnknown")
                        ImpactHiring_row.Item("Applicant_Job_NonMinorities") = DR.Item("Applicant_Job_NonMinorities")
                        ImpactHiring_row.Item("Applicant_Job_Minorities") = DR.Item("Applicant_Job_Minorities")
                        ImpactHiring_row.Item("Applicant_Job_RaceUnknown") = DR.Item("Applicant_Job_RaceUnknown")

                        ImpactHiring_row.Item("External_Hires_Total") = DR.Item("External_Hires_Total")
                        ImpactHiring_row.Item("External_Hires_Males") = DR.Item("External_Hires_Males")
                        ImpactHiring_row.Item("External_Hires_Female") = DR.Item("External_Hires_Female")
                        ImpactHiring_row.Item("External_Hires_NonMinorities") = DR.Item("External_Hires_NonMinorities")
                        ImpactHiring_row.Item("External_Hires_Minorities") = DR.Item("External_Hires_Minorities")

                        ' Each pool percentage passes the applicant total first and the group's
                        ' applicant count second. Unknown sex and unknown race get their own
                        ' percentage columns, even though they have no hire-rate column.
                        ImpactHiring_row.Item("Percentage_Pool_Male") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Male"))
                        ImpactHiring_row.Item("Percentage_Pool_Females") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Female"))
                        ImpactHiring_row.Item("Percentage_Pool_SexUnknown") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_SexUnknown"))
                        ImpactHiring_row.Item("Percentage_Pool_NonMinorities") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_NonMinorities"))
                        ImpactHiring_row.Item("Percentage_Pool_Minorities") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Minorities"))
                        ImpactHiring_row.Item("Percentage_Pool_RaceUnknown") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_RaceUnknown"))

                        ' Each hire rate pairs an applicant count with the matching external hire
                        ' count. The total rate uses the overall totals, and the group rates use
                        ' each group's own applicants and hires.
                        ImpactHiring_row.Item("Rate_of_Hire_Total") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Total"), DR.Item("External_Hires_Total"))
                        ImpactHiring_row.Item("Rate_of_Hire_Male") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Male"), DR.Item("External_Hires_Males"))
                        ImpactHiring_row.Item("Rate_of_Hire_Female") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Female"))
                        ImpactHiring_row.Item("Rate_of_Hire_NonMinorities") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_NonMinorities"), DR.Item("External_Hires_NonMinorities"))
                        ImpactHiring_row.Item("Rate_of_Hire_Minorities") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_Minorities"))

                        ' The impact ratio takes the comparison group's applicant count, then the
                        ' studied group's applicant count, then the hires for each, in that same
                        ' order. The race ratio follows the same pattern with non-minorities as
                        ' the comparison group.
                        ImpactHiring_row.Item("Adverse_impct_Women") = AAPFunctions.ImpactRatio(DR.Item("Applicant_Job_Male"), DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Males"), DR.Item("External_Hires_Female"))
                        ImpactHiring_row.Item("Adverse_impct_Minorities") = AAPFunctions.ImpactRatio(DR.Item("Applicant_Job_NonMinorities"), DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_NonMinorities"), DR.Item("External_Hires_Minorities"))

                        ' The applicant base excludes unknown sex. For example, 50 applicants with
                        ' 5 of unknown sex pass 45. CInt throws on a DBNull count, and the Catch
                        ' block handles that. The race test below subtracts the unknown-race count
                        ' in the same way.
                        ImpactHiring_row.Item("Standard_deviation_Women") = AAPFunctions.TwoStandardDeviationTest(CInt(DR.Item("Applicant_Job_Total")) - CInt(DR.Item("Applicant_Job_SexUnknown")), DR.Item("Applicant_Job_Male"), DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Total"), DR.Item("External_Hires_Males"), DR.Item("External_Hires_Female"))
                        ImpactHiring_row.Item("Standard_deviation_Minorities") = AAPFunctions.TwoStandardDeviationTest(CInt(DR.Item("Applicant_Job_Total")) - CInt(DR.Item("Applicant_Job_RaceUnknown")), DR.Item("Applicant_Job_NonMinorities"), DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_Total"), DR.Item("External_Hires_NonMinorities"), DR.Item("External_Hires_Minorities"))

                        ' The Fisher test reads the impact ratio and standard deviation results
                        ' back from the row being built, so those two columns must be set before
                        ' this line. The final Boolean is True for the sex comparison and False
                        ' for the race comparison.
                        ImpactHiring_row.Item("FishersExactTest_Women") = AAPFunctions.FisherExactProbabilityTest(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Male"), DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Males"), DR.Item("External_Hires_Female"), ImpactHiring_row.Item("Adverse_impct_Women"), ImpactHiring_row.Item("Standard_deviation_Women"), True)
                        ImpactHiring_row.Item("FishersExactTest_Minorities") = AAPFunctions.FisherExactProbabilityTest(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_NonMinorities"), DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_NonMinorities"), DR.Item("External_Hires_Minorities"), ImpactHiring_row.Item("Adverse_impct_Minorities"), ImpactHiring_row.Item("Standard_deviation_Minorities"), False)

                        ' Notes are carried through from the hiring analysis table unchanged.
                        ImpactHiring_row.Item("Notes") = DR.Item("Notes")

                        ' The row is added only after every column is set, so a failure partway
                        ' through a row leaves that row out of the table.
                        ImpctAnaly_Data_table.Rows.Add(ImpactHiring_row)

                    Next
                End If
            End If
            ' The report DataSet is new on each call, so the caller owns both it and the table it
            ' holds.
            Dim DSET_report As New DataSet

            ' The table is attached before InsertImageDataSet is called, so that call receives a
            ' DataSet that already contains the hiring table.
            DSET_report.Tables.Add(ImpctAnaly_Data_table)

            'tables
            AAPFunctions.InsertImageDataSet(DSET_report)

            log.Debug("<<")

            Return DSET_report
        Catch ex As Exception
            ' The exception is logged with its stack trace under an empty message before the user
            ' sees it.
            log.Error("", ex)
            ' A modal message box blocks the calling thread until the user dismisses it, so this
            ' method is only suitable for interactive use.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only through the Catch block. The function falls off its end here, so the caller
        ' receives Nothing rather than a partial DataSet.
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Same flow as Generate_ReportStep7, with the same query and the same copied and percentage
    ''' columns. It adds most-favored group columns, and its impact ratio and standard deviation
    ''' figures come from the most-favored forms of those calls, each given a True or False flag for
    ''' sex or race. It returns Nothing after an exception.
    ''' </summary>
    Public Function Generate_ReportStep7_MostFavored() As DataSet
        log.Debug(">>")
        Try
            ' One AAP_Functions instance supplies every computed column in this variant and also
            ' handles the final InsertImageDataSet step.
            Dim AAPFunctions As New AAP_Functions(Period_ID, DB_LOCATION)
            ' The table keeps the same name as in the standard variant, so code that looks the
            ' table up by name works with either report.
            ImpctAnaly_Data_table = New DataTable("HiringAnalysisStep7")
            ' This variant's layout adds MostFavored_Female and MostFavored_Minorities, so it must
            ' be used instead of Create_table_ImpactHiring. Otherwise the assignments to those
            ' columns would throw.
            Create_table_ImpactHiring_MostFavored()

            ' The query text is identical to the standard report's. Any change to filters or
            ' columns must be made in both places to keep the two reports over the same job
            ' groups.
            Dim ADAP As New ADAPTER("SELECT tblImpactAnalysisHiring.Applicant_Job_Total, tblImpactAnalysisHiring.Applicant_Job_Male, tblImpactAnalysisHiring.Applicant_Job_Female, tblImpactAnalysisHiring.Applicant_Job_SexUnknown, tblImpactAnalysisHiring.Applicant_Job_NonMinorities, tblImpactAnalysisHiring.Applicant_Job_Minorities, tblImpactAnalysisHiring.Applicant_Job_RaceUnknown, tblImpactAnalysisHiring.External_Hires_Total, tblImpactAnalysisHiring.External_Hires_Males, tblImpactAnalysisHiring.External_Hires_Female, tblImpactAnalysisHiring.External_Hires_NonMinorities, tblImpactAnalysisHiring.External_Hires_Minorities, tblImpactAnalysisHiring.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisHiring ON JGCode.JCode = tblImpactAnalysisHiring.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode Where tblImpactAnalysisHiring.External_Hires_Total <> 0 ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim DS As New DataSet
            DS = ADAP.RETURN_FILLED_DATASET
            If DS IsNot Nothing Then
                If DS.Tables.Count > 0 Then
                    Dim DT As DataTable = DS.Tables(0)
                    For Each DR As DataRow In DT.Rows
                        ' As in the standard report, each query row gets a fresh row from the
                        ' current table before any column is set.
                        ImpactHiring_row = ImpctAnaly_Data_table.NewRow

                        ImpactHiring_row.Item("JobGrpCode") = DR.Item("JobGrpCode")
                        ImpactHiring_row.Item("Applicant_Job_Total") = DR.Item("Applicant_Job_Total")
                        ImpactHiring_row.Item("Applicant_Job_Male") = DR.Item("Applicant_Job_Male")
                        ImpactHiring_row.Item("Applicant_Job_Female") = DR.Item("Applicant_Job_Female")
                        ImpactHiring_row.Item("Applicant_Job_SexUnknown") = DR.Item("Applicant_Job_SexUnknown")
                        ImpactHiring_row.Item("Applicant_Job_NonMinorities") = DR.Item("Applicant_Job_NonMinorities")
                        ImpactHiring_row.Item("Applicant_Job_Minorities") = DR.Item("Applicant_Job_Minorities")
                        ImpactHiring_row.Item("Applicant_Job_RaceUnknown") = DR.Item("Applicant_Job_RaceUnknown")

                        ImpactHiring_row.Item("External_Hires_Total") = DR.Item("External_Hires_Total")
                        ImpactHiring_row.Item("External_Hires_Males") = DR.Item("External_Hires_Males")
                        ImpactHiring_row.Item("External_Hires_Female") = DR.Item("External_Hires_Female")
                        ImpactHiring_row.Item("External_Hires_NonMinorities") = DR.Item("External_Hires_NonMinorities")
                        ImpactHiring_row.Item("External_Hires_Minorities") = DR.Item("External_Hires_Minorities")

                        ImpactHiring_row.Item("Percentage_Pool_Male") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Male"))
                        ImpactHiring_row.Item("Percentage_Pool_Females") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Female"))
                        ImpactHiring_row.Item("Percentage_Pool_SexUnknown") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_SexUnknown"))
                        ImpactHiring_row.Item("Percentage_Pool_NonMinorities") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_NonMinorities"))
                        ImpactHiring_row.Item("Percentage_Pool_Minorities") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Minorities"))
                        ImpactHiring_row.Item("Percentage_Pool_RaceUnknown") = AAPFunctions.Percentage(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_RaceUnknown"))

                        ImpactHiring_row.Item("Rate_of_Hire_Total") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Total"), DR.Item("External_Hires_Total"))
                        ImpactHiring_row.Item("Rate_of_Hire_Male") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Male"), DR.Item("External_Hires_Males"))
                        ImpactHiring_row.Item("Rate_of_Hire_Female") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Female"))
                        ImpactHiring_row.Item("Rate_of_Hire_NonMinorities") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_NonMinorities"), DR.Item("External_Hires_NonMinorities"))
                        ImpactHiring_row.Item("Rate_of_Hire_Minorities") = AAPFunctions.RateofSubmission(DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_Minorities"))

                        ' The sex comparison's MostFavored result is stored directly. The True
                        ' flag selects the sex comparison, and the arguments give male then female
                        ' applicants, then male then female hires.
                        ImpactHiring_row.Item("MostFavored_Female") = AAPFunctions.MostFavored(DR.Item("Applicant_Job_Male"), DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Males"), DR.Item("External_Hires_Female"), True)
                        ' The race comparison's MostFavored result, called with False, is passed
                        ' through MostFavoredNonMinMinToLongNames before it is stored. The sex
                        ' result is stored without that step.
                        ImpactHiring_row.Item("MostFavored_Minorities") = AAPFunctions.MostFavoredNonMinMinToLongNames(AAPFunctions.MostFavored(DR.Item("Applicant_Job_NonMinorities"), DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_NonMinorities"), DR.Item("External_Hires_Minorities"), False))

                        ' The most-favored impact ratio takes the same four counts as MostFavored,
                        ' plus the same True or False flag for sex or race.
                        ImpactHiring_row.Item("Adverse_impct_Women") = AAPFunctions.ImpactRatioMostFavored(DR.Item("Applicant_Job_Male"), DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Males"), DR.Item("External_Hires_Female"), True)
                        ImpactHiring_row.Item("Adverse_impct_Minorities") = AAPFunctions.ImpactRatioMostFavored(DR.Item("Applicant_Job_NonMinorities"), DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_NonMinorities"), DR.Item("External_Hires_Minorities"), False)

                        ' As in the standard report, the applicant base excludes unknown sex here
                        ' and unknown race on the next line. The trailing flag selects sex or race
                        ' for the most-favored form.
                        ImpactHiring_row.Item("Standard_deviation_Women") = AAPFunctions.TwoStandardDeviationTestMostFavored(CInt(DR.Item("Applicant_Job_Total")) - CInt(DR.Item("Applicant_Job_SexUnknown")), DR.Item("Applicant_Job_Male"), DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Total"), DR.Item("External_Hires_Males"), DR.Item("External_Hires_Female"), True)
                        ImpactHiring_row.Item("Standard_deviation_Minorities") = AAPFunctions.TwoStandardDeviationTestMostFavored(CInt(DR.Item("Applicant_Job_Total")) - CInt(DR.Item("Applicant_Job_RaceUnknown")), DR.Item("Applicant_Job_NonMinorities"), DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_Total"), DR.Item("External_Hires_NonMinorities"), DR.Item("External_Hires_Minorities"), False)

                        ' The Fisher call is the same one used in the standard report. Here it
                        ' reads back this row's most-favored impact ratio and standard deviation
                        ' values, so those assignments must come first.
                        ImpactHiring_row.Item("FishersExactTest_Women") = AAPFunctions.FisherExactProbabilityTest(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_Male"), DR.Item("Applicant_Job_Female"), DR.Item("External_Hires_Males"), DR.Item("External_Hires_Female"), ImpactHiring_row.Item("Adverse_impct_Women"), ImpactHiring_row.Item("Standard_deviation_Women"), True)
                        ImpactHiring_row.Item("FishersExactTest_Minorities") = AAPFunctions.FisherExactProbabilityTest(DR.Item("Applicant_Job_Total"), DR.Item("Applicant_Job_NonMinorities"), DR.Item("Applicant_Job_Minorities"), DR.Item("External_Hires_NonMinorities"), DR.Item("External_Hires_Minorities"), ImpactHiring_row.Item("Adverse_impct_Minorities"), ImpactHiring_row.Item("Standard_deviation_Minorities"), False)

                        ImpactHiring_row.Item("Notes") = DR.Item("Notes")

                        ImpctAnaly_Data_table.Rows.Add(ImpactHiring_row)

                    Next
                End If
            End If
            ' This DataSet is built the same way as in the standard report, and its table is
            ' attached before InsertImageDataSet runs.
            Dim DSET_report As New DataSet
            DSET_report.Tables.Add(ImpctAnaly_Data_table)
            'tables
            AAPFunctions.InsertImageDataSet(DSET_report)

            log.Debug("<<")
            Return DSET_report
        Catch ex As Exception
            ' Errors are logged with the exception, then shown modally, exactly as in the standard
            ' report.
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Defines the column layout for the most-favored report on whatever table the shared field
    ''' currently holds. Every column is typed String, so counts and computed results are stored as
    ''' text. The column order matches the standard layout, with the two MostFavored columns
    ''' inserted after the hire rates.
    ''' </summary>
    Public Sub Create_table_ImpactHiring_MostFavored()
        log.Debug(">>")
        ' Clearing first lets the method run again on the same table. Without it, Columns.Add
        ' would throw DuplicateNameException for a name that already exists.
        ImpctAnaly_Data_table.Columns.Clear()

        ' Column names must match the names used by Item in the generate loop exactly, because
        ' rows are filled by column name rather than by position.
        Dim JobGrpCode As New DataColumn("JobGrpCode")
        ' Type.GetType with "System.String" resolves to the String type, so this is the same as
        ' assigning GetType(String).
        JobGrpCode.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(JobGrpCode)

        Dim Applicant_Job_Total As New DataColumn("Applicant_Job_Total")
        Applicant_Job_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Total)

        Dim Applicant_Job_Male As New DataColumn("Applicant_Job_Male")
        Applicant_Job_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Male)

        Dim Applicant_Job_Female As New DataColumn("Applicant_Job_Female")
        Applicant_Job_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Female)

        Dim Applicant_Job_SexUnknown As New DataColumn("Applicant_Job_SexUnknown")
        Applicant_Job_SexUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_SexUnknown)

        Dim Applicant_Job_NonMinorities As New DataColumn("Applicant_Job_NonMinorities")
        Applicant_Job_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_NonMinorities)

        Dim Applicant_Job_Minorities As New DataColumn("Applicant_Job_Minorities")
        Applicant_Job_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Minorities)

        Dim Applicant_Job_RaceUnknown As New DataColumn("Applicant_Job_RaceUnknown")
        Applicant_Job_RaceUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_RaceUnknown)

        Dim External_Hires_Total As New DataColumn("External_Hires_Total")
        External_Hires_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Total)

        Dim External_Hires_Males As New DataColumn("External_Hires_Males")
        External_Hires_Males.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Males)

        Dim External_Hires_Female As New DataColumn("External_Hires_Female")
        External_Hires_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Female)

        Dim External_Hires_NonMinorities As New DataColumn("External_Hires_NonMinorities")
        External_Hires_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_NonMinorities)

        Dim External_Hires_Minorities As New DataColumn("External_Hires_Minorities")
        External_Hires_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Minorities)

        ' The six pool percentage columns cover every applicant category, including unknown sex
        ' and unknown race.
        Dim Percentage_Pool_Male As New DataColumn("Percentage_Pool_Male")
        Percentage_Pool_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_Male)

        Dim Percentage_Pool_Females As New DataColumn("Percentage_Pool_Females")
        Percentage_Pool_Females.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_Females)

        Dim Percentage_Pool_SexUnknown As New DataColumn("Percentage_Pool_SexUnknown")
        Percentage_Pool_SexUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_SexUnknown)

        Dim Percentage_Pool_NonMinorities As New DataColumn("Percentage_Pool_NonMinorities")
        Percentage_Pool_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_NonMinorities)

        Dim Percentage_Pool_Minorities As New DataColumn("Percentage_Pool_Minorities")
        Percentage_Pool_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_Minorities)

        Dim Percentage_Pool_RaceUnknown As New DataColumn("Percentage_Pool_RaceUnknown")
        Percentage_Pool_RaceUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_RaceUnknown)

        ' Only five hire-rate columns exist, one for the total and one for each known group. There
        ' are no unknown-sex or unknown-race rates.
        Dim Rate_of_Hire_Total As New DataColumn("Rate_of_Hire_Total")
        Rate_of_Hire_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Total)

        Dim Rate_of_Hire_Male As New DataColumn("Rate_of_Hire_Male")
        Rate_of_Hire_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Male)

        Dim Rate_of_Hire_Female As New DataColumn("Rate_of_Hire_Female")
        Rate_of_Hire_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Female)

        Dim Rate_of_Hire_NonMinorities As New DataColumn("Rate_of_Hire_NonMinorities")
        Rate_of_Hire_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_NonMinorities)

        Dim Rate_of_Hire_Minorities As New DataColumn("Rate_of_Hire_Minorities")
        Rate_of_Hire_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Minorities)

        ' These two columns exist only in this layout, and only Generate_ReportStep7_MostFavored
        ' fills them.
        Dim MostFavored_Female As New DataColumn("MostFavored_Female")
        MostFavored_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(MostFavored_Female)

        Dim MostFavored_Minorities As New DataColumn("MostFavored_Minorities")
        MostFavored_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(MostFavored_Minorities)

        ' The impact ratio and standard deviation columns come before the Fisher columns. This
        ' matches the fill order in the generate methods, where the Fisher calls read these values
        ' back from the row.
        Dim Adverse_impct_Women As New DataColumn("Adverse_impct_Women")
        Adverse_impct_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_Women)

        Dim Adverse_impct_Minorities As New DataColumn("Adverse_impct_Minorities")
        Adverse_impct_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_Minorities)

        Dim Standard_deviation_Women As New DataColumn("Standard_deviation_Women")
        Standard_deviation_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_Women)

        Dim Standard_deviation_Minorities As New DataColumn("Standard_deviation_Minorities")
        Standard_deviation_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_Minorities)

        ' The Fisher results are stored per comparison, women and minorities, in the same String
        ' form as the other results.
        Dim FishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        FishersExactTest_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Women)

        Dim FishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        FishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Minorities)
        ' Notes is the last column in both layouts, holding the free text copied from the hiring
        ' analysis table.
        Dim Notes As New DataColumn("Notes")
        Notes.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Notes)

        ' On return the table has columns but no rows, and the generate method fills the rows
        ' afterward.
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Defines the standard report's column layout on the table in the shared field. It matches the
    ''' most-favored layout except that it has no MostFavored columns, and all columns are typed
    ''' String.
    ''' </summary>
    Public Sub Create_table_ImpactHiring()
        log.Debug(">>")
        ' As in the most-favored layout, clearing first avoids duplicate-name errors if the method
        ' runs again on a table that already has columns.
        ImpctAnaly_Data_table.Columns.Clear()

        ' Each name here must match the key used by Item in Generate_ReportStep7. A rename on only
        ' one side makes row filling throw.
        Dim JobGrpCode As New DataColumn("JobGrpCode")
        JobGrpCode.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(JobGrpCode)

        Dim Applicant_Job_Total As New DataColumn("Applicant_Job_Total")
        Applicant_Job_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Total)

        Dim Applicant_Job_Male As New DataColumn("Applicant_Job_Male")
        Applicant_Job_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Male)

        Dim Applicant_Job_Female As New DataColumn("Applicant_Job_Female")
        Applicant_Job_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Female)

        Dim Applicant_Job_SexUnknown As New DataColumn("Applicant_Job_SexUnknown")
        Applicant_Job_SexUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_SexUnknown)

        Dim Applicant_Job_NonMinorities As New DataColumn("Applicant_Job_NonMinorities")
        Applicant_Job_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_NonMinorities)

        Dim Applicant_Job_Minorities As New DataColumn("Applicant_Job_Minorities")
        Applicant_Job_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_Minorities)

        Dim Applicant_Job_RaceUnknown As New DataColumn("Applicant_Job_RaceUnknown")
        Applicant_Job_RaceUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Applicant_Job_RaceUnknown)

        Dim External_Hires_Total As New DataColumn("External_Hires_Total")
        External_Hires_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Total)

        Dim External_Hires_Males As New DataColumn("External_Hires_Males")
        External_Hires_Males.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Males)

        Dim External_Hires_Female As New DataColumn("External_Hires_Female")
        External_Hires_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Female)

        Dim External_Hires_NonMinorities As New DataColumn("External_Hires_NonMinorities")
        External_Hires_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_NonMinorities)

        Dim External_Hires_Minorities As New DataColumn("External_Hires_Minorities")
        External_Hires_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(External_Hires_Minorities)

        ' Pool percentage columns, one per applicant category including unknowns, filled from the
        ' applicant total and each category's count.
        Dim Percentage_Pool_Male As New DataColumn("Percentage_Pool_Male")
        Percentage_Pool_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_Male)

        Dim Percentage_Pool_Females As New DataColumn("Percentage_Pool_Females")
        Percentage_Pool_Females.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_Females)

        Dim Percentage_Pool_SexUnknown As New DataColumn("Percentage_Pool_SexUnknown")
        Percentage_Pool_SexUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_SexUnknown)

        Dim Percentage_Pool_NonMinorities As New DataColumn("Percentage_Pool_NonMinorities")
        Percentage_Pool_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_NonMinorities)

        Dim Percentage_Pool_Minorities As New DataColumn("Percentage_Pool_Minorities")
        Percentage_Pool_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_Minorities)

        Dim Percentage_Pool_RaceUnknown As New DataColumn("Percentage_Pool_RaceUnknown")
        Percentage_Pool_RaceUnknown.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Percentage_Pool_RaceUnknown)

        ' Hire-rate columns for the total and the four known groups only.
        Dim Rate_of_Hire_Total As New DataColumn("Rate_of_Hire_Total")
        Rate_of_Hire_Total.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Total)

        Dim Rate_of_Hire_Male As New DataColumn("Rate_of_Hire_Male")
        Rate_of_Hire_Male.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Male)

        Dim Rate_of_Hire_Female As New DataColumn("Rate_of_Hire_Female")
        Rate_of_Hire_Female.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Female)

        Dim Rate_of_Hire_NonMinorities As New DataColumn("Rate_of_Hire_NonMinorities")
        Rate_of_Hire_NonMinorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_NonMinorities)

        Dim Rate_of_Hire_Minorities As New DataColumn("Rate_of_Hire_Minorities")
        Rate_of_Hire_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Rate_of_Hire_Minorities)

        ' The adverse impact columns come directly after the hire rates, because this layout has
        ' no most-favored columns between them.
        Dim Adverse_impct_Women As New DataColumn("Adverse_impct_Women")
        Adverse_impct_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_Women)

        Dim Adverse_impct_Minorities As New DataColumn("Adverse_impct_Minorities")
        Adverse_impct_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Adverse_impct_Minorities)

        ' Standard deviation results are stored per comparison and are later passed into the
        ' Fisher calls.
        Dim Standard_deviation_Women As New DataColumn("Standard_deviation_Women")
        Standard_deviation_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_Women)

        Dim Standard_deviation_Minorities As New DataColumn("Standard_deviation_Minorities")
        Standard_deviation_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Standard_deviation_Minorities)

        ' Fisher test columns for the two comparisons, filled last among the computed figures.
        Dim FishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        FishersExactTest_Women.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Women)

        Dim FishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        FishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(FishersExactTest_Minorities)
        ' Notes closes the layout in the same position as in the most-favored table.
        Dim Notes As New DataColumn("Notes")
        Notes.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Notes)
        ' On return the table has all its columns and no rows.
        log.Debug("<<")
    End Sub

End Class
