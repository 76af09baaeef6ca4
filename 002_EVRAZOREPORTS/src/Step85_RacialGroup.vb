Imports log4net
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
''' <summary>
''' Builds one row per job group that has promotions. Each row holds head counts, shares, promotion
''' rates, impact ratios, and two-standard-deviation and Fisher exact results by sex, minority
''' status and race. The plain method compares each race with the nonminority group. The
''' most-favored method adds Whites and MostFavored columns and compares each race with the values
''' produced at 216 and 244.
''' </summary>
Public Class Step85_RacialGroup

    ''' <summary>
    ''' Both report variants fill a table under this name. Each Generate call puts a new one here
    ''' through Create_Table or Create_Table_MostFavored first.
    ''' </summary>
    Dim dt As New DataTable("PromotionAnalysisStep3_RacialGroups")
    Dim ImpactHiring_row As DataRow
    ''' <summary>
    ''' Holds the database location given to the constructor. Each Generate call passes it both to a
    ''' new AAP_Functions and to ADAPTER, so the calculations and the query read from the same
    ''' source.
    ''' </summary>
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Read only when a Generate call builds its AAP_Functions. Nothing in this class changes it
    ''' after construction, so every report produced by one instance is tied to the period it was
    ''' created with.
    ''' </summary>
    Dim Period_ID As Integer
    ''' <summary>
    ''' Set by each Generate call just before it returns.
    ''' </summary>
    Dim ds As DataSet

    ''' <summary>
    ''' Period_ID and DB_LOCATION are only handed on to AAP_Functions and ADAPTER. The SQL in this
    ''' class has no period filter of its own.
    ''' </summary>
    Sub New(ByVal PeriodId As Integer, ByVal DBLocation As String)

        ' Both values are stored without any checks. A bad period or location only shows up when a
        ' Generate call first uses them, and an exception raised there ends in the message box and
        ' a Nothing result.
        Period_ID = PeriodId
        DB_LOCATION = DBLocation

    End Sub

    ''' <summary>
    ''' Returns the dataset holding the filled table, or Nothing if any step throws.
    ''' </summary>
    Public Function Generate_ReportStep85_RacialGroups() As DataSet
        ' The Try covers table creation, the query, the whole loop and the image step. An
        ' exception from any of them, not only from the calculations, makes the function end
        ' without a dataset.
        Try
            ' One AAP_Functions instance serves every job group in the loop and the image step
            ' after it. All percentages, rates, ratios and tests in one report therefore use the
            ' same period and location.
            Dim obj_AAp_Functions As New AAP_Functions(Period_ID, DB_LOCATION)
            ' Create_Table must run before the loop, because dt.NewRow copies dt's columns. It
            ' also replaces dt, so a DataSet returned by an earlier call keeps its own table, and
            ' later calls do not add rows to it.
            Create_Table()
            ' This local is the row the loop fills. Each pass points it at a new row, so nothing
            ' written for one job group is left over in the next.
            Dim ImpactHiring_row As DataRow
            ' The text is Access (Jet) SQL: the derived table is written as [ ... ]. AS JGCode and
            ' UCase is a Jet function, so edits must stay in that dialect. A job group is listed
            ' only if at least one employee in it has Emp_CorporateInit other than 'x' or 'X'. A
            ' Null initial fails the <> test, so such an employee does not qualify a group. The
            ' inner joins drop job groups without a tblJobGroups row, and groups whose
            ' totalpromotion is 0 are skipped. Rows come back in job-group-code order, which
            ' becomes the order of the report rows. With + concatenation, a Null JobGroupName
            ' makes JobGrpCode Null.
            Dim adp As New ADAPTER("SELECT *, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion85 ON JGCode.JCode = tblImpactAnalysisPromotion85.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion85.totalpromotion <> 0) ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim ds_Results As New DataSet

            ' Only the first table of the result is read below. Because the query selects *, the
            ' loop can read any column of the joined tables by name. A name the tables lack makes
            ' the row indexer throw, which loses the whole report.
            ds_Results = adp.RETURN_FILLED_DATASET()
            ' A Nothing result, or one with no tables, is treated as having no job groups. The
            ' table is still returned, with its columns but no rows.
            If Not ds_Results Is Nothing Then
                ' A result with tables but no rows also skips the loop body, giving the same empty
                ' table with all its columns.
                If ds_Results.Tables.Count > 0 Then
                    Dim dtResults As DataTable = ds_Results.Tables(0)
                    ' One report row is made for each query row, with no grouping in code. If
                    ' tblJobGroups or tblImpactAnalysisPromotion85 held two rows for one code, the
                    ' inner joins would return that job group twice, and it would appear twice in
                    ' the report.
                    For Each row As DataRow In dtResults.Rows

                        ' NewRow gives a detached row with dt's columns, each starting as DBNull.
                        ' The row becomes part of dt only at Rows.Add, so an exception partway
                        ' through a job group never leaves a half-filled row in the table.
                        ImpactHiring_row = dt.NewRow
                        ' JobGrpCode is built in the query from the code, a spaced hyphen and the
                        ' job group name. A code of 10 with the name Clerical shows as 10 -
                        ' Clerical.
                        ImpactHiring_row("JobGroup") = row("JobGrpCode")

                        ' The four head counts are copied unchanged. The AAP_Functions calls below
                        ' receive the same raw query values for these groups, not the copies
                        ' stored in this row.
                        ImpactHiring_row("totalemployee") = row("totalemployee")
                        ImpactHiring_row("maleemployee") = row("maleemployee")
                        ImpactHiring_row("femaleemployee") = row("femaleemployee")
                        ImpactHiring_row("nonminorityemployee") = row("nonminorityemployee")
                        ' Promotion_*_2 columns hold each race's pool of employees and
                        ' Promoted_*_2 columns the number promoted, as their use at 85 to 90
                        ' shows. The minority pool is the sum of the six listed groups only, for
                        ' example 3 + 2 + 1 + 0 + 0 + 1 = 7. The addition is late-bound on Object
                        ' values, so the source columns must be numeric; text values would be
                        ' joined as strings instead of added.
                        ImpactHiring_row("minorityemployee") = row("Promotion_BlackorAfricanAmerican_B_2") + row("Promotion_HispanicorLatino_H_2") + row("Promotion_AsianPacificIslander_A_2") + row("Promotion_NativeHawaiian_I_2") + row("Promotion_AmericanIndian_AlaskanNative_N_2") + row("Promotion_TwoorMoreRaces_T_2")

                        ' The six race pools are copied unchanged. minorityemployee was built from
                        ' these same six source values, so when they are numeric its stored value
                        ' matches their sum for the row.
                        ImpactHiring_row("Promotion_BlackorAfricanAmerican_B_2") = row("Promotion_BlackorAfricanAmerican_B_2")
                        ImpactHiring_row("Promotion_HispanicorLatino_H_2") = row("Promotion_HispanicorLatino_H_2")
                        ImpactHiring_row("Promotion_AsianPacificIslander_A_2") = row("Promotion_AsianPacificIslander_A_2")
                        ImpactHiring_row("Promotion_NativeHawaiian_I_2") = row("Promotion_NativeHawaiian_I_2")
                        ImpactHiring_row("Promotion_AmericanIndian_AlaskanNative_N_2") = row("Promotion_AmericanIndian_AlaskanNative_N_2")
                        ImpactHiring_row("Promotion_TwoorMoreRaces_T_2") = row("Promotion_TwoorMoreRaces_T_2")

                        ' The query only returns rows where totalpromotion is not 0. Pools and
                        ' counts of single groups can still be 0 and are passed on as they are.
                        ImpactHiring_row("totalpromotion") = row("totalpromotion")
                        ' The sex and nonminority promoted counts come straight from the source
                        ' table. Nothing here checks that male plus female, or nonminority plus
                        ' minority, equals totalpromotion, so the stored figures follow the source
                        ' even when they do not add up.
                        ImpactHiring_row("malepromotion") = row("malepromotion")
                        ImpactHiring_row("femalepromotion") = row("femalepromotion")
                        ImpactHiring_row("nonminoritypromotion") = row("nonminoritypromotion")
                        ' The same rule holds for promoted counts: minoritypromotion is the sum of
                        ' the six Promoted_*_2 columns and nothing else.
                        ImpactHiring_row("minoritypromotion") = row("Promoted_BlackorAfricanAmerican_B_2") + row("Promoted_HispanicorLatino_H_2") + row("Promoted_AsianPacificIslander_A_2") + row("Promoted_NativeHawaiian_I_2") + row("Promoted_AmericanIndian_AlaskanNative_N_2") + row("Promoted_TwoorMoreRaces_T_2")

                        ' The race promoted counts are copied as they are. Together with the race
                        ' pools they are the inputs to each race's rate, impact ratio, std-dev and
                        ' Fisher test, and zero counts are passed on unchanged.
                        ImpactHiring_row("Promoted_BlackorAfricanAmerican_B_2") = row("Promoted_BlackorAfricanAmerican_B_2")
                        ImpactHiring_row("Promoted_HispanicorLatino_H_2") = row("Promoted_HispanicorLatino_H_2")
                        ImpactHiring_row("Promoted_AsianPacificIslander_A_2") = row("Promoted_AsianPacificIslander_A_2")
                        ImpactHiring_row("Promoted_NativeHawaiian_I_2") = row("Promoted_NativeHawaiian_I_2")
                        ImpactHiring_row("Promoted_AmericanIndian_AlaskanNative_N_2") = row("Promoted_AmericanIndian_AlaskanNative_N_2")
                        ImpactHiring_row("Promoted_TwoorMoreRaces_T_2") = row("Promoted_TwoorMoreRaces_T_2")

                        ' The promotionpercentage columns hold each group's share of the job
                        ' group's employees, that is head counts, not promotions. Percentage takes
                        ' the total first, then the part.
                        ImpactHiring_row("malepromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("maleemployee"))
                        ImpactHiring_row("femalepromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("femaleemployee"))
                        ImpactHiring_row("nonminoritypromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("nonminorityemployee"))
                        ' This reads back the sum stored at 47, so 47 must run first. Every column
                        ' of dt is String, so the value comes back as text, not as a number.
                        ImpactHiring_row("minoritypromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), ImpactHiring_row("minorityemployee"))
                        ' Race shares also use the whole job group's totalemployee as the total,
                        ' not the minority pool. For a group of 50 with 5 Black employees the call
                        ' receives 50 and then 5, whatever the minority sum is.
                        ImpactHiring_row("Blacks_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_BlackorAfricanAmerican_B_2"))
                        ImpactHiring_row("Hisp_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_HispanicorLatino_H_2"))
                        ImpactHiring_row("AsianPI_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_AsianPacificIslander_A_2"))
                        ImpactHiring_row("NativeHawaiian_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_NativeHawaiian_I_2"))
                        ImpactHiring_row("Native_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_AmericanIndian_AlaskanNative_N_2"))
                        ImpactHiring_row("TwoorMore_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_TwoorMoreRaces_T_2"))

                        ' RateofSubmission takes the group's pool first and its promoted count
                        ' second. For example, 85 passes the Black pool and then the Black
                        ' promoted count.
                        ImpactHiring_row("totalrateofpromotion") = obj_AAp_Functions.RateofSubmission(row("totalemployee"), row("totalpromotion"))
                        ' Each sex passes its own pool and then its own promoted count. For
                        ' example, 30 men with 4 promoted gives the call 30 and 4, and 20 women
                        ' with 1 promoted gives 20 and 1.
                        ImpactHiring_row("malerateofpromotion") = obj_AAp_Functions.RateofSubmission(row("maleemployee"), row("malepromotion"))
                        ImpactHiring_row("femalerateofpromotion") = obj_AAp_Functions.RateofSubmission(row("femaleemployee"), row("femalepromotion"))
                        ImpactHiring_row("nonminorityrateofpromotion") = obj_AAp_Functions.RateofSubmission(row("nonminorityemployee"), row("nonminoritypromotion"))
                        ' Both minority arguments are read back from this row, so 47 and 60 must
                        ' already have run.
                        ImpactHiring_row("minorityrateofpromotion") = obj_AAp_Functions.RateofSubmission(ImpactHiring_row("minorityemployee"), ImpactHiring_row("minoritypromotion"))
                        ' Each race rate uses only that race's own pool and promoted count from
                        ' the query row. These six lines depend on nothing stored earlier in this
                        ' row and could be reordered among themselves.
                        ImpactHiring_row("Blacks_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_BlackorAfricanAmerican_B_2"), row("Promoted_BlackorAfricanAmerican_B_2"))
                        ImpactHiring_row("Hisp_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_HispanicorLatino_H_2"), row("Promoted_HispanicorLatino_H_2"))
                        ImpactHiring_row("AsianPI_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_AsianPacificIslander_A_2"), row("Promoted_AsianPacificIslander_A_2"))
                        ImpactHiring_row("NativeHawaiian_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_NativeHawaiian_I_2"), row("Promoted_NativeHawaiian_I_2"))
                        ImpactHiring_row("Native_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_AmericanIndian_AlaskanNative_N_2"), row("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        ImpactHiring_row("TwoorMore_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_TwoorMoreRaces_T_2"), row("Promoted_TwoorMoreRaces_T_2"))

                        ' ImpactRatio takes the two pools, then the two promoted counts, reference
                        ' group first. Here that is men against women; at 93 it is nonminority
                        ' against minority, and at 95 to 100 nonminority against each race.
                        ImpactHiring_row("impactratio1") = obj_AAp_Functions.ImpactRatio(row("maleemployee"), row("femaleemployee"), row("malepromotion"), row("femalepromotion"))
                        ' The minority arguments are read back from this row, so both sums must
                        ' already be assigned; the nonminority side comes from the query. With 40
                        ' nonminority employees, 6 of them promoted, and minority sums of 7 and 1,
                        ' the call receives 40, 7, 6 and 1, the sums arriving as stored text.
                        ImpactHiring_row("impactratio2") = obj_AAp_Functions.ImpactRatio(row("nonminorityemployee"), ImpactHiring_row("minorityemployee"), row("nonminoritypromotion"), ImpactHiring_row("minoritypromotion"))

                        ' Every race is compared with the same nonminority reference. With 40
                        ' nonminority employees (6 promoted) and 5 Black employees (1 promoted),
                        ' the call receives 40, 5, 6, 1. The other races reuse 40 and 6 with their
                        ' own counts.
                        ImpactHiring_row("Blacks_ImpctRatio") = obj_AAp_Functions.ImpactRatio(row("nonminorityemployee"), row("Promotion_BlackorAfricanAmerican_B_2"), row("nonminoritypromotion"), row("Promoted_BlackorAfricanAmerican_B_2"))
                        ImpactHiring_row("Hisp_ImpctRatio") = obj_AAp_Functions.ImpactRatio(row("nonminorityemployee"), row("Promotion_HispanicorLatino_H_2"), row("nonminoritypromotion"), row("Promoted_HispanicorLatino_H_2"))
                        ImpactHiring_row("AsianPI_ImpctRatio") = obj_AAp_Functions.ImpactRatio(row("nonminorityemployee"), row("Promotion_AsianPacificIslander_A_2"), row("nonminoritypromotion"), row("Promoted_AsianPacificIslander_A_2"))
                        ImpactHiring_row("NativeHawaiian_ImpctRatio") = obj_AAp_Functions.ImpactRatio(row("nonminorityemployee"), row("Promotion_NativeHawaiian_I_2"), row("nonminoritypromotion"), row("Promoted_NativeHawaiian_I_2"))
                        ImpactHiring_row("Native_ImpctRatio") = obj_AAp_Functions.ImpactRatio(row("nonminorityemployee"), row("Promotion_AmericanIndian_AlaskanNative_N_2"), row("nonminoritypromotion"), row("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        ImpactHiring_row("TwoorMore_ImpctRatio") = obj_AAp_Functions.ImpactRatio(row("nonminorityemployee"), row("Promotion_TwoorMoreRaces_T_2"), row("nonminoritypromotion"), row("Promoted_TwoorMoreRaces_T_2"))

                        ' TwoStandardDeviationTest takes its arguments in this order: total pool,
                        ' the two group pools, total promoted, then the two promoted counts, with
                        ' the reference group first.
                        ImpactHiring_row("standarddeviation1") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), row("maleemployee"), row("femaleemployee"), row("totalpromotion"), row("malepromotion"), row("femalepromotion"))
                        ' Unlike the race tests below, the minority test uses the whole job group
                        ' as its total pool and total promoted. It passes totalemployee and
                        ' totalpromotion from the query together with the stored minority sums.
                        ImpactHiring_row("standarddeviation2") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), row("nonminorityemployee"), ImpactHiring_row("minorityemployee"), row("totalpromotion"), row("nonminoritypromotion"), ImpactHiring_row("minoritypromotion"))
                        ' Each race is tested against the nonminority group alone, so the first
                        ' total pool and the total promoted are pairwise sums. For example, 40
                        ' nonminority + 5 Black = 45 employees, and 6 + 1 = 7 promoted. CInt
                        ' forces numeric addition of the Object values. A DBNull or non-numeric
                        ' count throws here and loses the whole report through the catch.
                        ImpactHiring_row("Blacks_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(CInt(row("nonminorityemployee")) + CInt(row("Promotion_BlackorAfricanAmerican_B_2")), row("nonminorityemployee"), row("Promotion_BlackorAfricanAmerican_B_2"), CInt(row("nonminoritypromotion")) + CInt(row("Promoted_BlackorAfricanAmerican_B_2")), row("nonminoritypromotion"), row("Promoted_BlackorAfricanAmerican_B_2"))
                        ' This follows the same pairwise pattern as the Black test. With 40
                        ' nonminority and 3 Hispanic employees, and 6 and 0 promoted, the call
                        ' receives 43, 40, 3, 6, 6, 0.
                        ImpactHiring_row("Hisp_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(CInt(row("nonminorityemployee")) + CInt(row("Promotion_HispanicorLatino_H_2")), row("nonminorityemployee"), row("Promotion_HispanicorLatino_H_2"), CInt(row("nonminoritypromotion")) + CInt(row("Promoted_HispanicorLatino_H_2")), row("nonminoritypromotion"), row("Promoted_HispanicorLatino_H_2"))
                        ImpactHiring_row("AsianPI_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(CInt(row("nonminorityemployee")) + CInt(row("Promotion_AsianPacificIslander_A_2")), row("nonminorityemployee"), row("Promotion_AsianPacificIslander_A_2"), CInt(row("nonminoritypromotion")) + CInt(row("Promoted_AsianPacificIslander_A_2")), row("nonminoritypromotion"), row("Promoted_AsianPacificIslander_A_2"))
                        ImpactHiring_row("NativeHawaiian_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(CInt(row("nonminorityemployee")) + CInt(row("Promotion_NativeHawaiian_I_2")), row("nonminorityemployee"), row("Promotion_NativeHawaiian_I_2"), CInt(row("nonminoritypromotion")) + CInt(row("Promoted_NativeHawaiian_I_2")), row("nonminoritypromotion"), row("Promoted_NativeHawaiian_I_2"))
                        ImpactHiring_row("Native_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(CInt(row("nonminorityemployee")) + CInt(row("Promotion_AmericanIndian_AlaskanNative_N_2")), row("nonminorityemployee"), row("Promotion_AmericanIndian_AlaskanNative_N_2"), CInt(row("nonminoritypromotion")) + CInt(row("Promoted_AmericanIndian_AlaskanNative_N_2")), row("nonminoritypromotion"), row("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        ImpactHiring_row("TwoorMore_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(CInt(row("nonminorityemployee")) + CInt(row("Promotion_TwoorMoreRaces_T_2")), row("nonminorityemployee"), row("Promotion_TwoorMoreRaces_T_2"), CInt(row("nonminoritypromotion")) + CInt(row("Promoted_TwoorMoreRaces_T_2")), row("nonminoritypromotion"), row("Promoted_TwoorMoreRaces_T_2"))
                        ' The Fisher test receives the impact ratio and std-dev result already
                        ' stored in this row, so it must come after 92 and 102. Only this sex
                        ' comparison passes True as the last argument; the other Fisher calls
                        ' leave that parameter at its default.
                        ImpactHiring_row("FishersExactTest_Women") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("maleemployee"), row("femaleemployee"), row("malepromotion"), row("femalepromotion"), ImpactHiring_row("impactratio1"), ImpactHiring_row("standarddeviation1"), True)
                        ' Four inputs come back from this row as stored text: the two minority
                        ' sums, impactratio2 and standarddeviation2. All four must be written
                        ' before this call. Placed any earlier, the call would receive DBNull for
                        ' whichever of them the new row did not yet hold.
                        ImpactHiring_row("FishersExactTest_Minorities") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), ImpactHiring_row("minorityemployee"), row("nonminoritypromotion"), ImpactHiring_row("minoritypromotion"), ImpactHiring_row("impactratio2"), ImpactHiring_row("standarddeviation2"))
                        ' The first argument is the whole job group's totalemployee. It is
                        ' followed by the nonminority pool, the race pool, the two promoted
                        ' counts, and this race's own results from 95 and 104.
                        ImpactHiring_row("Blacks_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), row("Promotion_BlackorAfricanAmerican_B_2"), row("nonminoritypromotion"), row("Promoted_BlackorAfricanAmerican_B_2"), ImpactHiring_row("Blacks_ImpctRatio"), ImpactHiring_row("Blacks_StdDev"))
                        ' Unlike the std-dev tests above, which use a pairwise sum as the total
                        ' pool, each race's Fisher test passes the whole job group's
                        ' totalemployee. With 50 employees, 40 nonminority and 3 Hispanic, it
                        ' receives 50, 40, 3 rather than 43.
                        ImpactHiring_row("Hisp_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), row("Promotion_HispanicorLatino_H_2"), row("nonminoritypromotion"), row("Promoted_HispanicorLatino_H_2"), ImpactHiring_row("Hisp_ImpctRatio"), ImpactHiring_row("Hisp_StdDev"))
                        ImpactHiring_row("AsianPI_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), row("Promotion_AsianPacificIslander_A_2"), row("nonminoritypromotion"), row("Promoted_AsianPacificIslander_A_2"), ImpactHiring_row("AsianPI_ImpctRatio"), ImpactHiring_row("AsianPI_StdDev"))
                        ImpactHiring_row("NativeHawaiian_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), row("Promotion_NativeHawaiian_I_2"), row("nonminoritypromotion"), row("Promoted_NativeHawaiian_I_2"), ImpactHiring_row("NativeHawaiian_ImpctRatio"), ImpactHiring_row("NativeHawaiian_StdDev"))
                        ImpactHiring_row("Native_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), row("Promotion_AmericanIndian_AlaskanNative_N_2"), row("nonminoritypromotion"), row("Promoted_AmericanIndian_AlaskanNative_N_2"), ImpactHiring_row("Native_ImpctRatio"), ImpactHiring_row("Native_StdDev"))
                        ImpactHiring_row("TwoorMore_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), row("Promotion_TwoorMoreRaces_T_2"), row("nonminoritypromotion"), row("Promoted_TwoorMoreRaces_T_2"), ImpactHiring_row("TwoorMore_ImpctRatio"), ImpactHiring_row("TwoorMore_StdDev"))

                        ' Notes is copied as the last value. A Null note stays DBNull in the
                        ' report row.
                        ImpactHiring_row("Notes") = row("Notes")
                        ' Rows are added in the order the query returns them.
                        dt.Rows.Add(ImpactHiring_row)

                    Next row
                End If
            End If


            ' A new DataSet is built on each successful call. Because Create_Table has just
            ' replaced dt, Tables.Add never meets a table that already belongs to another DataSet,
            ' a case in which it would throw ArgumentException.
            ds = New DataSet
            ds.Tables.Add(dt)
            ' The image step runs once, after every job-group row has been added, and works on the
            ' same DataSet that is returned. An exception it raises is handled by the catch like
            ' any other.
            obj_AAp_Functions.InsertImageDataSet(ds)

            ' The ds field and the return value refer to the same DataSet object, so the field
            ' also holds the latest successful result.
            Return ds

        Catch ex As Exception
            ' After the message box the function ends without a Return, so the caller gets Nothing
            ' rather than a partial dataset. An error on any single job group discards the whole
            ' report.
            MsgBox(ex.Message, , "Exception")
        End Try

    End Function

    ''' <summary>
    ''' Most-favored variant of Generate_ReportStep85_RacialGroups. The sex and minority columns
    ''' come from the MostFavored functions of AAP_Functions. The race std-dev and Fisher columns,
    ''' Whites included, compare each group with the most-favored comparison values instead of with
    ''' the nonminority count.
    ''' </summary>
    Public Function Generate_ReportStep85_RacialGroups_MostFavored() As DataSet
        ' These are declared once for the whole method, so unlike the pair at 154 they are not
        ' reset for each job group. They start at 0 and are passed to
        ' MostFavored_ValuesFor_FisherExactTest at 244 before 246 to 252 read them.
        Dim MostFavored_FET_Whites As Integer
        Dim MostFavored_FET_Whites_Promotion As Integer
        ' Everything from table creation to the image step is inside this Try. The two Fisher
        ' comparison variables declared above it exist for the whole method and are not
        ' reinitialized by the loop.
        Try
            ' As in the plain variant, one AAP_Functions instance serves the whole loop and the
            ' image step. It is built from the stored period and location.
            Dim obj_AAp_Functions As New AAP_Functions(Period_ID, DB_LOCATION)
            ' This layout is required here. The loop writes Whites and MostFavored columns that
            ' exist only in Create_Table_MostFavored, and writing one of them into the plain
            ' layout makes the row indexer throw ArgumentException.
            Create_Table_MostFavored()
            ' Local row for the loop; each job group gets a fresh row from dt.NewRow.
            Dim ImpactHiring_row As DataRow
            ' This is the same query as at 31. A change to which job groups are selected must be
            ' made in both places.
            Dim adp As New ADAPTER("SELECT *, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisPromotion85 ON JGCode.JCode = tblImpactAnalysisPromotion85.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisPromotion85.totalpromotion <> 0) ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim ds_Results As New DataSet

            ' Only Tables(0) of the result is used. A Nothing result, or one without tables or
            ' rows, gives an empty table, as in the plain variant.
            ds_Results = adp.RETURN_FILLED_DATASET()
            If Not ds_Results Is Nothing Then
                If ds_Results.Tables.Count > 0 Then
                    Dim dtResults As DataTable = ds_Results.Tables(0)
                    ' One report row is made per query row, in the query's job-group-code order. A
                    ' duplicated join row yields a duplicated report row here too.
                    For Each row As DataRow In dtResults.Rows
                        ' Reset to Integer.MinValue for every job group, so nothing carries over
                        ' from the previous group. Both go to MostFavoredWBHAPNT at 216, and the
                        ' std-dev calls at 233 to 239 read them afterwards, so that call has to
                        ' stay ahead of those lines.
                        Dim MostFavored_Whites As Integer = Integer.MinValue
                        Dim MostFavored_Whites_Promotion As Integer = Integer.MinValue

                        ' The new row takes its columns from the most-favored layout, and every
                        ' column is DBNull until it is written.
                        ImpactHiring_row = dt.NewRow
                        ImpactHiring_row("JobGroup") = row("JobGrpCode")

                        ImpactHiring_row("totalemployee") = row("totalemployee")
                        ImpactHiring_row("maleemployee") = row("maleemployee")
                        ImpactHiring_row("femaleemployee") = row("femaleemployee")
                        ImpactHiring_row("nonminorityemployee") = row("nonminorityemployee")
                        ' This is the same six-group sum as at 47. It is stored here and read back
                        ' at 191, 204 and 242.
                        ImpactHiring_row("minorityemployee") = row("Promotion_BlackorAfricanAmerican_B_2") + row("Promotion_HispanicorLatino_H_2") + row("Promotion_AsianPacificIslander_A_2") + row("Promotion_NativeHawaiian_I_2") + row("Promotion_AmericanIndian_AlaskanNative_N_2") + row("Promotion_TwoorMoreRaces_T_2")

                        ' The Whites pool is not read from any race column of the source; it is
                        ' the nonminority head count. For a group with 40 nonminority employees,
                        ' Promotion_Whites_W_2 and nonminorityemployee both hold 40.
                        ImpactHiring_row("Promotion_Whites_W_2") = row("nonminorityemployee")
                        ImpactHiring_row("Promotion_BlackorAfricanAmerican_B_2") = row("Promotion_BlackorAfricanAmerican_B_2")
                        ImpactHiring_row("Promotion_HispanicorLatino_H_2") = row("Promotion_HispanicorLatino_H_2")
                        ImpactHiring_row("Promotion_AsianPacificIslander_A_2") = row("Promotion_AsianPacificIslander_A_2")
                        ImpactHiring_row("Promotion_NativeHawaiian_I_2") = row("Promotion_NativeHawaiian_I_2")
                        ImpactHiring_row("Promotion_AmericanIndian_AlaskanNative_N_2") = row("Promotion_AmericanIndian_AlaskanNative_N_2")
                        ImpactHiring_row("Promotion_TwoorMoreRaces_T_2") = row("Promotion_TwoorMoreRaces_T_2")

                        ImpactHiring_row("totalpromotion") = row("totalpromotion")
                        ImpactHiring_row("malepromotion") = row("malepromotion")
                        ImpactHiring_row("femalepromotion") = row("femalepromotion")
                        ImpactHiring_row("nonminoritypromotion") = row("nonminoritypromotion")
                        ' This is the six-group promoted sum. It is read back at 204 and 242.
                        ImpactHiring_row("minoritypromotion") = row("Promoted_BlackorAfricanAmerican_B_2") + row("Promoted_HispanicorLatino_H_2") + row("Promoted_AsianPacificIslander_A_2") + row("Promoted_NativeHawaiian_I_2") + row("Promoted_AmericanIndian_AlaskanNative_N_2") + row("Promoted_TwoorMoreRaces_T_2")

                        ' In the same way, the Whites promoted count is the nonminority promoted
                        ' count. With 6 nonminority promotions, both columns hold 6.
                        ImpactHiring_row("Promoted_Whites_W_2") = row("nonminoritypromotion")
                        ImpactHiring_row("Promoted_BlackorAfricanAmerican_B_2") = row("Promoted_BlackorAfricanAmerican_B_2")
                        ImpactHiring_row("Promoted_HispanicorLatino_H_2") = row("Promoted_HispanicorLatino_H_2")
                        ImpactHiring_row("Promoted_AsianPacificIslander_A_2") = row("Promoted_AsianPacificIslander_A_2")
                        ImpactHiring_row("Promoted_NativeHawaiian_I_2") = row("Promoted_NativeHawaiian_I_2")
                        ImpactHiring_row("Promoted_AmericanIndian_AlaskanNative_N_2") = row("Promoted_AmericanIndian_AlaskanNative_N_2")
                        ImpactHiring_row("Promoted_TwoorMoreRaces_T_2") = row("Promoted_TwoorMoreRaces_T_2")

                        ' These share calls are the same as in the plain variant, each with
                        ' totalemployee as the total.
                        ImpactHiring_row("malepromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("maleemployee"))
                        ImpactHiring_row("femalepromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("femaleemployee"))
                        ImpactHiring_row("nonminoritypromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("nonminorityemployee"))
                        ImpactHiring_row("minoritypromotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), ImpactHiring_row("minorityemployee"))
                        ' The Whites share gets the same arguments as the nonminority share above
                        ' it, so the two columns hold the same value in every row.
                        ImpactHiring_row("Whites_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("nonminorityemployee"))
                        ImpactHiring_row("Blacks_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_BlackorAfricanAmerican_B_2"))
                        ImpactHiring_row("Hisp_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_HispanicorLatino_H_2"))
                        ImpactHiring_row("AsianPI_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_AsianPacificIslander_A_2"))
                        ImpactHiring_row("NativeHawaiian_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_NativeHawaiian_I_2"))
                        ImpactHiring_row("Native_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_AmericanIndian_AlaskanNative_N_2"))
                        ImpactHiring_row("TwoorMore_promotionpercentage") = obj_AAp_Functions.Percentage(row("totalemployee"), row("Promotion_TwoorMoreRaces_T_2"))

                        ImpactHiring_row("totalrateofpromotion") = obj_AAp_Functions.RateofSubmission(row("totalemployee"), row("totalpromotion"))
                        ImpactHiring_row("malerateofpromotion") = obj_AAp_Functions.RateofSubmission(row("maleemployee"), row("malepromotion"))
                        ImpactHiring_row("femalerateofpromotion") = obj_AAp_Functions.RateofSubmission(row("femaleemployee"), row("femalepromotion"))
                        ImpactHiring_row("nonminorityrateofpromotion") = obj_AAp_Functions.RateofSubmission(row("nonminorityemployee"), row("nonminoritypromotion"))
                        ImpactHiring_row("minorityrateofpromotion") = obj_AAp_Functions.RateofSubmission(ImpactHiring_row("minorityemployee"), ImpactHiring_row("minoritypromotion"))
                        ' Whites_Rt gets the same arguments as nonminorityrateofpromotion, so the
                        ' two columns always match.
                        ImpactHiring_row("Whites_Rt") = obj_AAp_Functions.RateofSubmission(row("nonminorityemployee"), row("nonminoritypromotion"))
                        ImpactHiring_row("Blacks_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_BlackorAfricanAmerican_B_2"), row("Promoted_BlackorAfricanAmerican_B_2"))
                        ImpactHiring_row("Hisp_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_HispanicorLatino_H_2"), row("Promoted_HispanicorLatino_H_2"))
                        ImpactHiring_row("AsianPI_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_AsianPacificIslander_A_2"), row("Promoted_AsianPacificIslander_A_2"))
                        ImpactHiring_row("NativeHawaiian_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_NativeHawaiian_I_2"), row("Promoted_NativeHawaiian_I_2"))
                        ImpactHiring_row("Native_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_AmericanIndian_AlaskanNative_N_2"), row("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        ImpactHiring_row("TwoorMore_Rt") = obj_AAp_Functions.RateofSubmission(row("Promotion_TwoorMoreRaces_T_2"), row("Promoted_TwoorMoreRaces_T_2"))

                        ' The True/False last argument selects the sex or the minority form, as it
                        ' also does at 219 to 220 and 231 to 232. Only the minority result goes
                        ' through MostFavoredNonMinMinToLongNames; the sex result is stored
                        ' exactly as MostFavored returns it.
                        ImpactHiring_row("MostFavored_Female") = obj_AAp_Functions.MostFavored(row("maleemployee"), row("femaleemployee"), row("malepromotion"), row("femalepromotion"), True)
                        ' This call reads minorityemployee and minoritypromotion straight from the
                        ' query row, and so do 220 and 232. The source table must therefore supply
                        ' those columns, or the row indexer throws ArgumentException. The
                        ' six-group sums stored at 164 and 178 are read back only at 191, 204 and
                        ' 242.
                        ImpactHiring_row("MostFavored_Minorities") = obj_AAp_Functions.MostFavoredNonMinMinToLongNames(obj_AAp_Functions.MostFavored(row("nonminorityemployee"), row("minorityemployee"), row("nonminoritypromotion"), row("minoritypromotion"), False))

                        ' Keep this short form in the variable. It is turned into the display name
                        ' at 217 and passed unconverted to MostFavored_ValuesFor_FisherExactTest
                        ' at 244.
                        Dim MostFavored_BHAPNT As String = obj_AAp_Functions.MostFavoredWBHAPNT(row("nonminorityemployee"), row("Promotion_BlackorAfricanAmerican_B_2"), row("Promotion_HispanicorLatino_H_2"), row("Promotion_AsianPacificIslander_A_2"), row("Promotion_NativeHawaiian_I_2"), row("Promotion_AmericanIndian_AlaskanNative_N_2"), row("Promotion_TwoorMoreRaces_T_2"), row("nonminoritypromotion"), row("Promoted_BlackorAfricanAmerican_B_2"), row("Promoted_HispanicorLatino_H_2"), row("Promoted_AsianPacificIslander_A_2"), row("Promoted_NativeHawaiian_I_2"), row("Promoted_AmericanIndian_AlaskanNative_N_2"), row("Promoted_TwoorMoreRaces_T_2"), MostFavored_Whites, MostFavored_Whites_Promotion)
                        ' This is the display form only. The short form held in MostFavored_BHAPNT
                        ' is what 244 needs.
                        ImpactHiring_row("MostFavored_BHAPNT") = obj_AAp_Functions.MostFavoredWBHAPNTToLongNames(MostFavored_BHAPNT)

                        ' ImpactRatioMostFavored takes the same argument order as ImpactRatio,
                        ' pools first and then promoted counts, men before women. It also takes
                        ' the True/False form flag.
                        ImpactHiring_row("impactratio1") = obj_AAp_Functions.ImpactRatioMostFavored(row("maleemployee"), row("femaleemployee"), row("malepromotion"), row("femalepromotion"), True)
                        ' impactratio2 is read back later by the minority Fisher test. That test
                        ' receives it together with the six-group sums stored in this row, not the
                        ' source minority columns used here.
                        ImpactHiring_row("impactratio2") = obj_AAp_Functions.ImpactRatioMostFavored(row("nonminorityemployee"), row("minorityemployee"), row("nonminoritypromotion"), row("minoritypromotion"), False)

                        ' This one call fills all the race impact-ratio columns. PValue goes to
                        ' NativeHawaiian and NValue goes to Native; keep that mapping when editing
                        ' these lines.
                        Dim group_Values_For_Fishers_Exact_Test As EVRAZO.FUNCTIONS.Group = obj_AAp_Functions.ImpactRatioMostFavoredWBHAPNT(row("nonminorityemployee"), row("Promotion_BlackorAfricanAmerican_B_2"), row("Promotion_HispanicorLatino_H_2"), row("Promotion_AsianPacificIslander_A_2"), row("Promotion_NativeHawaiian_I_2"), row("Promotion_AmericanIndian_AlaskanNative_N_2"), row("Promotion_TwoorMoreRaces_T_2"), row("nonminoritypromotion"), row("Promoted_BlackorAfricanAmerican_B_2"), row("Promoted_HispanicorLatino_H_2"), row("Promoted_AsianPacificIslander_A_2"), row("Promoted_NativeHawaiian_I_2"), row("Promoted_AmericanIndian_AlaskanNative_N_2"), row("Promoted_TwoorMoreRaces_T_2"))
                        ' Each of the seven fields of the returned Group is read once and written
                        ' to its race impact-ratio column; the Group object itself is not kept.
                        ' The Fisher tests below read these ratios back from the row, so these
                        ' assignments must come before them.
                        ImpactHiring_row("Whites_ImpctRatio") = group_Values_For_Fishers_Exact_Test.WValue
                        ImpactHiring_row("Blacks_ImpctRatio") = group_Values_For_Fishers_Exact_Test.BValue
                        ImpactHiring_row("Hisp_ImpctRatio") = group_Values_For_Fishers_Exact_Test.HValue
                        ImpactHiring_row("AsianPI_ImpctRatio") = group_Values_For_Fishers_Exact_Test.AValue
                        ImpactHiring_row("NativeHawaiian_ImpctRatio") = group_Values_For_Fishers_Exact_Test.PValue
                        ImpactHiring_row("Native_ImpctRatio") = group_Values_For_Fishers_Exact_Test.NValue
                        ImpactHiring_row("TwoorMore_ImpctRatio") = group_Values_For_Fishers_Exact_Test.TValue

                        ' Unlike 103, the minority call at 232 takes its minority counts from the
                        ' query row (see 214). The True/False flag picks the sex or the minority
                        ' form.
                        ImpactHiring_row("standarddeviation1") = obj_AAp_Functions.TwoStandardDeviationTestMostFavored(row("totalemployee"), row("maleemployee"), row("femaleemployee"), row("totalpromotion"), row("malepromotion"), row("femalepromotion"), True)
                        ImpactHiring_row("standarddeviation2") = obj_AAp_Functions.TwoStandardDeviationTestMostFavored(row("totalemployee"), row("nonminorityemployee"), row("minorityemployee"), row("totalpromotion"), row("nonminoritypromotion"), row("minoritypromotion"), False)
                        ' The arguments are the whole-group totalemployee, the comparison pool
                        ' from 154 and 216, and the group's own pool. These are followed by
                        ' totalpromotion, the comparison promoted count and the group's promoted
                        ' count. Whites_StdDev tests the nonminority counts against that same
                        ' comparison pair.
                        ImpactHiring_row("Whites_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), MostFavored_Whites, row("nonminorityemployee"), row("totalpromotion"), MostFavored_Whites_Promotion, row("nonminoritypromotion"))
                        ' Unlike the pairwise totals of the plain variant, every race here is
                        ' tested with the whole job group's totalemployee and totalpromotion. The
                        ' two MostFavored_Whites variables hold whatever MostFavoredWBHAPNT left
                        ' in them. If that is still Integer.MinValue, each test receives that
                        ' value.
                        ImpactHiring_row("Blacks_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), MostFavored_Whites, row("Promotion_BlackorAfricanAmerican_B_2"), row("totalpromotion"), MostFavored_Whites_Promotion, row("Promoted_BlackorAfricanAmerican_B_2"))
                        ' This test takes the same arguments as the Black test, with the Hispanic
                        ' counts in place of the Black ones. With 50 employees and 3 Hispanic
                        ' employees, none promoted, the call receives 50, the comparison pool, 3,
                        ' totalpromotion, the comparison promoted count and 0.
                        ImpactHiring_row("Hisp_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), MostFavored_Whites, row("Promotion_HispanicorLatino_H_2"), row("totalpromotion"), MostFavored_Whites_Promotion, row("Promoted_HispanicorLatino_H_2"))
                        ImpactHiring_row("AsianPI_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), MostFavored_Whites, row("Promotion_AsianPacificIslander_A_2"), row("totalpromotion"), MostFavored_Whites_Promotion, row("Promoted_AsianPacificIslander_A_2"))
                        ImpactHiring_row("NativeHawaiian_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), MostFavored_Whites, row("Promotion_NativeHawaiian_I_2"), row("totalpromotion"), MostFavored_Whites_Promotion, row("Promoted_NativeHawaiian_I_2"))
                        ImpactHiring_row("Native_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), MostFavored_Whites, row("Promotion_AmericanIndian_AlaskanNative_N_2"), row("totalpromotion"), MostFavored_Whites_Promotion, row("Promoted_AmericanIndian_AlaskanNative_N_2"))
                        ImpactHiring_row("TwoorMore_StdDev") = obj_AAp_Functions.TwoStandardDeviationTest(row("totalemployee"), MostFavored_Whites, row("Promotion_TwoorMoreRaces_T_2"), row("totalpromotion"), MostFavored_Whites_Promotion, row("Promoted_TwoorMoreRaces_T_2"))

                        ' This is the same call as at 110, but its impact-ratio and std-dev inputs
                        ' are the most-favored results from 219 and 231, so those lines must run
                        ' first.
                        ImpactHiring_row("FishersExactTest_Women") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("maleemployee"), row("femaleemployee"), row("malepromotion"), row("femalepromotion"), ImpactHiring_row("impactratio1"), ImpactHiring_row("standarddeviation1"), True)
                        ' This test reads four stored values back from the row: the two six-group
                        ' sums, impactratio2 and standarddeviation2. Each of them must already be
                        ' written when the call runs.
                        ImpactHiring_row("FishersExactTest_Minorities") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), row("nonminorityemployee"), ImpactHiring_row("minorityemployee"), row("nonminoritypromotion"), ImpactHiring_row("minoritypromotion"), ImpactHiring_row("impactratio2"), ImpactHiring_row("standarddeviation2"))

                        ' CInt throws on a DBNull or non-numeric count, which ends the report
                        ' through the catch. After the short form, the arguments are pool/promoted
                        ' pairs in this order: nonminority, Black, Hispanic, Asian/Pacific
                        ' Islander, Native Hawaiian, American Indian/Alaska Native, Two or More.
                        obj_AAp_Functions.MostFavored_ValuesFor_FisherExactTest(MostFavored_FET_Whites, MostFavored_FET_Whites_Promotion, MostFavored_BHAPNT, CInt(row("nonminorityemployee")), CInt(row("nonminoritypromotion")), CInt(row("Promotion_BlackorAfricanAmerican_B_2")), CInt(row("Promoted_BlackorAfricanAmerican_B_2")), CInt(row("Promotion_HispanicorLatino_H_2")), CInt(row("Promoted_HispanicorLatino_H_2")), CInt(row("Promotion_AsianPacificIslander_A_2")), CInt(row("Promoted_AsianPacificIslander_A_2")), CInt(row("Promotion_NativeHawaiian_I_2")), CInt(row("Promoted_NativeHawaiian_I_2")), CInt(row("Promotion_AmericanIndian_AlaskanNative_N_2")), CInt(row("Promoted_AmericanIndian_AlaskanNative_N_2")), CInt(row("Promotion_TwoorMoreRaces_T_2")), CInt(row("Promoted_TwoorMoreRaces_T_2")))

                        ' Each of these Fisher tests uses the pair from 244 as its comparison.
                        ' Each also reads the impact ratio and std-dev stored at 223 to 239, so it
                        ' must follow them.
                        ImpactHiring_row("Whites_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), MostFavored_FET_Whites, row("nonminorityemployee"), MostFavored_FET_Whites_Promotion, row("nonminoritypromotion"), ImpactHiring_row("Whites_ImpctRatio"), ImpactHiring_row("Whites_StdDev"))
                        ' The argument order is the whole-group totalemployee, the comparison
                        ' pool, the race pool, the comparison promoted count, the race promoted
                        ' count, and then the race's stored ratio and std-dev. The std-dev took
                        ' its comparison pair from MostFavoredWBHAPNT, while this test uses the
                        ' pair from MostFavored_ValuesFor_FisherExactTest. The two results for one
                        ' race can therefore rest on different pairs when those routines yield
                        ' different values.
                        ImpactHiring_row("Blacks_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), MostFavored_FET_Whites, row("Promotion_BlackorAfricanAmerican_B_2"), MostFavored_FET_Whites_Promotion, row("Promoted_BlackorAfricanAmerican_B_2"), ImpactHiring_row("Blacks_ImpctRatio"), ImpactHiring_row("Blacks_StdDev"))
                        ImpactHiring_row("Hisp_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), MostFavored_FET_Whites, row("Promotion_HispanicorLatino_H_2"), MostFavored_FET_Whites_Promotion, row("Promoted_HispanicorLatino_H_2"), ImpactHiring_row("Hisp_ImpctRatio"), ImpactHiring_row("Hisp_StdDev"))
                        ImpactHiring_row("AsianPI_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), MostFavored_FET_Whites, row("Promotion_AsianPacificIslander_A_2"), MostFavored_FET_Whites_Promotion, row("Promoted_AsianPacificIslander_A_2"), ImpactHiring_row("AsianPI_ImpctRatio"), ImpactHiring_row("AsianPI_StdDev"))
                        ImpactHiring_row("NativeHawaiian_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), MostFavored_FET_Whites, row("Promotion_NativeHawaiian_I_2"), MostFavored_FET_Whites_Promotion, row("Promoted_NativeHawaiian_I_2"), ImpactHiring_row("NativeHawaiian_ImpctRatio"), ImpactHiring_row("NativeHawaiian_StdDev"))
                        ImpactHiring_row("Native_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), MostFavored_FET_Whites, row("Promotion_AmericanIndian_AlaskanNative_N_2"), MostFavored_FET_Whites_Promotion, row("Promoted_AmericanIndian_AlaskanNative_N_2"), ImpactHiring_row("Native_ImpctRatio"), ImpactHiring_row("Native_StdDev"))
                        ImpactHiring_row("TwoorMore_FisherExactTest") = obj_AAp_Functions.FisherExactProbabilityTest(row("totalemployee"), MostFavored_FET_Whites, row("Promotion_TwoorMoreRaces_T_2"), MostFavored_FET_Whites_Promotion, row("Promoted_TwoorMoreRaces_T_2"), ImpactHiring_row("TwoorMore_ImpctRatio"), ImpactHiring_row("TwoorMore_StdDev"))

                        ' Notes is copied last and stays DBNull when the source note is Null.
                        ImpactHiring_row("Notes") = row("Notes")
                        ' The row joins dt only here, after every column is written. An exception
                        ' on any earlier step for this group leaves dt without the row.
                        dt.Rows.Add(ImpactHiring_row)

                    Next row
                End If
            End If


            ' A fresh DataSet. Because Create_Table_MostFavored replaced dt at the start of this
            ' call, the table is not yet in any DataSet, and Tables.Add accepts it.
            ds = New DataSet
            ds.Tables.Add(dt)
            ' The image step runs once, after all rows are in, and gets the same DataSet that is
            ' returned.
            obj_AAp_Functions.InsertImageDataSet(ds)

            ' On success, the ds field and the return value are the same DataSet.
            Return ds

        Catch ex As Exception
            ' As at 134, the caller gets Nothing after the message, and a failure on one job group
            ' discards every row.
            MsgBox(ex.Message, , "Exception")
        End Try

    End Function

    ''' <summary>
    ''' Defines the columns that Generate_ReportStep85_RacialGroups writes. A name written there but
    ''' missing here makes the row indexer throw ArgumentException. Every column is String, so
    ''' numbers are stored as text and read back as text (see 72).
    ''' </summary>
    Public Sub Create_Table()

        ' A new table, so no rows, columns or DataSet of an earlier call carry over.
        dt = New DataTable("PromotionAnalysisStep3_RacialGroups")

        ' Each column below is built in the same three steps: create it by name, set its type to
        ' String, and add it to dt. Columns.Add throws DuplicateNameException if a name is added
        ' twice, so a copied block must have its name string changed.
        Dim Col_JobGroup As New DataColumn("JobGroup")
        Col_JobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_JobGroup)

        ' The head-count columns hold values copied from the query. Only minorityemployee, further
        ' down, is computed in code rather than copied.
        Dim col_totalemployee As New DataColumn("totalemployee")
        col_totalemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_totalemployee)

        Dim col_maleemployee As New DataColumn("maleemployee")
        col_maleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_maleemployee)

        Dim col_femaleemployee As New DataColumn("femaleemployee")
        col_femaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femaleemployee)

        Dim col_nonminorityemployee As New DataColumn("nonminorityemployee")
        col_nonminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminorityemployee)

        ' minorityemployee holds the six-group sum computed in the loop. The loop reads it back
        ' for the minority share, rate, impact ratio, std-dev and Fisher test.
        Dim col_minorityemployee As New DataColumn("minorityemployee")
        col_minorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minorityemployee)

        ' The six race pool columns keep the source table's names, so each copy line in the loop
        ' uses the same name on both sides.
        Dim col_Promotion_BlackorAfricanAmerican_B_2 As New DataColumn("Promotion_BlackorAfricanAmerican_B_2")
        col_Promotion_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_BlackorAfricanAmerican_B_2)

        Dim col_Promotion_HispanicorLatino_H_2 As New DataColumn("Promotion_HispanicorLatino_H_2")
        col_Promotion_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_HispanicorLatino_H_2)

        Dim col_Promotion_AsianPacificIslander_A_2 As New DataColumn("Promotion_AsianPacificIslander_A_2")
        col_Promotion_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_AsianPacificIslander_A_2)

        Dim col_Promotion_NativeHawaiian_I_2 As New DataColumn("Promotion_NativeHawaiian_I_2")
        col_Promotion_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_NativeHawaiian_I_2)

        Dim col_Promotion_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promotion_AmericanIndian_AlaskanNative_N_2")
        col_Promotion_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_AmericanIndian_AlaskanNative_N_2)

        Dim col_Promotion_TwoorMoreRaces_T_2 As New DataColumn("Promotion_TwoorMoreRaces_T_2")
        col_Promotion_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_TwoorMoreRaces_T_2)

        ' Promoted-count columns for the whole group, each sex and nonminority follow.
        ' totalpromotion is never 0 in a report row, because the query drops such groups.
        Dim col_totalpromotion As New DataColumn("totalpromotion")
        col_totalpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_totalpromotion)

        Dim col_malepromotion As New DataColumn("malepromotion")
        col_malepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_malepromotion)

        Dim col_femalepromotion As New DataColumn("femalepromotion")
        col_femalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femalepromotion)

        Dim col_nonminoritypromotion As New DataColumn("nonminoritypromotion")
        col_nonminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminoritypromotion)

        ' minoritypromotion, like minorityemployee, is computed in the loop from the six race
        ' promoted counts and read back by later calculations.
        Dim col_minoritypromotion As New DataColumn("minoritypromotion")
        col_minoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minoritypromotion)

        ' The six race promoted columns also reuse the source names, and they feed each race's
        ' rate, ratio and tests.
        Dim col_Promoted_BlackorAfricanAmerican_B_2 As New DataColumn("Promoted_BlackorAfricanAmerican_B_2")
        col_Promoted_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_BlackorAfricanAmerican_B_2)

        Dim col_Promoted_HispanicorLatino_H_2 As New DataColumn("Promoted_HispanicorLatino_H_2")
        col_Promoted_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_HispanicorLatino_H_2)

        Dim col_Promoted_AsianPacificIslander_A_2 As New DataColumn("Promoted_AsianPacificIslander_A_2")
        col_Promoted_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_AsianPacificIslander_A_2)

        Dim col_Promoted_NativeHawaiian_I_2 As New DataColumn("Promoted_NativeHawaiian_I_2")
        col_Promoted_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_NativeHawaiian_I_2)

        Dim col_Promoted_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promoted_AmericanIndian_AlaskanNative_N_2")
        col_Promoted_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_AmericanIndian_AlaskanNative_N_2)

        Dim col_Promoted_TwoorMoreRaces_T_2 As New DataColumn("Promoted_TwoorMoreRaces_T_2")
        col_Promoted_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_TwoorMoreRaces_T_2)

        ' Four aggregate share columns come first, then six race share columns. Each is filled by
        ' a Percentage call with totalemployee as the total.
        Dim col_malepromotionpercentage As New DataColumn("malepromotionpercentage")
        col_malepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_malepromotionpercentage)

        Dim col_femalepromotionpercentage As New DataColumn("femalepromotionpercentage")
        col_femalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femalepromotionpercentage)

        Dim col_nonminoritypromotionpercentage As New DataColumn("nonminoritypromotionpercentage")
        col_nonminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminoritypromotionpercentage)

        Dim col_minoritypromotionpercentage As New DataColumn("minoritypromotionpercentage")
        col_minoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minoritypromotionpercentage)

        Dim col_Blacks_promotionpercentage As New DataColumn("Blacks_promotionpercentage")
        col_Blacks_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_promotionpercentage)

        Dim col_Hisp_promotionpercentage As New DataColumn("Hisp_promotionpercentage")
        col_Hisp_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_promotionpercentage)

        Dim col_AsianPI_promotionpercentage As New DataColumn("AsianPI_promotionpercentage")
        col_AsianPI_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_promotionpercentage)

        Dim col_NativeHawaiian_promotionpercentage As New DataColumn("NativeHawaiian_promotionpercentage")
        col_NativeHawaiian_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_promotionpercentage)

        Dim col_Native_promotionpercentage As New DataColumn("Native_promotionpercentage")
        col_Native_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_promotionpercentage)

        Dim col_TwoorMore_promotionpercentage As New DataColumn("TwoorMore_promotionpercentage")
        col_TwoorMore_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_promotionpercentage)

        ' These rate columns cover the whole group, each sex, minority status and each race. Every
        ' one comes from a RateofSubmission call on a pool and its promoted count.
        Dim col_totalrateofpromotion As New DataColumn("totalrateofpromotion")
        col_totalrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_totalrateofpromotion)

        Dim col_malerateofpromotion As New DataColumn("malerateofpromotion")
        col_malerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_malerateofpromotion)

        Dim col_femalerateofpromotion As New DataColumn("femalerateofpromotion")
        col_femalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femalerateofpromotion)

        Dim col_nonminorityrateofpromotion As New DataColumn("nonminorityrateofpromotion")
        col_nonminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminorityrateofpromotion)

        Dim col_minorityrateofpromotion As New DataColumn("minorityrateofpromotion")
        col_minorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minorityrateofpromotion)

        Dim col_Blacks_Rt As New DataColumn("Blacks_Rt")
        col_Blacks_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_Rt)

        Dim col_Hisp_Rt As New DataColumn("Hisp_Rt")
        col_Hisp_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_Rt)

        Dim col_AsianPI_Rt As New DataColumn("AsianPI_Rt")
        col_AsianPI_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_Rt)

        Dim col_NativeHawaiian_Rt As New DataColumn("NativeHawaiian_Rt")
        col_NativeHawaiian_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_Rt)

        Dim col_Native_Rt As New DataColumn("Native_Rt")
        col_Native_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_Rt)

        Dim col_TwoorMore_Rt As New DataColumn("TwoorMore_Rt")
        col_TwoorMore_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_Rt)

        ' impactratio1 compares men with women and impactratio2 compares nonminority with
        ' minority. The two aggregate Fisher tests read these values back.
        Dim col_impactratio1 As New DataColumn("impactratio1")
        col_impactratio1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_impactratio1)

        Dim col_impactratio2 As New DataColumn("impactratio2")
        col_impactratio2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_impactratio2)

        ' The race impact ratios each compare with the nonminority group, and each race's Fisher
        ' test reads its own value back.
        Dim col_Blacks_ImpctRatio As New DataColumn("Blacks_ImpctRatio")
        col_Blacks_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_ImpctRatio)

        Dim col_Hisp_ImpctRatio As New DataColumn("Hisp_ImpctRatio")
        col_Hisp_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_ImpctRatio)

        Dim col_AsianPI_ImpctRatio As New DataColumn("AsianPI_ImpctRatio")
        col_AsianPI_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_ImpctRatio)

        Dim col_NativeHawaiian_ImpctRatio As New DataColumn("NativeHawaiian_ImpctRatio")
        col_NativeHawaiian_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_ImpctRatio)

        Dim col_Native_ImpctRatio As New DataColumn("Native_ImpctRatio")
        col_Native_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_ImpctRatio)

        Dim col_TwoorMore_ImpctRatio As New DataColumn("TwoorMore_ImpctRatio")
        col_TwoorMore_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_ImpctRatio)

        ' standarddeviation1 and standarddeviation2 are the sex and minority tests. The race
        ' columns after them hold the pairwise tests against nonminority.
        Dim col_standarddeviation1 As New DataColumn("standarddeviation1")
        col_standarddeviation1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_standarddeviation1)

        Dim col_standarddeviation2 As New DataColumn("standarddeviation2")
        col_standarddeviation2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_standarddeviation2)

        Dim col_Blacks_StdDev As New DataColumn("Blacks_StdDev")
        col_Blacks_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_StdDev)

        Dim col_Hisp_StdDev As New DataColumn("Hisp_StdDev")
        col_Hisp_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_StdDev)

        Dim col_AsianPI_StdDev As New DataColumn("AsianPI_StdDev")
        col_AsianPI_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_StdDev)

        Dim col_NativeHawaiian_StdDev As New DataColumn("NativeHawaiian_StdDev")
        col_NativeHawaiian_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_StdDev)

        Dim col_Native_StdDev As New DataColumn("Native_StdDev")
        col_Native_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_StdDev)

        Dim col_TwoorMore_StdDev As New DataColumn("TwoorMore_StdDev")
        col_TwoorMore_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_StdDev)

        ' The Fisher columns come last. They depend on the ratio and std-dev columns only through
        ' values the loop has already stored, not through any expression on the table.
        Dim col_FishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        col_FishersExactTest_Women.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_FishersExactTest_Women)

        Dim col_FishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        col_FishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_FishersExactTest_Minorities)

        Dim col_Blacks_FisherExactTest As New DataColumn("Blacks_FisherExactTest")
        col_Blacks_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_FisherExactTest)

        Dim col_Hisp_FisherExactTest As New DataColumn("Hisp_FisherExactTest")
        col_Hisp_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_FisherExactTest)

        Dim col_AsianPI_FisherExactTest As New DataColumn("AsianPI_FisherExactTest")
        col_AsianPI_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_FisherExactTest)

        Dim col_NativeHawaiian_FisherExactTest As New DataColumn("NativeHawaiian_FisherExactTest")
        col_NativeHawaiian_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_FisherExactTest)

        Dim col_Native_FisherExactTest As New DataColumn("Native_FisherExactTest")
        col_Native_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_FisherExactTest)

        Dim col_TwoorMore_FisherExactTest As New DataColumn("TwoorMore_FisherExactTest")
        col_TwoorMore_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_FisherExactTest)

        ' Notes is the only column copied from the source as plain text, with no calculation.
        Dim col_Notes As New DataColumn("Notes")
        col_Notes.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Notes)

    End Sub

    ''' <summary>
    ''' This is the plain layout plus the Whites columns and the three MostFavored text columns.
    ''' Column position does not matter to the code, which reads and writes columns by name. The
    ''' same String-only and name-matching rules apply as for Create_Table.
    ''' </summary>
    Public Sub Create_Table_MostFavored()

        ' As in Create_Table, a new table replaces whichever one dt had before.
        dt = New DataTable("PromotionAnalysisStep3_RacialGroups")

        ' The shared columns are built exactly as in Create_Table. A change to a shared name must
        ' be made in both table methods and in both Generate methods.
        Dim Col_JobGroup As New DataColumn("JobGroup")
        Col_JobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_JobGroup)

        Dim col_totalemployee As New DataColumn("totalemployee")
        col_totalemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_totalemployee)

        Dim col_maleemployee As New DataColumn("maleemployee")
        col_maleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_maleemployee)

        Dim col_femaleemployee As New DataColumn("femaleemployee")
        col_femaleemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femaleemployee)

        Dim col_nonminorityemployee As New DataColumn("nonminorityemployee")
        col_nonminorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminorityemployee)

        Dim col_minorityemployee As New DataColumn("minorityemployee")
        col_minorityemployee.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minorityemployee)

        ' Promotion_Whites_W_2 exists only in this layout. The loop fills it from
        ' nonminorityemployee.
        Dim col_Promotion_Whites_W_2 As New DataColumn("Promotion_Whites_W_2")
        col_Promotion_Whites_W_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_Whites_W_2)

        Dim col_Promotion_BlackorAfricanAmerican_B_2 As New DataColumn("Promotion_BlackorAfricanAmerican_B_2")
        col_Promotion_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_BlackorAfricanAmerican_B_2)

        Dim col_Promotion_HispanicorLatino_H_2 As New DataColumn("Promotion_HispanicorLatino_H_2")
        col_Promotion_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_HispanicorLatino_H_2)

        Dim col_Promotion_AsianPacificIslander_A_2 As New DataColumn("Promotion_AsianPacificIslander_A_2")
        col_Promotion_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_AsianPacificIslander_A_2)

        Dim col_Promotion_NativeHawaiian_I_2 As New DataColumn("Promotion_NativeHawaiian_I_2")
        col_Promotion_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_NativeHawaiian_I_2)

        Dim col_Promotion_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promotion_AmericanIndian_AlaskanNative_N_2")
        col_Promotion_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_AmericanIndian_AlaskanNative_N_2)

        Dim col_Promotion_TwoorMoreRaces_T_2 As New DataColumn("Promotion_TwoorMoreRaces_T_2")
        col_Promotion_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promotion_TwoorMoreRaces_T_2)

        Dim col_totalpromotion As New DataColumn("totalpromotion")
        col_totalpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_totalpromotion)

        Dim col_malepromotion As New DataColumn("malepromotion")
        col_malepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_malepromotion)

        Dim col_femalepromotion As New DataColumn("femalepromotion")
        col_femalepromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femalepromotion)

        Dim col_nonminoritypromotion As New DataColumn("nonminoritypromotion")
        col_nonminoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminoritypromotion)

        Dim col_minoritypromotion As New DataColumn("minoritypromotion")
        col_minoritypromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minoritypromotion)

        Dim col_Promoted_BlackorAfricanAmerican_B_2 As New DataColumn("Promoted_BlackorAfricanAmerican_B_2")
        col_Promoted_BlackorAfricanAmerican_B_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_BlackorAfricanAmerican_B_2)

        ' Promoted_Whites_W_2 exists only in this layout. The loop fills it from
        ' nonminoritypromotion.
        Dim col_Promoted_Whites_W_2 As New DataColumn("Promoted_Whites_W_2")
        col_Promoted_Whites_W_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_Whites_W_2)

        Dim col_Promoted_HispanicorLatino_H_2 As New DataColumn("Promoted_HispanicorLatino_H_2")
        col_Promoted_HispanicorLatino_H_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_HispanicorLatino_H_2)

        Dim col_Promoted_AsianPacificIslander_A_2 As New DataColumn("Promoted_AsianPacificIslander_A_2")
        col_Promoted_AsianPacificIslander_A_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_AsianPacificIslander_A_2)

        Dim col_Promoted_NativeHawaiian_I_2 As New DataColumn("Promoted_NativeHawaiian_I_2")
        col_Promoted_NativeHawaiian_I_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_NativeHawaiian_I_2)

        Dim col_Promoted_AmericanIndian_AlaskanNative_N_2 As New DataColumn("Promoted_AmericanIndian_AlaskanNative_N_2")
        col_Promoted_AmericanIndian_AlaskanNative_N_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_AmericanIndian_AlaskanNative_N_2)

        Dim col_Promoted_TwoorMoreRaces_T_2 As New DataColumn("Promoted_TwoorMoreRaces_T_2")
        col_Promoted_TwoorMoreRaces_T_2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Promoted_TwoorMoreRaces_T_2)

        Dim col_malepromotionpercentage As New DataColumn("malepromotionpercentage")
        col_malepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_malepromotionpercentage)

        Dim col_femalepromotionpercentage As New DataColumn("femalepromotionpercentage")
        col_femalepromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femalepromotionpercentage)

        Dim col_nonminoritypromotionpercentage As New DataColumn("nonminoritypromotionpercentage")
        col_nonminoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminoritypromotionpercentage)

        Dim col_minoritypromotionpercentage As New DataColumn("minoritypromotionpercentage")
        col_minoritypromotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minoritypromotionpercentage)

        ' Whites_promotionpercentage receives the same share as nonminoritypromotionpercentage.
        Dim col_Whites_promotionpercentage As New DataColumn("Whites_promotionpercentage")
        col_Whites_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Whites_promotionpercentage)

        Dim col_Blacks_promotionpercentage As New DataColumn("Blacks_promotionpercentage")
        col_Blacks_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_promotionpercentage)

        Dim col_Hisp_promotionpercentage As New DataColumn("Hisp_promotionpercentage")
        col_Hisp_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_promotionpercentage)

        Dim col_AsianPI_promotionpercentage As New DataColumn("AsianPI_promotionpercentage")
        col_AsianPI_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_promotionpercentage)

        Dim col_NativeHawaiian_promotionpercentage As New DataColumn("NativeHawaiian_promotionpercentage")
        col_NativeHawaiian_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_promotionpercentage)

        Dim col_Native_promotionpercentage As New DataColumn("Native_promotionpercentage")
        col_Native_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_promotionpercentage)

        Dim col_TwoorMore_promotionpercentage As New DataColumn("TwoorMore_promotionpercentage")
        col_TwoorMore_promotionpercentage.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_promotionpercentage)

        Dim col_totalrateofpromotion As New DataColumn("totalrateofpromotion")
        col_totalrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_totalrateofpromotion)

        Dim col_malerateofpromotion As New DataColumn("malerateofpromotion")
        col_malerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_malerateofpromotion)

        Dim col_femalerateofpromotion As New DataColumn("femalerateofpromotion")
        col_femalerateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_femalerateofpromotion)

        Dim col_nonminorityrateofpromotion As New DataColumn("nonminorityrateofpromotion")
        col_nonminorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_nonminorityrateofpromotion)

        Dim col_minorityrateofpromotion As New DataColumn("minorityrateofpromotion")
        col_minorityrateofpromotion.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_minorityrateofpromotion)

        ' Whites_Rt receives the same rate as nonminorityrateofpromotion.
        Dim col_Whites_Rt As New DataColumn("Whites_Rt")
        col_Whites_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Whites_Rt)

        Dim col_Blacks_Rt As New DataColumn("Blacks_Rt")
        col_Blacks_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_Rt)

        Dim col_Hisp_Rt As New DataColumn("Hisp_Rt")
        col_Hisp_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_Rt)

        Dim col_AsianPI_Rt As New DataColumn("AsianPI_Rt")
        col_AsianPI_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_Rt)

        Dim col_NativeHawaiian_Rt As New DataColumn("NativeHawaiian_Rt")
        col_NativeHawaiian_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_Rt)

        Dim col_Native_Rt As New DataColumn("Native_Rt")
        col_Native_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_Rt)

        Dim col_TwoorMore_Rt As New DataColumn("TwoorMore_Rt")
        col_TwoorMore_Rt.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_Rt)

        ' Three MostFavored text columns follow, each set once per row. They hold the sex result,
        ' the minority result in long-name form, and the race result converted from its short
        ' form.
        Dim col_MostFavored_Female As New DataColumn("MostFavored_Female")
        col_MostFavored_Female.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_MostFavored_Female)

        Dim col_MostFavored_Minorities As New DataColumn("MostFavored_Minorities")
        col_MostFavored_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_MostFavored_Minorities)

        Dim col_MostFavored_BHAPNT As New DataColumn("MostFavored_BHAPNT")
        col_MostFavored_BHAPNT.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_MostFavored_BHAPNT)

        Dim col_impactratio1 As New DataColumn("impactratio1")
        col_impactratio1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_impactratio1)

        Dim col_impactratio2 As New DataColumn("impactratio2")
        col_impactratio2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_impactratio2)

        Dim col_Blacks_ImpctRatio As New DataColumn("Blacks_ImpctRatio")
        col_Blacks_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_ImpctRatio)

        ' Whites_ImpctRatio receives the WValue field of the Group returned by
        ' ImpactRatioMostFavoredWBHAPNT.
        Dim col_Whites_ImpctRatio As New DataColumn("Whites_ImpctRatio")
        col_Whites_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Whites_ImpctRatio)

        Dim col_Hisp_ImpctRatio As New DataColumn("Hisp_ImpctRatio")
        col_Hisp_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_ImpctRatio)

        Dim col_AsianPI_ImpctRatio As New DataColumn("AsianPI_ImpctRatio")
        col_AsianPI_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_ImpctRatio)

        Dim col_NativeHawaiian_ImpctRatio As New DataColumn("NativeHawaiian_ImpctRatio")
        col_NativeHawaiian_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_ImpctRatio)

        Dim col_Native_ImpctRatio As New DataColumn("Native_ImpctRatio")
        col_Native_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_ImpctRatio)

        Dim col_TwoorMore_ImpctRatio As New DataColumn("TwoorMore_ImpctRatio")
        col_TwoorMore_ImpctRatio.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_ImpctRatio)

        Dim col_standarddeviation1 As New DataColumn("standarddeviation1")
        col_standarddeviation1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_standarddeviation1)

        Dim col_standarddeviation2 As New DataColumn("standarddeviation2")
        col_standarddeviation2.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_standarddeviation2)

        Dim col_Blacks_StdDev As New DataColumn("Blacks_StdDev")
        col_Blacks_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_StdDev)

        ' Whites_StdDev tests the nonminority counts against the comparison pair set by
        ' MostFavoredWBHAPNT.
        Dim col_Whites_StdDev As New DataColumn("Whites_StdDev")
        col_Whites_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Whites_StdDev)

        Dim col_Hisp_StdDev As New DataColumn("Hisp_StdDev")
        col_Hisp_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_StdDev)

        Dim col_AsianPI_StdDev As New DataColumn("AsianPI_StdDev")
        col_AsianPI_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_StdDev)

        Dim col_NativeHawaiian_StdDev As New DataColumn("NativeHawaiian_StdDev")
        col_NativeHawaiian_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_StdDev)

        Dim col_Native_StdDev As New DataColumn("Native_StdDev")
        col_Native_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_StdDev)

        Dim col_TwoorMore_StdDev As New DataColumn("TwoorMore_StdDev")
        col_TwoorMore_StdDev.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_StdDev)

        Dim col_FishersExactTest_Women As New DataColumn("FishersExactTest_Women")
        col_FishersExactTest_Women.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_FishersExactTest_Women)

        Dim col_FishersExactTest_Minorities As New DataColumn("FishersExactTest_Minorities")
        col_FishersExactTest_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_FishersExactTest_Minorities)

        Dim col_Blacks_FisherExactTest As New DataColumn("Blacks_FisherExactTest")
        col_Blacks_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Blacks_FisherExactTest)

        ' Whites_FisherExactTest uses the comparison pair from
        ' MostFavored_ValuesFor_FisherExactTest, with Whites_ImpctRatio and Whites_StdDev read
        ' back from the row.
        Dim col_Whites_FisherExactTest As New DataColumn("Whites_FisherExactTest")
        col_Whites_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Whites_FisherExactTest)

        Dim col_Hisp_FisherExactTest As New DataColumn("Hisp_FisherExactTest")
        col_Hisp_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Hisp_FisherExactTest)

        Dim col_AsianPI_FisherExactTest As New DataColumn("AsianPI_FisherExactTest")
        col_AsianPI_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_AsianPI_FisherExactTest)

        Dim col_NativeHawaiian_FisherExactTest As New DataColumn("NativeHawaiian_FisherExactTest")
        col_NativeHawaiian_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_NativeHawaiian_FisherExactTest)

        Dim col_Native_FisherExactTest As New DataColumn("Native_FisherExactTest")
        col_Native_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Native_FisherExactTest)

        Dim col_TwoorMore_FisherExactTest As New DataColumn("TwoorMore_FisherExactTest")
        col_TwoorMore_FisherExactTest.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_TwoorMore_FisherExactTest)

        ' Notes closes this layout too, copied from the source unchanged.
        Dim col_Notes As New DataColumn("Notes")
        col_Notes.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Notes)

    End Sub

End Class
