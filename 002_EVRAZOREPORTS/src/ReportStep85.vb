' Builds a per-job-group promotion impact-analysis table for one period. It reads stored
' headcounts and promotion counts from tblImpactAnalysisPromotion85, then adds percentages,
' promotion rates, impact ratios, two-standard-deviation results and Fisher's exact test results,
' all computed by AAP_Functions. Generate_ReportStep85 and Generate_ReportStep85_MostFavored each
' replace dt with a fresh table and call a Create_Table method to lay out its columns. Each then
' fills one row per query row, wraps the table in a new DataSet, passes it to
' AAP_Functions.InsertImageDataSet and returns it. The two generators share the query and column
' layout but call different comparison functions, and on failure the caller gets Nothing.
Imports EVRAZO_CONNECTION
Imports EVRAZO.FUNCTIONS
Imports log4net

''' <summary>
''' Holds only the period and database location given at construction, so one instance can serve
''' repeated Generate calls; each call rebuilds dt and ds.
''' </summary>
Public Class ReportStep85
    ''' <summary>
    ''' Handed both to the ADAPTER that runs the query and to each AAP_Functions instance the
    ''' generators create.
    ''' </summary>
    Private DB_LOCATION As String
    ''' <summary>
    ''' Each Generate call puts a new table here, so no rows from an earlier call carry over, and both
    ''' Create_Table methods build their columns on it.
    ''' </summary>
    Private dt As New DataTable("HiringPromotionStep8")
    ''' <summary>
    ''' Used only when constructing AAP_Functions; the SQL in both generators has no period filter
    ''' of its own.
    ''' </summary>
    Private Period_Id As Integer
    ''' <summary>
    ''' Replaced by a new DataSet on each successful Generate call and then returned, so it holds
    ''' the latest result only.
    ''' </summary>
    Private ds As DataSet
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        ' Loads log4net settings from the application configuration on every construction, before
        ' the first Debug call, so this call and the later ones use the configured appenders.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Produces the standard report: impact ratios, two-standard-deviation results and Fisher's
    ''' exact results for men versus women and for non-minorities versus minorities, one row per job
    ''' group with promotions.
    ''' </summary>
    Public Function Generate_ReportStep85() As DataSet
        log.Debug(">>")

        Try

            ' This one AAP_Functions instance, bound to this period and database, does every
            ' calculation for the rows below and later receives the finished DataSet.
            Dim A As New AAP_Functions(Period_Id, DB_LOCATION)
            ' The new table must exist before Create_Table runs, because Create_Table adds its
            ' columns to whatever dt refers to at that moment; reversing the two steps would leave
            ' the new table without columns.
            dt = New DataTable("HiringPromotionStep8")
            Me.Create_Table()
            Dim dr As DataRow
            Dim TABLE As DataTable
            ' The bracketed derived table JGCode lists each distinct job group code with at least
            ' one employee whose Emp_CorporateInit is not X in either case; a Null value also
            ' fails the <> test and is dropped. The inner joins keep only codes that also have an
            ' analysis row and a tblJobGroups row. Rows with totalpromotion 0 are excluded, output
            ' is sorted by code, and JobGrpCode joins code and name, e.g. 3A and Clerical give '3A
            ' - Clerical'.
            Dim ADAPTER As New ADAPTER("SELECT tblImpactAnalysisPromotion85.totalemployee, tblImpactAnalysisPromotion85.maleemployee, tblImpactAnalysisPromotion85.femaleemployee, tblImpactAnalysisPromotion85.nonminorityemployee, tblImpactAnalysisPromotion85.minorityemployee, tblImpactAnalysisPromotion85.totalpromotion, tblImpactAnalysisPromotion85.malepromotion, tblImpactAnalysisPromotion85.femalepromotion, tblImpactAnalysisPromotion85.nonminoritypromotion, tblImpactAnalysisPromotion85.minoritypromotion, tblImpactAnalysisPromotion85.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion85 ON JGCode.JCode = tblImpactAnalysisPromotion85.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion85.totalpromotion <> 0) ORDER BY JGCode.JCode;", DB_LOCATION)
            Dim passeddata As New DataSet
            Dim rowValue As DataRow
            ' The DataSet created in the declaration is discarded here; the Nothing check below
            ' guards whatever the adapter returns.
            passeddata = ADAPTER.RETURN_FILLED_DATASET()
            ' With no result or no table, dt keeps its columns but gets no rows, and an empty
            ' table is still returned.
            If Not passeddata Is Nothing Then
                If passeddata.Tables.Count > 0 Then
                    Dim singletable As DataTable
                    singletable = passeddata.Tables(0)
                    ' Each query row becomes exactly one output row, in the query's job-group
                    ' order.
                    For Each rowValue In singletable.Rows()
                        dr = dt.NewRow()
                        ' JobGroup takes the combined code-and-name text, and the count columns
                        ' copy straight across; every column is String, so the counts are stored
                        ' as text.
                        dr("JobGroup") = rowValue("JobGrpCode")
                        dr("totalemployee") = rowValue("totalemployee")
                        dr("maleemployee") = rowValue("maleemployee")
                        dr("femaleemployee") = rowValue("femaleemployee")
                        dr("nonminorityemployee") = rowValue("nonminorityemployee")
                        dr("minorityemployee") = rowValue("minorityemployee")

                        dr("totalpromotion") = rowValue("totalpromotion")
                        dr("malepromotion") = rowValue("malepromotion")
                        dr("femalepromotion") = rowValue("femalepromotion")
                        dr("nonminoritypromotion") = rowValue("nonminoritypromotion")
                        dr("minoritypromotion") = rowValue("minoritypromotion")

                        ' These shares are computed from headcounts, not promotion counts: total
                        ' employees against the group's employee count. For 40 employees of whom
                        ' 25 are male, the male call receives (40, 25). CInt on a Null count
                        ' throws, which ends the whole method in the Catch below.
                        dr("malepromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("maleemployee")))
                        dr("femalepromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("femaleemployee")))
                        dr("nonminoritypromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("nonminorityemployee")))
                        dr("minoritypromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("minorityemployee")))

                        ' Each rate pairs a headcount with its matching promotion count. With 25
                        ' male employees and 5 male promotions, the male call receives (25, 5);
                        ' the total call uses totalemployee with totalpromotion.
                        dr("totalrateofpromotion") = A.RateofSubmission(CInt(rowValue("totalemployee")), CInt(rowValue("totalpromotion")))
                        dr("malerateofpromotion") = A.RateofSubmission(CInt(rowValue("maleemployee")), CInt(rowValue("malepromotion")))
                        dr("femalerateofpromotion") = A.RateofSubmission(CInt(rowValue("femaleemployee")), CInt(rowValue("femalepromotion")))
                        dr("nonminorityrateofpromotion") = A.RateofSubmission(CInt(rowValue("nonminorityemployee")), CInt(rowValue("nonminoritypromotion")))
                        dr("minorityrateofpromotion") = A.RateofSubmission(CInt(rowValue("minorityemployee")), CInt(rowValue("minoritypromotion")))

                        ' Ratio 1 compares men with women and ratio 2 compares non-minorities with
                        ' minorities; each call takes the two headcounts followed by the two
                        ' promotion counts.
                        dr("impactratio1") = A.ImpactRatio(CInt(rowValue("maleemployee")), CInt(rowValue("femaleemployee")), CInt(rowValue("malepromotion")), CInt(rowValue("femalepromotion")))
                        dr("impactratio2") = A.ImpactRatio(CInt(rowValue("nonminorityemployee")), CInt(rowValue("minorityemployee")), CInt(rowValue("nonminoritypromotion")), CInt(rowValue("minoritypromotion")))

                        ' Both comparisons pass the same totalemployee and totalpromotion,
                        ' followed by the two groups' headcounts and promotion counts in the same
                        ' order as ImpactRatio.
                        dr("twostandarddeviation1") = A.TwoStandardDeviationTest(CInt(rowValue("totalemployee")), CInt(rowValue("maleemployee")), CInt(rowValue("femaleemployee")), CInt(rowValue("totalpromotion")), CInt(rowValue("malepromotion")), CInt(rowValue("femalepromotion")))
                        dr("twostandarddeviation2") = A.TwoStandardDeviationTest(CInt(rowValue("totalemployee")), CInt(rowValue("nonminorityemployee")), CInt(rowValue("minorityemployee")), CInt(rowValue("totalpromotion")), CInt(rowValue("nonminoritypromotion")), CInt(rowValue("minoritypromotion")))

                        ' These calls read impactratio1/2 and twostandarddeviation1/2 back from
                        ' dr, so those assignments must run first; placed above them, the test
                        ' would receive DBNull. The last argument is True for the women comparison
                        ' and False for minorities, and unlike the two-SD test no totalpromotion
                        ' is passed.
                        dr("FishersExactTest_Women") = A.FisherExactProbabilityTest(CInt(rowValue("totalemployee")), CInt(rowValue("maleemployee")), CInt(rowValue("femaleemployee")), CInt(rowValue("malepromotion")), CInt(rowValue("femalepromotion")), dr("impactratio1"), dr("twostandarddeviation1"), True)
                        dr("FishersExactTest_Minorities") = A.FisherExactProbabilityTest(CInt(rowValue("totalemployee")), CInt(rowValue("nonminorityemployee")), CInt(rowValue("minorityemployee")), CInt(rowValue("nonminoritypromotion")), CInt(rowValue("minoritypromotion")), dr("impactratio2"), dr("twostandarddeviation2"), False)

                        ' Copied unchanged, including a Null value, since the String column
                        ' accepts DBNull.
                        dr("Notes") = rowValue("Notes")
                        dt.Rows.Add(dr)
                    Next
                End If
            End If


            ' A fresh DataSet per call, so the returned set holds only this call's table.
            ds = New DataSet
            ds.Tables.Add(dt)
            ' Receives the set after dt is added, so anything it places in the set is returned
            ' alongside the report table.
            A.InsertImageDataSet(ds)
            log.Debug("<<")
            Return ds

        Catch exception As Exception
            ' Any failure, whether in the query, in a CInt on a Null count or in an AAP_Functions
            ' call, lands here. The exception is logged with its stack and then shown in a modal
            ' message box that blocks until dismissed.
            log.Error("", exception)
            MsgBox(exception.Message, vbOKOnly, "Exception")
        End Try
        ' Reached only after an exception. The function then ends without a Return, so VB hands
        ' the caller Nothing, and callers need to check for it.
        log.Debug("<<")
    End Function
    ''' <summary>
    ''' Uses the same query and row flow as Generate_ReportStep85 but calls the MostFavored
    ''' variants, which also fill the two MostFavored columns. Each variant gets True where its
    ''' arguments are the male/female counts and False where they are the non-minority/minority
    ''' counts.
    ''' </summary>
    Public Function Generate_ReportStep85_MostFavored() As DataSet
        log.Debug(">>")

        Try

            Dim A As New AAP_Functions(Period_Id, DB_LOCATION)
            dt = New DataTable("HiringPromotionStep8")
            ' Lays out the same columns, in the same order, as Create_Table; because it runs after
            ' dt is replaced, it is what gives the new table its columns.
            Me.Create_Table_MostFavored()
            Dim dr As DataRow
            Dim TABLE As DataTable
            ' Same SQL as Generate_ReportStep85, so both reports cover the same job groups;
            ' keeping them aligned means editing both strings.
            Dim ADAPTER As New ADAPTER("SELECT tblImpactAnalysisPromotion85.totalemployee, tblImpactAnalysisPromotion85.maleemployee, tblImpactAnalysisPromotion85.femaleemployee, tblImpactAnalysisPromotion85.nonminorityemployee, tblImpactAnalysisPromotion85.minorityemployee, tblImpactAnalysisPromotion85.totalpromotion, tblImpactAnalysisPromotion85.malepromotion, tblImpactAnalysisPromotion85.femalepromotion, tblImpactAnalysisPromotion85.nonminoritypromotion, tblImpactAnalysisPromotion85.minoritypromotion, tblImpactAnalysisPromotion85.Notes, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion85 ON JGCode.JCode = tblImpactAnalysisPromotion85.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion85.totalpromotion <> 0) ORDER BY JGCode.JCode;", DB_LOCATION)
            Dim passeddata As New DataSet
            Dim rowValue As DataRow
            passeddata = ADAPTER.RETURN_FILLED_DATASET()
            If Not passeddata Is Nothing Then
                If passeddata.Tables.Count > 0 Then
                    Dim singletable As DataTable
                    singletable = passeddata.Tables(0)
                    For Each rowValue In singletable.Rows()
                        dr = dt.NewRow()
                        dr("JobGroup") = rowValue("JobGrpCode")
                        dr("totalemployee") = rowValue("totalemployee")
                        dr("maleemployee") = rowValue("maleemployee")
                        dr("femaleemployee") = rowValue("femaleemployee")
                        dr("nonminorityemployee") = rowValue("nonminorityemployee")
                        dr("minorityemployee") = rowValue("minorityemployee")

                        dr("totalpromotion") = rowValue("totalpromotion")
                        dr("malepromotion") = rowValue("malepromotion")
                        dr("femalepromotion") = rowValue("femalepromotion")
                        dr("nonminoritypromotion") = rowValue("nonminoritypromotion")
                        dr("minoritypromotion") = rowValue("minoritypromotion")

                        dr("malepromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("maleemployee")))
                        dr("femalepromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("femaleemployee")))
                        dr("nonminoritypromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("nonminorityemployee")))
                        dr("minoritypromotionpercentage") = A.Percentage(CInt(rowValue("totalemployee")), CInt(rowValue("minorityemployee")))

                        dr("totalrateofpromotion") = A.RateofSubmission(CInt(rowValue("totalemployee")), CInt(rowValue("totalpromotion")))
                        dr("malerateofpromotion") = A.RateofSubmission(CInt(rowValue("maleemployee")), CInt(rowValue("malepromotion")))
                        dr("femalerateofpromotion") = A.RateofSubmission(CInt(rowValue("femaleemployee")), CInt(rowValue("femalepromotion")))
                        dr("nonminorityrateofpromotion") = A.RateofSubmission(CInt(rowValue("nonminorityemployee")), CInt(rowValue("nonminoritypromotion")))
                        dr("minorityrateofpromotion") = A.RateofSubmission(CInt(rowValue("minorityemployee")), CInt(rowValue("minoritypromotion")))

                        ' The female result is stored as returned, while the minority result
                        ' passes through MostFavoredNonMinMinToLongNames before it is stored.
                        dr("MostFavored_Female") = A.MostFavored(CInt(rowValue("maleemployee")), CInt(rowValue("femaleemployee")), CInt(rowValue("malepromotion")), CInt(rowValue("femalepromotion")), True)
                        dr("MostFavored_Minorities") = A.MostFavoredNonMinMinToLongNames(A.MostFavored(CInt(rowValue("nonminorityemployee")), CInt(rowValue("minorityemployee")), CInt(rowValue("nonminoritypromotion")), CInt(rowValue("minoritypromotion")), False))

                        ' Takes the same four counts as ImpactRatio plus the group flag; the
                        ' stored values feed the Fisher calls below.
                        dr("impactratio1") = A.ImpactRatioMostFavored(CInt(rowValue("maleemployee")), CInt(rowValue("femaleemployee")), CInt(rowValue("malepromotion")), CInt(rowValue("femalepromotion")), True)
                        dr("impactratio2") = A.ImpactRatioMostFavored(CInt(rowValue("nonminorityemployee")), CInt(rowValue("minorityemployee")), CInt(rowValue("nonminoritypromotion")), CInt(rowValue("minoritypromotion")), False)

                        ' Takes the same six counts as TwoStandardDeviationTest plus the group
                        ' flag; the results land in twostandarddeviation1/2, which the Fisher
                        ' calls read back.
                        dr("twostandarddeviation1") = A.TwoStandardDeviationTestMostFavored(CInt(rowValue("totalemployee")), CInt(rowValue("maleemployee")), CInt(rowValue("femaleemployee")), CInt(rowValue("totalpromotion")), CInt(rowValue("malepromotion")), CInt(rowValue("femalepromotion")), True)
                        dr("twostandarddeviation2") = A.TwoStandardDeviationTestMostFavored(CInt(rowValue("totalemployee")), CInt(rowValue("nonminorityemployee")), CInt(rowValue("minorityemployee")), CInt(rowValue("totalpromotion")), CInt(rowValue("nonminoritypromotion")), CInt(rowValue("minoritypromotion")), False)

                        ' Calls the plain FisherExactProbabilityTest, not a MostFavored variant,
                        ' but passes it the MostFavored impact ratios and two-SD results read from
                        ' dr, so these lines must stay after those assignments.
                        dr("FishersExactTest_Women") = A.FisherExactProbabilityTest(CInt(rowValue("totalemployee")), CInt(rowValue("maleemployee")), CInt(rowValue("femaleemployee")), CInt(rowValue("malepromotion")), CInt(rowValue("femalepromotion")), dr("impactratio1"), dr("twostandarddeviation1"), True)
                        dr("FishersExactTest_Minorities") = A.FisherExactProbabilityTest(CInt(rowValue("totalemployee")), CInt(rowValue("nonminorityemployee")), CInt(rowValue("minorityemployee")), CInt(rowValue("nonminoritypromotion")), CInt(rowValue("minoritypromotion")), dr("impactratio2"), dr("twostandarddeviation2"), False)

                        dr("Notes") = rowValue("Notes")
                        dt.Rows.Add(dr)
                    Next
                End If
            End If


            ' A fresh set per call, handed to InsertImageDataSet before it is returned, as in the
            ' other generator.
            ds = New DataSet
            ds.Tables.Add(dt)
            A.InsertImageDataSet(ds)
            log.Debug("<<")
            Return ds

        Catch exception As Exception
            ' Same handling as Generate_ReportStep85: the exception is logged and shown, and the
            ' function ends with no Return, so the caller receives Nothing.
            log.Error("", exception)
            MsgBox(exception.Message, vbOKOnly, "Exception")
        End Try
        log.Debug("<<")
    End Function
    ''' <summary>
    ''' Adds 33 String columns to dt in a fixed order, so every value a generator assigns, counts
    ''' and computed results alike, is stored as text. Any column a generator does not set stays
    ''' DBNull in each row.
    ''' </summary>
    Public Sub Create_Table_MostFavored()
        log.Debug(">>")


        ' Clearing first lets this run on a table that already has these columns; adding the same
        ' column name twice would throw a DuplicateNameException.
        dt.Columns.Clear()

        ' Each column name must match the string the generators index dr with; if a column is
        ' renamed, the assignment for it throws and the whole report fails.
        Dim DC1 As New DataColumn("JobGroup")
        DC1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC1)

        Dim DC2 As New DataColumn("totalemployee")
        DC2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC2)

        Dim DC3 As New DataColumn("maleemployee")
        DC3.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC3)

        Dim DC4 As New DataColumn("femaleemployee")
        DC4.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC4)

        Dim DC5 As New DataColumn("nonminorityemployee")
        DC5.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC5)

        Dim DC6 As New DataColumn("minorityemployee")
        DC6.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC6)

        Dim DC7 As New DataColumn("totalpromotion")
        DC7.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC7)

        Dim DC8 As New DataColumn("malepromotion")
        DC8.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC8)

        Dim DC9 As New DataColumn("femalepromotion")
        DC9.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC9)

        Dim DC10 As New DataColumn("nonminoritypromotion")
        DC10.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC10)

        Dim DC11 As New DataColumn("minoritypromotion")
        DC11.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC11)

        Dim DC12 As New DataColumn("malepromotionpercentage")
        DC12.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC12)

        Dim DC13 As New DataColumn("femalepromotionpercentage")
        DC13.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC13)

        Dim DC14 As New DataColumn("nonminoritypromotionpercentage")
        DC14.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC14)

        Dim DC15 As New DataColumn("minoritypromotionpercentage")
        DC15.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC15)

        Dim DC16 As New DataColumn("totalrateofpromotion")
        DC16.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC16)

        Dim DC17 As New DataColumn("malerateofpromotion")
        DC17.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC17)

        Dim DC18 As New DataColumn("femalerateofpromotion")
        DC18.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC18)

        Dim DC19 As New DataColumn("nonminorityrateofpromotion")
        DC19.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC19)

        Dim DC20 As New DataColumn("minorityrateofpromotion")
        DC20.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC20)


        ' Filled only by Generate_ReportStep85_MostFavored, in this column order after the rate
        ' columns.
        Dim DC201 As New DataColumn("MostFavored_Female")
        DC201.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC201)

        Dim DC202 As New DataColumn("MostFavored_Minorities")
        DC202.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC202)

        Dim DC21 As New DataColumn("impactratio1")
        DC21.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC21)

        Dim DC22 As New DataColumn("impactratio2")
        DC22.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC22)

        ' standarddeviation1/2 and ExpectedNumber1/2 are part of the layout, but neither generator
        ' assigns them, so they are DBNull in every row.
        Dim DC31 As New DataColumn("standarddeviation1")
        DC31.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC31)

        Dim DC32 As New DataColumn("standarddeviation2")
        DC32.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC32)

        Dim DC33 As New DataColumn("ExpectedNumber1")
        DC33.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC33)

        Dim DC34 As New DataColumn("ExpectedNumber2")
        DC34.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC34)

        Dim DC23 As New DataColumn("twostandarddeviation1")
        DC23.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC23)

        Dim DC24 As New DataColumn("twostandarddeviation2")
        DC24.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC24)

        Dim DC25 As New DataColumn("FishersExactTest_Women")
        DC25.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC25)

        Dim DC26 As New DataColumn("FishersExactTest_Minorities")
        DC26.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC26)

        ' Added last, so Notes is the final column by ordinal.
        Dim DC35 As New DataColumn("Notes")
        DC35.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC35)
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds the same 33 columns as Create_Table_MostFavored, with identical names, types and
    ''' order, and Generate_ReportStep85 is the caller. Keeping the two layouts equal means editing
    ''' both methods.
    ''' </summary>
    Public Sub Create_Table()
        log.Debug(">>")


        ' Clearing first lets a repeated call on the same table avoid a duplicate-name exception.
        dt.Columns.Clear()

        Dim DC1 As New DataColumn("JobGroup")
        DC1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC1)

        Dim DC2 As New DataColumn("totalemployee")
        DC2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC2)

        Dim DC3 As New DataColumn("maleemployee")
        DC3.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC3)

        Dim DC4 As New DataColumn("femaleemployee")
        DC4.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC4)

        Dim DC5 As New DataColumn("nonminorityemployee")
        DC5.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC5)

        Dim DC6 As New DataColumn("minorityemployee")
        DC6.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC6)

        Dim DC7 As New DataColumn("totalpromotion")
        DC7.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC7)

        Dim DC8 As New DataColumn("malepromotion")
        DC8.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC8)

        Dim DC9 As New DataColumn("femalepromotion")
        DC9.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC9)

        Dim DC10 As New DataColumn("nonminoritypromotion")
        DC10.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC10)

        Dim DC11 As New DataColumn("minoritypromotion")
        DC11.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC11)

        Dim DC12 As New DataColumn("malepromotionpercentage")
        DC12.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC12)

        Dim DC13 As New DataColumn("femalepromotionpercentage")
        DC13.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC13)

        Dim DC14 As New DataColumn("nonminoritypromotionpercentage")
        DC14.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC14)

        Dim DC15 As New DataColumn("minoritypromotionpercentage")
        DC15.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC15)

        Dim DC16 As New DataColumn("totalrateofpromotion")
        DC16.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC16)

        Dim DC17 As New DataColumn("malerateofpromotion")
        DC17.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC17)

        Dim DC18 As New DataColumn("femalerateofpromotion")
        DC18.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC18)

        Dim DC19 As New DataColumn("nonminorityrateofpromotion")
        DC19.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC19)

        Dim DC20 As New DataColumn("minorityrateofpromotion")
        DC20.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC20)


        ' Present in this layout even though Generate_ReportStep85 never assigns them, so both
        ' stay DBNull in its rows.
        Dim DC201 As New DataColumn("MostFavored_Female")
        DC201.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC201)

        Dim DC202 As New DataColumn("MostFavored_Minorities")
        DC202.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC202)

        Dim DC21 As New DataColumn("impactratio1")
        DC21.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC21)

        Dim DC22 As New DataColumn("impactratio2")
        DC22.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC22)

        ' Like their counterparts in the other layout, these four columns are never set by either
        ' generator.
        Dim DC31 As New DataColumn("standarddeviation1")
        DC31.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC31)

        Dim DC32 As New DataColumn("standarddeviation2")
        DC32.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC32)

        Dim DC33 As New DataColumn("ExpectedNumber1")
        DC33.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC33)

        Dim DC34 As New DataColumn("ExpectedNumber2")
        DC34.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC34)

        Dim DC23 As New DataColumn("twostandarddeviation1")
        DC23.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC23)

        Dim DC24 As New DataColumn("twostandarddeviation2")
        DC24.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC24)

        Dim DC25 As New DataColumn("FishersExactTest_Women")
        DC25.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC25)

        Dim DC26 As New DataColumn("FishersExactTest_Minorities")
        DC26.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC26)

        Dim DC35 As New DataColumn("Notes")
        DC35.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(DC35)
        log.Debug("<<")
    End Sub


End Class
