' Builds a per-job-group promotion analysis table and returns it inside a DataSet, in a standard
' variant and a most-favored variant. Each Generate method first rebuilds the shared dt through
' its matching Create_Table method, then runs one query over promotion impact-analysis rows. For
' each source row it copies the raw counts and asks AAP_Functions for percentages, rates, ratios,
' deviation tests and Fisher tests. It then wraps dt in a new DataSet and passes that to
' InsertImageDataSet before returning it. The constructor supplies the period id and database
' location that every AAP_Functions instance and adapter is built from.
Option Explicit On

Imports System.Math
Imports EVRAZO_CONNECTION

Public Class ReportStep8
    ''' <summary>
    ''' Database location handed to both the adapter and AAP_Functions on every Generate call.
    ''' </summary>
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Shared result table; whichever Create_Table method runs replaces this instance, so the
    ''' column layout depends on the last method called.
    ''' </summary>
    Dim dt As New DataTable("HiringPromotionStep8")
    ''' <summary>
    ''' Period id passed unchanged to each AAP_Functions instance; nothing in this class reads it
    ''' otherwise.
    ''' </summary>
    Dim Period_Id As Integer
    ''' <summary>
    ''' Holds the DataSet from the most recent Generate call; each call assigns a new one rather
    ''' than reusing this one.
    ''' </summary>
    Dim ds As DataSet

    ''' <summary>
    ''' Logger keyed to the declaring type, so entries appear under this class's name.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Only stores the two values; no database work happens until a Generate method is called.
    ''' </summary>
    Public Sub New(PeriodID As Integer, DBLOCATION As String)
        ' Loads log4net settings from the XML configuration each time an instance is constructed,
        ' before the first Debug call.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Standard variant: returns a DataSet holding one filled table, or Nothing if any step throws,
    ''' since the catch path ends without a Return.
    ''' </summary>
    Public Function Generate_ReportStep8() As DataSet
        log.Debug(">>")
        Try
            ' Made per call from the stored period and location; all derived columns below come
            ' from this instance.
            Dim NewFunctions As New FUNCTIONS.AAP_Functions(Period_Id, DB_LOCATION)
            ' Must run before dt.NewRow, because rows take their columns from dt and every key
            ' assigned below has to exist in that layout.
            Create_Table()
            Dim DR As DataRow
            ' The bracketed derived table takes the distinct job group codes of employees whose
            ' upper-cased Emp_CorporateInit is not 'X'. It is joined to the promotion analysis
            ' rows and the job group names, keeps only groups with nonzero total promotions, and
            ' sorts by code. JobGrpCode joins code and name, so code 1A with name Sales becomes
            ' "1A - Sales".
            Dim NewAdapter As New EVRAZO_CONNECTION.ADAPTER("SELECT tblImpactAnalysisPromotion.totalemployee, tblImpactAnalysisPromotion.maleemployee, tblImpactAnalysisPromotion.femaleemployee, tblImpactAnalysisPromotion.nonminorityemployee, tblImpactAnalysisPromotion.minorityemployee, tblImpactAnalysisPromotion.totalpromotion, tblImpactAnalysisPromotion.malepromotion, tblImpactAnalysisPromotion.femalepromotion, tblImpactAnalysisPromotion.nonminoritypromotion, tblImpactAnalysisPromotion.minoritypromotion, tblImpactAnalysisPromotion.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion ON JGCode.JCode = tblImpactAnalysisPromotion.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion.totalpromotion <> 0) ORDER BY JGCode.JCode; ", DB_LOCATION)
            ' The empty DataSet made here is replaced at once by the adapter's result.
            Dim dsData As New DataSet
            dsData = NewAdapter.RETURN_FILLED_DATASET()
            ' When the adapter returns Nothing or a DataSet without tables, the loop is skipped.
            ' An empty table is still returned, with InsertImageDataSet applied.
            If Not dsData Is Nothing Then
                If dsData.Tables.Count > 0 Then
                    Dim tbl As DataTable = dsData.Tables(0)
                    ' One output row per source row, kept in the query's job-code order.
                    For Each SourceRow As DataRow In tbl.Rows
                        ' Every column in dt is String-typed, so counts and computed values are
                        ' stored as text.
                        DR = dt.NewRow()
                        DR("JobGroup") = SourceRow("JobGrpCode")
                        ' Raw employee counts for the five groups are copied unchanged before any
                        ' derived value is computed.
                        DR("totalemployee") = SourceRow("totalemployee")
                        DR("maleemployee") = SourceRow("maleemployee")
                        DR("femaleemployee") = SourceRow("femaleemployee")
                        DR("nonminorityemployee") = SourceRow("nonminorityemployee")
                        DR("minorityemployee") = SourceRow("minorityemployee")

                        ' Raw promotion counts for the same five groups.
                        DR("totalpromotion") = SourceRow("totalpromotion")
                        DR("malepromotion") = SourceRow("malepromotion")
                        DR("femalepromotion") = SourceRow("femalepromotion")
                        DR("nonminoritypromotion") = SourceRow("nonminoritypromotion")
                        DR("minoritypromotion") = SourceRow("minoritypromotion")

                        ' Each Percentage call gets total employees first and the group's employee
                        ' count second. CType to Integer throws on a DBNull count, which aborts
                        ' the whole report through the catch block.
                        DR("malepromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("maleemployee"), Integer))
                        DR("femalepromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("femaleemployee"), Integer))
                        DR("nonminoritypromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("nonminorityemployee"), Integer))
                        DR("minoritypromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("minorityemployee"), Integer))

                        ' RateofSubmission always receives a pool size then a promotion count from
                        ' the same group, e.g. maleemployee with malepromotion.
                        DR("totalrateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("totalpromotion"), Integer))
                        DR("malerateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("maleemployee"), Integer), CType(SourceRow("malepromotion"), Integer))
                        DR("femalerateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("femalepromotion"), Integer))
                        DR("nonminorityrateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("nonminoritypromotion"), Integer))
                        DR("minorityrateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("minoritypromotion"), Integer))

                        ' ImpactRatio takes both groups' employee counts, then both groups'
                        ' promotion counts. Male and nonminority come first, female and minority
                        ' second.
                        DR("impactratio1") = NewFunctions.ImpactRatio(CType(SourceRow("maleemployee"), Integer), CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("malepromotion"), Integer), CType(SourceRow("femalepromotion"), Integer))
                        DR("impactratio2") = NewFunctions.ImpactRatio(CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("nonminoritypromotion"), Integer), CType(SourceRow("minoritypromotion"), Integer))

                        ' Argument order is total employees, the two group employee counts, total
                        ' promotions, then the two group promotion counts.
                        DR("standarddeviation1") = NewFunctions.TwoStandardDeviationTest(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("maleemployee"), Integer), CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("totalpromotion"), Integer), CType(SourceRow("malepromotion"), Integer), CType(SourceRow("femalepromotion"), Integer))
                        DR("standarddeviation2") = NewFunctions.TwoStandardDeviationTest(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("totalpromotion"), Integer), CType(SourceRow("nonminoritypromotion"), Integer), CType(SourceRow("minoritypromotion"), Integer))

                        ' Reads impactratio1 and standarddeviation1 back from DR, so both must be
                        ' assigned above this line. The ratio is converted to String; the
                        ' deviation is passed as the stored object. True marks the women pair.
                        DR("FishersExactTest_Women") = NewFunctions.FisherExactProbabilityTest(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("maleemployee"), Integer), CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("malepromotion"), Integer), CType(SourceRow("femalepromotion"), Integer), CType(DR("impactratio1"), String), DR("standarddeviation1"), True)
                        ' Same as the women test but fed from the minority pair's stored ratio and
                        ' deviation, with False as the final flag.
                        DR("FishersExactTest_Minorities") = NewFunctions.FisherExactProbabilityTest(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("nonminoritypromotion"), Integer), CType(SourceRow("minoritypromotion"), Integer), CType(DR("impactratio2"), String), DR("standarddeviation2"), False)

                        DR("Notes") = SourceRow("Notes")

                        ' A row is added only after every derived column succeeds; a throw mid-row
                        ' leaves earlier rows in dt but returns Nothing.
                        dt.Rows.Add(DR)
                    Next
                End If
            End If
            ' A fresh DataSet each call. Create_Table has already made a new dt, so the table
            ' being added does not still belong to the previous call's DataSet, which ADO.NET
            ' would reject.
            ds = New DataSet
            ds.Tables.Add(dt)
            ' Runs on the same DataSet that is returned, after the table is attached and filled.
            NewFunctions.InsertImageDataSet(ds)
            log.Debug("<<")
            Return ds
        Catch ex As Exception
            ' The full exception goes to the log. The message is also shown in a modal message
            ' box, so this path needs an interactive session.
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        End Try
        ' Reached only after an exception; the function ends without a Return, so the caller
        ' receives Nothing and must check for it.
        log.Debug("<<")

    End Function

    ''' <summary>
    ''' Most-favored variant: same source rows, counts, percentages and rates as the standard
    ''' report. It adds two MostFavored columns and uses the most-favored forms of the impact ratio
    ''' and deviation test. It returns Nothing on any exception.
    ''' </summary>
    Public Function Generate_ReportStep8_MostFavored() As DataSet
        log.Debug(">>")
        Try
            Dim NewFunctions As New FUNCTIONS.AAP_Functions(Period_Id, DB_LOCATION)
            ' Required instead of Create_Table because only this layout defines MostFavored_Female
            ' and MostFavored_Minorities; assigning them on the standard layout would throw.
            Create_Table_MostFavored()
            Dim DR As DataRow
            ' Same query text as the standard report; keep both in step so the two variants cover
            ' the same job groups.
            Dim NewAdapter As New EVRAZO_CONNECTION.ADAPTER("SELECT tblImpactAnalysisPromotion.totalemployee, tblImpactAnalysisPromotion.maleemployee, tblImpactAnalysisPromotion.femaleemployee, tblImpactAnalysisPromotion.nonminorityemployee, tblImpactAnalysisPromotion.minorityemployee, tblImpactAnalysisPromotion.totalpromotion, tblImpactAnalysisPromotion.malepromotion, tblImpactAnalysisPromotion.femalepromotion, tblImpactAnalysisPromotion.nonminoritypromotion, tblImpactAnalysisPromotion.minoritypromotion, tblImpactAnalysisPromotion.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion ON JGCode.JCode = tblImpactAnalysisPromotion.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion.totalpromotion <> 0) ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim dsData As New DataSet
            dsData = NewAdapter.RETURN_FILLED_DATASET()
            If Not dsData Is Nothing Then
                If dsData.Tables.Count > 0 Then
                    Dim tbl As DataTable = dsData.Tables(0)
                    ' Row construction matches the standard report up to the rate columns.
                    For Each SourceRow As DataRow In tbl.Rows
                        DR = dt.NewRow()
                        DR("JobGroup") = SourceRow("JobGrpCode")
                        DR("totalemployee") = SourceRow("totalemployee")
                        DR("maleemployee") = SourceRow("maleemployee")
                        DR("femaleemployee") = SourceRow("femaleemployee")
                        DR("nonminorityemployee") = SourceRow("nonminorityemployee")
                        DR("minorityemployee") = SourceRow("minorityemployee")

                        DR("totalpromotion") = SourceRow("totalpromotion")
                        DR("malepromotion") = SourceRow("malepromotion")
                        DR("femalepromotion") = SourceRow("femalepromotion")
                        DR("nonminoritypromotion") = SourceRow("nonminoritypromotion")
                        DR("minoritypromotion") = SourceRow("minoritypromotion")

                        ' Percentage inputs are employee counts, total first, exactly as in the
                        ' standard report.
                        DR("malepromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("maleemployee"), Integer))
                        DR("femalepromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("femaleemployee"), Integer))
                        DR("nonminoritypromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("nonminorityemployee"), Integer))
                        DR("minoritypromotionpercentage") = NewFunctions.Percentage(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("minorityemployee"), Integer))

                        DR("totalrateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("totalpromotion"), Integer))
                        DR("malerateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("maleemployee"), Integer), CType(SourceRow("malepromotion"), Integer))
                        DR("femalerateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("femalepromotion"), Integer))
                        DR("nonminorityrateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("nonminoritypromotion"), Integer))
                        DR("minorityrateofpromotion") = NewFunctions.RateofSubmission(CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("minoritypromotion"), Integer))

                        ' True selects the male/female pairing. The result is stored as returned,
                        ' with no name conversion.
                        DR("MostFavored_Female") = NewFunctions.MostFavored(CType(SourceRow("maleemployee"), Integer), CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("malepromotion"), Integer), CType(SourceRow("femalepromotion"), Integer), True)
                        ' The minority pairing uses False, and its result is passed through
                        ' MostFavoredNonMinMinToLongNames before storage, unlike the female
                        ' column.
                        DR("MostFavored_Minorities") = NewFunctions.MostFavoredNonMinMinToLongNames(NewFunctions.MostFavored(CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("nonminoritypromotion"), Integer), CType(SourceRow("minoritypromotion"), Integer), False))

                        ' Same count order as ImpactRatio, plus the pairing flag: True for the sex
                        ' pair, False for the race pair.
                        DR("impactratio1") = NewFunctions.ImpactRatioMostFavored(CType(SourceRow("maleemployee"), Integer), CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("malepromotion"), Integer), CType(SourceRow("femalepromotion"), Integer), True)
                        DR("impactratio2") = NewFunctions.ImpactRatioMostFavored(CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("nonminoritypromotion"), Integer), CType(SourceRow("minoritypromotion"), Integer), False)

                        ' Same six-count order as TwoStandardDeviationTest, with the pairing flag
                        ' appended.
                        DR("standarddeviation1") = NewFunctions.TwoStandardDeviationTestMostFavored(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("maleemployee"), Integer), CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("totalpromotion"), Integer), CType(SourceRow("malepromotion"), Integer), CType(SourceRow("femalepromotion"), Integer), True)
                        DR("standarddeviation2") = NewFunctions.TwoStandardDeviationTestMostFavored(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("totalpromotion"), Integer), CType(SourceRow("nonminoritypromotion"), Integer), CType(SourceRow("minoritypromotion"), Integer), False)

                        ' The Fisher call is unchanged from the standard report. It now receives
                        ' the most-favored ratio and deviation read back from DR, so those
                        ' assignments must stay above it.
                        DR("FishersExactTest_Women") = NewFunctions.FisherExactProbabilityTest(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("maleemployee"), Integer), CType(SourceRow("femaleemployee"), Integer), CType(SourceRow("malepromotion"), Integer), CType(SourceRow("femalepromotion"), Integer), CType(DR("impactratio1"), String), DR("standarddeviation1"), True)
                        DR("FishersExactTest_Minorities") = NewFunctions.FisherExactProbabilityTest(CType(SourceRow("totalemployee"), Integer), CType(SourceRow("nonminorityemployee"), Integer), CType(SourceRow("minorityemployee"), Integer), CType(SourceRow("nonminoritypromotion"), Integer), CType(SourceRow("minoritypromotion"), Integer), CType(DR("impactratio2"), String), DR("standarddeviation2"), False)

                        DR("Notes") = SourceRow("Notes")

                        dt.Rows.Add(DR)
                    Next
                End If
            End If
            ' New DataSet per call, holding the dt just rebuilt by Create_Table_MostFavored.
            ds = New DataSet
            ds.Tables.Add(dt)
            ' Applied after the table is filled, as in the standard report.
            NewFunctions.InsertImageDataSet(ds)
            log.Debug("<<")
            Return ds
        Catch ex As Exception
            ' Logs and shows the error, then falls through to end the function without a Return,
            ' yielding Nothing.
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        End Try
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Defines the 29 String columns of the most-favored layout. Column order here is the table's
    ''' ordinal order, and every name must match a key the most-favored Generate method assigns.
    ''' </summary>
    Public Sub Create_Table_MostFavored()
        log.Debug(">>")
        ' dt is shared with Create_Table, so a new table replaces the old layout before this one
        ' is defined.
        dt = New DataTable("HiringPromotionStep8")
        ' JobGroup receives the combined "code - name" text from the query.
        Dim PColumn_JobGroup As New DataColumn("JobGroup")
        PColumn_JobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_JobGroup)

        ' Count columns are String even though the Generate methods cast their sources to Integer
        ' for calculations.
        Dim PColumn_totalemployee As New DataColumn("totalemployee")
        PColumn_totalemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_totalemployee)

        Dim PColumn_maleemployee As New DataColumn("maleemployee")
        PColumn_maleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_maleemployee)

        Dim PColumn_femaleemployee As New DataColumn("femaleemployee")
        PColumn_femaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femaleemployee)

        Dim PColumn_nonminorityemployee As New DataColumn("nonminorityemployee")
        PColumn_nonminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminorityemployee)

        Dim PColumn_minorityemployee As New DataColumn("minorityemployee")
        PColumn_minorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minorityemployee)

        Dim PColumn_totalpromotion As New DataColumn("totalpromotion")
        PColumn_totalpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_totalpromotion)

        Dim PColumn_malepromotion As New DataColumn("malepromotion")
        PColumn_malepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_malepromotion)

        Dim PColumn_femalepromotion As New DataColumn("femalepromotion")
        PColumn_femalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femalepromotion)

        Dim PColumn_nonminoritypromotion As New DataColumn("nonminoritypromotion")
        PColumn_nonminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminoritypromotion)

        Dim PColumn_minoritypromotion As New DataColumn("minoritypromotion")
        PColumn_minoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minoritypromotion)

        ' The four percentage columns hold Percentage results computed from employee counts.
        Dim PColumn_malepromotionpercentage As New DataColumn("malepromotionpercentage")
        PColumn_malepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_malepromotionpercentage)

        Dim PColumn_femalepromotionpercentage As New DataColumn("femalepromotionpercentage")
        PColumn_femalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femalepromotionpercentage)

        Dim PColumn_nonminoritypromotionpercentage As New DataColumn("nonminoritypromotionpercentage")
        PColumn_nonminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminoritypromotionpercentage)

        Dim PColumn_minoritypromotionpercentage As New DataColumn("minoritypromotionpercentage")
        PColumn_minoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minoritypromotionpercentage)

        ' Five rate columns, one per group including the total.
        Dim PColumn_totalrateofpromotion As New DataColumn("totalrateofpromotion")
        PColumn_totalrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_totalrateofpromotion)

        Dim PColumn_malerateofpromotion As New DataColumn("malerateofpromotion")
        PColumn_malerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_malerateofpromotion)

        Dim PColumn_femalerateofpromotion As New DataColumn("femalerateofpromotion")
        PColumn_femalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femalerateofpromotion)

        Dim PColumn_nonminorityrateofpromotion As New DataColumn("nonminorityrateofpromotion")
        PColumn_nonminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminorityrateofpromotion)

        Dim PColumn_minorityrateofpromotion As New DataColumn("minorityrateofpromotion")
        PColumn_minorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minorityrateofpromotion)

        ' The two MostFavored columns exist only in this layout, which is why Create_Table cannot
        ' serve the most-favored report.
        Dim PColumn_MostFavored_Female As New DataColumn("MostFavored_Female")
        PColumn_MostFavored_Female.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_MostFavored_Female)

        Dim PColumn_MostFavored_Minorities As New DataColumn("MostFavored_Minorities")
        PColumn_MostFavored_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_MostFavored_Minorities)

        ' Ratio and deviation columns come before the Fisher columns. The Generate methods fill
        ' them first, then read them back for the Fisher calls.
        Dim PColumn_impactratio1 As New DataColumn("impactratio1")
        PColumn_impactratio1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_impactratio1)

        Dim PColumn_impactratio2 As New DataColumn("impactratio2")
        PColumn_impactratio2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_impactratio2)

        Dim PColumn_standarddeviation1 As New DataColumn("standarddeviation1")
        PColumn_standarddeviation1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_standarddeviation1)

        Dim PColumn_standarddeviation2 As New DataColumn("standarddeviation2")
        PColumn_standarddeviation2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_standarddeviation2)

        ' Column names FishersExactTest_Women and FishersExactTest_Minorities are the keys the
        ' Generate methods use; the local variable names have no effect.
        Dim PColumn_FisherivExactTestWomen As New DataColumn("FishersExactTest_Women")
        PColumn_FisherivExactTestWomen.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_FisherivExactTestWomen)
        Dim PColumn_FisherivExactTestMinorties As New DataColumn("FishersExactTest_Minorities")
        PColumn_FisherivExactTestMinorties.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_FisherivExactTestMinorties)


        ' Notes is copied unchanged from the source row.
        Dim PColumn_notes As New DataColumn("Notes")
        PColumn_notes.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_notes)

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Defines the 27 String columns of the standard layout: the most-favored layout without its
    ''' two MostFavored columns, otherwise in the same order.
    ''' </summary>
    Public Sub Create_Table()
        log.Debug(">>")
        ' Replaces whatever layout the most-favored variant left on the shared dt.
        dt = New DataTable("HiringPromotionStep8")
        ' Names must match the keys Generate_ReportStep8 assigns; a mismatch makes the row
        ' assignment throw and the report return Nothing.
        Dim PColumn_JobGroup As New DataColumn("JobGroup")
        PColumn_JobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_JobGroup)

        Dim PColumn_totalemployee As New DataColumn("totalemployee")
        PColumn_totalemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_totalemployee)

        Dim PColumn_maleemployee As New DataColumn("maleemployee")
        PColumn_maleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_maleemployee)

        Dim PColumn_femaleemployee As New DataColumn("femaleemployee")
        PColumn_femaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femaleemployee)

        Dim PColumn_nonminorityemployee As New DataColumn("nonminorityemployee")
        PColumn_nonminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminorityemployee)

        Dim PColumn_minorityemployee As New DataColumn("minorityemployee")
        PColumn_minorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minorityemployee)

        Dim PColumn_totalpromotion As New DataColumn("totalpromotion")
        PColumn_totalpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_totalpromotion)

        Dim PColumn_malepromotion As New DataColumn("malepromotion")
        PColumn_malepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_malepromotion)

        Dim PColumn_femalepromotion As New DataColumn("femalepromotion")
        PColumn_femalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femalepromotion)

        Dim PColumn_nonminoritypromotion As New DataColumn("nonminoritypromotion")
        PColumn_nonminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminoritypromotion)

        Dim PColumn_minoritypromotion As New DataColumn("minoritypromotion")
        PColumn_minoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minoritypromotion)

        ' Percentage columns receive values computed from employee counts, as assigned in
        ' Generate_ReportStep8.
        Dim PColumn_malepromotionpercentage As New DataColumn("malepromotionpercentage")
        PColumn_malepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_malepromotionpercentage)

        Dim PColumn_femalepromotionpercentage As New DataColumn("femalepromotionpercentage")
        PColumn_femalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femalepromotionpercentage)

        Dim PColumn_nonminoritypromotionpercentage As New DataColumn("nonminoritypromotionpercentage")
        PColumn_nonminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminoritypromotionpercentage)

        Dim PColumn_minoritypromotionpercentage As New DataColumn("minoritypromotionpercentage")
        PColumn_minoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minoritypromotionpercentage)

        Dim PColumn_totalrateofpromotion As New DataColumn("totalrateofpromotion")
        PColumn_totalrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_totalrateofpromotion)

        Dim PColumn_malerateofpromotion As New DataColumn("malerateofpromotion")
        PColumn_malerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_malerateofpromotion)

        Dim PColumn_femalerateofpromotion As New DataColumn("femalerateofpromotion")
        PColumn_femalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_femalerateofpromotion)

        Dim PColumn_nonminorityrateofpromotion As New DataColumn("nonminorityrateofpromotion")
        PColumn_nonminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_nonminorityrateofpromotion)

        Dim PColumn_minorityrateofpromotion As New DataColumn("minorityrateofpromotion")
        PColumn_minorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_minorityrateofpromotion)

        ' Impact ratio and deviation columns are read back by the Fisher calls, so their names are
        ' referenced twice per row.
        Dim PColumn_impactratio1 As New DataColumn("impactratio1")
        PColumn_impactratio1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_impactratio1)

        Dim PColumn_impactratio2 As New DataColumn("impactratio2")
        PColumn_impactratio2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_impactratio2)

        Dim PColumn_standarddeviation1 As New DataColumn("standarddeviation1")
        PColumn_standarddeviation1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_standarddeviation1)

        Dim PColumn_standarddeviation2 As New DataColumn("standarddeviation2")
        PColumn_standarddeviation2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_standarddeviation2)

        ' Fisher result columns, women first, matching the True and False flags passed by the
        ' Generate method.
        Dim PColumn_FisherivExactTestWomen As New DataColumn("FishersExactTest_Women")
        PColumn_FisherivExactTestWomen.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_FisherivExactTestWomen)
        Dim PColumn_FisherivExactTestMinorties As New DataColumn("FishersExactTest_Minorities")
        PColumn_FisherivExactTestMinorties.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_FisherivExactTestMinorties)


        ' Last column; Notes passes straight through from the analysis row.
        Dim PColumn_notes As New DataColumn("Notes")
        PColumn_notes.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(PColumn_notes)

        log.Debug("<<")
    End Sub

End Class
