' Builds the data behind a promotion impact report, one row per job group, in one of two layouts.
' The standard layout compares each race with the nonminority group. The most-favored layout
' compares against whichever group the helper functions select. Each public generator first
' replaces the shared dt field using the matching column builder, then runs one query against the
' database at DB_LOCATION. It copies each returned job group's counts and fills the derived
' columns through an AAP_Functions object made for the same period and location. The finished
' table is wrapped in a new DataSet, passed to InsertImageDataSet and returned.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.FUNCTIONS.AAP_Functions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports EVRAZO_CONNECTION
Imports System
Imports System.Data
''' <summary>
''' An instance is tied to one period and one database path. Either generator can be called again,
''' or the two can be called in turn, because each replaces dt before filling it. The period and
''' location are the only state the calls share.
''' </summary>
Public Class Step8_RacialGroup

    ''' <summary>
    ''' The single working table that both generators fill. The initializer gives it no columns. At
    ''' the start of each generator, Create_Table or Create_Table_MostFavored replaces it with a new
    ''' table that has every column, so rows never carry over from one call to the next.
    ''' </summary>
    Dim dt As New DataTable("PromotionAnalysisStep3_RacialGroups")
    Dim ImpactHiring_row As DataRow
    ''' <summary>
    ''' The path is handed to both ADAPTER and AAP_Functions, so the query and the helper
    ''' calculations read from the same database.
    ''' </summary>
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Passed to each AAP_Functions object the generators create. The job group query itself has no
    ''' period condition in its text.
    ''' </summary>
    Dim Period_ID As Integer
    ''' <summary>
    ''' Holds the DataSet most recently returned. Each successful call assigns a new one around a
    ''' new dt, so a DataSet a caller already holds keeps its own rows after later calls.
    ''' </summary>
    Dim ds As DataSet


    ''' <summary>
    ''' Only stores the period and location; no query runs and no table is built until a generator
    ''' is called.
    ''' </summary>
    Sub New(ByVal PeriodId As Integer, ByVal DBLocation As String)
        Me.Period_ID = PeriodId
        Me.DB_LOCATION = DBLocation
    End Sub

    ''' <summary>
    ''' Standard layout: the summed minorities and each single race are compared with the
    ''' nonminority group. It returns a DataSet holding one table of String columns, with one row
    ''' per job group that has promotions. If any step throws, it returns Nothing.
    ''' </summary>
    Public Function Generate_ReportStep8_RacialGroups() As DataSet
        Try

            ' A new helper per call, bound to the period and location stored at construction.
            ' Every percentage, rate, ratio and test value in this method comes from it, always
            ' with counts as arguments.
            Dim FUNCS As New FUNCTIONS.AAP_Functions(Period_ID, DB_LOCATION)

            ' Must run before the loop, because it replaces dt with a table that has every column
            ' the loop writes. A name written below but not created there makes the DataRow
            ' indexer throw, and that ends the call in the Catch.
            Create_Table()

            ' Reused for each job group. NewRow gives a fresh row on each pass, so no values leak
            ' from one group into the next.
            Dim dr As DataRow

            ' The inner query lists each distinct job group code held by an employee whose
            ' Emp_CorporateInit, upper-cased, is not 'X'. A null there does not satisfy the <>
            ' test, so a code held only by such employees is left out. The listed codes are joined
            ' to their promotion figures and names. Rows with zero totalpromotion are dropped, and
            ' the rest are ordered by code. JobGrpCode joins code and name with a dash: code 1A
            ' and name Managers give '1A - Managers'. SELECT * brings every promotion-table column
            ' the loop reads by name.
            Dim ADAPTER_CONNECTION As New ADAPTER("SELECT *, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion ON JGCode.JCode = tblImpactAnalysisPromotion.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion.totalpromotion <> 0) ORDER BY JGCode.JCode; ", DB_LOCATION)

            Dim DS_JOBGROUPS As New DataSet
            ' The filled set replaces the empty one created just above. The checks that follow
            ' allow for a Nothing result or a set with no tables.
            DS_JOBGROUPS = ADAPTER_CONNECTION.RETURN_FILLED_DATASET

            ' When the query yields nothing, the loop is skipped. An empty table that still has
            ' all its columns is then returned, so the report gets its layout even with no data.
            If DS_JOBGROUPS IsNot Nothing Then
                If DS_JOBGROUPS.Tables.Count > 0 Then
                    ' Only the first table is read; the query produces a single result set.
                    Dim DT_ImpactAnalysisStep3 As DataTable = DS_JOBGROUPS.Tables(0)
                    ' One output row per returned job group, kept in the query's order by code.
                    For Each JG As DataRow In DT_ImpactAnalysisStep3.Rows

                        ' The row takes dt's current schema, which is why the table must be
                        ' rebuilt before this point.
                        dr = dt.NewRow
                        ' Stores the code-and-name label built in the query, not the bare code.
                        dr("JobGroup") = JG("JobGrpCode")
                        ' Raw counts are copied as they stand. Every column of dt is String, so
                        ' each numeric value is stored as its text form.
                        dr("totalemployee") = JG("totalemployee")
                        dr("maleemployee") = JG("maleemployee")
                        dr("femaleemployee") = JG("femaleemployee")
                        dr("nonminorityemployee") = JG("nonminorityemployee")
                        ' The minority pool is the sum of the six race pools, not a column from
                        ' the query. Example: pools of 3, 2, 1, 0, 0 and 1 give 7. The sum is
                        ' stored here and read back from dr, as text, wherever the minority pool
                        ' is needed below.
                        dr("minorityemployee") = JG("Promotion_BlackorAfricanAmerican_B_2") + JG("Promotion_HispanicorLatino_H_2") + JG("Promotion_AsianPacificIslander_A_2") + JG("Promotion_NativeHawaiian_I_2") + JG("Promotion_AmericanIndian_AlaskanNative_N_2") + JG("Promotion_TwoorMoreRaces_T_2")

                        ' Throughout, the Promotion_ columns are used as each race's employee pool
                        ' and the Promoted_ columns as that race's promoted count. Both sets are
                        ' copied unchanged for display.
                        dr("Promotion_BlackorAfricanAmerican_B_2") = JG("Promotion_BlackorAfricanAmerican_B_2")
                        dr("Promotion_HispanicorLatino_H_2") = JG("Promotion_HispanicorLatino_H_2")
                        dr("Promotion_AsianPacificIslander_A_2") = JG("Promotion_AsianPacificIslander_A_2")
                        dr("Promotion_NativeHawaiian_I_2") = JG("Promotion_NativeHawaiian_I_2")
                        dr("Promotion_AmericanIndian_AlaskanNative_N_2") = JG("Promotion_AmericanIndian_AlaskanNative_N_2")
                        dr("Promotion_TwoorMoreRaces_T_2") = JG("Promotion_TwoorMoreRaces_T_2")
                        ' Promotion counts for the whole group, each sex and the nonminority group
                        ' come straight from the query, with no summing.
                        dr("totalpromotion") = JG("totalpromotion")
                        dr("malepromotion") = JG("malepromotion")
                        dr("femalepromotion") = JG("femalepromotion")
                        dr("nonminoritypromotion") = JG("nonminoritypromotion")
                        ' The minority promoted count is likewise the sum of the six Promoted_
                        ' columns, for example 1 + 0 + 1 + 0 + 0 + 0 = 2. It is built from the
                        ' same six races as the minority pool above, so the pair stays consistent.
                        dr("minoritypromotion") = JG("Promoted_BlackorAfricanAmerican_B_2") + JG("Promoted_HispanicorLatino_H_2") + JG("Promoted_AsianPacificIslander_A_2") + JG("Promoted_NativeHawaiian_I_2") + JG("Promoted_AmericanIndian_AlaskanNative_N_2") + JG("Promoted_TwoorMoreRaces_T_2")

                        dr("Promoted_BlackorAfricanAmerican_B_2") = JG("Promoted_BlackorAfricanAmerican_B_2")
                        dr("Promoted_HispanicorLatino_H_2") = JG("Promoted_HispanicorLatino_H_2")
                        dr("Promoted_AsianPacificIslander_A_2") = JG("Promoted_AsianPacificIslander_A_2")
                        dr("Promoted_NativeHawaiian_I_2") = JG("Promoted_NativeHawaiian_I_2")
                        dr("Promoted_AmericanIndian_AlaskanNative_N_2") = JG("Promoted_AmericanIndian_AlaskanNative_N_2")
                        dr("Promoted_TwoorMoreRaces_T_2") = JG("Promoted_TwoorMoreRaces_T_2")
                        ' Percentage takes the whole group first and the part second. These
                        ' columns hold each sex's pool, and the nonminority and minority pools, as
                        ' shares of totalemployee; they are not shares of promotions.
                        dr("malepromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("maleemployee"))
                        dr("femalepromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("femaleemployee"))
                        dr("nonminoritypromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("nonminorityemployee"))
                        ' Reads the minority pool from dr rather than JG, so this line must stay
                        ' after the six-way sum is stored.
                        dr("minoritypromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), dr("minorityemployee"))


                        ' The same share-of-group calculation for each race pool, again with
                        ' totalemployee as the first argument.
                        dr("Blacks_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_BlackorAfricanAmerican_B_2"))
                        dr("Hisp_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_HispanicorLatino_H_2"))
                        dr("AsianPI_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_AsianPacificIslander_A_2"))
                        dr("NativeHawaiian_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_NativeHawaiian_I_2"))
                        dr("Native_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_AmericanIndian_AlaskanNative_N_2"))
                        dr("TwoorMore_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_TwoorMoreRaces_T_2"))


                        ' RateofSubmission takes a pool and then the promoted count drawn from it.
                        ' Every rate column pairs a pool with its own promotions.
                        dr("totalrateofpromotion") = FUNCS.RateofSubmission(JG("totalemployee"), JG("totalpromotion"))

                        dr("malerateofpromotion") = FUNCS.RateofSubmission(JG("maleemployee"), JG("malepromotion"))
                        dr("femalerateofpromotion") = FUNCS.RateofSubmission(JG("femaleemployee"), JG("femalepromotion"))
                        dr("nonminorityrateofpromotion") = FUNCS.RateofSubmission(JG("nonminorityemployee"), JG("nonminoritypromotion"))
                        ' Both arguments come from dr, so this line depends on the two minority
                        ' sums already being stored.
                        dr("minorityrateofpromotion") = FUNCS.RateofSubmission(dr("minorityemployee"), dr("minoritypromotion"))

                        ' Each race rate pairs that race's Promotion_ pool with its Promoted_
                        ' count.
                        dr("Blacks_Rt") = FUNCS.RateofSubmission(JG("Promotion_BlackorAfricanAmerican_B_2"), JG("Promoted_BlackorAfricanAmerican_B_2"))
                        dr("Hisp_Rt") = FUNCS.RateofSubmission(JG("Promotion_HispanicorLatino_H_2"), JG("Promoted_HispanicorLatino_H_2"))
                        dr("AsianPI_Rt") = FUNCS.RateofSubmission(JG("Promotion_AsianPacificIslander_A_2"), JG("Promoted_AsianPacificIslander_A_2"))
                        dr("NativeHawaiian_Rt") = FUNCS.RateofSubmission(JG("Promotion_NativeHawaiian_I_2"), JG("Promoted_NativeHawaiian_I_2"))
                        dr("Native_Rt") = FUNCS.RateofSubmission(JG("Promotion_AmericanIndian_AlaskanNative_N_2"), JG("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        dr("TwoorMore_Rt") = FUNCS.RateofSubmission(JG("Promotion_TwoorMoreRaces_T_2"), JG("Promoted_TwoorMoreRaces_T_2"))
                        ' ImpactRatio takes two pools, then their promoted counts in the same
                        ' order. impactratio1 sets men against women; impactratio2 sets the
                        ' nonminority group against the summed minorities held in dr.
                        dr("impactratio1") = FUNCS.ImpactRatio(JG("maleemployee"), JG("femaleemployee"), JG("malepromotion"), JG("femalepromotion"))
                        dr("impactratio2") = FUNCS.ImpactRatio(JG("nonminorityemployee"), dr("minorityemployee"), JG("nonminoritypromotion"), dr("minoritypromotion"))
                        ' Each race is set against the nonminority group with the same argument
                        ' order: the nonminority pool and promoted count always fill the first
                        ' slot of each pair.
                        dr("Blacks_ImpctRatio") = FUNCS.ImpactRatio(JG("nonminorityemployee"), JG("Promotion_BlackorAfricanAmerican_B_2"), JG("nonminoritypromotion"), JG("Promoted_BlackorAfricanAmerican_B_2"))
                        dr("Hisp_ImpctRatio") = FUNCS.ImpactRatio(JG("nonminorityemployee"), JG("Promotion_HispanicorLatino_H_2"), JG("nonminoritypromotion"), JG("Promoted_HispanicorLatino_H_2"))
                        dr("AsianPI_ImpctRatio") = FUNCS.ImpactRatio(JG("nonminorityemployee"), JG("Promotion_AsianPacificIslander_A_2"), JG("nonminoritypromotion"), JG("Promoted_AsianPacificIslander_A_2"))
                        dr("NativeHawaiian_ImpctRatio") = FUNCS.ImpactRatio(JG("nonminorityemployee"), JG("Promotion_NativeHawaiian_I_2"), JG("nonminoritypromotion"), JG("Promoted_NativeHawaiian_I_2"))
                        dr("Native_ImpctRatio") = FUNCS.ImpactRatio(JG("nonminorityemployee"), JG("Promotion_AmericanIndian_AlaskanNative_N_2"), JG("nonminoritypromotion"), JG("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        dr("TwoorMore_ImpctRatio") = FUNCS.ImpactRatio(JG("nonminorityemployee"), JG("Promotion_TwoorMoreRaces_T_2"), JG("nonminoritypromotion"), JG("Promoted_TwoorMoreRaces_T_2"))

                        ' TwoStandardDeviationTest takes a total pool, the two pools, the total
                        ' promoted, then the two promoted counts. For the sex pair and the
                        ' nonminority-versus-minority pair, the totals are the whole job group's.
                        dr("standarddeviation1") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), JG("maleemployee"), JG("femaleemployee"), JG("totalpromotion"), JG("malepromotion"), JG("femalepromotion"))
                        dr("standarddeviation2") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), JG("nonminorityemployee"), dr("minorityemployee"), JG("totalpromotion"), JG("nonminoritypromotion"), dr("minoritypromotion"))

                        ' For a single race, the totals cover only the two groups compared.
                        ' Nonminority 40 and a race pool of 10 give a total of 50; promoted counts
                        ' of 8 and 1 give 9. CInt makes both sums integer additions of the
                        ' database values.
                        dr("Blacks_StdDev") = FUNCS.TwoStandardDeviationTest(CInt(JG("nonminorityemployee")) + CInt(JG("Promotion_BlackorAfricanAmerican_B_2")), JG("nonminorityemployee"), JG("Promotion_BlackorAfricanAmerican_B_2"), CInt(JG("nonminoritypromotion")) + CInt(JG("Promoted_BlackorAfricanAmerican_B_2")), JG("nonminoritypromotion"), JG("Promoted_BlackorAfricanAmerican_B_2"))

                        dr("Hisp_StdDev") = FUNCS.TwoStandardDeviationTest(CInt(JG("nonminorityemployee")) + CInt(JG("Promotion_HispanicorLatino_H_2")), JG("nonminorityemployee"), JG("Promotion_HispanicorLatino_H_2"), CInt(JG("nonminoritypromotion")) + CInt(JG("Promoted_HispanicorLatino_H_2")), JG("nonminoritypromotion"), JG("Promoted_HispanicorLatino_H_2"))
                        dr("AsianPI_StdDev") = FUNCS.TwoStandardDeviationTest(CInt(JG("nonminorityemployee")) + CInt(JG("Promotion_AsianPacificIslander_A_2")), JG("nonminorityemployee"), JG("Promotion_AsianPacificIslander_A_2"), CInt(JG("nonminoritypromotion")) + CInt(JG("Promoted_AsianPacificIslander_A_2")), JG("nonminoritypromotion"), JG("Promoted_AsianPacificIslander_A_2"))
                        dr("NativeHawaiian_StdDev") = FUNCS.TwoStandardDeviationTest(CInt(JG("nonminorityemployee")) + CInt(JG("Promotion_NativeHawaiian_I_2")), JG("nonminorityemployee"), JG("Promotion_NativeHawaiian_I_2"), CInt(JG("nonminoritypromotion")) + CInt(JG("Promoted_NativeHawaiian_I_2")), JG("nonminoritypromotion"), JG("Promoted_NativeHawaiian_I_2"))
                        dr("Native_StdDev") = FUNCS.TwoStandardDeviationTest(CInt(JG("nonminorityemployee")) + CInt(JG("Promotion_AmericanIndian_AlaskanNative_N_2")), JG("nonminorityemployee"), JG("Promotion_AmericanIndian_AlaskanNative_N_2"), CInt(JG("nonminoritypromotion")) + CInt(JG("Promoted_AmericanIndian_AlaskanNative_N_2")), JG("nonminoritypromotion"), JG("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        dr("TwoorMore_StdDev") = FUNCS.TwoStandardDeviationTest(CInt(JG("nonminorityemployee")) + CInt(JG("Promotion_TwoorMoreRaces_T_2")), JG("nonminorityemployee"), JG("Promotion_TwoorMoreRaces_T_2"), CInt(JG("nonminoritypromotion")) + CInt(JG("Promoted_TwoorMoreRaces_T_2")), JG("nonminoritypromotion"), JG("Promoted_TwoorMoreRaces_T_2"))
                        ' FisherExactProbabilityTest takes the group total, the two pools, their
                        ' promoted counts, and then the ratio and std-dev already stored for the
                        ' same pair. Those columns must therefore be filled first. The final flag
                        ' is True only for the men-versus-women comparison.
                        dr("FishersExactTest_Women") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("maleemployee"), JG("femaleemployee"), JG("malepromotion"), JG("femalepromotion"), dr("impactratio1"), dr("standarddeviation1"), True)
                        ' The minority pool and promoted count come from dr, the same six-way sums
                        ' the ratio and std-dev it receives were built from.
                        dr("FishersExactTest_Minorities") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), dr("minorityemployee"), JG("nonminoritypromotion"), dr("minoritypromotion"), dr("impactratio2"), dr("standarddeviation2"), False)
                        ' Each race test passes the whole group's totalemployee as its first
                        ' argument, where the race std-dev tests use the two-group sum. The ratio
                        ' and std-dev passed in are that race's own columns, filled above.
                        dr("Blacks_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), JG("Promotion_BlackorAfricanAmerican_B_2"), JG("nonminoritypromotion"), JG("Promoted_BlackorAfricanAmerican_B_2"), dr("Blacks_ImpctRatio"), dr("Blacks_StdDev"), False)
                        dr("Hisp_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), JG("Promotion_HispanicorLatino_H_2"), JG("nonminoritypromotion"), JG("Promoted_HispanicorLatino_H_2"), dr("Hisp_ImpctRatio"), dr("Hisp_StdDev"), False)
                        dr("AsianPI_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), JG("Promotion_AsianPacificIslander_A_2"), JG("nonminoritypromotion"), JG("Promoted_AsianPacificIslander_A_2"), dr("AsianPI_ImpctRatio"), dr("AsianPI_StdDev"), False)
                        dr("NativeHawaiian_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), JG("Promotion_NativeHawaiian_I_2"), JG("nonminoritypromotion"), JG("Promoted_NativeHawaiian_I_2"), dr("NativeHawaiian_ImpctRatio"), dr("NativeHawaiian_StdDev"), False)
                        dr("Native_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), JG("Promotion_AmericanIndian_AlaskanNative_N_2"), JG("nonminoritypromotion"), JG("Promoted_AmericanIndian_AlaskanNative_N_2"), dr("Native_ImpctRatio"), dr("Native_StdDev"), False)
                        dr("TwoorMore_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), JG("Promotion_TwoorMoreRaces_T_2"), JG("nonminoritypromotion"), JG("Promoted_TwoorMoreRaces_T_2"), dr("TwoorMore_ImpctRatio"), dr("TwoorMore_StdDev"), False)
                        ' Notes are carried over from the query, so each job group keeps its own
                        ' remark.
                        dr("Notes") = JG("Notes")
                        ' The row joins dt only after every column is set. If any calculation
                        ' throws, the row is never added and the whole call ends in the Catch.
                        dt.Rows.Add(dr)
                    Next
                End If
            End If


            ' A DataTable can belong to only one DataSet. dt is owned by the DataSet returned to
            ' the caller; the next call builds a new one.
            ds = New DataSet
            ds.Tables.Add(dt)
            ' Called after the table is attached, so the helper receives the DataSet that already
            ' holds the finished dt.
            FUNCS.InsertImageDataSet(ds)
            Return ds
        Catch ex As Exception
            ' Any failure shows its message in a dialog instead of reaching the caller. That
            ' includes a failed query, a column name missing from dt, or a value a calculation
            ' cannot convert.
            MsgBox(ex.Message, , "Exception")
            ' Leaving the Try this way reaches End Function with no Return, so the caller gets
            ' Nothing. A partly filled dt is replaced at the next call.
            Exit Try
        End Try
    End Function

    ''' <summary>
    ''' Most-favored layout: each comparison is made against whichever group the helper finds most
    ''' favored, not always the nonminority group. It adds Whites columns and three MostFavored_
    ''' text columns. It builds a new dt first, so an earlier
    ''' standard-layout run on the same instance leaves nothing behind.
    ''' </summary>
    Public Function Generate_ReportStep8_RacialGroups_MostFavored() As DataSet
        ' Errors are handled as in the standard layout: a message box and a Nothing result.
        Try

            ' A fresh helper bound to the stored period and location supplies every derived value
            ' in this layout.
            Dim FUNCS As New FUNCTIONS.AAP_Functions(Period_ID, DB_LOCATION)

            ' Builds the wider layout with the Whites and MostFavored_ columns. The standard
            ' builder lacks those columns, so the first Whites write would throw after it.
            Create_Table_MostFavored()

            Dim dr As DataRow

            ' The same query as the standard layout, so both layouts list the same job groups in
            ' the same order.
            Dim ADAPTER_CONNECTION As New ADAPTER("SELECT *, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion ON JGCode.JCode = tblImpactAnalysisPromotion.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion.totalpromotion <> 0) ORDER BY JGCode.JCode; ", DB_LOCATION)

            Dim DS_JOBGROUPS As New DataSet
            DS_JOBGROUPS = ADAPTER_CONNECTION.RETURN_FILLED_DATASET

            If DS_JOBGROUPS IsNot Nothing Then
                If DS_JOBGROUPS.Tables.Count > 0 Then
                    Dim DT_ImpactAnalysisStep3 As DataTable = DS_JOBGROUPS.Tables(0)
                    For Each JG As DataRow In DT_ImpactAnalysisStep3.Rows

                        dr = dt.NewRow
                        dr("JobGroup") = JG("JobGrpCode")
                        dr("totalemployee") = JG("totalemployee")
                        dr("maleemployee") = JG("maleemployee")
                        dr("femaleemployee") = JG("femaleemployee")
                        dr("nonminorityemployee") = JG("nonminorityemployee")
                        ' The same six-way minority sum as the standard layout; example pools of
                        ' 3, 2, 1, 0, 0 and 1 give 7.
                        dr("minorityemployee") = JG("Promotion_BlackorAfricanAmerican_B_2") + JG("Promotion_HispanicorLatino_H_2") + JG("Promotion_AsianPacificIslander_A_2") + JG("Promotion_NativeHawaiian_I_2") + JG("Promotion_AmericanIndian_AlaskanNative_N_2") + JG("Promotion_TwoorMoreRaces_T_2")
                        ' The Whites columns are filled from the nonminority values. In every row,
                        ' Promotion_Whites_W_2 equals nonminorityemployee and Promoted_Whites_W_2
                        ' equals nonminoritypromotion.
                        dr("Promotion_Whites_W_2") = JG("nonminorityemployee")
                        dr("Promotion_BlackorAfricanAmerican_B_2") = JG("Promotion_BlackorAfricanAmerican_B_2")
                        dr("Promotion_HispanicorLatino_H_2") = JG("Promotion_HispanicorLatino_H_2")
                        dr("Promotion_AsianPacificIslander_A_2") = JG("Promotion_AsianPacificIslander_A_2")
                        dr("Promotion_NativeHawaiian_I_2") = JG("Promotion_NativeHawaiian_I_2")
                        dr("Promotion_AmericanIndian_AlaskanNative_N_2") = JG("Promotion_AmericanIndian_AlaskanNative_N_2")
                        dr("Promotion_TwoorMoreRaces_T_2") = JG("Promotion_TwoorMoreRaces_T_2")
                        dr("totalpromotion") = JG("totalpromotion")
                        dr("malepromotion") = JG("malepromotion")
                        dr("femalepromotion") = JG("femalepromotion")

                        dr("nonminoritypromotion") = JG("nonminoritypromotion")
                        ' Summed from the six Promoted_ columns, so it pairs with the minority
                        ' pool above.
                        dr("minoritypromotion") = JG("Promoted_BlackorAfricanAmerican_B_2") + JG("Promoted_HispanicorLatino_H_2") + JG("Promoted_AsianPacificIslander_A_2") + JG("Promoted_NativeHawaiian_I_2") + JG("Promoted_AmericanIndian_AlaskanNative_N_2") + JG("Promoted_TwoorMoreRaces_T_2")

                        dr("Promoted_Whites_W_2") = JG("nonminoritypromotion")
                        dr("Promoted_BlackorAfricanAmerican_B_2") = JG("Promoted_BlackorAfricanAmerican_B_2")
                        dr("Promoted_HispanicorLatino_H_2") = JG("Promoted_HispanicorLatino_H_2")
                        dr("Promoted_AsianPacificIslander_A_2") = JG("Promoted_AsianPacificIslander_A_2")
                        dr("Promoted_NativeHawaiian_I_2") = JG("Promoted_NativeHawaiian_I_2")
                        dr("Promoted_AmericanIndian_AlaskanNative_N_2") = JG("Promoted_AmericanIndian_AlaskanNative_N_2")
                        dr("Promoted_TwoorMoreRaces_T_2") = JG("Promoted_TwoorMoreRaces_T_2")

                        dr("malepromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("maleemployee"))
                        dr("femalepromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("femaleemployee"))
                        dr("nonminoritypromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("nonminorityemployee"))
                        dr("minoritypromotionpercentage") = FUNCS.Percentage(JG("totalemployee"), dr("minorityemployee"))
                        ' Uses the same arguments as nonminoritypromotionpercentage, so the two
                        ' columns always hold the same value.
                        dr("Whites_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("nonminorityemployee"))
                        dr("Blacks_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_BlackorAfricanAmerican_B_2"))
                        dr("Hisp_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_HispanicorLatino_H_2"))
                        dr("AsianPI_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_AsianPacificIslander_A_2"))
                        dr("NativeHawaiian_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_NativeHawaiian_I_2"))
                        dr("Native_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_AmericanIndian_AlaskanNative_N_2"))
                        dr("TwoorMore_promotionpercentage") = FUNCS.Percentage(JG("totalemployee"), JG("Promotion_TwoorMoreRaces_T_2"))
                        ' The whole-group rate uses total pool and total promoted, as in the
                        ' standard layout.
                        dr("totalrateofpromotion") = FUNCS.RateofSubmission(JG("totalemployee"), JG("totalpromotion"))

                        dr("malerateofpromotion") = FUNCS.RateofSubmission(JG("maleemployee"), JG("malepromotion"))
                        dr("femalerateofpromotion") = FUNCS.RateofSubmission(JG("femaleemployee"), JG("femalepromotion"))
                        dr("nonminorityrateofpromotion") = FUNCS.RateofSubmission(JG("nonminorityemployee"), JG("nonminoritypromotion"))
                        dr("minorityrateofpromotion") = FUNCS.RateofSubmission(dr("minorityemployee"), dr("minoritypromotion"))
                        ' Uses the same arguments as nonminorityrateofpromotion, so the Whites
                        ' rate matches the nonminority rate.
                        dr("Whites_Rt") = FUNCS.RateofSubmission(JG("nonminorityemployee"), JG("nonminoritypromotion"))
                        dr("Blacks_Rt") = FUNCS.RateofSubmission(JG("Promotion_BlackorAfricanAmerican_B_2"), JG("Promoted_BlackorAfricanAmerican_B_2"))
                        dr("Hisp_Rt") = FUNCS.RateofSubmission(JG("Promotion_HispanicorLatino_H_2"), JG("Promoted_HispanicorLatino_H_2"))
                        dr("AsianPI_Rt") = FUNCS.RateofSubmission(JG("Promotion_AsianPacificIslander_A_2"), JG("Promoted_AsianPacificIslander_A_2"))
                        dr("NativeHawaiian_Rt") = FUNCS.RateofSubmission(JG("Promotion_NativeHawaiian_I_2"), JG("Promoted_NativeHawaiian_I_2"))
                        dr("Native_Rt") = FUNCS.RateofSubmission(JG("Promotion_AmericanIndian_AlaskanNative_N_2"), JG("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        dr("TwoorMore_Rt") = FUNCS.RateofSubmission(JG("Promotion_TwoorMoreRaces_T_2"), JG("Promoted_TwoorMoreRaces_T_2"))
                        ' WFemale and WMale start at Integer.MinValue and are passed to
                        ' MostFavoredWBHAPNT below. Whatever they hold after that call is what the
                        ' race std-dev tests receive in their comparison slots. The call must
                        ' therefore stay ahead of those tests.
                        Dim WFemale As Integer = Integer.MinValue
                        Dim WMale As Integer = Integer.MinValue
                        ' MostFavored gets the two pools, then their promoted counts, with True
                        ' marking the sex comparison. Its result is stored as returned, while the
                        ' minority result on the next line is passed through a long-name
                        ' conversion first.
                        dr("MostFavored_Female") = FUNCS.MostFavored(JG("maleemployee"), JG("femaleemployee"), JG("malepromotion"), JG("femalepromotion"), True)
                        ' Here the minority counts are the six-group sums stored in dr above, the
                        ' same values shown in the minority columns.
                        dr("MostFavored_Minorities") = FUNCS.MostFavoredNonMinMinToLongNames(FUNCS.MostFavored(JG("nonminorityemployee"), dr("minorityemployee"), JG("nonminoritypromotion"), dr("minoritypromotion"), False))
                        ' Takes the seven pools in W, B, H, A, P, N, T order, then the seven
                        ' promoted counts in the same order, then WFemale and WMale. strGroup is
                        ' kept in its raw form because the Fisher values further down need it
                        ' again.
                        Dim strGroup As String = FUNCS.MostFavoredWBHAPNT(JG("nonminorityemployee"), JG("Promotion_BlackorAfricanAmerican_B_2"), JG("Promotion_HispanicorLatino_H_2"), JG("Promotion_AsianPacificIslander_A_2"), JG("Promotion_NativeHawaiian_I_2"), JG("Promotion_AmericanIndian_AlaskanNative_N_2"), JG("Promotion_TwoorMoreRaces_T_2"), JG("nonminoritypromotion"), JG("Promoted_BlackorAfricanAmerican_B_2"), JG("Promoted_HispanicorLatino_H_2"), JG("Promoted_AsianPacificIslander_A_2"), JG("Promoted_NativeHawaiian_I_2"), JG("Promoted_AmericanIndian_AlaskanNative_N_2"), JG("Promoted_TwoorMoreRaces_T_2"), WFemale, WMale)

                        ' Only the display column gets the long-name form; strGroup itself stays
                        ' unchanged for later use.
                        dr("MostFavored_BHAPNT") = FUNCS.MostFavoredWBHAPNTToLongNames(strGroup)
                        ' The most-favored ratio variant takes the same pools-then-counts order as
                        ' ImpactRatio. It adds a flag that is True only for the sex pair.
                        dr("impactratio1") = FUNCS.ImpactRatioMostFavored(JG("maleemployee"), JG("femaleemployee"), JG("malepromotion"), JG("femalepromotion"), True)
                        ' Same as the line above: the minority counts are the sums built in dr.
                        dr("impactratio2") = FUNCS.ImpactRatioMostFavored(JG("nonminorityemployee"), dr("minorityemployee"), JG("nonminoritypromotion"), dr("minoritypromotion"), False)
                        ' One call yields all seven race ratios at once, inside a Group object. It
                        ' is built from the same pools and promoted counts, in the same order, as
                        ' the MostFavoredWBHAPNT call above.
                        Dim groupD As EVRAZO.FUNCTIONS.Group = FUNCS.ImpactRatioMostFavoredWBHAPNT(JG("nonminorityemployee"), JG("Promotion_BlackorAfricanAmerican_B_2"), JG("Promotion_HispanicorLatino_H_2"), JG("Promotion_AsianPacificIslander_A_2"), JG("Promotion_NativeHawaiian_I_2"), JG("Promotion_AmericanIndian_AlaskanNative_N_2"), JG("Promotion_TwoorMoreRaces_T_2"), JG("nonminoritypromotion"), JG("Promoted_BlackorAfricanAmerican_B_2"), JG("Promoted_HispanicorLatino_H_2"), JG("Promoted_AsianPacificIslander_A_2"), JG("Promoted_NativeHawaiian_I_2"), JG("Promoted_AmericanIndian_AlaskanNative_N_2"), JG("Promoted_TwoorMoreRaces_T_2"))
                        ' The Group fields map by letter: W to Whites, B to Blacks, H to Hisp, A
                        ' to AsianPI, P to NativeHawaiian, N to Native, and T to TwoorMore.
                        dr("Whites_ImpctRatio") = groupD.WValue
                        dr("Blacks_ImpctRatio") = groupD.BValue
                        dr("Hisp_ImpctRatio") = groupD.HValue
                        dr("AsianPI_ImpctRatio") = groupD.AValue
                        dr("NativeHawaiian_ImpctRatio") = groupD.PValue
                        dr("Native_ImpctRatio") = groupD.NValue
                        dr("TwoorMore_ImpctRatio") = groupD.TValue
                        ' The sex and minority std-dev values use the most-favored variant with
                        ' the whole job group's totals. The flag is True only for the sex pair.
                        dr("standarddeviation1") = FUNCS.TwoStandardDeviationTestMostFavored(JG("totalemployee"), JG("maleemployee"), JG("femaleemployee"), JG("totalpromotion"), JG("malepromotion"), JG("femalepromotion"), True)
                        dr("standarddeviation2") = FUNCS.TwoStandardDeviationTestMostFavored(JG("totalemployee"), JG("nonminorityemployee"), dr("minorityemployee"), JG("totalpromotion"), JG("nonminoritypromotion"), dr("minoritypromotion"), False)
                        ' Every race, Whites included, uses the plain test with the whole group's
                        ' total pool and total promoted. WFemale fills the first pool slot and
                        ' WMale the first promoted slot, so all seven races share one comparison
                        ' pair from the MostFavoredWBHAPNT call.
                        dr("Whites_StdDev") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), WFemale, JG("nonminorityemployee"), JG("totalpromotion"), WMale, JG("nonminoritypromotion"))
                        dr("Blacks_StdDev") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), WFemale, JG("Promotion_BlackorAfricanAmerican_B_2"), JG("totalpromotion"), WMale, JG("Promoted_BlackorAfricanAmerican_B_2"))
                        dr("Hisp_StdDev") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), WFemale, JG("Promotion_HispanicorLatino_H_2"), JG("totalpromotion"), WMale, JG("Promoted_HispanicorLatino_H_2"))
                        dr("AsianPI_StdDev") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), WFemale, JG("Promotion_AsianPacificIslander_A_2"), JG("totalpromotion"), WMale, JG("Promoted_AsianPacificIslander_A_2"))
                        dr("NativeHawaiian_StdDev") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), WFemale, JG("Promotion_NativeHawaiian_I_2"), JG("totalpromotion"), WMale, JG("Promoted_NativeHawaiian_I_2"))
                        dr("Native_StdDev") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), WFemale, JG("Promotion_AmericanIndian_AlaskanNative_N_2"), JG("totalpromotion"), WMale, JG("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        dr("TwoorMore_StdDev") = FUNCS.TwoStandardDeviationTest(JG("totalemployee"), WFemale, JG("Promotion_TwoorMoreRaces_T_2"), JG("totalpromotion"), WMale, JG("Promoted_TwoorMoreRaces_T_2"))
                        ' The sex test takes the same arguments as in the standard layout. Its
                        ' ratio and std-dev inputs, though, now come from the most-favored
                        ' variants stored above.
                        dr("FishersExactTest_Women") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("maleemployee"), JG("femaleemployee"), JG("malepromotion"), JG("femalepromotion"), dr("impactratio1"), dr("standarddeviation1"), True)
                        ' The minority counts here come from dr, the six-group sums, the same
                        ' values the ratio and std-dev it receives were computed from.
                        dr("FishersExactTest_Minorities") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), JG("nonminorityemployee"), dr("minorityemployee"), JG("nonminoritypromotion"), dr("minoritypromotion"), dr("impactratio2"), dr("standarddeviation2"), False)


                        ' Both start at 0 and receive whatever
                        ' MostFavored_ValuesFor_FisherExactTest leaves in them. Each race's Fisher
                        ' test then uses this pair as its comparison pool and promoted count.
                        Dim FavoredEmployee As Integer
                        Dim FavoredPromotion As Integer
                        ' strGroup comes first, followed by each group's pool and promoted count
                        ' in W, B, H, A, P, N, T order, all converted with CInt. The call needs
                        ' strGroup already set and must come before the race Fisher tests.
                        FUNCS.MostFavored_ValuesFor_FisherExactTest(FavoredEmployee, FavoredPromotion, strGroup, CInt(JG("nonminorityemployee")), CInt(JG("nonminoritypromotion")), CInt(JG("Promotion_BlackorAfricanAmerican_B_2")), CInt(JG("Promoted_BlackorAfricanAmerican_B_2")), CInt(JG("Promotion_HispanicorLatino_H_2")), CInt(JG("Promoted_HispanicorLatino_H_2")), CInt(JG("Promotion_AsianPacificIslander_A_2")), CInt(JG("Promoted_AsianPacificIslander_A_2")), CInt(JG("Promotion_NativeHawaiian_I_2")), CInt(JG("Promoted_NativeHawaiian_I_2")), CInt(JG("Promotion_AmericanIndian_AlaskanNative_N_2")), CInt(JG("Promoted_AmericanIndian_AlaskanNative_N_2")), CInt(JG("Promotion_TwoorMoreRaces_T_2")), CInt(JG("Promoted_TwoorMoreRaces_T_2")))
                        ' Whites are tested like every other race: against the favored pair, with
                        ' the group total first and a False flag. Each test receives the ratio and
                        ' std-dev columns filled above for the same race.
                        dr("Whites_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), FavoredEmployee, JG("nonminorityemployee"), FavoredPromotion, JG("nonminoritypromotion"), dr("Whites_ImpctRatio"), dr("Whites_StdDev"), False)
                        dr("Blacks_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), FavoredEmployee, JG("Promotion_BlackorAfricanAmerican_B_2"), FavoredPromotion, JG("Promoted_BlackorAfricanAmerican_B_2"), dr("Blacks_ImpctRatio"), dr("Blacks_StdDev"), False)
                        dr("Hisp_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), FavoredEmployee, JG("Promotion_HispanicorLatino_H_2"), FavoredPromotion, JG("Promoted_HispanicorLatino_H_2"), dr("Hisp_ImpctRatio"), dr("Hisp_StdDev"), False)
                        dr("AsianPI_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), FavoredEmployee, JG("Promotion_AsianPacificIslander_A_2"), FavoredPromotion, JG("Promoted_AsianPacificIslander_A_2"), dr("AsianPI_ImpctRatio"), dr("AsianPI_StdDev"), False)
                        dr("NativeHawaiian_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), FavoredEmployee, JG("Promotion_NativeHawaiian_I_2"), FavoredPromotion, JG("Promoted_NativeHawaiian_I_2"), dr("NativeHawaiian_ImpctRatio"), dr("NativeHawaiian_StdDev"), False)
                        dr("Native_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), FavoredEmployee, JG("Promotion_AmericanIndian_AlaskanNative_N_2"), FavoredPromotion, JG("Promoted_AmericanIndian_AlaskanNative_N_2"), dr("Native_ImpctRatio"), dr("Native_StdDev"), False)
                        dr("TwoorMore_FisherExactTest") = FUNCS.FisherExactProbabilityTest(JG("totalemployee"), FavoredEmployee, JG("Promotion_TwoorMoreRaces_T_2"), FavoredPromotion, JG("Promoted_TwoorMoreRaces_T_2"), dr("TwoorMore_ImpctRatio"), dr("TwoorMore_StdDev"), False)
                        ' Notes are copied unchanged, as in the standard layout.
                        dr("Notes") = JG("Notes")
                        ' Added only when every column is set; an exception part-way through
                        ' leaves this job group out and ends the call.
                        dt.Rows.Add(dr)
                    Next
                End If
            End If


            ds = New DataSet
            ds.Tables.Add(dt)
            ' The helper receives the DataSet after dt is attached, as in the standard layout.
            FUNCS.InsertImageDataSet(ds)
            Return ds
        Catch ex As Exception
            ' The message is shown in a dialog and not passed on to the caller.
            MsgBox(ex.Message, , "Exception")
            ' With no Return reached, the function ends and returns Nothing.
            Exit Try
        End Try
    End Function


    ''' <summary>
    ''' Defines the most-favored layout. Every column is typed String, so numbers from the query and
    ''' helpers are stored as text, and anything computing with them must parse them.
    ''' </summary>
    Public Sub Create_Table_MostFavored()
        ' A new table lets the one class-level dt switch between the two layouts, with no rows
        ' from an earlier call.
        dt = New DataTable("PromotionAnalysisStep3_RacialGroups")

        ' Values are set and read by name, so the order here only shapes the table. Names must
        ' match the generator exactly, and a repeated name makes Columns.Add throw.
        Dim dtcolJobGroup As New DataColumn("JobGroup")
        ' Type.GetType with a full type name resolves to the String type. A misspelt name would
        ' return Nothing instead of a type.
        dtcolJobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolJobGroup)

        Dim dtcoltotalemployee As New DataColumn("totalemployee")
        dtcoltotalemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoltotalemployee)

        Dim dtcolmaleemployee As New DataColumn("maleemployee")
        dtcolmaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmaleemployee)

        Dim dtcolfemaleemployee As New DataColumn("femaleemployee")
        dtcolfemaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemaleemployee)

        Dim dtcolnonminorityemployee As New DataColumn("nonminorityemployee")
        dtcolnonminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminorityemployee)

        ' Holds the six-way sum computed in the generator, not a query column.
        Dim dtcolminorityemployee As New DataColumn("minorityemployee")
        dtcolminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminorityemployee)

        ' Exists only in this layout and is filled with the nonminority pool.
        Dim dtcolPromotion_Whites_W_2 As New DataColumn("Promotion_Whites_W_2")
        dtcolPromotion_Whites_W_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_Whites_W_2)

        Dim dtcolPromotion_BlackorAfricanAmerican_B_2 As New DataColumn("Promotion_BlackorAfricanAmerican_B_2")
        dtcolPromotion_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_BlackorAfricanAmerican_B_2)

        Dim dtcolPromotion_HispanicorLatino_H_2 As New DataColumn("Promotion_HispanicorLatino_H_2")
        dtcolPromotion_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_HispanicorLatino_H_2)

        Dim dtcolPromotion_AsianPacificIslander_A_2 As New DataColumn("Promotion_AsianPacificIslander_A_2")
        dtcolPromotion_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_AsianPacificIslander_A_2)

        ' Only the string passed to DataColumn matters to the generator; the local variable name
        ' has no effect on the table.
        Dim dtcolromotion_NativeHawaiian_I_2 As New DataColumn("Promotion_NativeHawaiian_I_2")
        dtcolromotion_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolromotion_NativeHawaiian_I_2)

        Dim dtcolPromotion_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promotion_AmericanIndian_AlaskanNative_N_2")
        dtcolPromotion_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_AmericanIndian_AlaskanNative_N_2)

        Dim dtcolPromotion_TwoorMoreRaces_T_2 As New DataColumn("Promotion_TwoorMoreRaces_T_2")
        dtcolPromotion_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_TwoorMoreRaces_T_2)

        ' The promotion totals whole-group, by sex, nonminority and summed minority, each stored
        ' as text.
        Dim dtcoltotalpromotion As New DataColumn("totalpromotion")
        dtcoltotalpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoltotalpromotion)

        Dim dtcolmalepromotion As New DataColumn("malepromotion")
        dtcolmalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmalepromotion)

        Dim dtcolfemalepromotion As New DataColumn("femalepromotion")
        dtcolfemalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemalepromotion)

        Dim dtcolnonminoritypromotion As New DataColumn("nonminoritypromotion")
        dtcolnonminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminoritypromotion)

        Dim dtcolminoritypromotion As New DataColumn("minoritypromotion")
        dtcolminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminoritypromotion)

        Dim dtcolPromoted_BlackorAfricanAmerican_B_2 As New DataColumn("Promoted_BlackorAfricanAmerican_B_2")
        dtcolPromoted_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_BlackorAfricanAmerican_B_2)

        ' Filled with the nonminority promoted count. It sits after the Black promoted column,
        ' which does not affect values because rows are filled by name.
        Dim dtcolPromoted_Whites_W_2 As New DataColumn("Promoted_Whites_W_2")
        dtcolPromoted_Whites_W_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_Whites_W_2)

        Dim dtcolPromoted_HispanicorLatino_H_2 As New DataColumn("Promoted_HispanicorLatino_H_2")
        dtcolPromoted_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_HispanicorLatino_H_2)

        Dim dtcolPromoted_AsianPacificIslander_A_2 As New DataColumn("Promoted_AsianPacificIslander_A_2")
        dtcolPromoted_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_AsianPacificIslander_A_2)

        Dim dtcolromoted_NativeHawaiian_I_2 As New DataColumn("Promoted_NativeHawaiian_I_2")
        dtcolromoted_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolromoted_NativeHawaiian_I_2)

        Dim dtcolPromoted_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promoted_AmericanIndian_AlaskanNative_N_2")
        dtcolPromoted_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_AmericanIndian_AlaskanNative_N_2)

        Dim dtcolPromoted_TwoorMoreRaces_T_2 As New DataColumn("Promoted_TwoorMoreRaces_T_2")
        dtcolPromoted_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_TwoorMoreRaces_T_2)

        ' The percentage columns hold each pool's share of the whole job group, as produced by
        ' Percentage.
        Dim dtcolmalepromotionpercentage As New DataColumn("malepromotionpercentage")
        dtcolmalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmalepromotionpercentage)

        Dim dtcolfemalepromotionpercentage As New DataColumn("femalepromotionpercentage")
        dtcolfemalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemalepromotionpercentage)

        Dim dtcolnonminoritypromotionpercentage As New DataColumn("nonminoritypromotionpercentage")
        dtcolnonminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminoritypromotionpercentage)

        Dim dtcolminoritypromotionpercentage As New DataColumn("minoritypromotionpercentage")
        dtcolminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminoritypromotionpercentage)

        ' Always receives the same value as nonminoritypromotionpercentage.
        Dim dtcolWhites_promotionpercentage As New DataColumn("Whites_promotionpercentage")
        dtcolWhites_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolWhites_promotionpercentage)

        Dim dtcolBlacks_promotionpercentage As New DataColumn("Blacks_promotionpercentage")
        dtcolBlacks_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_promotionpercentage)

        Dim dtcolHisp_promotionpercentage As New DataColumn("Hisp_promotionpercentage")
        dtcolHisp_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_promotionpercentage)

        Dim dtcolAsianPI_promotionpercentage As New DataColumn("AsianPI_promotionpercentage")
        dtcolAsianPI_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_promotionpercentage)

        Dim dtcolNativeHawaiian_promotionpercentage As New DataColumn("NativeHawaiian_promotionpercentage")
        dtcolNativeHawaiian_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_promotionpercentage)

        Dim dtcolNative_promotionpercentage As New DataColumn("Native_promotionpercentage")
        dtcolNative_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_promotionpercentage)

        Dim dtcolTwoorMore_promotionpercentage As New DataColumn("TwoorMore_promotionpercentage")
        dtcolTwoorMore_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_promotionpercentage)

        ' Rate columns pair each pool with its own promoted count.
        Dim dtcoltotalrateofpromotion As New DataColumn("totalrateofpromotion")
        dtcoltotalrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoltotalrateofpromotion)

        Dim dtcolmalerateofpromotion As New DataColumn("malerateofpromotion")
        dtcolmalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmalerateofpromotion)

        Dim dtcolfemalerateofpromotion As New DataColumn("femalerateofpromotion")
        dtcolfemalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemalerateofpromotion)

        Dim dtcolnonminorityrateofpromotion As New DataColumn("nonminorityrateofpromotion")
        dtcolnonminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminorityrateofpromotion)

        Dim dtcolminorityrateofpromotion As New DataColumn("minorityrateofpromotion")
        dtcolminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminorityrateofpromotion)

        ' Always receives the same value as nonminorityrateofpromotion.
        Dim dtcolWhites_Rt As New DataColumn("Whites_Rt")
        dtcolWhites_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolWhites_Rt)

        Dim dtcolBlacks_Rt As New DataColumn("Blacks_Rt")
        dtcolBlacks_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_Rt)

        Dim dtcolHisp_Rt As New DataColumn("Hisp_Rt")
        dtcolHisp_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_Rt)

        Dim dtcolAsianPI_Rt As New DataColumn("AsianPI_Rt")
        dtcolAsianPI_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_Rt)

        Dim dtcolNativeHawaiian_Rt As New DataColumn("NativeHawaiian_Rt")
        dtcolNativeHawaiian_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_Rt)

        Dim dtcolNative_Rt As New DataColumn("Native_Rt")
        dtcolNative_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_Rt)

        Dim dtcolTwoorMore_Rt As New DataColumn("TwoorMore_Rt")
        dtcolTwoorMore_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_Rt)

        ' The three MostFavored_ columns hold text labels returned by the helpers, not numbers.
        ' The minority and race labels are stored in their long-name form.
        Dim dtcoMostFavored_Female As New DataColumn("MostFavored_Female")
        dtcoMostFavored_Female.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoMostFavored_Female)

        Dim dtcoMostFavored_Minorities As New DataColumn("MostFavored_Minorities")
        dtcoMostFavored_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoMostFavored_Minorities)

        Dim dtcoMostFavored_BHAPNT As New DataColumn("MostFavored_BHAPNT")
        dtcoMostFavored_BHAPNT.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoMostFavored_BHAPNT)

        ' impactratio1 and impactratio2 come from the most-favored ratio variant. The race ratio
        ' columns come from the fields of the Group object.
        Dim dtcolimpactratio1 As New DataColumn("impactratio1")
        dtcolimpactratio1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolimpactratio1)

        Dim dtcolimpactratio2 As New DataColumn("impactratio2")
        dtcolimpactratio2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolimpactratio2)

        Dim dtcolBlacks_ImpctRatio As New DataColumn("Blacks_ImpctRatio")
        dtcolBlacks_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_ImpctRatio)

        ' Filled from the Group object's WValue.
        Dim dtcolWhites_ImpctRatio As New DataColumn("Whites_ImpctRatio")
        dtcolWhites_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolWhites_ImpctRatio)

        Dim dtcolHisp_ImpctRatio As New DataColumn("Hisp_ImpctRatio")
        dtcolHisp_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_ImpctRatio)

        Dim dtcolAsianPI_ImpctRatio As New DataColumn("AsianPI_ImpctRatio")
        dtcolAsianPI_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_ImpctRatio)

        Dim dtcolNativeHawaiian_ImpctRatio As New DataColumn("NativeHawaiian_ImpctRatio")
        dtcolNativeHawaiian_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_ImpctRatio)

        Dim dtcolNative_ImpctRatio As New DataColumn("Native_ImpctRatio")
        dtcolNative_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_ImpctRatio)

        Dim dtcolTwoorMore_ImpctRatio As New DataColumn("TwoorMore_ImpctRatio")
        dtcolTwoorMore_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_ImpctRatio)

        ' Sex and minority std-dev columns come from the most-favored variant. The race columns
        ' come from the plain test with WFemale and WMale in the comparison slots.
        Dim dtcolstandarddeviation1 As New DataColumn("standarddeviation1")
        dtcolstandarddeviation1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolstandarddeviation1)

        Dim dtcolstandarddeviation2 As New DataColumn("standarddeviation2")
        dtcolstandarddeviation2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolstandarddeviation2)

        Dim dtcolBlacks_StdDev As New DataColumn("Blacks_StdDev")
        dtcolBlacks_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_StdDev)

        ' Computed with the same comparison slots as the other race std-dev columns.
        Dim dtcolWhites_StdDev As New DataColumn("Whites_StdDev")
        dtcolWhites_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolWhites_StdDev)

        Dim dtcolHisp_StdDev As New DataColumn("Hisp_StdDev")
        dtcolHisp_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_StdDev)

        Dim dtcolAsianPI_StdDev As New DataColumn("AsianPI_StdDev")
        dtcolAsianPI_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_StdDev)

        Dim dtcolNativeHawaiian_StdDev As New DataColumn("NativeHawaiian_StdDev")
        dtcolNativeHawaiian_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_StdDev)

        Dim dtcolNative_StdDev As New DataColumn("Native_StdDev")
        dtcolNative_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_StdDev)

        Dim dtcolTwoorMore_StdDev As New DataColumn("TwoorMore_StdDev")
        dtcolTwoorMore_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_StdDev)

        ' Fisher results; each is computed from the ratio and std-dev columns of the same
        ' comparison.
        Dim dtcolFishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        dtcolFishersExactTest_Women.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolFishersExactTest_Women)

        Dim dtcolFishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        dtcolFishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolFishersExactTest_Minorities)

        Dim dtcolBlacks_FisherExactTest As New DataColumn("Blacks_FisherExactTest")
        dtcolBlacks_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_FisherExactTest)

        ' Tested against the favored pair, like each other race.
        Dim dtcolWhites_FisherExactTest As New DataColumn("Whites_FisherExactTest")
        dtcolWhites_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolWhites_FisherExactTest)

        Dim dtcolHisp_FisherExactTest As New DataColumn("Hisp_FisherExactTest")
        dtcolHisp_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_FisherExactTest)

        Dim dtcolAsianPI_FisherExactTest As New DataColumn("AsianPI_FisherExactTest")
        dtcolAsianPI_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_FisherExactTest)

        Dim dtcolNativeHawaiian_FisherExactTest As New DataColumn("NativeHawaiian_FisherExactTest")
        dtcolNativeHawaiian_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_FisherExactTest)

        Dim dtcolNative_FisherExactTest As New DataColumn("Native_FisherExactTest")
        dtcolNative_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_FisherExactTest)

        Dim dtcolTwoorMore_FisherExactTest As New DataColumn("TwoorMore_FisherExactTest")
        dtcolTwoorMore_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_FisherExactTest)

        ' The last column, copied from the query unchanged.
        Dim dtcolNotes As New DataColumn("Notes")
        dtcolNotes.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNotes)

    End Sub

    ''' <summary>
    ''' Defines the standard layout. It has the same columns as the most-favored table except the
    ''' Whites and MostFavored_ ones. Any column the standard generator writes must be created here
    ''' under exactly the same name.
    ''' </summary>
    Public Sub Create_Table()
        ' A new table, as in the most-favored builder, so dt can take this layout whatever the
        ' previous call built.
        dt = New DataTable("PromotionAnalysisStep3_RacialGroups")

        ' Each column follows the same three steps: construct it with the name the generator uses,
        ' set its type to String, and add it to dt.
        Dim dtcolJobGroup As New DataColumn("JobGroup")
        dtcolJobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolJobGroup)

        Dim dtcoltotalemployee As New DataColumn("totalemployee")
        dtcoltotalemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoltotalemployee)

        Dim dtcolmaleemployee As New DataColumn("maleemployee")
        dtcolmaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmaleemployee)

        Dim dtcolfemaleemployee As New DataColumn("femaleemployee")
        dtcolfemaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemaleemployee)

        Dim dtcolnonminorityemployee As New DataColumn("nonminorityemployee")
        dtcolnonminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminorityemployee)

        ' Receives the six-way sum of race pools computed in the generator.
        Dim dtcolminorityemployee As New DataColumn("minorityemployee")
        dtcolminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminorityemployee)

        ' The race pools in B, H, A, I, N, T order; the generator reads these back when computing
        ' shares, rates and tests.
        Dim dtcolPromotion_BlackorAfricanAmerican_B_2 As New DataColumn("Promotion_BlackorAfricanAmerican_B_2")
        dtcolPromotion_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_BlackorAfricanAmerican_B_2)

        Dim dtcolPromotion_HispanicorLatino_H_2 As New DataColumn("Promotion_HispanicorLatino_H_2")
        dtcolPromotion_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_HispanicorLatino_H_2)

        Dim dtcolPromotion_AsianPacificIslander_A_2 As New DataColumn("Promotion_AsianPacificIslander_A_2")
        dtcolPromotion_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_AsianPacificIslander_A_2)

        Dim dtcolromotion_NativeHawaiian_I_2 As New DataColumn("Promotion_NativeHawaiian_I_2")
        dtcolromotion_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolromotion_NativeHawaiian_I_2)

        Dim dtcolPromotion_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promotion_AmericanIndian_AlaskanNative_N_2")
        dtcolPromotion_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_AmericanIndian_AlaskanNative_N_2)

        Dim dtcolPromotion_TwoorMoreRaces_T_2 As New DataColumn("Promotion_TwoorMoreRaces_T_2")
        dtcolPromotion_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromotion_TwoorMoreRaces_T_2)

        ' Promotion totals for the group, each sex, the nonminority group and the summed
        ' minorities.
        Dim dtcoltotalpromotion As New DataColumn("totalpromotion")
        dtcoltotalpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoltotalpromotion)

        Dim dtcolmalepromotion As New DataColumn("malepromotion")
        dtcolmalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmalepromotion)

        Dim dtcolfemalepromotion As New DataColumn("femalepromotion")
        dtcolfemalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemalepromotion)

        Dim dtcolnonminoritypromotion As New DataColumn("nonminoritypromotion")
        dtcolnonminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminoritypromotion)

        Dim dtcolminoritypromotion As New DataColumn("minoritypromotion")
        dtcolminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminoritypromotion)

        ' Promoted counts for each race, paired in the generator with the matching Promotion_
        ' pool.
        Dim dtcolPromoted_BlackorAfricanAmerican_B_2 As New DataColumn("Promoted_BlackorAfricanAmerican_B_2")
        dtcolPromoted_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_BlackorAfricanAmerican_B_2)

        Dim dtcolPromoted_HispanicorLatino_H_2 As New DataColumn("Promoted_HispanicorLatino_H_2")
        dtcolPromoted_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_HispanicorLatino_H_2)

        Dim dtcolPromoted_AsianPacificIslander_A_2 As New DataColumn("Promoted_AsianPacificIslander_A_2")
        dtcolPromoted_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_AsianPacificIslander_A_2)

        Dim dtcolromoted_NativeHawaiian_I_2 As New DataColumn("Promoted_NativeHawaiian_I_2")
        dtcolromoted_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolromoted_NativeHawaiian_I_2)

        Dim dtcolPromoted_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promoted_AmericanIndian_AlaskanNative_N_2")
        dtcolPromoted_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_AmericanIndian_AlaskanNative_N_2)

        Dim dtcolPromoted_TwoorMoreRaces_T_2 As New DataColumn("Promoted_TwoorMoreRaces_T_2")
        dtcolPromoted_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolPromoted_TwoorMoreRaces_T_2)


        ' Shares of the whole job group's total, one per pool.
        Dim dtcolmalepromotionpercentage As New DataColumn("malepromotionpercentage")
        dtcolmalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmalepromotionpercentage)

        Dim dtcolfemalepromotionpercentage As New DataColumn("femalepromotionpercentage")
        dtcolfemalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemalepromotionpercentage)

        Dim dtcolnonminoritypromotionpercentage As New DataColumn("nonminoritypromotionpercentage")
        dtcolnonminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminoritypromotionpercentage)

        Dim dtcolminoritypromotionpercentage As New DataColumn("minoritypromotionpercentage")
        dtcolminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminoritypromotionpercentage)

        Dim dtcolBlacks_promotionpercentage As New DataColumn("Blacks_promotionpercentage")
        dtcolBlacks_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_promotionpercentage)

        Dim dtcolHisp_promotionpercentage As New DataColumn("Hisp_promotionpercentage")
        dtcolHisp_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_promotionpercentage)

        Dim dtcolAsianPI_promotionpercentage As New DataColumn("AsianPI_promotionpercentage")
        dtcolAsianPI_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_promotionpercentage)

        Dim dtcolNativeHawaiian_promotionpercentage As New DataColumn("NativeHawaiian_promotionpercentage")
        dtcolNativeHawaiian_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_promotionpercentage)

        Dim dtcolNative_promotionpercentage As New DataColumn("Native_promotionpercentage")
        dtcolNative_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_promotionpercentage)

        Dim dtcolTwoorMore_promotionpercentage As New DataColumn("TwoorMore_promotionpercentage")
        dtcolTwoorMore_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_promotionpercentage)

        ' Rates of promotion, each pool with its own promoted count.
        Dim dtcoltotalrateofpromotion As New DataColumn("totalrateofpromotion")
        dtcoltotalrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcoltotalrateofpromotion)

        Dim dtcolmalerateofpromotion As New DataColumn("malerateofpromotion")
        dtcolmalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolmalerateofpromotion)

        Dim dtcolfemalerateofpromotion As New DataColumn("femalerateofpromotion")
        dtcolfemalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolfemalerateofpromotion)

        Dim dtcolnonminorityrateofpromotion As New DataColumn("nonminorityrateofpromotion")
        dtcolnonminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolnonminorityrateofpromotion)

        Dim dtcolminorityrateofpromotion As New DataColumn("minorityrateofpromotion")
        dtcolminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolminorityrateofpromotion)

        Dim dtcolBlacks_Rt As New DataColumn("Blacks_Rt")
        dtcolBlacks_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_Rt)

        Dim dtcolHisp_Rt As New DataColumn("Hisp_Rt")
        dtcolHisp_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_Rt)

        Dim dtcolAsianPI_Rt As New DataColumn("AsianPI_Rt")
        dtcolAsianPI_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_Rt)

        Dim dtcolNativeHawaiian_Rt As New DataColumn("NativeHawaiian_Rt")
        dtcolNativeHawaiian_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_Rt)

        Dim dtcolNative_Rt As New DataColumn("Native_Rt")
        dtcolNative_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_Rt)

        Dim dtcolTwoorMore_Rt As New DataColumn("TwoorMore_Rt")
        dtcolTwoorMore_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_Rt)

        ' Ratios against the other sex or the nonminority group, as computed by ImpactRatio.
        Dim dtcolimpactratio1 As New DataColumn("impactratio1")
        dtcolimpactratio1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolimpactratio1)

        Dim dtcolimpactratio2 As New DataColumn("impactratio2")
        dtcolimpactratio2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolimpactratio2)

        Dim dtcolBlacks_ImpctRatio As New DataColumn("Blacks_ImpctRatio")
        dtcolBlacks_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_ImpctRatio)

        Dim dtcolHisp_ImpctRatio As New DataColumn("Hisp_ImpctRatio")
        dtcolHisp_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_ImpctRatio)

        Dim dtcolAsianPI_ImpctRatio As New DataColumn("AsianPI_ImpctRatio")
        dtcolAsianPI_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_ImpctRatio)

        Dim dtcolNativeHawaiian_ImpctRatio As New DataColumn("NativeHawaiian_ImpctRatio")
        dtcolNativeHawaiian_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_ImpctRatio)

        Dim dtcolNative_ImpctRatio As New DataColumn("Native_ImpctRatio")
        dtcolNative_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_ImpctRatio)

        Dim dtcolTwoorMore_ImpctRatio As New DataColumn("TwoorMore_ImpctRatio")
        dtcolTwoorMore_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_ImpctRatio)

        ' Std-dev results. Sex and minority use whole-group totals; the race columns use the
        ' two-group sums.
        Dim dtcolstandarddeviation1 As New DataColumn("standarddeviation1")
        dtcolstandarddeviation1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolstandarddeviation1)

        Dim dtcolstandarddeviation2 As New DataColumn("standarddeviation2")
        dtcolstandarddeviation2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolstandarddeviation2)


        Dim dtcolBlacks_StdDev As New DataColumn("Blacks_StdDev")
        dtcolBlacks_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_StdDev)

        Dim dtcolHisp_StdDev As New DataColumn("Hisp_StdDev")
        dtcolHisp_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_StdDev)

        Dim dtcolAsianPI_StdDev As New DataColumn("AsianPI_StdDev")
        dtcolAsianPI_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_StdDev)

        Dim dtcolNativeHawaiian_StdDev As New DataColumn("NativeHawaiian_StdDev")
        dtcolNativeHawaiian_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_StdDev)

        Dim dtcolNative_StdDev As New DataColumn("Native_StdDev")
        dtcolNative_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_StdDev)

        Dim dtcolTwoorMore_StdDev As New DataColumn("TwoorMore_StdDev")
        dtcolTwoorMore_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_StdDev)

        ' Fisher results, each built from the ratio and std-dev columns of the same pair.
        Dim dtcolFishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        dtcolFishersExactTest_Women.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolFishersExactTest_Women)

        Dim dtcolFishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        dtcolFishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolFishersExactTest_Minorities)

        Dim dtcolBlacks_FisherExactTest As New DataColumn("Blacks_FisherExactTest")
        dtcolBlacks_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolBlacks_FisherExactTest)

        Dim dtcolHisp_FisherExactTest As New DataColumn("Hisp_FisherExactTest")
        dtcolHisp_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolHisp_FisherExactTest)

        Dim dtcolAsianPI_FisherExactTest As New DataColumn("AsianPI_FisherExactTest")
        dtcolAsianPI_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolAsianPI_FisherExactTest)

        Dim dtcolNativeHawaiian_FisherExactTest As New DataColumn("NativeHawaiian_FisherExactTest")
        dtcolNativeHawaiian_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNativeHawaiian_FisherExactTest)

        Dim dtcolNative_FisherExactTest As New DataColumn("Native_FisherExactTest")
        dtcolNative_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNative_FisherExactTest)

        Dim dtcolTwoorMore_FisherExactTest As New DataColumn("TwoorMore_FisherExactTest")
        dtcolTwoorMore_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolTwoorMore_FisherExactTest)

        ' Copied from the query; it is the last column of this layout too.
        Dim dtcolNotes As New DataColumn("Notes")
        dtcolNotes.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dtcolNotes)
    End Sub

End Class
