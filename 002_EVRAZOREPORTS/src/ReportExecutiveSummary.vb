Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
Imports System.Reflection
Imports log4net

''' <summary>
''' Builds the executive summary table for one database, with one row per job group. Each row holds
''' the workforce counts, the placement goals and gaps for women and minorities, and the hiring,
''' promotion and termination totals, rates and significance flags. Both generator methods fill the
''' same DataTable instance held in dt.
''' </summary>
Public Class ReportExecutiveSummary
    ''' <summary>
    ''' Both generators share this table. Create_Table always builds the full column set, so the
    ''' standard report leaves every Men and NonMinorities column unset (DBNull).
    ''' </summary>
    Private dt As New DataTable("ExecutiveSummary")
    ''' <summary>
    ''' Kept only so each generator can build its AAP_Functions helper with it. The SQL in this
    ''' class never reads it, so the job groups and counts do not depend on this value.
    ''' </summary>
    Private Period_ID As Integer
    ''' <summary>
    ''' The database location used by the connection object, the query adapter and AAP_Functions.
    ''' Every read in one report call goes to this same database.
    ''' </summary>
    Private DB_LOCATION As String
    ''' <summary>
    ''' The field initializer runs inside the constructor, so GetCurrentMethod().DeclaringType names
    ''' this class and the logger is keyed to it. Every method logs "&gt;&gt;" on entry and
    ''' "&lt;&lt;" on exit through this logger.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' PeriodID is only handed on to AAP_Functions. The query in this class selects by job group,
    ''' not by period.
    ''' </summary>
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        ' Reads the log4net settings from the application configuration each time an instance is
        ' created.
        log4net.Config.XmlConfigurator.Configure()
        ' Logged after Configure above has run, so this first message already follows the loaded
        ' log4net settings.
        log.Debug(">>")
        ' Stored without any check. Whatever value arrives is passed on unchanged to AAP_Functions
        ' when a report is generated.
        Period_ID = PeriodID
        ' Nothing is opened or validated here. An unreachable location shows up only when a
        ' generator runs, where the Catch logs it, shows it and returns Nothing.
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Standard report. Returns a DataSet holding the summary table, or Nothing if any step throws.
    ''' The exception is logged and shown in a message box, not rethrown.
    ''' </summary>
    Public Function Generate_ReportReportExecutiveSummary() As DataSet
        ' Entry marker. The matching "<<" is logged just before Return on success, or at the end
        ' of the function after the Catch on failure.
        log.Debug(">>")
        Try
            ' Built from DB_LOCATION inside the Try. If its constructor throws, the error is
            ' logged and shown like any other and the function returns Nothing instead of a
            ' DataSet.
            Dim db_con As New EVRAZO_CONNECTION.DB_CONNECTION(DB_LOCATION)
            Dim ds As DataSet
            Dim dr As DataRow
            ' Workforce percentages of the current job group. They are recomputed on every row
            ' before they feed the 80% rule, so no value carries over between groups.
            Dim PerMin, PerFem As Double
            ' Declared outside the loop but reassigned on every row in both branches of its Null
            ' check. A census total from one job group therefore never leaks into the next.
            Dim FemSum As Double = 0
            Dim MinSum As Double = 0
            ' Availability in percent for the current row. It is reassigned on every row and then
            ' used three times: for the goal decision, for the goal text and for the gap.
            Dim weightFemales As Double = 0
            Dim weightMinorities As Double = 0
            ' The starting value of 100 is never read. Each row sets this either from
            ' extFactorWeight or back to 100 before it is used.
            Dim extFactorWeightfinal As Double = 100
            ' The internal (feeder) weight. On every row it is 100 minus the external weight of
            ' that same row, so the two always add up to 100.
            Dim intWeightNonExt As Double = 0
            ' Typed Object because it receives results from two kinds of routine: the standard
            ' deviation test returns String and the 80% rule returns Object. The IsDBNull check
            ' later accepts either.
            Dim strSetPlacementGoalFemales As Object
            Dim strSetPlacementGoalMinorities As Object

            ' One helper per report call, built with the stored period and location. It supplies
            ' the rates, impact ratios, standard deviation results and Fisher results used for
            ' every job group row.
            Dim AAP_Functions As New AAP_Functions(Period_ID, DB_LOCATION)

            ' The columns must exist before dt.NewRow is called in the loop below.
            Create_Table()

            ' Jet/Access SQL: UCase and the bracketed derived table below are Jet syntax. Every
            ' count leaves out employees whose corporate-init flag is X, which matches the filter
            ' that picks the job groups. A minority is any race code other than W. FemSum is the
            ' census female total weighted as Total × Weight / 100 over the Sex F rows. MinSum is
            ' the Minority column weighted the same way over the Sex T rows. FeedTot counts every
            ' employee in the feeder groups of this job group. FeedMin counts only feeder
            ' employees whose gender is F or M.
            Dim query As String = "SELECT (Select JobGroupName From TblJobGroups where JobGroupCode=JGCode.JCode) AS JobGroupName, (Select Count(1) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode) AS TotalEmp, (Select Count(1) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode ) AS TotalFem, (Select Count(1) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) AS TotalMin, (select sum(TblCensusData.Total * TblCensusData.Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('F')) AS FemSum, (select sum(Minority*Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('T')) AS MinSum, (Select extFactorWeight From tblAvlAnalysis Where JobGroupCode=JGCode.JCode) AS extFactorWeight, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X') AS FeedTot, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender)='F') AS FeedFem, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender) in ('F','M') And UCase(tblEmployee.Emp_Race) Not in ('W')) AS FeedMin, "
            ' Every column here is a scalar subquery on JobGroupCode, so each impact-analysis
            ' table may hold at most one row per job group. When a group has no row, every one of
            ' its columns reads as Null.
            query = query & " (Select Applicant_Job_Total From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Total, (Select Applicant_Job_Male From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Male, (Select Applicant_Job_Female From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Female, (Select Applicant_Job_SexUnknown From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_SexUnknown, (Select Applicant_Job_NonMinorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_NonMinorities, (Select Applicant_Job_Minorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Minorities, (Select Applicant_Job_RaceUnknown From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_RaceUnknown, (Select External_Hires_Total From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Total, (Select External_Hires_Males From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Males, (Select External_Hires_Female From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Female, (Select External_Hires_NonMinorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_NonMinorities, (Select External_Hires_Minorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Minorities,"
            ' These "85" columns read as Null when the row's totalpromotion is 0 or Null. A Null
            ' sends the loop to the tblImpactAnalysisPromotion figures instead.
            query = query & "(Select totalemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS totalemployee85, (Select maleemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS maleemployee85, (Select femaleemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS femaleemployee85, (Select nonminorityemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS nonminorityemployee85, (Select minorityemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS minorityemployee85, (Select totalpromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS totalpromotion85, (Select malepromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS malepromotion85, (Select femalepromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS femalepromotion85, (Select nonminoritypromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS nonminoritypromotion85, (Select minoritypromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS minoritypromotion85,"
            query = query & "(Select totalemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS totalemployee, (Select maleemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS maleemployee,(Select femaleemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS femaleemployee,(Select nonminorityemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS nonminorityemployee, (Select minorityemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS minorityemployee, (Select totalpromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS totalpromotion, (Select malepromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS malepromotion, (Select femalepromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS femalepromotion, (Select nonminoritypromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS nonminoritypromotion, (Select minoritypromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS minoritypromotion,"
            ' Termination_Job_Total_Employee comes back under the alias
            ' Termination_Job_Total_Employe, without the final e. Every later lookup uses that
            ' alias.
            query = query & "(Select tblImpactAnalysisTermination.Termination_Job_Total_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Total_Employe, (Select tblImpactAnalysisTermination.Termination_Job_Male_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Male_Employee, (Select tblImpactAnalysisTermination.Termination_Job_Female_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Female_Employee, (Select tblImpactAnalysisTermination.Termination_Job_NonMinorities_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_NonMinorities_Employee, (Select tblImpactAnalysisTermination.Termination_Job_Minorities_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Minorities_Employee, (Select tblImpactAnalysisTermination.Terminated_Total From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Total, (Select tblImpactAnalysisTermination.Terminated_Males From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Males, (Select tblImpactAnalysisTermination.Terminated_Female From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Female, (Select tblImpactAnalysisTermination.Terminated_NonMinorities From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_NonMinorities, (Select tblImpactAnalysisTermination.Terminated_Minorities From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Minorities,"
            ' The ORDER BY inside the derived table sets the order of the report rows.
            query = query & "* FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE  UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode]. AS JGCode;"
            ' The adapter receives the finished SQL text with no bound parameters. The only value
            ' that varies, the job group code, comes from the derived table inside the query
            ' itself.
            Dim adapt As New EVRAZO_CONNECTION.ADAPTER(query, DB_LOCATION)

            Dim rds As New DataSet()
            ' The empty DataSet made just above is replaced by whatever the adapter returns. The
            ' check below allows that result to be Nothing.
            rds = adapt.RETURN_FILLED_DATASET()

            ' If the result is empty or missing, the table keeps its columns but has no rows, and
            ' that empty table is still returned.
            If rds IsNot Nothing AndAlso rds.Tables.Count > 0 Then
                ' Only the first table of the result is read. The query yields one row per
                ' distinct job group code found among the counted employees.
                Dim rec As DataTable = rds.Tables(0)
                ' Each pass builds and adds one report row. If any pass throws, the rows already
                ' added stay in dt, but the function still returns Nothing through the Catch.
                For Each dr1 As DataRow In rec.Rows
                    ' NewRow gives a detached row with dt's columns. It joins the table only at
                    ' dt.Rows.Add at the end of this pass, so a row that fails partway is never
                    ' added.
                    dr = dt.NewRow
                    ' The label is "code name". A Null name leaves a trailing space after the
                    ' code.
                    dr("JobGroup") = If(IsDBNull(dr1("JCode")), "", CStr(dr1("JCode"))) + " " + If(IsDBNull(dr1("JobGroupName")), "", CStr(dr1("JobGroupName")))

                    ' The workforce counts are stored as text. They are parsed back with CDbl
                    ' below for the percentages, goals and gaps.
                    dr("CurrentWorkforceAllEmps") = IIf(IsDBNull(dr1("TotalEmp")), "", CStr(dr1("TotalEmp")))
                    ' Same Null-to-empty-text rule as the total. TotalFem counts gender F only, so
                    ' employees with any other gender code are left out of this figure.
                    dr("CurrentWorkforceFemales") = IIf(IsDBNull(dr1("TotalFem")), "", CStr(dr1("TotalFem")))

                    ' TotalMin counts every race code other than W, whatever the employee's
                    ' gender.
                    dr("CurrentWorkforceMinorities") = IIf(IsDBNull(dr1("TotalMin")), "", CStr(dr1("TotalMin")))

                    ' Falls back to 1 only when the count itself is Null. This keeps the
                    ' percentage divisions below off a zero divisor.
                    Dim TotalEmp As Double = CDbl(IIf(IsDBNull(dr1("TotalEmp")), 1.0, CDbl(dr1("TotalEmp"))))

                    ' The women's share of the group in percent, to one decimal. For example, 12
                    ' women out of 50 employees gives 24.0.
                    PerFem = Math.Round((CDbl(dr("CurrentWorkforceFemales")) * 100) / TotalEmp, 1)
                    ' Same percentage for minorities, for example 5 of 50 gives 10.0. If the
                    ' minority count were Null, its stored text would be empty and CDbl would
                    ' throw, so the Catch would end the whole report with Nothing.
                    PerMin = Math.Round((CDbl(dr("CurrentWorkforceMinorities")) * 100) / TotalEmp, 1)
                    ' A group with no census rows gets a census share of 0.
                    If IsDBNull(dr1("FemSum")) Then FemSum = 0 Else FemSum = CDbl(dr1("FemSum"))
                    ' A group with no Sex T census rows gets a minority census share of 0, the
                    ' same default the female share gets above.
                    If IsDBNull(dr1("MinSum")) Then MinSum = 0 Else MinSum = CDbl(dr1("MinSum"))

                    ' With no availability-analysis row the external weight is 100. Availability
                    ' then comes only from the census figures, and the feeder share gets weight 0.
                    If IsDBNull(dr1("extFactorWeight")) Then extFactorWeightfinal = 100 Else extFactorWeightfinal = Math.Round(CDbl(dr1("extFactorWeight")), 1)

                    ' Internal and external weights always add up to 100. For example, an external
                    ' weight of 60 leaves 40 for the feeder groups.
                    intWeightNonExt = 100 - (extFactorWeightfinal)
                    ' Feeder shares in percent for this row. Both are assigned in every branch
                    ' below before they are used.
                    Dim FeedFem, FeedMin As Double
                    ' Feeder percentages are computed only when the group has feeder employees.
                    ' Otherwise both stay 0, and a nonzero internal weight then pulls availability
                    ' down.
                    If Not IsDBNull(dr1("FeedTot")) AndAlso Math.Round(CDbl(dr1("FeedTot")), 1) > 0 Then
                        ' A Null feeder count for women is treated as no women in the feeder
                        ' groups.
                        If IsDBNull(dr1("FeedFem")) Then
                            FeedFem = 0
                        Else
                            ' For example, 8 women among 20 feeder employees gives 8 × 100 / 20 =
                            ' 40.
                            FeedFem = CDbl(dr1("FeedFem")) * 100 / CDbl(dr1("FeedTot"))
                        End If
                        ' Same Null rule for the feeder minority count.
                        If IsDBNull(dr1("FeedMin")) Then
                            FeedMin = 0
                        Else
                            ' FeedMin counts only feeder employees with gender F or M, while
                            ' FeedTot counts all feeder employees, so other gender codes lower
                            ' this share. For example, 6 of 20 gives 30.
                            FeedMin = CDbl(dr1("FeedMin")) * 100 / CDbl(dr1("FeedTot"))
                        End If
                    Else
                        ' Reached when FeedTot is Null or 0. Taking this branch also keeps the
                        ' divisions above from running on a zero count.
                        FeedFem = 0
                        ' Same default for minorities when there are no feeder employees.
                        FeedMin = 0
                    End If

                    ' Availability in percent is the feeder share times the internal weight plus
                    ' the census share times the external weight. The sum is rounded to one
                    ' decimal by formatting it and parsing it back in the current culture. For
                    ' example, FeedFem 40, FemSum 25 and an external weight of 60 give 40 × 0.40 +
                    ' 25 × 0.60 = 31.0. The format string does not reference the trailing 1
                    ' argument.
                    weightFemales = CDbl(String.Format("{0:0.0}", ((FeedFem * intWeightNonExt / 100) + (FemSum * extFactorWeightfinal / 100)), 1))
                    ' Rule of nines: if n·p·(1−p) exceeds 9, the standard deviation test decides
                    ' the goal; otherwise the 80% rule decides it. Here p is the availability as a
                    ' fraction. For example, 100 employees at 30% give 21, so the standard
                    ' deviation test is used. 20 employees at 30% give 4.2, so the 80% rule is
                    ' used.
                    If RuleofNinesTestValue(TotalEmp, weightFemales / 100) > 9 Then
                        ' The third argument is the actual female count. The row's text value is
                        ' converted to Double for the Double parameter. This test works on counts,
                        ' while the 80% rule below works on percentages.
                        strSetPlacementGoalFemales = SetAPlacementGoalTheStandardDeviationTest(TotalEmp, weightFemales / 100, dr("CurrentWorkforceFemales"))
                    Else
                        ' PerFem and weightFemales are both percentages here (for example 24.0 and
                        ' 31.0), not fractions. All three Doubles are turned into text for the
                        ' String parameters and parsed back with CDbl.
                        strSetPlacementGoalFemales = CalculateSetPlacementGoalFemales(PerFem, weightFemales, TotalEmp)
                    End If
                    ' Same weighting as for women, using the feeder minority share and MinSum.
                    weightMinorities = CDbl(String.Format("{0:0.0}", ((FeedMin * intWeightNonExt / 100) + (MinSum * extFactorWeightfinal / 100)), 1))
                    ' Rule of nines on the minority availability as a fraction. For example, 40
                    ' employees at 25% give 40 × 0.25 × 0.75 = 7.5, which is not above 9, so the
                    ' 80% rule decides.
                    If RuleofNinesTestValue(TotalEmp, weightMinorities / 100) > 9 Then
                        ' Same standard deviation test, using the current minority count as the
                        ' actual figure.
                        strSetPlacementGoalMinorities = SetAPlacementGoalTheStandardDeviationTest(TotalEmp, weightMinorities / 100, dr("CurrentWorkforceMinorities"))
                    Else
                        ' Same 80% rule, applied to the minority percentages and the workforce
                        ' total.
                        strSetPlacementGoalMinorities = CalculateSetPlacementGoalMinorities(PerMin, weightMinorities, TotalEmp)
                    End If

                    ' Only the exact string "Yes*" produces a goal. "No", "N/A" and DBNull all
                    ' show None.
                    If Not IsDBNull(strSetPlacementGoalFemales) Then
                        ' A late-bound string comparison on the Object result. Only an exact,
                        ' case-sensitive match with "Yes*" sets a percentage goal.
                        If strSetPlacementGoalFemales = "Yes*" Then
                            ' The goal shown is the availability figure itself, to one decimal
                            ' with a percent sign, for example "31.0%".
                            dr("CurrentGoalFemales") = String.Format("{0:0.0}", weightFemales) + "%"
                        Else
                            ' A "No" result, and any text other than "Yes*", shows None. The gap
                            ' routine later keys on this exact text.
                            dr("CurrentGoalFemales") = "None"
                        End If
                    Else
                        ' A DBNull result also shows None, so the gap for this group also becomes
                        ' None.
                        dr("CurrentGoalFemales") = "None"
                    End If
                    ' Same handling for the minority goal: only "Yes*" yields a percentage goal,
                    ' and everything else shows None.
                    If Not IsDBNull(strSetPlacementGoalMinorities) Then
                        If strSetPlacementGoalMinorities = "Yes*" Then
                            ' weightMinorities already has one decimal from its own
                            ' format-and-parse step, so this text repeats that figure, for example
                            ' "18.3%".
                            dr("CurrentGoalMinorities") = String.Format("{0:0.0}", weightMinorities) + "%"
                        Else
                            ' Any non-"Yes*" minority result shows None.
                            dr("CurrentGoalMinorities") = "None"
                        End If
                    Else
                        ' A DBNull minority result shows None as well.
                        dr("CurrentGoalMinorities") = "None"
                    End If
                    ' The gap is None whenever the goal is None. This depends on the goal text
                    ' being exactly "None".
                    dr("CurrentGapFemales") = CalculateDifferenceFemale(dr("CurrentGoalFemales"), weightFemales, TotalEmp, dr("CurrentWorkforceFemales"))

                    ' weightMinorities and TotalEmp are Doubles passed to String parameters, so
                    ' they travel as text and are parsed back with CDbl in the current culture
                    ' before the gap is computed.
                    dr("CurrentGapMinorities") = CalculateDifferenceMinority(dr("CurrentGoalMinorities"), weightMinorities, TotalEmp, dr("CurrentWorkforceMinorities"))
                    ' Per-row hiring result holders. They are assigned only in the Else branch
                    ' below, when every hiring figure is present, and read only there.
                    Dim Standard_deviation_hiring_females, Standard_deviation_hiring_minorities, Fishers_exact_test_hiring_females, Fishers_exact_test_hiring_minorities As String
                    ' Per-row promotion holders. Each promotion branch assigns them before reading
                    ' them, so values from an earlier job group are never used.
                    Dim Standard_deviation_promotion_Femlaes, Standard_deviation_promotion_minorities, Fishers_exact_test_promotion_femlaes, Fishers_exact_test_promotion_minorities As String
                    ' Termination holders. They are assigned on every row, because the termination
                    ' section has no Null branch.
                    Dim Standard_deviation_termination_femlaes, Standard_deviation_termination_minorities, Fishers_exact_test_termination_femlaes, Fishers_exact_test_termination_minorities As String
                    ' If any hiring figure is Null, including when the group has no hiring row,
                    ' all hiring columns show None and both flags show No.
                    If IsDBNull(dr1("Applicant_Job_Total")) Or IsDBNull(dr1("Applicant_Job_Male")) Or IsDBNull(dr1("Applicant_Job_Female")) Or IsDBNull(dr1("Applicant_Job_SexUnknown")) Or IsDBNull(dr1("Applicant_Job_NonMinorities")) Or IsDBNull(dr1("Applicant_Job_Minorities")) Or IsDBNull(dr1("Applicant_Job_RaceUnknown")) Or IsDBNull(dr1("External_Hires_Total")) Or IsDBNull(dr1("External_Hires_Males")) Or IsDBNull(dr1("External_Hires_Female")) Or IsDBNull(dr1("External_Hires_NonMinorities")) Or IsDBNull(dr1("External_Hires_Minorities")) Then
                        ' Missing hiring data is shown as None rather than 0, so the report tells
                        ' a missing hiring row apart from zero hires.
                        dr("TotalHiresAllEmps") = "None"
                        dr("TotalHiresFemales") = "None"
                        dr("TotalHiresMinorities") = "None"
                        dr("HireRateAllEmps") = "None"
                        dr("HireRateFemales") = "None"
                        dr("HireRateMinorities") = "None"
                        ' Both hiring flags default to No whenever any hiring figure is missing,
                        ' and no statistical test is called.
                        dr("HireSSFemales") = "No"
                        dr("HireSSMinorities") = "No"
                    Else
                        ' The raw hire count is copied as it comes from the query. The column's
                        ' String type stores it as text.
                        dr("TotalHiresAllEmps") = dr1("External_Hires_Total")
                        dr("TotalHiresFemales") = dr1("External_Hires_Female")
                        ' Only the total, female and minority hire counts are filled. The Men and
                        ' NonMinorities hire columns stay DBNull in this report.
                        dr("TotalHiresMinorities") = dr1("External_Hires_Minorities")
                        ' RateofSubmission always takes the pool first and the selected count
                        ' second, for every rate in this report.
                        dr("HireRateAllEmps") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_Total"), dr1("External_Hires_Total"))
                        ' Female rate: female applicants are the pool and female hires are the
                        ' selected count.
                        dr("HireRateFemales") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_Female"), dr1("External_Hires_Female"))
                        ' Minority rate: minority applicants are the pool and minority hires are
                        ' the selected count.
                        dr("HireRateMinorities") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_Minorities"), dr1("External_Hires_Minorities"))
                        ' The standard deviation test uses applicants of known sex as its pool
                        ' (total minus sex-unknown). The Fisher test below receives the full
                        ' applicant total.
                        Standard_deviation_hiring_females = AAP_Functions.TwoStandardDeviationTest(CInt(dr1("Applicant_Job_Total")) - CInt(dr1("Applicant_Job_SexUnknown")), dr1("Applicant_Job_Male"), dr1("Applicant_Job_Female"), dr1("External_Hires_Total"), dr1("External_Hires_Males"), dr1("External_Hires_Female"))
                        ' For the race comparison, the pool leaves out race-unknown applicants.
                        Standard_deviation_hiring_minorities = AAP_Functions.TwoStandardDeviationTest(CInt(dr1("Applicant_Job_Total")) - CInt(dr1("Applicant_Job_RaceUnknown")), dr1("Applicant_Job_NonMinorities"), dr1("Applicant_Job_Minorities"), dr1("External_Hires_Total"), dr1("External_Hires_NonMinorities"), dr1("External_Hires_Minorities"))
                        ' ImpactRatio takes the comparison group's pool, then the focus group's
                        ' pool, then the comparison group's selections, then the focus group's.
                        ' For women, men are the comparison group.
                        Dim Impact_Ratio_hiring_females As String = AAP_Functions.ImpactRatio(dr1("Applicant_Job_Male"), dr1("Applicant_Job_Female"), dr1("External_Hires_Males"), dr1("External_Hires_Female"))
                        ' Same argument order, with non-minorities as the comparison group and
                        ' minorities as the focus group.
                        Dim Impact_Ratio_hiring_minorities As String = AAP_Functions.ImpactRatio(dr1("Applicant_Job_NonMinorities"), dr1("Applicant_Job_Minorities"), dr1("External_Hires_NonMinorities"), dr1("External_Hires_Minorities"))
                        ' The Fisher test takes the impact ratio and the standard deviation result
                        ' as inputs, so both must be computed before it. Its last argument is True
                        ' for the sex comparison and False for race.
                        Fishers_exact_test_hiring_females = AAP_Functions.FisherExactProbabilityTest(dr1("Applicant_Job_Total"), dr1("Applicant_Job_Male"), dr1("Applicant_Job_Female"), dr1("External_Hires_Males"), dr1("External_Hires_Female"), Impact_Ratio_hiring_females, Standard_deviation_hiring_females, True)
                        ' Race version: it takes non-minority and minority applicants and hires,
                        ' the minority impact ratio and the minority standard deviation result,
                        ' with False as the last argument.
                        Fishers_exact_test_hiring_minorities = AAP_Functions.FisherExactProbabilityTest(dr1("Applicant_Job_Total"), dr1("Applicant_Job_NonMinorities"), dr1("Applicant_Job_Minorities"), dr1("External_Hires_NonMinorities"), dr1("External_Hires_Minorities"), Impact_Ratio_hiring_minorities, Standard_deviation_hiring_minorities, False)
                        ' The flag is Yes when the standard deviation result is at least 1.9. Only
                        ' when that gives No is the Fisher p-value checked, and 0.05 or below also
                        ' gives Yes. "N/A" from a test counts as not significant on that test.
                        If Standard_deviation_hiring_females = "N/A" Then
                            ' "N/A" is checked first because CDbl on that text would throw.
                            dr("HireSSFemales") = "No"
                        Else
                            ' For example, 2.3 gives Yes, while 1.85 goes on to the Fisher check.
                            ' Any text other than "N/A" must parse as a number here, or the
                            ' exception ends the report.
                            If CDbl(Standard_deviation_hiring_females) >= 1.9 Then
                                dr("HireSSFemales") = "Yes"
                            Else
                                dr("HireSSFemales") = "No"
                            End If
                        End If
                        ' Reads back the value just written to the row. Only a No from the
                        ' standard deviation step reaches the Fisher check, so a Yes is never
                        ' turned back into No.
                        If dr("HireSSFemales") = "No" Then
                            If Fishers_exact_test_hiring_females = "N/A" Then
                                dr("HireSSFemales") = "No"
                            Else
                                ' For example, a p-value of 0.03 gives Yes and 0.20 leaves No.
                                If CDbl(Fishers_exact_test_hiring_females) <= 0.05 Then
                                    dr("HireSSFemales") = "Yes"
                                Else
                                    dr("HireSSFemales") = "No"
                                End If
                            End If
                        End If

                        ' Same two-step rule for minorities: standard deviation of at least 1.9,
                        ' otherwise a Fisher p-value of at most 0.05.
                        If Standard_deviation_hiring_minorities = "N/A" Then
                            ' Same "N/A" guard before CDbl, this time for the minority standard
                            ' deviation result.
                            dr("HireSSMinorities") = "No"
                        Else
                            ' A minority score of exactly 1.9 already counts as Yes, because the
                            ' comparison is at least.
                            If CDbl(Standard_deviation_hiring_minorities) >= 1.9 Then
                                dr("HireSSMinorities") = "Yes"
                            Else
                                dr("HireSSMinorities") = "No"
                            End If
                        End If
                        ' Fisher fallback for minorities, reached only when the standard deviation
                        ' step left No.
                        If dr("HireSSMinorities") = "No" Then
                            If Fishers_exact_test_hiring_minorities = "N/A" Then
                                dr("HireSSMinorities") = "No"
                            Else
                                ' A p-value of exactly 0.05 gives Yes, because the comparison is
                                ' at most.
                                If CDbl(Fishers_exact_test_hiring_minorities) <= 0.05 Then
                                    dr("HireSSMinorities") = "Yes"
                                Else
                                    dr("HireSSMinorities") = "No"
                                End If
                            End If
                        End If

                    End If

                    ' Promotion figures come from the 85 table when all ten of its columns are
                    ' present. Otherwise tblImpactAnalysisPromotion is used. If that table also
                    ' has a Null, the promotion columns show None and the flags show No.
                    If IsDBNull(dr1("totalemployee85")) Or IsDBNull(dr1("maleemployee85")) Or IsDBNull(dr1("femaleemployee85")) Or IsDBNull(dr1("nonminorityemployee85")) Or IsDBNull(dr1("minorityemployee85")) Or IsDBNull(dr1("totalpromotion85")) Or IsDBNull(dr1("malepromotion85")) Or IsDBNull(dr1("femalepromotion85")) Or IsDBNull(dr1("nonminoritypromotion85")) Or IsDBNull(dr1("minoritypromotion85")) Then

                        ' Reached when any of the ten 85 columns is Null. That includes a group
                        ' whose 85 row has totalpromotion 0, since every 85 column then reads
                        ' Null.
                        If IsDBNull(dr1("totalemployee")) Or IsDBNull(dr1("maleemployee")) Or IsDBNull(dr1("femaleemployee")) Or IsDBNull(dr1("nonminorityemployee")) Or IsDBNull(dr1("minorityemployee")) Or IsDBNull(dr1("totalpromotion")) Or IsDBNull(dr1("malepromotion")) Or IsDBNull(dr1("femalepromotion")) Or IsDBNull(dr1("nonminoritypromotion")) Or IsDBNull(dr1("minoritypromotion")) Then
                            ' With no complete figures from either promotion source, the totals
                            ' and rates show None and no test is called.
                            dr("TotalPromotionsAllEmps") = "None"
                            dr("TotalPromotionsFemales") = "None"
                            dr("TotalPromotionsMinorities") = "None"
                            dr("PromotionRateAllEmps") = "None"
                            dr("PromotionRateFemales") = "None"
                            dr("PromotionRateMinorities") = "None"
                            ' Both promotion flags default to No when no promotion data is usable.
                            dr("PromotionSSFemales") = "No"
                            dr("PromotionSSMinorities") = "No"
                        Else
                            ' Raw totals are copied into string columns, so they are stored as
                            ' text.
                            dr("TotalPromotionsAllEmps") = dr1("totalpromotion")
                            ' The female and minority promotion counts are copied as text in the
                            ' same way as the total.
                            dr("TotalPromotionsFemales") = dr1("femalepromotion")
                            dr("TotalPromotionsMinorities") = dr1("minoritypromotion")
                            ' Rate pools are the employee counts of each group, with that group's
                            ' promotion count as the selected figure.
                            dr("PromotionRateAllEmps") = AAP_Functions.RateofSubmission(dr1("totalemployee"), dr1("totalpromotion"))
                            dr("PromotionRateFemales") = AAP_Functions.RateofSubmission(dr1("femaleemployee"), dr1("femalepromotion"))
                            dr("PromotionRateMinorities") = AAP_Functions.RateofSubmission(dr1("minorityemployee"), dr1("minoritypromotion"))
                            ' In both promotion blocks of this method, the variable names do not
                            ' describe their contents. The Standard_deviation_promotion_*
                            ' variables hold ImpactRatio. The Fishers_exact_test_promotion_*
                            ' variables hold TwoStandardDeviationTest. The
                            ' Impact_Ratio_Promotion_* variables hold FisherExactProbabilityTest.
                            ' The checks below compare the TwoStandardDeviationTest value with 1.9
                            ' and the Fisher value with 0.05, so keep this pairing if any of them
                            ' is renamed.
                            Standard_deviation_promotion_Femlaes = AAP_Functions.ImpactRatio(dr1("maleemployee"), dr1("femaleemployee"), dr1("malepromotion"), dr1("femalepromotion"))
                            ' ImpactRatio for race takes non-minority employees, minority
                            ' employees, then their promotions: the same argument order as the sex
                            ' comparison above.
                            Standard_deviation_promotion_minorities = AAP_Functions.ImpactRatio(dr1("nonminorityemployee"), dr1("minorityemployee"), dr1("nonminoritypromotion"), dr1("minoritypromotion"))
                            ' The promotion pool is the full totalemployee count. Nothing is
                            ' subtracted for unknown sex or race.
                            Fishers_exact_test_promotion_femlaes = AAP_Functions.TwoStandardDeviationTest(dr1("totalemployee"), dr1("maleemployee"), dr1("femaleemployee"), dr1("totalpromotion"), dr1("malepromotion"), dr1("femalepromotion"))
                            ' Race standard deviation on the full totalemployee pool, with
                            ' non-minority and minority employees and promotions.
                            Fishers_exact_test_promotion_minorities = AAP_Functions.TwoStandardDeviationTest(dr1("totalemployee"), dr1("nonminorityemployee"), dr1("minorityemployee"), dr1("totalpromotion"), dr1("nonminoritypromotion"), dr1("minoritypromotion"))
                            ' The Fisher call for women gets the ImpactRatio result and the
                            ' standard deviation result as its sixth and seventh arguments, in the
                            ' same order as for hiring, and True for the sex comparison.
                            Dim Impact_Ratio_Promotion_Femlaes As String = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee"), dr1("maleemployee"), dr1("femaleemployee"), dr1("malepromotion"), dr1("femalepromotion"), Standard_deviation_promotion_Femlaes, Fishers_exact_test_promotion_femlaes, True)
                            ' Race version of the same Fisher call, with False as the last
                            ' argument.
                            Dim Impact_Ratio_Promotion_minorities As String = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee"), dr1("nonminorityemployee"), dr1("minorityemployee"), dr1("nonminoritypromotion"), dr1("minoritypromotion"), Standard_deviation_promotion_minorities, Fishers_exact_test_promotion_minorities, False)
                            ' Same two-step rule as for hiring: a standard deviation of 1.9 or
                            ' more, otherwise a Fisher p-value of 0.05 or less.
                            If Fishers_exact_test_promotion_femlaes = "N/A" Then
                                ' "N/A" from the standard deviation test means No at this step,
                                ' and the Fisher check then decides.
                                dr("PromotionSSFemales") = "No"
                            Else
                                ' Compares the TwoStandardDeviationTest value, held in
                                ' Fishers_exact_test_promotion_femlaes, with 1.9.
                                If CDbl(Fishers_exact_test_promotion_femlaes) >= 1.9 Then
                                    dr("PromotionSSFemales") = "Yes"
                                Else
                                    dr("PromotionSSFemales") = "No"
                                End If
                            End If
                            ' The Fisher fallback runs only after a No from the standard deviation
                            ' step.
                            If dr("PromotionSSFemales") = "No" Then
                                If Impact_Ratio_Promotion_Femlaes = "N/A" Then
                                    dr("PromotionSSFemales") = "No"
                                Else
                                    ' Compares the FisherExactProbabilityTest value, held in
                                    ' Impact_Ratio_Promotion_Femlaes, with 0.05.
                                    If CDbl(Impact_Ratio_Promotion_Femlaes) <= 0.05 Then
                                        dr("PromotionSSFemales") = "Yes"
                                    Else
                                        dr("PromotionSSFemales") = "No"
                                    End If
                                End If
                            End If
                            ' Minority standard deviation step.
                            ' Fishers_exact_test_promotion_minorities holds the
                            ' TwoStandardDeviationTest result.
                            If Fishers_exact_test_promotion_minorities = "N/A" Then
                                dr("PromotionSSMinorities") = "No"
                            Else
                                ' For example, a minority score of 2.0 gives Yes here and skips
                                ' the Fisher check.
                                If CDbl(Fishers_exact_test_promotion_minorities) >= 1.9 Then
                                    dr("PromotionSSMinorities") = "Yes"
                                Else
                                    dr("PromotionSSMinorities") = "No"
                                End If
                            End If
                            ' Fisher fallback for minorities, reached only after a No.
                            If dr("PromotionSSMinorities") = "No" Then
                                If Impact_Ratio_Promotion_minorities = "N/A" Then
                                    dr("PromotionSSMinorities") = "No"
                                Else
                                    ' Impact_Ratio_Promotion_minorities holds the Fisher p-value.
                                    ' At most 0.05 gives Yes.
                                    If CDbl(Impact_Ratio_Promotion_minorities) <= 0.05 Then
                                        dr("PromotionSSMinorities") = "Yes"
                                    Else
                                        dr("PromotionSSMinorities") = "No"
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' Same computation as the branch above, on the 85 columns, with the same
                        ' pairing of variables to results.
                        dr("TotalPromotionsAllEmps") = dr1("totalpromotion85")
                        ' The 85 promotion counts are copied as text, just as in the other
                        ' promotion branch.
                        dr("TotalPromotionsFemales") = dr1("femalepromotion85")
                        dr("TotalPromotionsMinorities") = dr1("minoritypromotion85")
                        ' Rates are computed on the 85 employee counts and promotion counts, pool
                        ' first.
                        dr("PromotionRateAllEmps") = AAP_Functions.RateofSubmission(dr1("totalemployee85"), dr1("totalpromotion85"))
                        dr("PromotionRateFemales") = AAP_Functions.RateofSubmission(dr1("femaleemployee85"), dr1("femalepromotion85"))
                        dr("PromotionRateMinorities") = AAP_Functions.RateofSubmission(dr1("minorityemployee85"), dr1("minoritypromotion85"))
                        ' ImpactRatio on the 85 figures, with men as the comparison group for
                        ' women.
                        Standard_deviation_promotion_Femlaes = AAP_Functions.ImpactRatio(dr1("maleemployee85"), dr1("femaleemployee85"), dr1("malepromotion85"), dr1("femalepromotion85"))
                        Standard_deviation_promotion_minorities = AAP_Functions.ImpactRatio(dr1("nonminorityemployee85"), dr1("minorityemployee85"), dr1("nonminoritypromotion85"), dr1("minoritypromotion85"))
                        ' TwoStandardDeviationTest on the 85 totals. It uses the full
                        ' totalemployee85 pool, with nothing subtracted for unknown sex.
                        Fishers_exact_test_promotion_femlaes = AAP_Functions.TwoStandardDeviationTest(dr1("totalemployee85"), dr1("maleemployee85"), dr1("femaleemployee85"), dr1("totalpromotion85"), dr1("malepromotion85"), dr1("femalepromotion85"))
                        Fishers_exact_test_promotion_minorities = AAP_Functions.TwoStandardDeviationTest(dr1("totalemployee85"), dr1("nonminorityemployee85"), dr1("minorityemployee85"), dr1("totalpromotion85"), dr1("nonminoritypromotion85"), dr1("minoritypromotion85"))
                        ' The Fisher call on the 85 figures takes the impact ratio and standard
                        ' deviation results in the same argument order as in the other branch.
                        Dim Impact_Ratio_Promotion_Femlaes As String = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee85"), dr1("maleemployee85"), dr1("femaleemployee85"), dr1("malepromotion85"), dr1("femalepromotion85"), Standard_deviation_promotion_Femlaes, Fishers_exact_test_promotion_femlaes, True)
                        Dim Impact_Ratio_Promotion_minorities As String = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee85"), dr1("nonminorityemployee85"), dr1("minorityemployee85"), dr1("nonminoritypromotion85"), dr1("minoritypromotion85"), Standard_deviation_promotion_minorities, Fishers_exact_test_promotion_minorities, False)
                        ' An "N/A" from the standard deviation test leaves No, and the Fisher step
                        ' decides.
                        If Fishers_exact_test_promotion_femlaes = "N/A" Then
                            dr("PromotionSSFemales") = "No"
                        Else
                            ' A standard deviation value of 1.9 or more sets Yes without
                            ' consulting the Fisher value.
                            If CDbl(Fishers_exact_test_promotion_femlaes) >= 1.9 Then
                                dr("PromotionSSFemales") = "Yes"
                            Else
                                dr("PromotionSSFemales") = "No"
                            End If
                        End If
                        ' Reads back the row's value, so the Fisher check runs only after a No.
                        If dr("PromotionSSFemales") = "No" Then
                            If Impact_Ratio_Promotion_Femlaes = "N/A" Then
                                dr("PromotionSSFemales") = "No"
                            Else
                                ' A Fisher p-value of at most 0.05 turns the No into Yes.
                                If CDbl(Impact_Ratio_Promotion_Femlaes) <= 0.05 Then
                                    dr("PromotionSSFemales") = "Yes"
                                Else
                                    dr("PromotionSSFemales") = "No"
                                End If
                            End If
                        End If
                        ' Same two steps for minorities on the 85 figures.
                        If Fishers_exact_test_promotion_minorities = "N/A" Then
                            dr("PromotionSSMinorities") = "No"
                        Else
                            ' A minority standard deviation value of 1.9 or more gives Yes.
                            If CDbl(Fishers_exact_test_promotion_minorities) >= 1.9 Then
                                dr("PromotionSSMinorities") = "Yes"
                            Else
                                dr("PromotionSSMinorities") = "No"
                            End If
                        End If
                        ' Fisher fallback for minorities, reached only after a No.
                        If dr("PromotionSSMinorities") = "No" Then
                            If Impact_Ratio_Promotion_minorities = "N/A" Then
                                dr("PromotionSSMinorities") = "No"
                            Else
                                ' For example, 0.04 gives Yes and 0.07 leaves No.
                                If CDbl(Impact_Ratio_Promotion_minorities) <= 0.05 Then
                                    dr("PromotionSSMinorities") = "Yes"
                                Else
                                    dr("PromotionSSMinorities") = "No"
                                End If
                            End If
                        End If
                    End If
                    ' Unlike hiring and promotion, the termination columns are copied and tested
                    ' without a Null check.
                    dr("TotalTerminationsAllEmps") = dr1("Terminated_Total")
                    ' If the group has no termination row, these values are DBNull and the columns
                    ' stay DBNull instead of showing None.
                    dr("TotalTerminationsFemales") = dr1("Terminated_Female")
                    dr("TotalTerminationsMinorities") = dr1("Terminated_Minorities")
                    ' Termination rates use the termination table's own employee counts as pools,
                    ' not the workforce counts computed at the top of the row.
                    dr("TerminationRateAllEmps") = AAP_Functions.RateofSubmission(dr1("Termination_Job_Total_Employe"), dr1("Terminated_Total"))
                    ' Female termination rate: female employees in the termination table are the
                    ' pool and terminated women are the selected count.
                    dr("TerminationRateFemales") = AAP_Functions.RateofSubmission(dr1("Termination_Job_Female_Employee"), dr1("Terminated_Female"))
                    ' Minority termination rate, built the same way from minority employees and
                    ' terminated minorities.
                    dr("TerminationRateMinorities") = AAP_Functions.RateofSubmission(dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_Minorities"))
                    ' Termination uses the Termination variants of the impact ratio, the standard
                    ' deviation test and the Fisher test. The Fisher variant takes only the impact
                    ' ratio, with no standard deviation result and no sex/race flag.
                    Dim Impact_Ratio_Termination_Femlaes As String = AAP_Functions.ImpactRatioTermination(dr1("Termination_Job_Male_Employee"), dr1("Termination_Job_Female_Employee"), dr1("Terminated_Males"), dr1("Terminated_Female"))
                    ' Race version, with non-minorities in the comparison position.
                    Dim Impact_Ratio_Termination_minorities As String = AAP_Functions.ImpactRatioTermination(dr1("Termination_Job_NonMinorities_Employee"), dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_NonMinorities"), dr1("Terminated_Minorities"))

                    ' TwoStandardDeviationTestTermination takes total employees, male and female
                    ' employees, total terminations, then terminations by sex.
                    Standard_deviation_termination_femlaes = AAP_Functions.TwoStandardDeviationTestTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Male_Employee"), dr1("Termination_Job_Female_Employee"), dr1("Terminated_Total"), dr1("Terminated_Males"), dr1("Terminated_Female"))
                    ' Race version on the same total pool, with non-minority and minority counts.
                    Standard_deviation_termination_minorities = AAP_Functions.TwoStandardDeviationTestTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_NonMinorities_Employee"), dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_Total"), dr1("Terminated_NonMinorities"), dr1("Terminated_Minorities"))

                    ' FisherExactProbabilityTestTermination takes the impact ratio as its last
                    ' input, so the impact ratio has to be computed before it.
                    Fishers_exact_test_termination_femlaes = AAP_Functions.FisherExactProbabilityTestTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Male_Employee"), dr1("Termination_Job_Female_Employee"), dr1("Terminated_Males"), dr1("Terminated_Female"), Impact_Ratio_Termination_Femlaes)
                    ' Race version, using the minority impact ratio.
                    Fishers_exact_test_termination_minorities = AAP_Functions.FisherExactProbabilityTestTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_NonMinorities_Employee"), dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_NonMinorities"), dr1("Terminated_Minorities"), Impact_Ratio_Termination_minorities)

                    ' Same two-step significance rule: a standard deviation of at least 1.9,
                    ' otherwise a Fisher p-value of at most 0.05.
                    If Standard_deviation_termination_femlaes = "N/A" Then
                        ' "N/A" leaves No at this step, and the Fisher check then decides.
                        dr("TerminationSSFemales") = "No"
                    Else
                        ' A value of at least 1.9 gives Yes, and the Fisher check is skipped.
                        If CDbl(Standard_deviation_termination_femlaes) >= 1.9 Then
                            dr("TerminationSSFemales") = "Yes"
                        Else
                            dr("TerminationSSFemales") = "No"
                        End If
                    End If
                    ' Fisher fallback for women, reached only after a No.
                    If dr("TerminationSSFemales") = "No" Then
                        If Fishers_exact_test_termination_femlaes = "N/A" Then
                            dr("TerminationSSFemales") = "No"
                        Else
                            ' For example, 0.01 gives Yes.
                            If CDbl(Fishers_exact_test_termination_femlaes) <= 0.05 Then
                                dr("TerminationSSFemales") = "Yes"
                            Else
                                dr("TerminationSSFemales") = "No"
                            End If
                        End If
                    End If

                    ' Same "N/A" guard for the minority termination result.
                    If Standard_deviation_termination_minorities = "N/A" Then
                        dr("TerminationSSMinorities") = "No"
                    Else
                        ' At least 1.9 gives Yes for minorities.
                        If CDbl(Standard_deviation_termination_minorities) >= 1.9 Then
                            dr("TerminationSSMinorities") = "Yes"
                        Else
                            dr("TerminationSSMinorities") = "No"
                        End If
                    End If
                    ' Minority Fisher fallback, reached only after a No.
                    If dr("TerminationSSMinorities") = "No" Then
                        If Fishers_exact_test_termination_minorities = "N/A" Then
                            dr("TerminationSSMinorities") = "No"
                        Else
                            ' At most 0.05 gives Yes.
                            If CDbl(Fishers_exact_test_termination_minorities) <= 0.05 Then
                                dr("TerminationSSMinorities") = "Yes"
                            Else
                                dr("TerminationSSMinorities") = "No"
                            End If
                        End If
                    End If

                    ' The row joins the table only here, after the workforce, goal, hiring,
                    ' promotion and termination columns have all been set.
                    dt.Rows.Add(dr)
                Next
            End If
            ' A new DataSet wraps dt. Because Create_Table builds a new DataTable on every call, a
            ' later report call does not change the table returned here.
            ds = New DataSet
            ds.Tables.Add(dt)
            log.Debug("<<")
            ' Success path. The exit marker has already been logged just above.
            Return ds
        Catch ex As Exception
            ' After logging and showing the error, execution falls through to the end, and the
            ' function returns Nothing.
            log.Error("", ex)
            ' The message box blocks until the user clicks OK, so the caller waits. Only the
            ' exception message is shown; the full exception goes to the log.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only when the Catch ran. It logs the exit marker, and the function then returns
        ' Nothing.
        log.Debug("<<")
    End Function


    ''' <summary>
    ''' Most-favored report. Adds counts for men and non-minorities and tests each of the four
    ''' groups against its counterpart. A group is flagged only if it is not the most favored group
    ''' of its pair. The SQL, availability, goal and gap logic are the same as in the standard
    ''' report.
    ''' </summary>
    Public Function Generate_ReportReportExecutiveSummary_MostFavored() As DataSet
        ' Entry marker, paired with "<<" on both the success path and the failure path, as in the
        ' standard report.
        log.Debug(">>")
        Try
            ' Built inside the Try, so a failure here also ends in a logged error, a message box
            ' and a Nothing result.
            Dim db_con As New EVRAZO_CONNECTION.DB_CONNECTION(DB_LOCATION)
            Dim ds As DataSet
            Dim dr As DataRow
            Dim PerMin, PerFem As Double
            Dim FemSum As Double = 0
            Dim MinSum As Double = 0
            Dim weightFemales As Double = 0
            Dim weightMinorities As Double = 0
            ' The initial 100 is overwritten on every row before use, exactly as in the standard
            ' report.
            Dim extFactorWeightfinal As Double = 100
            Dim intWeightNonExt As Double = 0
            ' Typed Object for the same reason as in the standard report: the two goal routines
            ' return different types.
            Dim strSetPlacementGoalFemales As Object
            Dim strSetPlacementGoalMinorities As Object

            ' Besides the statistical tests, this helper supplies femalesName, malesName,
            ' minoritiesName and nonMinoritiesName, the category names that calculateSSMostFavored
            ' looks for in the most-favored strings.
            Dim AAP_Functions As New AAP_Functions(Period_ID, DB_LOCATION)

            ' Create_Table replaces dt, so a table returned by an earlier call on this instance is
            ' left untouched.
            Create_Table()

            ' Same query as the standard report, plus TotalMen (gender M) and TotalNonMin (race
            ' W). An employee with any other gender code counts in TotalEmp but in neither
            ' TotalFem nor TotalMen.
            Dim query As String = "SELECT (Select JobGroupName From TblJobGroups where JobGroupCode=JGCode.JCode) AS JobGroupName, (Select Count(1) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode) AS TotalEmp, (Select Count(1) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode ) AS TotalFem, (Select Count(1) From TblEmployee where UCase(Emp_Gender) in ('M') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode ) AS TotalMen, (Select Count(1) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) AS TotalMin,(Select Count(1) From TblEmployee where UCase(Emp_Race) in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) AS TotalNonMin, (select sum(TblCensusData.Total * TblCensusData.Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('F')) AS FemSum, (select sum(Minority*Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('T')) AS MinSum, (Select extFactorWeight From tblAvlAnalysis Where JobGroupCode=JGCode.JCode) AS extFactorWeight, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X') AS FeedTot, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender)='F') AS FeedFem, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender) in ('F','M') And UCase(tblEmployee.Emp_Race) Not in ('W')) AS FeedMin, "
            ' The hiring columns are identical to the standard query. A group without a hiring row
            ' reads Null in all of them.
            query = query & " (Select Applicant_Job_Total From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Total, (Select Applicant_Job_Male From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Male, (Select Applicant_Job_Female From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Female, (Select Applicant_Job_SexUnknown From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_SexUnknown, (Select Applicant_Job_NonMinorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_NonMinorities, (Select Applicant_Job_Minorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_Minorities, (Select Applicant_Job_RaceUnknown From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS Applicant_Job_RaceUnknown, (Select External_Hires_Total From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Total, (Select External_Hires_Males From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Males, (Select External_Hires_Female From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Female, (Select External_Hires_NonMinorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_NonMinorities, (Select External_Hires_Minorities From tblImpactAnalysisHiring where JobGroupCode=JGCode.JCode) AS External_Hires_Minorities,"
            ' The 85 promotion columns read Null when totalpromotion is 0, which sends the row to
            ' the other promotion table.
            query = query & "(Select totalemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS totalemployee85, (Select maleemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS maleemployee85, (Select femaleemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS femaleemployee85, (Select nonminorityemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS nonminorityemployee85, (Select minorityemployee From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS minorityemployee85, (Select totalpromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS totalpromotion85, (Select malepromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS malepromotion85, (Select femalepromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS femalepromotion85, (Select nonminoritypromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS nonminoritypromotion85, (Select minoritypromotion From tblImpactAnalysisPromotion85 where JobGroupCode=JGCode.JCode and tblImpactAnalysisPromotion85.totalpromotion <> 0) AS minoritypromotion85,"
            query = query & "(Select totalemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS totalemployee, (Select maleemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS maleemployee,(Select femaleemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS femaleemployee,(Select nonminorityemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS nonminorityemployee, (Select minorityemployee From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS minorityemployee, (Select totalpromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS totalpromotion, (Select malepromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS malepromotion, (Select femalepromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS femalepromotion, (Select nonminoritypromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS nonminoritypromotion, (Select minoritypromotion From tblImpactAnalysisPromotion where JobGroupCode=JGCode.JCode) AS minoritypromotion,"
            query = query & "(Select tblImpactAnalysisTermination.Termination_Job_Total_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Total_Employe, (Select tblImpactAnalysisTermination.Termination_Job_Male_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Male_Employee, (Select tblImpactAnalysisTermination.Termination_Job_Female_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Female_Employee, (Select tblImpactAnalysisTermination.Termination_Job_NonMinorities_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_NonMinorities_Employee, (Select tblImpactAnalysisTermination.Termination_Job_Minorities_Employee From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Termination_Job_Minorities_Employee, (Select tblImpactAnalysisTermination.Terminated_Total From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Total, (Select tblImpactAnalysisTermination.Terminated_Males From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Males, (Select tblImpactAnalysisTermination.Terminated_Female From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Female, (Select tblImpactAnalysisTermination.Terminated_NonMinorities From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_NonMinorities, (Select tblImpactAnalysisTermination.Terminated_Minorities From tblImpactAnalysisTermination where tblImpactAnalysisTermination.JobGroupCode=JGCode.JCode) AS Terminated_Minorities,"
            ' Same derived table and ordering as the standard report, so both reports list job
            ' groups in the same order.
            query = query & "* FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE  UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode]. AS JGCode;"
            ' The adapter receives the full SQL text, with no bound parameters.
            Dim adapt As New EVRAZO_CONNECTION.ADAPTER(query, DB_LOCATION)

            Dim rds As New DataSet()
            ' The result may be Nothing. The check below then leaves the table with columns but no
            ' rows.
            rds = adapt.RETURN_FILLED_DATASET()

            ' An empty or missing result still returns the empty, fully shaped table.
            If rds IsNot Nothing AndAlso rds.Tables.Count > 0 Then
                Dim rec As DataTable = rds.Tables(0)
                ' One pass per job group row of the query result.
                For Each dr1 As DataRow In rec.Rows
                    ' A detached row. It is added to dt only at the end of this pass.
                    dr = dt.NewRow
                    ' Same "code name" label as in the standard report.
                    dr("JobGroup") = If(IsDBNull(dr1("JCode")), "", CStr(dr1("JCode"))) + " " + If(IsDBNull(dr1("JobGroupName")), "", CStr(dr1("JobGroupName")))

                    dr("CurrentWorkforceAllEmps") = IIf(IsDBNull(dr1("TotalEmp")), "", CStr(dr1("TotalEmp")))
                    dr("CurrentWorkforceFemales") = IIf(IsDBNull(dr1("TotalFem")), "", CStr(dr1("TotalFem")))
                    ' TotalMen counts gender M only. Like the other counts, it is stored as text.
                    dr("CurrentWorkforceMen") = IIf(IsDBNull(dr1("TotalMen")), "", CStr(dr1("TotalMen")))

                    dr("CurrentWorkforceMinorities") = IIf(IsDBNull(dr1("TotalMin")), "", CStr(dr1("TotalMin")))
                    ' TotalNonMin counts race W. An employee with a Null race falls into neither
                    ' count, because neither comparison with W is true for Null.
                    dr("CurrentWorkforceNonMinorities") = IIf(IsDBNull(dr1("TotalNonMin")), "", CStr(dr1("TotalNonMin")))

                    ' Falls back to 1 only when the count is Null, as in the standard report.
                    Dim TotalEmp As Double = CDbl(IIf(IsDBNull(dr1("TotalEmp")), 1.0, CDbl(dr1("TotalEmp"))))

                    ' For example, 12 women out of 50 employees gives 24.0. Empty text here would
                    ' make CDbl throw and end the report through the Catch.
                    PerFem = Math.Round((CDbl(dr("CurrentWorkforceFemales")) * 100) / TotalEmp, 1)
                    ' Minority share of the group in percent, to one decimal.
                    PerMin = Math.Round((CDbl(dr("CurrentWorkforceMinorities")) * 100) / TotalEmp, 1)
                    ' A group with no Sex F census rows gets a female census share of 0.
                    If IsDBNull(dr1("FemSum")) Then FemSum = 0 Else FemSum = CDbl(dr1("FemSum"))
                    ' A group with no Sex T census rows gets a minority census share of 0.
                    If IsDBNull(dr1("MinSum")) Then MinSum = 0 Else MinSum = CDbl(dr1("MinSum"))

                    ' No availability-analysis row means an external weight of 100, so
                    ' availability then comes only from the census figures.
                    If IsDBNull(dr1("extFactorWeight")) Then extFactorWeightfinal = 100 Else extFactorWeightfinal = Math.Round(CDbl(dr1("extFactorWeight")), 1)

                    ' For example, an external weight of 75 leaves 25 for the feeder share.
                    intWeightNonExt = 100 - (extFactorWeightfinal)
                    Dim FeedFem, FeedMin As Double
                    ' Feeder shares are computed only when the group has at least one feeder
                    ' employee. Otherwise the else branch sets both to 0.
                    If Not IsDBNull(dr1("FeedTot")) AndAlso Math.Round(CDbl(dr1("FeedTot")), 1) > 0 Then
                        If IsDBNull(dr1("FeedFem")) Then
                            FeedFem = 0
                        Else
                            ' For example, 8 women among 20 feeder employees gives 40.
                            FeedFem = CDbl(dr1("FeedFem")) * 100 / CDbl(dr1("FeedTot"))
                        End If
                        If IsDBNull(dr1("FeedMin")) Then
                            FeedMin = 0
                        Else
                            ' Counts only F or M feeder employees of a race other than W, divided
                            ' by all feeder employees.
                            FeedMin = CDbl(dr1("FeedMin")) * 100 / CDbl(dr1("FeedTot"))
                        End If
                    Else
                        ' With no feeder employees, both feeder shares are 0.
                        FeedFem = 0
                        FeedMin = 0
                    End If

                    ' Availability is weighted as in the standard report. For example, FeedFem 40,
                    ' FemSum 25 and an external weight of 60 give 31.0.
                    weightFemales = CDbl(String.Format("{0:0.0}", ((FeedFem * intWeightNonExt / 100) + (FemSum * extFactorWeightfinal / 100)), 1))
                    ' The rule of nines on women's availability as a fraction chooses between the
                    ' standard deviation test and the 80% rule.
                    If RuleofNinesTestValue(TotalEmp, weightFemales / 100) > 9 Then
                        ' The standard deviation test works on the actual female count from the
                        ' row.
                        strSetPlacementGoalFemales = SetAPlacementGoalTheStandardDeviationTest(TotalEmp, weightFemales / 100, dr("CurrentWorkforceFemales"))
                    Else
                        ' The 80% rule works on percentages, all passed as text.
                        strSetPlacementGoalFemales = CalculateSetPlacementGoalFemales(PerFem, weightFemales, TotalEmp)
                    End If
                    ' Same weighting of feeder and census shares, this time for minorities.
                    weightMinorities = CDbl(String.Format("{0:0.0}", ((FeedMin * intWeightNonExt / 100) + (MinSum * extFactorWeightfinal / 100)), 1))
                    ' For example, 100 employees at 12% give 10.56, which is above 9, so the
                    ' standard deviation test is used.
                    If RuleofNinesTestValue(TotalEmp, weightMinorities / 100) > 9 Then
                        ' Standard deviation test on the minority count.
                        strSetPlacementGoalMinorities = SetAPlacementGoalTheStandardDeviationTest(TotalEmp, weightMinorities / 100, dr("CurrentWorkforceMinorities"))
                    Else
                        ' 80% rule on the minority percentages.
                        strSetPlacementGoalMinorities = CalculateSetPlacementGoalMinorities(PerMin, weightMinorities, TotalEmp)
                    End If

                    ' Only the exact text "Yes*" sets a goal. Every other result, and DBNull,
                    ' gives None.
                    If Not IsDBNull(strSetPlacementGoalFemales) Then
                        If strSetPlacementGoalFemales = "Yes*" Then
                            ' Shows the availability as the goal, for example "31.0%".
                            dr("CurrentGoalFemales") = String.Format("{0:0.0}", weightFemales) + "%"
                        Else
                            dr("CurrentGoalFemales") = "None"
                        End If
                    Else
                        dr("CurrentGoalFemales") = "None"
                    End If
                    ' Same goal handling for minorities.
                    If Not IsDBNull(strSetPlacementGoalMinorities) Then
                        If strSetPlacementGoalMinorities = "Yes*" Then
                            ' The minority goal text is the minority availability with a percent
                            ' sign.
                            dr("CurrentGoalMinorities") = String.Format("{0:0.0}", weightMinorities) + "%"
                        Else
                            dr("CurrentGoalMinorities") = "None"
                        End If
                    Else
                        dr("CurrentGoalMinorities") = "None"
                    End If
                    ' The gap is computed from the goal text, so a None goal gives a None gap.
                    dr("CurrentGapFemales") = CalculateDifferenceFemale(dr("CurrentGoalFemales"), weightFemales, TotalEmp, dr("CurrentWorkforceFemales"))

                    ' Same gap computation for minorities.
                    dr("CurrentGapMinorities") = CalculateDifferenceMinority(dr("CurrentGoalMinorities"), weightMinorities, TotalEmp, dr("CurrentWorkforceMinorities"))
                    ' Standard deviation results for all four groups. SD_Males and
                    ' SD_nonMinorities come from the reversed calls, where men and non-minorities
                    ' are the focus group.
                    Dim SD_Femlaes, SD_Males, SD_Minorities, SD_nonMinorities As String
                    ' One most-favored string per pair. Each is shared by both groups of its pair
                    ' in the significance calls.
                    Dim MostFavored_Femlaes_str, MostFavored_Minorities_str As String
                    ' The _opp results are the Fisher tests with the pair reversed, feeding the
                    ' flags for men and non-minorities.
                    Dim Fishers_exact_test_hiring_females, Fishers_exact_test_hiring_females_opp, Fishers_exact_test_hiring_minorities, Fishers_exact_test_hiring_minorities_opp As String
                    ' Promotion standard deviation results for the four groups, assigned in
                    ' whichever promotion branch runs.
                    Dim SD_Femlaes_Promotion, SD_Males_Promotion, SD_Minorities_Promotion, SD_nonMinorities_Promotion As String
                    ' Most-favored strings for the promotion pairs.
                    Dim MostFavored_Femlaes_Promotion_str, MostFavored_Minorities_promotion_str As String
                    ' Fisher promotion results for all four groups.
                    Dim Fishers_exact_test_promotion_Femlaes, Fishers_exact_test_promotion_minorities, Fishers_exact_test_promotion_Males, Fishers_exact_test_promotion_nonminorities As String
                    ' Termination standard deviation results. They are assigned on every row,
                    ' since termination has no Null branch.
                    Dim Standard_deviation_termination_Femlaes, Standard_deviation_termination_Males, Standard_deviation_termination_minorities, Standard_deviation_termination_nonminorities As String
                    ' Termination Fisher results for all four groups.
                    Dim Fishers_exact_test_termination_Femlaes, Fishers_exact_test_termination_Males, Fishers_exact_test_termination_minorities, Fishers_exact_test_termination_nonminorities As String
                    ' Most-favored strings for the termination pairs.
                    Dim MostFavored_Femlaes_Termination_str, MostFavored_Minorities_Termination_str As String

                    ' If any hiring figure is Null, all ten hiring columns show None and all four
                    ' flags show No.
                    If IsDBNull(dr1("Applicant_Job_Total")) Or IsDBNull(dr1("Applicant_Job_Male")) Or IsDBNull(dr1("Applicant_Job_Female")) Or IsDBNull(dr1("Applicant_Job_SexUnknown")) Or IsDBNull(dr1("Applicant_Job_NonMinorities")) Or IsDBNull(dr1("Applicant_Job_Minorities")) Or IsDBNull(dr1("Applicant_Job_RaceUnknown")) Or IsDBNull(dr1("External_Hires_Total")) Or IsDBNull(dr1("External_Hires_Males")) Or IsDBNull(dr1("External_Hires_Female")) Or IsDBNull(dr1("External_Hires_NonMinorities")) Or IsDBNull(dr1("External_Hires_Minorities")) Then
                        ' With any hiring figure missing, the totals and rates show None for all
                        ' five groups.
                        dr("TotalHiresAllEmps") = "None"
                        dr("TotalHiresFemales") = "None"
                        ' The Men and NonMinorities hire columns are filled only by this report.
                        dr("TotalHiresMen") = "None"
                        dr("TotalHiresMinorities") = "None"
                        dr("TotalHiresNonMinorities") = "None"
                        dr("HireRateAllEmps") = "None"
                        dr("HireRateFemales") = "None"
                        dr("HireRateMen") = "None"
                        dr("HireRateMinorities") = "None"
                        dr("HireRateNonMinorities") = "None"
                        ' All four hiring flags are No, and no test is called.
                        dr("HireSSFemales") = "No"
                        dr("HireSSMen") = "No"
                        dr("HireSSMinorities") = "No"
                        dr("HireSSNonMinorities") = "No"
                    Else
                        ' Raw counts are copied as text for all five groups.
                        dr("TotalHiresAllEmps") = dr1("External_Hires_Total")
                        dr("TotalHiresFemales") = dr1("External_Hires_Female")
                        ' The male hire count fills the Men column, which the standard report
                        ' leaves DBNull.
                        dr("TotalHiresMen") = dr1("External_Hires_Males")
                        dr("TotalHiresMinorities") = dr1("External_Hires_Minorities")
                        dr("TotalHiresNonMinorities") = dr1("External_Hires_NonMinorities")
                        ' Each rate takes its group's applicants as the pool and its group's hires
                        ' as the selected count.
                        dr("HireRateAllEmps") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_Total"), dr1("External_Hires_Total"))
                        dr("HireRateFemales") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_Female"), dr1("External_Hires_Female"))
                        ' Male rate from male applicants and male hires.
                        dr("HireRateMen") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_Male"), dr1("External_Hires_Males"))
                        dr("HireRateMinorities") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_Minorities"), dr1("External_Hires_Minorities"))
                        ' Non-minority rate from non-minority applicants and non-minority hires.
                        dr("HireRateNonMinorities") = AAP_Functions.RateofSubmission(dr1("Applicant_Job_NonMinorities"), dr1("External_Hires_NonMinorities"))

                        ' Each pair is tested in both directions by swapping the two groups'
                        ' applicant and hire arguments. The second call treats the usual
                        ' comparison group (men, non-minorities) as the focus group. The last
                        ' argument is True for the sex pair and False for the race pair.
                        SD_Femlaes = AAP_Functions.TwoStandardDeviationTestMostFavored(CInt(dr1("Applicant_Job_Total")) - CInt(dr1("Applicant_Job_SexUnknown")), dr1("Applicant_Job_Male"), dr1("Applicant_Job_Female"), dr1("External_Hires_Total"), dr1("External_Hires_Males"), dr1("External_Hires_Female"), True)
                        ' SD_Males swaps the female and male arguments: female applicants and
                        ' hires go in the comparison slots and male ones in the focus slots. The
                        ' pool still leaves out sex-unknown applicants.
                        SD_Males = AAP_Functions.TwoStandardDeviationTestMostFavored(CInt(dr1("Applicant_Job_Total")) - CInt(dr1("Applicant_Job_SexUnknown")), dr1("Applicant_Job_Female"), dr1("Applicant_Job_Male"), dr1("External_Hires_Total"), dr1("External_Hires_Female"), dr1("External_Hires_Males"), True)
                        ' Minority test on a pool that leaves out race-unknown applicants, with
                        ' False for the race comparison.
                        SD_Minorities = AAP_Functions.TwoStandardDeviationTestMostFavored(CInt(dr1("Applicant_Job_Total")) - CInt(dr1("Applicant_Job_RaceUnknown")), dr1("Applicant_Job_NonMinorities"), dr1("Applicant_Job_Minorities"), dr1("External_Hires_Total"), dr1("External_Hires_NonMinorities"), dr1("External_Hires_Minorities"), False)
                        ' The reversed race test, with non-minorities as the focus group.
                        SD_nonMinorities = AAP_Functions.TwoStandardDeviationTestMostFavored(CInt(dr1("Applicant_Job_Total")) - CInt(dr1("Applicant_Job_RaceUnknown")), dr1("Applicant_Job_Minorities"), dr1("Applicant_Job_NonMinorities"), dr1("External_Hires_Total"), dr1("External_Hires_Minorities"), dr1("External_Hires_NonMinorities"), False)

                        ' Impact ratios must exist before the Fisher tests, which take them as
                        ' inputs, along with the matching standard deviation result.
                        Dim Impact_Ratio_hiring_females As String = AAP_Functions.ImpactRatioMostFavored(dr1("Applicant_Job_Male"), dr1("Applicant_Job_Female"), dr1("External_Hires_Males"), dr1("External_Hires_Female"), True)
                        ' The reversed sex impact ratio, with women in the comparison position and
                        ' men as the focus.
                        Dim Impact_Ratio_hiring_females_opp As String = AAP_Functions.ImpactRatioMostFavored(dr1("Applicant_Job_Female"), dr1("Applicant_Job_Male"), dr1("External_Hires_Female"), dr1("External_Hires_Males"), True)
                        ' Race impact ratio, with non-minorities as the comparison group.
                        Dim Impact_Ratio_hiring_minorities As String = AAP_Functions.ImpactRatioMostFavored(dr1("Applicant_Job_NonMinorities"), dr1("Applicant_Job_Minorities"), dr1("External_Hires_NonMinorities"), dr1("External_Hires_Minorities"), False)
                        ' The reversed race impact ratio, with minorities in the comparison
                        ' position.
                        Dim Impact_Ratio_hiring_minorities_opp As String = AAP_Functions.ImpactRatioMostFavored(dr1("Applicant_Job_Minorities"), dr1("Applicant_Job_NonMinorities"), dr1("External_Hires_Minorities"), dr1("External_Hires_NonMinorities"), False)

                        ' As in the standard report, the Fisher calls get the full applicant
                        ' total, while the standard deviation calls above got the total minus
                        ' unknowns.
                        Fishers_exact_test_hiring_females = AAP_Functions.FisherExactProbabilityTest(dr1("Applicant_Job_Total"), dr1("Applicant_Job_Male"), dr1("Applicant_Job_Female"), dr1("External_Hires_Males"), dr1("External_Hires_Female"), Impact_Ratio_hiring_females, SD_Femlaes, True)
                        ' The reversed Fisher call for men. It uses the reversed impact ratio and
                        ' SD_Males.
                        Fishers_exact_test_hiring_females_opp = AAP_Functions.FisherExactProbabilityTest(dr1("Applicant_Job_Total"), dr1("Applicant_Job_Female"), dr1("Applicant_Job_Male"), dr1("External_Hires_Female"), dr1("External_Hires_Males"), Impact_Ratio_hiring_females_opp, SD_Males, True)
                        ' Fisher test for minorities, using the minority impact ratio and
                        ' SD_Minorities.
                        Fishers_exact_test_hiring_minorities = AAP_Functions.FisherExactProbabilityTest(dr1("Applicant_Job_Total"), dr1("Applicant_Job_NonMinorities"), dr1("Applicant_Job_Minorities"), dr1("External_Hires_NonMinorities"), dr1("External_Hires_Minorities"), Impact_Ratio_hiring_minorities, SD_Minorities, False)
                        ' The reversed Fisher call for non-minorities.
                        Fishers_exact_test_hiring_minorities_opp = AAP_Functions.FisherExactProbabilityTest(dr1("Applicant_Job_Total"), dr1("Applicant_Job_Minorities"), dr1("Applicant_Job_NonMinorities"), dr1("External_Hires_Minorities"), dr1("External_Hires_NonMinorities"), Impact_Ratio_hiring_minorities_opp, SD_nonMinorities, False)

                        ' One most-favored string is computed per pair and shared by both groups
                        ' of that pair.
                        MostFavored_Femlaes_str = AAP_Functions.MostFavored(dr1("Applicant_Job_Male"), dr1("Applicant_Job_Female"), dr1("External_Hires_Males"), dr1("External_Hires_Female"), True)
                        ' Race most-favored string, built from non-minority and minority
                        ' applicants and hires.
                        MostFavored_Minorities_str = AAP_Functions.MostFavored(dr1("Applicant_Job_NonMinorities"), dr1("Applicant_Job_Minorities"), dr1("External_Hires_NonMinorities"), dr1("External_Hires_Minorities"), False)

                        ' dr("...") is a property passed ByRef, so when the call returns, Visual
                        ' Basic writes the value assigned to SS back into the row. For hiring, the
                        ' test-choice threshold is applied to the full applicant total, unknowns
                        ' included.
                        Call calculateSSMostFavored(SD_Femlaes, dr("HireSSFemales"), Fishers_exact_test_hiring_females, MostFavored_Femlaes_str, AAP_Functions.femalesName, dr1("Applicant_Job_Total"), AAP_Functions)
                        ' The men's flag uses MostFavored_Femlaes_str, the same pair string as the
                        ' women's flag, with malesName as the category to look for.
                        Call calculateSSMostFavored(SD_Males, dr("HireSSMen"), Fishers_exact_test_hiring_females_opp, MostFavored_Femlaes_str, AAP_Functions.malesName, dr1("Applicant_Job_Total"), AAP_Functions)
                        ' Minority flag, using the race pair string and minoritiesName.
                        Call calculateSSMostFavored(SD_Minorities, dr("HireSSMinorities"), Fishers_exact_test_hiring_minorities, MostFavored_Minorities_str, AAP_Functions.minoritiesName, dr1("Applicant_Job_Total"), AAP_Functions)
                        ' Non-minority flag, using the same race pair string with
                        ' nonMinoritiesName as the category.
                        Call calculateSSMostFavored(SD_nonMinorities, dr("HireSSNonMinorities"), Fishers_exact_test_hiring_minorities_opp, MostFavored_Minorities_str, AAP_Functions.nonMinoritiesName, dr1("Applicant_Job_Total"), AAP_Functions)

                    End If

                    ' Same order as the standard report: the 85 table first, then
                    ' tblImpactAnalysisPromotion, and None when both have a Null.
                    If IsDBNull(dr1("totalemployee85")) Or IsDBNull(dr1("maleemployee85")) Or IsDBNull(dr1("femaleemployee85")) Or IsDBNull(dr1("nonminorityemployee85")) Or IsDBNull(dr1("minorityemployee85")) Or IsDBNull(dr1("totalpromotion85")) Or IsDBNull(dr1("malepromotion85")) Or IsDBNull(dr1("femalepromotion85")) Or IsDBNull(dr1("nonminoritypromotion85")) Or IsDBNull(dr1("minoritypromotion85")) Then

                        ' Fallback promotion source, used when any 85 column is Null. If it too
                        ' has a Null, every promotion column shows None.
                        If IsDBNull(dr1("totalemployee")) Or IsDBNull(dr1("maleemployee")) Or IsDBNull(dr1("femaleemployee")) Or IsDBNull(dr1("nonminorityemployee")) Or IsDBNull(dr1("minorityemployee")) Or IsDBNull(dr1("totalpromotion")) Or IsDBNull(dr1("malepromotion")) Or IsDBNull(dr1("femalepromotion")) Or IsDBNull(dr1("nonminoritypromotion")) Or IsDBNull(dr1("minoritypromotion")) Then
                            ' No usable promotion figures: totals and rates show None for all five
                            ' groups.
                            dr("TotalPromotionsAllEmps") = "None"
                            dr("TotalPromotionsFemales") = "None"
                            dr("TotalPromotionsMen") = "None"
                            dr("TotalPromotionsMinorities") = "None"
                            dr("TotalPromotionsNonMinorities") = "None"
                            dr("PromotionRateAllEmps") = "None"
                            dr("PromotionRateFemales") = "None"
                            dr("PromotionRateMen") = "None"
                            dr("PromotionRateMinorities") = "None"
                            dr("PromotionRateNonMinorities") = "None"
                            ' All four promotion flags are No, and no test is called.
                            dr("PromotionSSFemales") = "No"
                            dr("PromotionSSMen") = "No"
                            dr("PromotionSSMinorities") = "No"
                            dr("PromotionSSNonMinorities") = "No"
                        Else
                            ' Promotion counts are copied as text for all five groups.
                            dr("TotalPromotionsAllEmps") = dr1("totalpromotion")
                            dr("TotalPromotionsFemales") = dr1("femalepromotion")
                            dr("TotalPromotionsMen") = dr1("malepromotion")
                            dr("TotalPromotionsMinorities") = dr1("minoritypromotion")
                            dr("TotalPromotionsNonMinorities") = dr1("nonminoritypromotion")
                            ' Each rate takes its group's employees as the pool and its group's
                            ' promotions as the selected count.
                            dr("PromotionRateAllEmps") = AAP_Functions.RateofSubmission(dr1("totalemployee"), dr1("totalpromotion"))
                            dr("PromotionRateFemales") = AAP_Functions.RateofSubmission(dr1("femaleemployee"), dr1("femalepromotion"))
                            dr("PromotionRateMen") = AAP_Functions.RateofSubmission(dr1("maleemployee"), dr1("malepromotion"))
                            dr("PromotionRateMinorities") = AAP_Functions.RateofSubmission(dr1("minorityemployee"), dr1("minoritypromotion"))
                            dr("PromotionRateNonMinorities") = AAP_Functions.RateofSubmission(dr1("nonminorityemployee"), dr1("nonminoritypromotion"))

                            ' Impact ratios come first because the Fisher calls below take them as
                            ' inputs.
                            Dim Impact_Ratio_Promotion_Femlaes As String = AAP_Functions.ImpactRatioMostFavored(dr1("maleemployee"), dr1("femaleemployee"), dr1("malepromotion"), dr1("femalepromotion"), True)
                            ' The reversed sex impact ratio for the men's flag.
                            Dim Impact_Ratio_Promotion_Males As String = AAP_Functions.ImpactRatioMostFavored(dr1("femaleemployee"), dr1("maleemployee"), dr1("femalepromotion"), dr1("malepromotion"), True)
                            Dim Impact_Ratio_Promotion_minorities As String = AAP_Functions.ImpactRatioMostFavored(dr1("nonminorityemployee"), dr1("minorityemployee"), dr1("nonminoritypromotion"), dr1("minoritypromotion"), False)
                            Dim Impact_Ratio_Promotion_nonminorities As String = AAP_Functions.ImpactRatioMostFavored(dr1("minorityemployee"), dr1("nonminorityemployee"), dr1("minoritypromotion"), dr1("nonminoritypromotion"), False)

                            ' The standard deviation tests use the full totalemployee pool, with
                            ' nothing subtracted for unknown sex or race.
                            SD_Femlaes_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee"), dr1("maleemployee"), dr1("femaleemployee"), dr1("totalpromotion"), dr1("malepromotion"), dr1("femalepromotion"), True)
                            ' The reversed sex test, with men as the focus group.
                            SD_Males_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee"), dr1("femaleemployee"), dr1("maleemployee"), dr1("totalpromotion"), dr1("femalepromotion"), dr1("malepromotion"), True)
                            ' Race test, with False as the last argument.
                            SD_Minorities_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee"), dr1("nonminorityemployee"), dr1("minorityemployee"), dr1("totalpromotion"), dr1("nonminoritypromotion"), dr1("minoritypromotion"), False)
                            ' The reversed race test, with non-minorities as the focus group.
                            SD_nonMinorities_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee"), dr1("minorityemployee"), dr1("nonminorityemployee"), dr1("totalpromotion"), dr1("minoritypromotion"), dr1("nonminoritypromotion"), False)

                            ' The Fisher calls take the matching impact ratio and standard
                            ' deviation result, so both must be computed before them.
                            Fishers_exact_test_promotion_Femlaes = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee"), dr1("maleemployee"), dr1("femaleemployee"), dr1("malepromotion"), dr1("femalepromotion"), Impact_Ratio_Promotion_Femlaes, SD_Femlaes_Promotion, True)
                            ' The reversed Fisher call for men.
                            Fishers_exact_test_promotion_Males = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee"), dr1("femaleemployee"), dr1("maleemployee"), dr1("femalepromotion"), dr1("malepromotion"), Impact_Ratio_Promotion_Males, SD_Males_Promotion, True)
                            Fishers_exact_test_promotion_minorities = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee"), dr1("nonminorityemployee"), dr1("minorityemployee"), dr1("nonminoritypromotion"), dr1("minoritypromotion"), Impact_Ratio_Promotion_minorities, SD_Minorities_Promotion, False)
                            Fishers_exact_test_promotion_nonminorities = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee"), dr1("minorityemployee"), dr1("nonminorityemployee"), dr1("minoritypromotion"), dr1("nonminoritypromotion"), Impact_Ratio_Promotion_nonminorities, SD_nonMinorities_Promotion, False)


                            ' Sex most-favored string for promotions, shared by the women's and
                            ' men's flags.
                            MostFavored_Femlaes_Promotion_str = AAP_Functions.MostFavored(dr1("maleemployee"), dr1("femaleemployee"), dr1("malepromotion"), dr1("femalepromotion"), True)
                            ' Race most-favored string for promotions, shared by the minority and
                            ' non-minority flags.
                            MostFavored_Minorities_promotion_str = AAP_Functions.MostFavored(dr1("nonminorityemployee"), dr1("minorityemployee"), dr1("nonminoritypromotion"), dr1("minoritypromotion"), False)

                            ' For promotion, the test-choice threshold is applied to
                            ' totalemployee.
                            Call calculateSSMostFavored(SD_Femlaes_Promotion, dr("PromotionSSFemales"), Fishers_exact_test_promotion_Femlaes, MostFavored_Femlaes_Promotion_str, AAP_Functions.femalesName, dr1("totalemployee"), AAP_Functions)
                            ' Men's promotion flag, using the shared sex pair string and
                            ' malesName.
                            Call calculateSSMostFavored(SD_Males_Promotion, dr("PromotionSSMen"), Fishers_exact_test_promotion_Males, MostFavored_Femlaes_Promotion_str, AAP_Functions.malesName, dr1("totalemployee"), AAP_Functions)
                            ' Minority promotion flag.
                            Call calculateSSMostFavored(SD_Minorities_Promotion, dr("PromotionSSMinorities"), Fishers_exact_test_promotion_minorities, MostFavored_Minorities_promotion_str, AAP_Functions.minoritiesName, dr1("totalemployee"), AAP_Functions)
                            ' Non-minority promotion flag.
                            Call calculateSSMostFavored(SD_nonMinorities_Promotion, dr("PromotionSSNonMinorities"), Fishers_exact_test_promotion_nonminorities, MostFavored_Minorities_promotion_str, AAP_Functions.nonMinoritiesName, dr1("totalemployee"), AAP_Functions)

                        End If
                    Else
                        ' The 85 figures are complete here, so they supply every promotion value
                        ' for this row.
                        dr("TotalPromotionsAllEmps") = dr1("totalpromotion85")
                        dr("TotalPromotionsFemales") = dr1("femalepromotion85")
                        dr("TotalPromotionsMen") = dr1("malepromotion85")
                        dr("TotalPromotionsMinorities") = dr1("minoritypromotion85")
                        dr("TotalPromotionsNonMinorities") = dr1("nonminoritypromotion85")
                        ' Rates on the 85 employee and promotion counts.
                        dr("PromotionRateAllEmps") = AAP_Functions.RateofSubmission(dr1("totalemployee85"), dr1("totalpromotion85"))
                        dr("PromotionRateFemales") = AAP_Functions.RateofSubmission(dr1("femaleemployee85"), dr1("femalepromotion85"))
                        dr("PromotionRateMen") = AAP_Functions.RateofSubmission(dr1("maleemployee85"), dr1("malepromotion85"))
                        dr("PromotionRateMinorities") = AAP_Functions.RateofSubmission(dr1("minorityemployee85"), dr1("minoritypromotion85"))
                        dr("PromotionRateNonMinorities") = AAP_Functions.RateofSubmission(dr1("nonminorityemployee85"), dr1("nonminoritypromotion85"))

                        ' Impact ratios on the 85 figures, in both directions for each pair.
                        Dim Impact_Ratio_Promotion_Femlaes As String = AAP_Functions.ImpactRatioMostFavored(dr1("maleemployee85"), dr1("femaleemployee85"), dr1("malepromotion85"), dr1("femalepromotion85"), True)
                        Dim Impact_Ratio_Promotion_Males As String = AAP_Functions.ImpactRatioMostFavored(dr1("femaleemployee85"), dr1("maleemployee85"), dr1("femalepromotion85"), dr1("malepromotion85"), True)
                        Dim Impact_Ratio_Promotion_minorities As String = AAP_Functions.ImpactRatioMostFavored(dr1("nonminorityemployee85"), dr1("minorityemployee85"), dr1("nonminoritypromotion85"), dr1("minoritypromotion85"), False)
                        Dim Impact_Ratio_Promotion_nonminorities As String = AAP_Functions.ImpactRatioMostFavored(dr1("minorityemployee85"), dr1("nonminorityemployee85"), dr1("minoritypromotion85"), dr1("nonminoritypromotion85"), False)

                        ' Standard deviation tests on the 85 figures, with totalemployee85 as the
                        ' pool.
                        SD_Femlaes_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee85"), dr1("maleemployee85"), dr1("femaleemployee85"), dr1("totalpromotion85"), dr1("malepromotion85"), dr1("femalepromotion85"), True)
                        SD_Males_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee85"), dr1("femaleemployee85"), dr1("maleemployee85"), dr1("totalpromotion85"), dr1("femalepromotion85"), dr1("malepromotion85"), True)
                        SD_Minorities_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee85"), dr1("nonminorityemployee85"), dr1("minorityemployee85"), dr1("totalpromotion85"), dr1("nonminoritypromotion85"), dr1("minoritypromotion85"), False)
                        SD_nonMinorities_Promotion = AAP_Functions.TwoStandardDeviationTestMostFavored(dr1("totalemployee85"), dr1("minorityemployee85"), dr1("nonminorityemployee85"), dr1("totalpromotion85"), dr1("minoritypromotion85"), dr1("nonminoritypromotion85"), False)

                        ' Fisher tests on the 85 figures, each taking the matching impact ratio
                        ' and standard deviation result.
                        Fishers_exact_test_promotion_Femlaes = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee85"), dr1("maleemployee85"), dr1("femaleemployee85"), dr1("malepromotion85"), dr1("femalepromotion85"), Impact_Ratio_Promotion_Femlaes, SD_Femlaes_Promotion, True)
                        Fishers_exact_test_promotion_Males = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee85"), dr1("femaleemployee85"), dr1("maleemployee85"), dr1("femalepromotion85"), dr1("malepromotion85"), Impact_Ratio_Promotion_Males, SD_Males_Promotion, True)
                        Fishers_exact_test_promotion_minorities = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee85"), dr1("nonminorityemployee85"), dr1("minorityemployee85"), dr1("nonminoritypromotion85"), dr1("minoritypromotion85"), Impact_Ratio_Promotion_minorities, SD_Minorities_Promotion, False)
                        Fishers_exact_test_promotion_nonminorities = AAP_Functions.FisherExactProbabilityTest(dr1("totalemployee85"), dr1("minorityemployee85"), dr1("nonminorityemployee85"), dr1("minoritypromotion85"), dr1("nonminoritypromotion85"), Impact_Ratio_Promotion_nonminorities, SD_nonMinorities_Promotion, False)

                        ' Sex most-favored string from the 85 figures.
                        MostFavored_Femlaes_Promotion_str = AAP_Functions.MostFavored(dr1("maleemployee85"), dr1("femaleemployee85"), dr1("malepromotion85"), dr1("femalepromotion85"), True)
                        ' Race most-favored string from the 85 figures.
                        MostFavored_Minorities_promotion_str = AAP_Functions.MostFavored(dr1("nonminorityemployee85"), dr1("minorityemployee85"), dr1("nonminoritypromotion85"), dr1("minoritypromotion85"), False)

                        ' The choice between the two tests here depends on totalemployee85.
                        Call calculateSSMostFavored(SD_Femlaes_Promotion, dr("PromotionSSFemales"), Fishers_exact_test_promotion_Femlaes, MostFavored_Femlaes_Promotion_str, AAP_Functions.femalesName, dr1("totalemployee85"), AAP_Functions)
                        ' Men's flag on the 85 figures.
                        Call calculateSSMostFavored(SD_Males_Promotion, dr("PromotionSSMen"), Fishers_exact_test_promotion_Males, MostFavored_Femlaes_Promotion_str, AAP_Functions.malesName, dr1("totalemployee85"), AAP_Functions)
                        ' Minority flag on the 85 figures.
                        Call calculateSSMostFavored(SD_Minorities_Promotion, dr("PromotionSSMinorities"), Fishers_exact_test_promotion_minorities, MostFavored_Minorities_promotion_str, AAP_Functions.minoritiesName, dr1("totalemployee85"), AAP_Functions)
                        ' Non-minority flag on the 85 figures.
                        Call calculateSSMostFavored(SD_nonMinorities_Promotion, dr("PromotionSSNonMinorities"), Fishers_exact_test_promotion_nonminorities, MostFavored_Minorities_promotion_str, AAP_Functions.nonMinoritiesName, dr1("totalemployee85"), AAP_Functions)
                    End If
                    ' As in the standard report, the termination columns are copied without a Null
                    ' check.
                    dr("TotalTerminationsAllEmps") = dr1("Terminated_Total")
                    ' Female termination count, copied as text, or DBNull when there is no
                    ' termination row.
                    dr("TotalTerminationsFemales") = dr1("Terminated_Female")
                    ' Male termination count. This column is filled only by this report.
                    dr("TotalTerminationsMen") = dr1("Terminated_Males")
                    dr("TotalTerminationsMinorities") = dr1("Terminated_Minorities")
                    ' Non-minority termination count.
                    dr("TotalTerminationsNonMinorities") = dr1("Terminated_NonMinorities")
                    ' All termination rates use the termination table's employee counts as pools.
                    dr("TerminationRateAllEmps") = AAP_Functions.RateofSubmission(dr1("Termination_Job_Total_Employe"), dr1("Terminated_Total"))
                    dr("TerminationRateFemales") = AAP_Functions.RateofSubmission(dr1("Termination_Job_Female_Employee"), dr1("Terminated_Female"))
                    ' Male termination rate from male employees and terminated men.
                    dr("TerminationRateMen") = AAP_Functions.RateofSubmission(dr1("Termination_Job_Male_Employee"), dr1("Terminated_Males"))
                    dr("TerminationRateMinorities") = AAP_Functions.RateofSubmission(dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_Minorities"))
                    ' Non-minority termination rate from non-minority employees and terminated
                    ' non-minorities.
                    dr("TerminationRateNonMinorities") = AAP_Functions.RateofSubmission(dr1("Termination_Job_NonMinorities_Employee"), dr1("Terminated_NonMinorities"))

                    ' Termination here uses the MostFavored Termination variants for the impact
                    ' ratio, the standard deviation test and the most-favored check, but the
                    ' general FisherExactProbabilityTest with its standard deviation and sex/race
                    ' arguments.
                    Dim Impact_Ratio_Termination_Femlaes As String = AAP_Functions.ImpactRatioMostFavoredTermination(dr1("Termination_Job_Male_Employee"), dr1("Termination_Job_Female_Employee"), dr1("Terminated_Males"), dr1("Terminated_Female"), True)
                    ' The reversed termination impact ratio, with men as the focus group.
                    Dim Impact_Ratio_Termination_Males As String = AAP_Functions.ImpactRatioMostFavoredTermination(dr1("Termination_Job_Female_Employee"), dr1("Termination_Job_Male_Employee"), dr1("Terminated_Female"), dr1("Terminated_Males"), True)
                    ' Race termination impact ratio, with non-minorities in the comparison
                    ' position.
                    Dim Impact_Ratio_Termination_minorities As String = AAP_Functions.ImpactRatioMostFavoredTermination(dr1("Termination_Job_NonMinorities_Employee"), dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_NonMinorities"), dr1("Terminated_Minorities"), False)
                    ' The reversed race termination impact ratio.
                    Dim Impact_Ratio_Termination_nonminorities As String = AAP_Functions.ImpactRatioMostFavoredTermination(dr1("Termination_Job_Minorities_Employee"), dr1("Termination_Job_NonMinorities_Employee"), dr1("Terminated_Minorities"), dr1("Terminated_NonMinorities"), False)

                    ' The termination standard deviation tests take the total employees, the two
                    ' group counts, total terminations and the two groups' terminations.
                    Standard_deviation_termination_Femlaes = AAP_Functions.TwoStandardDeviationTestMostFavoredTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Male_Employee"), dr1("Termination_Job_Female_Employee"), dr1("Terminated_Total"), dr1("Terminated_Males"), dr1("Terminated_Female"), True)
                    ' The reversed sex test for men.
                    Standard_deviation_termination_Males = AAP_Functions.TwoStandardDeviationTestMostFavoredTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Female_Employee"), dr1("Termination_Job_Male_Employee"), dr1("Terminated_Total"), dr1("Terminated_Female"), dr1("Terminated_Males"), True)
                    ' Race termination test.
                    Standard_deviation_termination_minorities = AAP_Functions.TwoStandardDeviationTestMostFavoredTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_NonMinorities_Employee"), dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_Total"), dr1("Terminated_NonMinorities"), dr1("Terminated_Minorities"), False)
                    ' The reversed race termination test.
                    Standard_deviation_termination_nonminorities = AAP_Functions.TwoStandardDeviationTestMostFavoredTermination(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Minorities_Employee"), dr1("Termination_Job_NonMinorities_Employee"), dr1("Terminated_Total"), dr1("Terminated_Minorities"), dr1("Terminated_NonMinorities"), False)

                    ' The Fisher calls come after the impact ratios and standard deviation results
                    ' they take as inputs.
                    Fishers_exact_test_termination_Femlaes = AAP_Functions.FisherExactProbabilityTest(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Male_Employee"), dr1("Termination_Job_Female_Employee"), dr1("Terminated_Males"), dr1("Terminated_Female"), Impact_Ratio_Termination_Femlaes, Standard_deviation_termination_Femlaes, True)
                    ' The reversed Fisher call for men.
                    Fishers_exact_test_termination_Males = AAP_Functions.FisherExactProbabilityTest(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Female_Employee"), dr1("Termination_Job_Male_Employee"), dr1("Terminated_Female"), dr1("Terminated_Males"), Impact_Ratio_Termination_Males, Standard_deviation_termination_Males, True)
                    ' Fisher test for minorities.
                    Fishers_exact_test_termination_minorities = AAP_Functions.FisherExactProbabilityTest(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_NonMinorities_Employee"), dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_NonMinorities"), dr1("Terminated_Minorities"), Impact_Ratio_Termination_minorities, Standard_deviation_termination_minorities, False)
                    ' The reversed Fisher call for non-minorities.
                    Fishers_exact_test_termination_nonminorities = AAP_Functions.FisherExactProbabilityTest(dr1("Termination_Job_Total_Employe"), dr1("Termination_Job_Minorities_Employee"), dr1("Termination_Job_NonMinorities_Employee"), dr1("Terminated_Minorities"), dr1("Terminated_NonMinorities"), Impact_Ratio_Termination_nonminorities, Standard_deviation_termination_nonminorities, False)

                    ' Termination most-favored string for the sex pair.
                    MostFavored_Femlaes_Termination_str = AAP_Functions.MostFavoredTermination(dr1("Termination_Job_Male_Employee"), dr1("Termination_Job_Female_Employee"), dr1("Terminated_Males"), dr1("Terminated_Female"), True)
                    ' Termination most-favored string for the race pair.
                    MostFavored_Minorities_Termination_str = AAP_Functions.MostFavoredTermination(dr1("Termination_Job_NonMinorities_Employee"), dr1("Termination_Job_Minorities_Employee"), dr1("Terminated_NonMinorities"), dr1("Terminated_Minorities"), False)


                    ' For termination, the test-choice threshold is applied to the termination
                    ' employee total.
                    If IsDBNull(dr1("Termination_Job_Total_Employe")) Then
                        ' With no termination employee total, all four termination flags are No
                        ' and the significance routine is not called.
                        dr("TerminationSSFemales") = "No"
                        dr("TerminationSSMen") = "No"
                        dr("TerminationSSMinorities") = "No"
                        dr("TerminationSSNonMinorities") = "No"
                    Else
                    ' The total is converted on its way into the Integer parameter. The IsDBNull
                    ' check above is what keeps a Null from reaching that conversion.
                    Call calculateSSMostFavored(Standard_deviation_termination_Femlaes, dr("TerminationSSFemales"), Fishers_exact_test_termination_Femlaes, MostFavored_Femlaes_Termination_str, AAP_Functions.femalesName, dr1("Termination_Job_Total_Employe"), AAP_Functions)
                    ' Men's termination flag, using the shared sex pair string.
                    Call calculateSSMostFavored(Standard_deviation_termination_Males, dr("TerminationSSMen"), Fishers_exact_test_termination_Males, MostFavored_Femlaes_Termination_str, AAP_Functions.malesName, dr1("Termination_Job_Total_Employe"), AAP_Functions)
                    ' Minority termination flag.
                    Call calculateSSMostFavored(Standard_deviation_termination_minorities, dr("TerminationSSMinorities"), Fishers_exact_test_termination_minorities, MostFavored_Minorities_Termination_str, AAP_Functions.minoritiesName, dr1("Termination_Job_Total_Employe"), AAP_Functions)
                    ' Non-minority termination flag.
                    Call calculateSSMostFavored(Standard_deviation_termination_nonminorities, dr("TerminationSSNonMinorities"), Fishers_exact_test_termination_nonminorities, MostFavored_Minorities_Termination_str, AAP_Functions.nonMinoritiesName, dr1("Termination_Job_Total_Employe"), AAP_Functions)
                    End If

                    ' The row is added only after every section of the row has been set.
                    dt.Rows.Add(dr)
                Next
            End If
            ' Wraps the freshly created dt in a new DataSet.
            ds = New DataSet
            ds.Tables.Add(dt)
            log.Debug("<<")
            ' Success path, after the exit marker has been logged.
            Return ds
        Catch ex As Exception
            log.Error("", ex)
            ' Blocks until the user dismisses it. The function then returns Nothing.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only after the Catch, and logs the exit marker.
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Two-step significance rule matching the standard report's inline checks. The result is Yes
    ''' when the standard deviation value is at least 1.9. Otherwise it is Yes when the Fisher
    ''' p-value is at most 0.05. "N/A" fails that step. The result is written to the caller through
    ''' the ByRef SS.
    ''' </summary>
    Private Sub calculateSS(ByVal strStandard_deviation As String, ByRef SS As Object, ByVal strFishersExactTest As String)
        ' "N/A" is handled first so that CDbl never receives it.
        If strStandard_deviation = "N/A" Then
            SS = "No"
        Else
            ' For example, 2.1 gives Yes and 1.5 gives No.
            If CDbl(strStandard_deviation) >= 1.9 Then
                SS = "Yes"
            Else
                SS = "No"
            End If
        End If
        ' Only a No from the first step reaches the Fisher check, so a Yes from the standard
        ' deviation step is final.
        If SS = "No" Then
            If strFishersExactTest = "N/A" Then
                SS = "No"
            Else
                ' For example, 0.04 turns a No into Yes and 0.3 keeps No.
                If CDbl(strFishersExactTest) <= 0.05 Then
                    SS = "Yes"
                Else
                    SS = "No"
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Significance rule for the most-favored report. Only one test applies per group, with no
    ''' fallback to the other: the standard deviation test (at least 1.9) when totalEmploy exceeds
    ''' 29, the Fisher test (at most 0.05) otherwise. A group whose name appears in the most-favored
    ''' string is never flagged, whatever its test value.
    ''' </summary>
    Private Sub calculateSSMostFavored(ByVal strStandard_deviation As String, ByRef SS As Object, ByVal strFishersExactTest As String, ByRef mostFavored As String, ByVal mostFavoredCategoryName As String, totalEmploy As Integer, ByVal AAPFunctions As AAP_Functions)
        ' Working on copies leaves the caller's ByRef mostFavored unchanged.
        Dim strGrpOneCopy As String = String.Copy(mostFavored)
        ' A Nothing argument here would make String.Copy throw, and the exception would reach the
        ' generator's Catch.
        Dim mostFavoredCategoryNameCopy As String = String.Copy(mostFavoredCategoryName)
        ' Both the most-favored string and the category name get the same replacement of
        ' nonMinoritiesName with "Non-Min" before the Contains check, so the two sides are
        ' compared in the same form.
        If strGrpOneCopy.Contains(AAPFunctions.nonMinoritiesName) Then
            ' Both sides of the later Contains check go through the same replacement, so a
            ' category name that includes nonMinoritiesName is still found in the most-favored
            ' string.
            strGrpOneCopy = strGrpOneCopy.Replace(AAPFunctions.nonMinoritiesName, "Non-Min")
        End If
        If mostFavoredCategoryNameCopy.Contains(AAPFunctions.nonMinoritiesName) Then
            ' The category name is replaced in the same way, so the comparison stays consistent
            ' when the category is non-minorities.
            mostFavoredCategoryNameCopy = mostFavoredCategoryNameCopy.Replace(AAPFunctions.nonMinoritiesName, "Non-Min")
        End If

        ' For example, a total of 30 uses the standard deviation test and 29 uses the Fisher test.
        ' totalEmploy is an Integer, so the caller's value is converted on the call.
        If totalEmploy > 29 Then
            ' "N/A" from the standard deviation test gives No outright. Nothing falls back to the
            ' Fisher value.
            If strStandard_deviation = "N/A" Then
                SS = "No"
            Else
                ' The operator is And, not AndAlso, so CDbl and the Contains check are both
                ' evaluated. For example, a score of 2.5 for a group named in the most-favored
                ' string still gives No.
                If CDbl(strStandard_deviation) >= 1.9 And Not strGrpOneCopy.Contains(mostFavoredCategoryNameCopy) Then
                    SS = "Yes"
                Else
                    SS = "No"
                End If
            End If
        Else
            ' For small totals, "N/A" from the Fisher test gives No, with no fallback to the
            ' standard deviation value.
            If strFishersExactTest = "N/A" Then
                SS = "No"
            Else
                ' For example, a p-value of 0.02 gives Yes only if the group's category name is
                ' not in the most-favored string.
                If CDbl(strFishersExactTest) <= 0.05 And Not strGrpOneCopy.Contains(mostFavoredCategoryNameCopy) Then
                    SS = "Yes"
                Else
                    SS = "No"
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' n·p·(1−p), the variance of the expected count, with p as a fraction, not a percent. For
    ''' example, 50 × 0.2 × 0.8 = 8, which is not above 9, so the 80% rule applies.
    ''' </summary>
    Private Function RuleofNinesTestValue(ByVal dblTotalEmp As Double, ByVal dblAvailabilityFemalesOrMinority As Double) As Double
        ' For example, 20 × 0.3 × 0.7 = 4.2. The callers compare the result with 9 to choose the
        ' goal test.
        Return dblTotalEmp * dblAvailabilityFemalesOrMinority * (1 - dblAvailabilityFemalesOrMinority)
    End Function
    ''' <summary>
    ''' Z-score of the shortfall: (expected − actual) / standard deviation. The expected count n·p
    ''' and the standard deviation are each rounded to 2 decimals before dividing. For example, n
    ''' 100, p 0.30 and actual 20 give (30 − 20) / 4.58 = 2.18, which is at least 2, so "Yes*". A
    ''' surplus gives a negative score and "No". Callers reach this only when n·p·(1−p) exceeds 9,
    ''' so the divisor is above 3.
    ''' </summary>
    Private Function SetAPlacementGoalTheStandardDeviationTest(ByVal dblTotalEmp As Double, ByVal dblAvailabilityFemalesOrMinority As Double, ByVal dblUtilizationFemalesOrMinority As Double) As String
        ' A rounded score of exactly 2.00 gives "Yes*", because only values below 2 give "No". For
        ' example, n 100, p 0.30 and actual 21 give (30 − 21) / 4.58, which rounds to 1.97, so
        ' "No".
        Return IIf(Math.Round((((Math.Round(dblAvailabilityFemalesOrMinority * dblTotalEmp, 2)) - (dblUtilizationFemalesOrMinority))) / (Math.Round(Math.Sqrt(dblTotalEmp * dblAvailabilityFemalesOrMinority * (1 - dblAvailabilityFemalesOrMinority)), 2)), 2) < 2, "No", "Yes*")
    End Function
    ''' <summary>
    ''' 80% rule on percentages, not fractions. A goal is set when utilization is below 80% of
    ''' availability and the shortfall is at least one whole person. The 0.99999 limit lets a
    ''' shortfall of exactly one person pass even when floating-point error lands it just under 1.
    ''' For example, 20 employees, availability 30 and utilization 20 give 24 &gt; 20 and (30 − 20)
    ''' × 20 / 100 = 2, so "Yes*". The parameters are Strings, so the caller's Doubles pass through
    ''' text and CDbl in the current culture.
    ''' </summary>
    Private Function CalculateSetPlacementGoalFemales(ByVal PercentageFemale As String, ByVal AvailabilityFemales As String, ByVal totalemp As String) As Object
        ' Both conditions are strict. For example, availability 30 and utilization exactly 24
        ' gives No, because 24 is not greater than 24. Only "Yes*", "No" or "N/A" come back.
        Return IIf(PercentageFemale = "N/A", "N/A", IIf((CDbl(AvailabilityFemales) * 0.8 > CDbl(PercentageFemale) And (CDbl(AvailabilityFemales) - CDbl(PercentageFemale)) * CDbl(totalemp) / 100 > 0.99999), "Yes*", "No"))
    End Function

    ''' <summary>
    ''' Same 80% rule and one-person test for minorities.
    ''' </summary>
    Private Function CalculateSetPlacementGoalMinorities(ByVal PercentageMinority As String, ByVal AvailabilityMinority As String, ByVal totalemp As String) As Object
        ' For example, availability 15, utilization 10 and 40 employees give 12 > 10 and (15 − 10)
        ' × 40 / 100 = 2, so "Yes*".
        Return IIf(PercentageMinority = "N/A", "N/A", IIf((CDbl(AvailabilityMinority) * 0.8 > CDbl(PercentageMinority) And (CDbl(AvailabilityMinority) - CDbl(PercentageMinority)) * CDbl(totalemp) / 100 > 0.99999), "Yes*", "No"))
    End Function

    ''' <summary>
    ''' Same formula as the two functions below, but returns "N/A" instead of "None" when there is
    ''' no goal.
    ''' </summary>
    Private Function CalculateDifference(ByVal PlacementGoal As String, ByVal Availability As String, ByVal TotalEmp As String, ByVal CurrentUtilization As String) As Object
        ' For example, goal "31.0%", availability 31, total 50 and utilization 12 give 15.5 − 12 =
        ' 3.5, which rounds to 4. A goal of "None" gives "N/A".
        Return IIf(PlacementGoal = "None", "N/A", Math.Round(((CDbl(Availability) / 100) * CDbl(TotalEmp)) - CDbl(CurrentUtilization)))
    End Function

    ''' <summary>
    ''' Gap in whole people: availability percent of the workforce minus the current count. It is
    ''' rounded with Math.Round's default round-half-to-even. For example, 31.0% of 50 is 15.5,
    ''' minus 12 gives 3.5, which rounds to 4; a gap of 2.5 would round to 2. A negative gap means
    ''' the group already exceeds its availability.
    ''' </summary>
    Private Function CalculateDifferenceFemale(ByVal PlacementGoalFemale As String, ByVal AvailabilityFemale As String, ByVal TotalEmp As String, ByVal CurrentUtilizationfemale As String) As Object
        ' IIf evaluates both branches, so the CDbl calls run and their inputs must parse even when
        ' the result is None. The rounded Double is stored as text, for example "4".
        Return IIf(PlacementGoalFemale = "None", "None", Math.Round(((CDbl(AvailabilityFemale) / 100) * CDbl(TotalEmp)) - CDbl(CurrentUtilizationfemale)))
    End Function

    ''' <summary>
    ''' Same gap formula and rounding for minorities.
    ''' </summary>
    Private Function CalculateDifferenceMinority(ByVal PlacementGoalMinority As String, ByVal AvailabilityMinority As String, ByVal TotalEmp As String, ByVal CurrentUtilizationMinority As String) As Object
        ' For example, availability 18.0%, 50 employees and 6 minorities give 9 − 6 = 3.
        Return IIf(PlacementGoalMinority = "None", "None", Math.Round(((CDbl(AvailabilityMinority) / 100) * CDbl(TotalEmp)) - CDbl(CurrentUtilizationMinority)))
    End Function
    ''' <summary>
    ''' Defines every column of both report variants, all typed as strings, so numbers copied from
    ''' the query are stored as text. A new table is made first because adding a second column
    ''' with an existing name throws a DuplicateNameException, and a table sits in one DataSet only.
    ''' </summary>
    Private Sub Create_Table()
        ' Called at the start of each generator, before any row is created.
        log.Debug(">>")
        ' Replacing dt rather than clearing it gives each report call its own table, so a DataSet
        ' returned earlier keeps its rows.
        dt = New DataTable("ExecutiveSummary")
        ' Columns are added in display order. The report code addresses them by name, not by
        ' position.
        Dim col1 As New DataColumn("JobGroup")
        ' Type.GetType("System.String") resolves to String. Every column in this table uses the
        ' same type.
        col1.DataType = Type.GetType("System.String")
        dt.Columns.Add(col1)
        Dim col2 As New DataColumn("CurrentWorkforceAllEmps")
        col2.DataType = Type.GetType("System.String")
        dt.Columns.Add(col2)
        Dim col3 As New DataColumn("CurrentWorkforceFemales")
        col3.DataType = Type.GetType("System.String")
        dt.Columns.Add(col3)
        ' The Men columns are filled only by the most-favored report. The standard report leaves
        ' them DBNull.
        Dim col33 As New DataColumn("CurrentWorkforceMen")
        col33.DataType = Type.GetType("System.String")
        dt.Columns.Add(col33)
        Dim col4 As New DataColumn("CurrentWorkforceMinorities")
        col4.DataType = Type.GetType("System.String")
        dt.Columns.Add(col4)
        Dim col44 As New DataColumn("CurrentWorkforceNonMinorities")
        col44.DataType = Type.GetType("System.String")
        dt.Columns.Add(col44)
        ' Goal and gap columns exist only for women and minorities. Neither report computes goals
        ' for men or non-minorities.
        Dim col5 As New DataColumn("CurrentGoalFemales")
        col5.DataType = Type.GetType("System.String")
        dt.Columns.Add(col5)
        Dim col6 As New DataColumn("CurrentGoalMinorities")
        col6.DataType = Type.GetType("System.String")
        dt.Columns.Add(col6)
        Dim col7 As New DataColumn("CurrentGapFemales")
        col7.DataType = Type.GetType("System.String")
        dt.Columns.Add(col7)
        Dim col8 As New DataColumn("CurrentGapMinorities")
        col8.DataType = Type.GetType("System.String")
        dt.Columns.Add(col8)
        ' Hiring counts follow the five-part pattern repeated in each group below: AllEmps,
        ' Females, Men, Minorities, NonMinorities.
        Dim col9 As New DataColumn("TotalHiresAllEmps")
        col9.DataType = Type.GetType("System.String")
        dt.Columns.Add(col9)
        Dim col10 As New DataColumn("TotalHiresFemales")
        col10.DataType = Type.GetType("System.String")
        dt.Columns.Add(col10)
        Dim col101 As New DataColumn("TotalHiresMen")
        col101.DataType = Type.GetType("System.String")
        dt.Columns.Add(col101)
        Dim col11 As New DataColumn("TotalHiresMinorities")
        col11.DataType = Type.GetType("System.String")
        dt.Columns.Add(col11)
        Dim col111 As New DataColumn("TotalHiresNonMinorities")
        col111.DataType = Type.GetType("System.String")
        dt.Columns.Add(col111)

        ' Rate columns hold the RateofSubmission result as text, or "None" when hiring data is
        ' missing.
        Dim col12 As New DataColumn("HireRateAllEmps")
        col12.DataType = Type.GetType("System.String")
        dt.Columns.Add(col12)
        Dim col13 As New DataColumn("HireRateFemales")
        col13.DataType = Type.GetType("System.String")
        dt.Columns.Add(col13)
        Dim col131 As New DataColumn("HireRateMen")
        col131.DataType = Type.GetType("System.String")
        dt.Columns.Add(col131)
        Dim col14 As New DataColumn("HireRateMinorities")
        col14.DataType = Type.GetType("System.String")
        dt.Columns.Add(col14)
        Dim col141 As New DataColumn("HireRateNonMinorities")
        col141.DataType = Type.GetType("System.String")
        dt.Columns.Add(col141)

        ' Each significance column is set to "Yes" or "No" by the report that fills it. The Men
        ' and NonMinorities ones are set only by the most-favored report.
        Dim col15 As New DataColumn("HireSSFemales")
        col15.DataType = Type.GetType("System.String")
        dt.Columns.Add(col15)
        Dim col151 As New DataColumn("HireSSMen")
        col151.DataType = Type.GetType("System.String")
        dt.Columns.Add(col151)
        Dim col16 As New DataColumn("HireSSMinorities")
        col16.DataType = Type.GetType("System.String")
        dt.Columns.Add(col16)
        Dim col161 As New DataColumn("HireSSNonMinorities")
        col161.DataType = Type.GetType("System.String")
        dt.Columns.Add(col161)

        ' Promotion counts come from either the 85 figures or tblImpactAnalysisPromotion,
        ' whichever the row used.
        Dim col17 As New DataColumn("TotalPromotionsAllEmps")
        col17.DataType = Type.GetType("System.String")
        dt.Columns.Add(col17)
        Dim col18 As New DataColumn("TotalPromotionsFemales")
        col18.DataType = Type.GetType("System.String")
        dt.Columns.Add(col18)
        Dim col181 As New DataColumn("TotalPromotionsMen")
        col181.DataType = Type.GetType("System.String")
        dt.Columns.Add(col181)
        Dim col19 As New DataColumn("TotalPromotionsMinorities")
        col19.DataType = Type.GetType("System.String")
        dt.Columns.Add(col19)
        Dim col191 As New DataColumn("TotalPromotionsNonMinorities")
        col191.DataType = Type.GetType("System.String")
        dt.Columns.Add(col191)

        ' Promotion rate columns, in the same five-part layout as the hiring rates.
        Dim col20 As New DataColumn("PromotionRateAllEmps")
        col20.DataType = Type.GetType("System.String")
        dt.Columns.Add(col20)
        Dim col21 As New DataColumn("PromotionRateFemales")
        col21.DataType = Type.GetType("System.String")
        dt.Columns.Add(col21)
        Dim col211 As New DataColumn("PromotionRateMen")
        col211.DataType = Type.GetType("System.String")
        dt.Columns.Add(col211)
        Dim col22 As New DataColumn("PromotionRateMinorities")
        col22.DataType = Type.GetType("System.String")
        dt.Columns.Add(col22)
        Dim col221 As New DataColumn("PromotionRateNonMinorities")
        col221.DataType = Type.GetType("System.String")
        dt.Columns.Add(col221)

        ' Promotion significance flags, in the same layout as the hiring flags.
        Dim col23 As New DataColumn("PromotionSSFemales")
        col23.DataType = Type.GetType("System.String")
        dt.Columns.Add(col23)
        Dim col231 As New DataColumn("PromotionSSMen")
        col231.DataType = Type.GetType("System.String")
        dt.Columns.Add(col231)
        Dim col24 As New DataColumn("PromotionSSMinorities")
        col24.DataType = Type.GetType("System.String")
        dt.Columns.Add(col24)
        Dim col241 As New DataColumn("PromotionSSNonMinorities")
        col241.DataType = Type.GetType("System.String")
        dt.Columns.Add(col241)


        ' Termination counts can be DBNull, because the termination section copies values without
        ' a Null check.
        Dim col25 As New DataColumn("TotalTerminationsAllEmps")
        col25.DataType = Type.GetType("System.String")
        dt.Columns.Add(col25)
        Dim col26 As New DataColumn("TotalTerminationsFemales")
        col26.DataType = Type.GetType("System.String")
        dt.Columns.Add(col26)
        Dim col261 As New DataColumn("TotalTerminationsMen")
        col261.DataType = Type.GetType("System.String")
        dt.Columns.Add(col261)
        Dim col27 As New DataColumn("TotalTerminationsMinorities")
        col27.DataType = Type.GetType("System.String")
        dt.Columns.Add(col27)
        Dim col271 As New DataColumn("TotalTerminationsNonMinorities")
        col271.DataType = Type.GetType("System.String")
        dt.Columns.Add(col271)

        ' Termination rates use the termination table's own employee counts as pools.
        Dim col28 As New DataColumn("TerminationRateAllEmps")
        col28.DataType = Type.GetType("System.String")
        dt.Columns.Add(col28)
        Dim col29 As New DataColumn("TerminationRateFemales")
        col29.DataType = Type.GetType("System.String")
        dt.Columns.Add(col29)
        Dim col291 As New DataColumn("TerminationRateMen")
        col291.DataType = Type.GetType("System.String")
        dt.Columns.Add(col291)
        Dim col30 As New DataColumn("TerminationRateMinorities")
        col30.DataType = Type.GetType("System.String")
        dt.Columns.Add(col30)
        Dim col301 As New DataColumn("TerminationRateNonMinorities")
        col301.DataType = Type.GetType("System.String")
        dt.Columns.Add(col301)

        ' Termination significance flags. In the most-favored report, all four are No when the
        ' termination employee total is Null.
        Dim col31 As New DataColumn("TerminationSSFemales")
        col31.DataType = Type.GetType("System.String")
        dt.Columns.Add(col31)
        Dim col311 As New DataColumn("TerminationSSMen")
        col311.DataType = Type.GetType("System.String")
        dt.Columns.Add(col311)
        Dim col32 As New DataColumn("TerminationSSMinorities")
        col32.DataType = Type.GetType("System.String")
        dt.Columns.Add(col32)
        Dim col321 As New DataColumn("TerminationSSNonMinorities")
        col321.DataType = Type.GetType("System.String")
        dt.Columns.Add(col321)
        ' Exit marker, logged once all the columns exist.
        log.Debug("<<")
    End Sub
End Class
