' Builds two termination impact-analysis report tables, one row per job group, with counts by sex,
' nonminority, minority and six race groups, and statistics for each group. The constructor stores
' a period and a database location. Each public report method first rebuilds the shared DataTable
' through its matching Create_table method, then runs the same job-group query through ADAPTER. It
' turns each source row into one report row by copying counts, summing the six race counts into
' minority totals, and calling AAP_Functions helpers for percentages, rates, impact ratios,
' two-standard-deviation results and Fisher results. Within a row, later cells read earlier cells
' back, so the order of the assignments matters; the finished table goes into a new DataSet that
' is passed to InsertImageDataSet and returned.
Option Explicit On
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
''' <summary>
''' One instance is tied to one period and one database location for its whole life. Either report
''' method can be called on it any number of times, and each call builds a new table in the shared
''' field in place of the previous one.
''' </summary>
Public Class Step9_RacialGroup
    ''' <summary>
    ''' Database location given to the constructor. It is passed unchanged both to ADAPTER for the
    ''' job-group query and to AAP_Functions, so the query and the statistics helpers work against
    ''' the same database.
    ''' </summary>
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Each column-building method puts a new table here, so each report call starts with its own
    ''' schema and no rows.
    ''' </summary>
    Dim ImpctAnaly_Data_table As New DataTable("TerminationStep9_RacialGroup")
    ''' <summary>
    ''' Assigned a new DataSet near the end of each report call, just before it is returned. The
    ''' DataSet created by this initializer is therefore never handed to a caller.
    ''' </summary>
    Dim DS_ImpactTermination As New DataSet
    ''' <summary>
    ''' Holds the row being built in the current loop pass, in whichever report method is running.
    ''' It is only meaningful between NewRow and Rows.Add. Later cells in a pass read earlier cells
    ''' back from it, and what they get is the String the column stored, not the source value.
    ''' </summary>
    Dim ImpactTermination_row As DataRow
    ''' <summary>
    ''' Period identifier from the constructor. In this class it is used only to construct
    ''' AAP_Functions; the job-group query text does not refer to it.
    ''' </summary>
    Dim Period_Id As Integer
    ''' <summary>
    ''' Only stores its two arguments. No database access happens until a report method is called,
    ''' and each such call builds its own AAP_Functions from these two values.
    ''' </summary>
    Sub New(PeriodId As Integer, DBLOCATION As String)
        Period_Id = PeriodId
        DB_LOCATION = DBLOCATION
    End Sub
    ''' <summary>
    ''' Returns a DataSet with one table named TerminationStep9_RacialGroup. The table has one row
    ''' per qualifying job group, in job-group-code order, holding counts, minority sums,
    ''' percentages, termination rates, impact ratios, two-standard-deviation results and Fisher
    ''' results, all stored as Strings. On any exception it shows a message box and reaches the end
    ''' without a Return, so the caller gets Nothing; callers must handle both Nothing and a table
    ''' with no rows.
    ''' </summary>
    Public Function Generate_ReportStep9_RacialGroup() As DataSet
        Try
            ' One AAP_Functions per call. Every statistic in the loop and the final
            ' InsertImageDataSet step go through this instance, built from the stored period and
            ' database location.
            Dim AAPF As New AAP_Functions(Period_Id, DB_LOCATION)
            ' Must run before the loop. It assigns a new table with this report's schema to the
            ' shared field, and every Item assignment below names one of its columns. A name
            ' missing from that schema throws ArgumentException, which ends the report in the
            ' Catch.
            Create_table_ImpactHiring()
            ' The bracketed derived table, written in Access SQL with the Access UCase function,
            ' lists each job group code used by at least one employee whose Emp_CorporateInit is
            ' not X in either case. A null Emp_CorporateInit fails that comparison and does not
            ' qualify a group. The inner joins then keep only codes present in both
            ' tblImpactAnalysisTermination and tblJobGroups, and groups whose Terminated_Total is
            ' zero are dropped. JobGrpCode joins code and name, so code 3A named Technicians
            ' appears as 3A - Technicians.
            Dim Adap_Job As New ADAPTER("SELECT *, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisTermination ON JGCode.JCode = tblImpactAnalysisTermination.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisTermination.Terminated_Total <> 0) ORDER BY JGCode.JCode;", DB_LOCATION)
            Dim DS_Job As New DataSet
            Dim DT_Job As DataTable
            Dim DR_Job As DataRow
            ' The two checks below cover a Nothing result and a dataset with no tables. In either
            ' case the loop is skipped, and the method still returns a dataset holding the empty
            ' schema.
            DS_Job = Adap_Job.RETURN_FILLED_DATASET
            If Not DS_Job Is Nothing Then
                If DS_Job.Tables.Count > 0 Then
                    DT_Job = DS_Job.Tables(0)
                    ' Each source row becomes exactly one report row. Rows are added in the order
                    ' they are read, so the report keeps the query's ORDER BY on the job group
                    ' code.
                    For Each DR_Job In DT_Job.Rows
                        ' NewRow gives a detached row with this table's schema. The row joins the
                        ' table only at Rows.Add at the end of the pass, so an exception midway
                        ' keeps a partly filled row out of the table.
                        ImpactTermination_row = ImpctAnaly_Data_table.NewRow()
                        ' The report's JobGroupCode column receives the code-and-name label built
                        ' by the query, not the bare code.
                        ImpactTermination_row.Item("JobGroupCode") = DR_Job.Item("JobGrpCode")
                        ImpactTermination_row.Item("Termination_Job_Total_Employee") = DR_Job.Item("Termination_Job_Total_Employee")
                        ImpactTermination_row.Item("Termination_Job_Male_Employee") = DR_Job.Item("Termination_Job_Male_Employee")
                        ImpactTermination_row.Item("Termination_Job_Female_Employee") = DR_Job.Item("Termination_Job_Female_Employee")
                        ImpactTermination_row.Item("Termination_Job_NonMinorities_Employee") = DR_Job.Item("Termination_Job_NonMinorities_Employee")
                        ' The minority pool is the sum of the six race pool columns; for example,
                        ' 2 + 1 + 0 + 0 + 1 + 0 gives 4. The late-bound + adds them as numbers
                        ' when the source columns are numeric. Nonminorities are read straight
                        ' from the source and are not derived as the total minus this sum.
                        ImpactTermination_row.Item("Termination_Job_Minorities_Employee") = DR_Job.Item("Termination_BlackorAfricanAmerican_B_3") +
                                                                                            DR_Job.Item("Termination_HispanicorLatino_H_3") +
                                                                                            DR_Job.Item("Termination_AsianPacificIslander_A_3") +
                                                                                            DR_Job.Item("Termination_NativeHawaiian_I_3") +
                                                                                            DR_Job.Item("Termination_AmericanIndian_AlaskanNative_N_3") +
                                                                                            DR_Job.Item("Termination_TwoorMoreRaces_T_3")
                        ' The six race pools are copied one by one. The percentage, rate and test
                        ' calls below read them back from this row, as Strings, rather than from
                        ' the source row.
                        ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3") = DR_Job.Item("Termination_BlackorAfricanAmerican_B_3")
                        ImpactTermination_row.Item("Termination_HispanicorLatino_H_3") = DR_Job.Item("Termination_HispanicorLatino_H_3")
                        ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3") = DR_Job.Item("Termination_AsianPacificIslander_A_3")
                        ImpactTermination_row.Item("Termination_NativeHawaiian_I_3") = DR_Job.Item("Termination_NativeHawaiian_I_3")
                        ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3") = DR_Job.Item("Termination_AmericanIndian_AlaskanNative_N_3")
                        ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3") = DR_Job.Item("Termination_TwoorMoreRaces_T_3")

                        ' The terminated counts for total, males, females and nonminorities come
                        ' straight from the source row. They are stored before any calculation
                        ' reads them.
                        ImpactTermination_row.Item("Terminated_Total") = DR_Job.Item("Terminated_Total")
                        ImpactTermination_row.Item("Terminated_Males") = DR_Job.Item("Terminated_Males")
                        ImpactTermination_row.Item("Terminated_Female") = DR_Job.Item("Terminated_Female")
                        ImpactTermination_row.Item("Terminated_NonMinorities") = DR_Job.Item("Terminated_NonMinorities")
                        ' Terminated minorities are summed from the six race terminated columns in
                        ' the same way as the pool; for example, 1 + 0 + 1 + 0 + 0 + 0 gives 2.
                        ' The sum must be stored before the rate, ratio, standard deviation and
                        ' Fisher lines that read it back from this row.
                        ImpactTermination_row.Item("Terminated_Minorities") = DR_Job.Item("Terminated_BlackorAfricanAmerican_B_3") +
                                                                              DR_Job.Item("Terminated_HispanicorLatino_H_3") +
                                                                              DR_Job.Item("Terminated_AsianPacificIslander_A_3") +
                                                                              DR_Job.Item("Terminated_NativeHawaiian_I_3") +
                                                                              DR_Job.Item("Terminated_AmericanIndian_AlaskanNative_N_3") +
                                                                              DR_Job.Item("Terminated_TwoorMoreRaces_T_3")
                        ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3") = DR_Job.Item("Terminated_BlackorAfricanAmerican_B_3")
                        ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3") = DR_Job.Item("Terminated_HispanicorLatino_H_3")
                        ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3") = DR_Job.Item("Terminated_AsianPacificIslander_A_3")
                        ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3") = DR_Job.Item("Terminated_NativeHawaiian_I_3")
                        ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3") = DR_Job.Item("Terminated_AmericanIndian_AlaskanNative_N_3")
                        ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3") = DR_Job.Item("Terminated_TwoorMoreRaces_T_3")


                        ' Each percentage call gets the job group's total pool, one group's pool
                        ' and the total terminated. The male, female and nonminority calls pass
                        ' source values. The minority and race calls pass the Strings stored in
                        ' this row above, so those cells must be filled first.
                        ImpactTermination_row.Item("Termination_Pool_Male_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_Pool_Females_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_Pool_NonMinorities_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_Pool_Minorities_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_HispanicorLatino_H_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_NativeHawaiian_I_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), DR_Job.Item("Terminated_Total"))

                        ' RateofSubmission serves here as the termination rate. It takes one
                        ' group's pool and that same group's terminated count, for example a
                        ' female pool of 20 with 3 terminated. The total, sex and nonminority
                        ' rates use source values.
                        ImpactTermination_row.Item("Rate_of_Termination_Total") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Rate_of_Termination_Male") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Terminated_Males"))
                        ImpactTermination_row.Item("Rate_of_Termination_Female") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Female"))
                        ImpactTermination_row.Item("Rate_of_Termination_NonMinorities") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_NonMinorities_Employee"), DR_Job.Item("Terminated_NonMinorities"))
                        ' The minority and race rates take both of their arguments from this row,
                        ' so they use the six-race sums and copied race counts built above.
                        ImpactTermination_row.Item("Rate_of_Termination_Minorities") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), ImpactTermination_row.Item("Terminated_Minorities"))
                        ImpactTermination_row.Item("Rate_of_Termination_BlackorAfricanAmerican_B_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_HispanicorLatino_H_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_AsianPacificIslander_A_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_NativeHawaiian_I_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_AmericanIndian_AlaskanNative_N_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_TwoorMoreRaces_T_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3"))

                        ' Adverse_impct_White holds the male-versus-female ratio: the first pool
                        ' and terminated pair is the males, the second is the females. Each of the
                        ' seven ratio columns that follow passes nonminorities as the first pair,
                        ' against either the minority sums or one race.
                        ImpactTermination_row.Item("Adverse_impct_White") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job("Terminated_Males"), DR_Job("Terminated_Female"))
                        ' For minorities, the reference pair is nonminorities from the source, and
                        ' the compared pair is the pool and terminated sums stored in this row.
                        ImpactTermination_row.Item("Adverse_impct_Minorities") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_Minorities"))
                        ImpactTermination_row.Item("Adverse_impct_BlackorAfricanAmerican_B_3") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3"))
                        ImpactTermination_row.Item("Adverse_impct_HispanicorLatino_H_3") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3"))
                        ImpactTermination_row.Item("Adverse_impct_AsianPacificIslander_A_3") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3"))
                        ImpactTermination_row.Item("Adverse_impct_NativeHawaiian_I_3") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3"))
                        ImpactTermination_row.Item("Adverse_impct_AmericanIndian_AlaskanNative_N_3") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3"))
                        ImpactTermination_row.Item("Adverse_impct_TwoorMoreRaces_T_3") = AAPF.ImpactRatioTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3"))

                        ' The sex test passes the full job-group pool and terminated total as the
                        ' combined figures, followed by the male pair and the female pair.
                        ImpactTermination_row.Item("Standard_deviation_white") = AAPF.TwoStandardDeviationTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Total"), DR_Job.Item("Terminated_Males"), DR_Job.Item("Terminated_Female"))
                        ' The minority test also uses the full job-group totals as the combined
                        ' figures, with nonminorities and the summed minorities as its two groups.
                        ImpactTermination_row.Item("Standard_deviation_Minorities") = AAPF.TwoStandardDeviationTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job.Item("Terminated_Total"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_Minorities"))
                        ' For each race, the combined figures are nonminorities plus that race
                        ' only, not the job-group total. For example, 40 nonminorities plus 5 in
                        ' the race gives a pool of 45, and 4 plus 2 terminated gives 6. CInt turns
                        ' both operands into Integers, so the sum is numeric whatever type each
                        ' cell holds.
                        ImpactTermination_row.Item("Standard_deviation_BlackorAfricanAmerican_B_3") = AAPF.TwoStandardDeviationTestTermination(CInt(DR_Job.Item("Termination_Job_NonMinorities_Employee")) + CInt(ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3")), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), CInt(DR_Job.Item("Terminated_NonMinorities")) + CInt(ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3")), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3"))
                        ImpactTermination_row.Item("Standard_deviation_HispanicorLatino_H_3") = AAPF.TwoStandardDeviationTestTermination(CInt(DR_Job.Item("Termination_Job_NonMinorities_Employee")) + CInt(ImpactTermination_row.Item("Termination_HispanicorLatino_H_3")), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), CInt(DR_Job.Item("Terminated_NonMinorities")) + CInt(ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3")), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3"))
                        ImpactTermination_row.Item("Standard_deviation_AsianPacificIslander_A_3") = AAPF.TwoStandardDeviationTestTermination(CInt(DR_Job.Item("Termination_Job_NonMinorities_Employee")) + CInt(ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3")), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), CInt(DR_Job.Item("Terminated_NonMinorities")) + CInt(ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3")), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3"))
                        ImpactTermination_row.Item("Standard_deviation_NativeHawaiian_I_3") = AAPF.TwoStandardDeviationTestTermination(CInt(DR_Job.Item("Termination_Job_NonMinorities_Employee")) + CInt(ImpactTermination_row.Item("Termination_NativeHawaiian_I_3")), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), CInt(DR_Job.Item("Terminated_NonMinorities")) + CInt(ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3")), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3"))
                        ImpactTermination_row.Item("Standard_deviation_AmericanIndian_AlaskanNative_N_3") = AAPF.TwoStandardDeviationTestTermination(CInt(DR_Job.Item("Termination_Job_NonMinorities_Employee")) + CInt(ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3")), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), CInt(DR_Job.Item("Terminated_NonMinorities")) + CInt(ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3")), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3"))
                        ImpactTermination_row.Item("Standard_deviation_TwoorMoreRaces_T_3") = AAPF.TwoStandardDeviationTestTermination(CInt(DR_Job.Item("Termination_Job_NonMinorities_Employee")) + CInt(ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3")), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), CInt(DR_Job.Item("Terminated_NonMinorities")) + CInt(ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3")), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3"))

                        ' The Fisher calls pass the full job-group total pool even for single-race
                        ' pairs, unlike the race standard deviation calls above. The last argument
                        ' is the impact ratio already stored in this row, so every Adverse_impct
                        ' line must run before these.
                        ImpactTermination_row.Item("FishersExactTest_Women") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Males"), DR_Job.Item("Terminated_Female"), ImpactTermination_row.Item("Adverse_impct_White"))
                        ' The minority and race Fisher calls take the pool and terminated counts
                        ' of the compared group from this row, the same values the ratio calls
                        ' used.
                        ImpactTermination_row.Item("FishersExactTest_Minorities") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_Minorities"), ImpactTermination_row.Item("Adverse_impct_Minorities"))
                        ImpactTermination_row.Item("FishersExactTest_BlackorAfricanAmerican_B_3") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3"), ImpactTermination_row.Item("Adverse_impct_BlackorAfricanAmerican_B_3"))
                        ImpactTermination_row.Item("FishersExactTest_HispanicorLatino_H_3") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3"), ImpactTermination_row.Item("Adverse_impct_HispanicorLatino_H_3"))
                        ImpactTermination_row.Item("FishersExactTest_AsianPacificIslander_A_3") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3"), ImpactTermination_row.Item("Adverse_impct_AsianPacificIslander_A_3"))
                        ImpactTermination_row.Item("FishersExactTest_NativeHawaiian_I_3") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3"), ImpactTermination_row.Item("Adverse_impct_NativeHawaiian_I_3"))
                        ImpactTermination_row.Item("FishersExactTest_AmericanIndian_AlaskanNative_N_3") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3"), ImpactTermination_row.Item("Adverse_impct_AmericanIndian_AlaskanNative_N_3"))
                        ImpactTermination_row.Item("FishersExactTest_TwoorMoreRaces_T_3") = AAPF.FisherExactProbabilityTestTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3"), ImpactTermination_row.Item("Adverse_impct_TwoorMoreRaces_T_3"))
                        ' Notes pass through from the query unchanged.
                        ImpactTermination_row.Item("Notes") = DR_Job.Item("Notes")
                        ' Rows.Add attaches the row to the table. Adding a row that already
                        ' belongs to a table throws, which is why NewRow is called again on every
                        ' pass.
                        ImpctAnaly_Data_table.Rows.Add(ImpactTermination_row)
                    Next
                End If
            End If
            ' The table is attached even when the query returned nothing, so an empty report comes
            ' back as a dataset with a table and no rows. A DataTable can belong to only one
            ' DataSet, so each call attaches its new table to a new dataset.
            DS_ImpactTermination = New DataSet
            ' Adding the table makes it part of this dataset. The class field still refers to the
            ' same table until the next Create_table call assigns a new one.
            DS_ImpactTermination.Tables.Add(ImpctAnaly_Data_table)
            ' The finished dataset, with its table, is passed to InsertImageDataSet on the same
            ' AAP_Functions instance before the caller receives it.
            AAPF.InsertImageDataSet(DS_ImpactTermination)
            Return DS_ImpactTermination
        Catch ex As Exception
            ' MsgBox blocks until the user closes it. Control then leaves the function without a
            ' Return, so the caller receives Nothing. Rows added before the exception stay in the
            ' field's table but are not returned.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
    End Function
    ''' <summary>
    ''' Builds the same per-job-group report from the same query, but on a most-favored basis. It
    ''' adds Whites columns taken from the nonminority counts, names the most-favored group for the
    ''' sex pair, the minority pair and the race set, and takes the race ratios, standard deviation
    ''' inputs and Fisher comparison counts from AAP_Functions helpers built around that choice. All
    ''' cells are Strings; on an error it shows a message box and returns Nothing.
    ''' </summary>
    Public Function Generate_ReportStep9_RacialGroup_MostFavored() As DataSet
        Try
            ' Every statistic in this method comes from the most-favored variants of the
            ' AAP_Functions helpers, all called on this one instance.
            Dim AAPF As New AAP_Functions(Period_Id, DB_LOCATION)
            ' Must be the MostFavored schema. Only that schema has the Whites and MostFavored
            ' columns assigned below, and with the plain schema those assignments would throw.
            Create_table_ImpactHiring_MostFavored()
            ' The query text is identical to the plain report's, so both reports list the same job
            ' groups in the same order.
            Dim Adap_Job As New ADAPTER("SELECT *, JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisTermination ON JGCode.JCode = tblImpactAnalysisTermination.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode WHERE(tblImpactAnalysisTermination.Terminated_Total <> 0) ORDER BY JGCode.JCode;", DB_LOCATION)
            Dim DS_Job As New DataSet
            Dim DT_Job As DataTable
            Dim DR_Job As DataRow
            DS_Job = Adap_Job.RETURN_FILLED_DATASET
            ' As in the plain report, a Nothing result or a dataset with no tables skips the loop,
            ' and the method returns a table with no rows.
            If Not DS_Job Is Nothing Then
                If DS_Job.Tables.Count > 0 Then
                    DT_Job = DS_Job.Tables(0)
                    For Each DR_Job In DT_Job.Rows
                        ImpactTermination_row = ImpctAnaly_Data_table.NewRow()
                        ImpactTermination_row.Item("JobGroupCode") = DR_Job.Item("JobGrpCode")
                        ImpactTermination_row.Item("Termination_Job_Total_Employee") = DR_Job.Item("Termination_Job_Total_Employee")
                        ImpactTermination_row.Item("Termination_Job_Male_Employee") = DR_Job.Item("Termination_Job_Male_Employee")
                        ImpactTermination_row.Item("Termination_Job_Female_Employee") = DR_Job.Item("Termination_Job_Female_Employee")
                        ImpactTermination_row.Item("Termination_Job_NonMinorities_Employee") = DR_Job.Item("Termination_Job_NonMinorities_Employee")
                        ' This is the same six-race sum as in the plain report; for example, race
                        ' pools of 3, 0, 2, 0, 0 and 1 give 6 minorities.
                        ImpactTermination_row.Item("Termination_Job_Minorities_Employee") = DR_Job.Item("Termination_BlackorAfricanAmerican_B_3") +
                                                                                            DR_Job.Item("Termination_HispanicorLatino_H_3") +
                                                                                            DR_Job.Item("Termination_AsianPacificIslander_A_3") +
                                                                                            DR_Job.Item("Termination_NativeHawaiian_I_3") +
                                                                                            DR_Job.Item("Termination_AmericanIndian_AlaskanNative_N_3") +
                                                                                            DR_Job.Item("Termination_TwoorMoreRaces_T_3")
                        ' Whites have no source column of their own. The Whites pool is the
                        ' nonminority pool, so in this report the two columns always carry the
                        ' same value.
                        ImpactTermination_row.Item("Termination_Whites_W_3") = DR_Job.Item("Termination_Job_NonMinorities_Employee")
                        ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3") = DR_Job.Item("Termination_BlackorAfricanAmerican_B_3")
                        ImpactTermination_row.Item("Termination_HispanicorLatino_H_3") = DR_Job.Item("Termination_HispanicorLatino_H_3")
                        ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3") = DR_Job.Item("Termination_AsianPacificIslander_A_3")
                        ImpactTermination_row.Item("Termination_NativeHawaiian_I_3") = DR_Job.Item("Termination_NativeHawaiian_I_3")
                        ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3") = DR_Job.Item("Termination_AmericanIndian_AlaskanNative_N_3")
                        ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3") = DR_Job.Item("Termination_TwoorMoreRaces_T_3")

                        ' The terminated counts are copied as in the plain report.
                        ' Terminated_Minorities is again the sum of the six race columns and must
                        ' be stored before the calls below read it back from this row.
                        ImpactTermination_row.Item("Terminated_Total") = DR_Job.Item("Terminated_Total")
                        ImpactTermination_row.Item("Terminated_Males") = DR_Job.Item("Terminated_Males")
                        ImpactTermination_row.Item("Terminated_Female") = DR_Job.Item("Terminated_Female")
                        ImpactTermination_row.Item("Terminated_NonMinorities") = DR_Job.Item("Terminated_NonMinorities")
                        ImpactTermination_row.Item("Terminated_Minorities") = DR_Job.Item("Terminated_BlackorAfricanAmerican_B_3") +
                                                                              DR_Job.Item("Terminated_HispanicorLatino_H_3") +
                                                                              DR_Job.Item("Terminated_AsianPacificIslander_A_3") +
                                                                              DR_Job.Item("Terminated_NativeHawaiian_I_3") +
                                                                              DR_Job.Item("Terminated_AmericanIndian_AlaskanNative_N_3") +
                                                                              DR_Job.Item("Terminated_TwoorMoreRaces_T_3")
                        ' Whites terminated likewise copies terminated nonminorities; for example,
                        ' 4 nonminorities terminated gives 4 Whites terminated.
                        ImpactTermination_row.Item("Terminated_Whites_W_3") = DR_Job.Item("Terminated_NonMinorities")
                        ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3") = DR_Job.Item("Terminated_BlackorAfricanAmerican_B_3")
                        ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3") = DR_Job.Item("Terminated_HispanicorLatino_H_3")
                        ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3") = DR_Job.Item("Terminated_AsianPacificIslander_A_3")
                        ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3") = DR_Job.Item("Terminated_NativeHawaiian_I_3")
                        ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3") = DR_Job.Item("Terminated_AmericanIndian_AlaskanNative_N_3")
                        ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3") = DR_Job.Item("Terminated_TwoorMoreRaces_T_3")


                        ' The percentages match the plain report, plus one for Whites. Because the
                        ' Whites pool equals the nonminority pool, its percentage equals the
                        ' nonminority percentage.
                        ImpactTermination_row.Item("Termination_Pool_Male_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_Pool_Females_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_Pool_NonMinorities_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_Pool_Minorities_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_Whites_W_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_Whites_W_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_HispanicorLatino_H_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_NativeHawaiian_I_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3_Per") = AAPF.PercentageTermination(DR_Job.Item("Termination_Job_Total_Employee"), ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), DR_Job.Item("Terminated_Total"))

                        ' The rates follow the plain report. The Whites rate reads both Whites
                        ' cells from this row, so its value matches the nonminority rate.
                        ImpactTermination_row.Item("Rate_of_Termination_Total") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Terminated_Total"))
                        ImpactTermination_row.Item("Rate_of_Termination_Male") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Terminated_Males"))
                        ImpactTermination_row.Item("Rate_of_Termination_Female") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Female"))
                        ImpactTermination_row.Item("Rate_of_Termination_NonMinorities") = AAPF.RateofSubmission(DR_Job.Item("Termination_Job_NonMinorities_Employee"), DR_Job.Item("Terminated_NonMinorities"))
                        ImpactTermination_row.Item("Rate_of_Termination_Minorities") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), ImpactTermination_row.Item("Terminated_Minorities"))
                        ImpactTermination_row.Item("Rate_of_Termination_Whites_W_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_Whites_W_3"), ImpactTermination_row.Item("Terminated_Whites_W_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_BlackorAfricanAmerican_B_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_HispanicorLatino_H_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_AsianPacificIslander_A_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_NativeHawaiian_I_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_AmericanIndian_AlaskanNative_N_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3"))
                        ImpactTermination_row.Item("Rate_of_Termination_TwoorMoreRaces_T_3") = AAPF.RateofSubmission(ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3"))

                        ' Both start at Integer.MinValue. Because they are declared with
                        ' initializers inside the loop, they are reset on every pass. They go into
                        ' the race-set most-favored call below and then, as they stand after that
                        ' call, into every per-race standard deviation test.
                        Dim Max_Whites As Integer = Integer.MinValue
                        Dim Max_Minorities As Integer = Integer.MinValue
                        ' The True flag goes with the sex pair, males first and females second, in
                        ' this call and in the matching impact ratio, standard deviation and
                        ' women's Fisher calls. False goes with the nonminority-versus-minority
                        ' pair and with every race Fisher call. The female result is stored as
                        ' returned, while the other two most-favored columns store long-name
                        ' forms.
                        ImpactTermination_row.Item("MostFavored_Female") = AAPF.MostFavoredTermination(DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Males"), DR_Job.Item("Terminated_Female"), True)
                        ' Like every other minority calculation in this method, this line uses
                        ' the six-race sums stored in the row above.
                        ImpactTermination_row.Item("MostFavored_Minorities") = AAPF.MostFavoredNonMinMinToLongNames(AAPF.MostFavoredTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_Minorities"), False))
                        ' The first fourteen arguments all come from the source row: seven pools,
                        ' with nonminorities standing for Whites followed by the six races, then
                        ' the seven matching terminated counts. The short result kept in this
                        ' local is what MostFavored_ValuesFor_FisherExactTest receives later.
                        Dim MostFavored_BHAPNT As String = AAPF.MostFavoredWBHAPNTTermination(DR_Job("Termination_Job_NonMinorities_Employee"), DR_Job("Termination_BlackorAfricanAmerican_B_3"), DR_Job("Termination_HispanicorLatino_H_3"), DR_Job("Termination_AsianPacificIslander_A_3"), DR_Job("Termination_NativeHawaiian_I_3"), DR_Job("Termination_AmericanIndian_AlaskanNative_N_3"), DR_Job("Termination_TwoorMoreRaces_T_3"), DR_Job("Terminated_NonMinorities"), DR_Job("Terminated_BlackorAfricanAmerican_B_3"), DR_Job("Terminated_HispanicorLatino_H_3"), DR_Job("Terminated_AsianPacificIslander_A_3"), DR_Job("Terminated_NativeHawaiian_I_3"), DR_Job("Terminated_AmericanIndian_AlaskanNative_N_3"), DR_Job("Terminated_TwoorMoreRaces_T_3"), Max_Whites, Max_Minorities)
                        ' Only the display column gets the long-name form. The local variable
                        ' keeps the short form for the Fisher helper further down.
                        ImpactTermination_row.Item("MostFavored_BHAPNT") = AAPF.MostFavoredWBHAPNTToLongNames(MostFavored_BHAPNT)
                        ' Here Adverse_impct_White holds the most-favored ratio for the sex pair,
                        ' selected by the True flag. The arguments are in the same
                        ' male-then-female order as in the plain report.
                        ImpactTermination_row.Item("Adverse_impct_White") = AAPF.ImpactRatioMostFavoredTermination(DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job("Terminated_Males"), DR_Job("Terminated_Female"), True)
                        ' The minority ratio pairs nonminorities from the source with the minority
                        ' sums stored in this row, and passes the False flag.
                        ImpactTermination_row.Item("Adverse_impct_Minorities") = AAPF.ImpactRatioMostFavoredTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_Minorities"), False)

                        ' One call returns a Group whose seven fields fill all seven race-set
                        ' ratio columns at once, where the plain report makes one call per race
                        ' against nonminorities. The Native Hawaiian column takes PValue; each
                        ' other column takes the field named by its letter.
                        Dim AdverseMostFavoredRacialGroupColumn As Group
                        AdverseMostFavoredRacialGroupColumn = AAPF.ImpactRatioMostFavoredWBHAPNTTermination(DR_Job.Item("Termination_Job_NonMinorities_Employee"), DR_Job.Item("Termination_BlackorAfricanAmerican_B_3"), DR_Job.Item("Termination_HispanicorLatino_H_3"), DR_Job.Item("Termination_AsianPacificIslander_A_3"), DR_Job.Item("Termination_NativeHawaiian_I_3"), DR_Job.Item("Termination_AmericanIndian_AlaskanNative_N_3"), DR_Job.Item("Termination_TwoorMoreRaces_T_3"), DR_Job.Item("Terminated_NonMinorities"), DR_Job.Item("Terminated_BlackorAfricanAmerican_B_3"), DR_Job.Item("Terminated_HispanicorLatino_H_3"), DR_Job.Item("Terminated_AsianPacificIslander_A_3"), DR_Job.Item("Terminated_NativeHawaiian_I_3"), DR_Job.Item("Terminated_AmericanIndian_AlaskanNative_N_3"), DR_Job.Item("Terminated_TwoorMoreRaces_T_3"))
                        ' Whites get a ratio of their own from WValue, a column the plain report
                        ' does not have.
                        ImpactTermination_row.Item("Adverse_impct_Whites_W_3") = AdverseMostFavoredRacialGroupColumn.WValue
                        ImpactTermination_row.Item("Adverse_impct_BlackorAfricanAmerican_B_3") = AdverseMostFavoredRacialGroupColumn.BValue
                        ImpactTermination_row.Item("Adverse_impct_HispanicorLatino_H_3") = AdverseMostFavoredRacialGroupColumn.HValue
                        ImpactTermination_row.Item("Adverse_impct_AsianPacificIslander_A_3") = AdverseMostFavoredRacialGroupColumn.AValue
                        ImpactTermination_row.Item("Adverse_impct_NativeHawaiian_I_3") = AdverseMostFavoredRacialGroupColumn.PValue
                        ImpactTermination_row.Item("Adverse_impct_AmericanIndian_AlaskanNative_N_3") = AdverseMostFavoredRacialGroupColumn.NValue
                        ImpactTermination_row.Item("Adverse_impct_TwoorMoreRaces_T_3") = AdverseMostFavoredRacialGroupColumn.TValue

                        ' The sex and minority standard deviation tests pass the full job-group
                        ' totals, as in the plain report, plus the same True or False flag as the
                        ' matching most-favored and ratio calls.
                        ImpactTermination_row.Item("Standard_deviation_white") = AAPF.TwoStandardDeviationTestMostFavoredTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Total"), DR_Job.Item("Terminated_Males"), DR_Job.Item("Terminated_Female"), True)
                        ImpactTermination_row.Item("Standard_deviation_Minorities") = AAPF.TwoStandardDeviationTestMostFavoredTermination(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job.Item("Terminated_Total"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_Minorities"), False)
                        ' Each per-race test passes the job-group total pool and total terminated,
                        ' Max_Whites and Max_Minorities as left by the race-set call, the race's
                        ' own pool and terminated count, and that race's ratio read back from this
                        ' row. The ratio cells must therefore already be set. For Whites, the race
                        ' figures are the nonminority counts.
                        ImpactTermination_row.Item("Standard_deviation_Whites_W_3") = AAPF.TwoStandardDeviationTestTerminationMostFavored(DR_Job.Item("Termination_Job_Total_Employee"), Max_Whites, DR_Job.Item("Termination_Job_NonMinorities_Employee"), DR_Job.Item("Terminated_Total"), Max_Minorities, DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row("Adverse_impct_Whites_W_3"))
                        ImpactTermination_row.Item("Standard_deviation_BlackorAfricanAmerican_B_3") = AAPF.TwoStandardDeviationTestTerminationMostFavored(DR_Job.Item("Termination_Job_Total_Employee"), Max_Whites, DR_Job.Item("Termination_BlackorAfricanAmerican_B_3"), DR_Job.Item("Terminated_Total"), Max_Minorities, DR_Job.Item("Terminated_BlackorAfricanAmerican_B_3"), ImpactTermination_row("Adverse_impct_BlackorAfricanAmerican_B_3"))
                        ImpactTermination_row.Item("Standard_deviation_HispanicorLatino_H_3") = AAPF.TwoStandardDeviationTestTerminationMostFavored(DR_Job.Item("Termination_Job_Total_Employee"), Max_Whites, DR_Job.Item("Termination_HispanicorLatino_H_3"), DR_Job.Item("Terminated_Total"), Max_Minorities, DR_Job.Item("Terminated_HispanicorLatino_H_3"), ImpactTermination_row("Adverse_impct_HispanicorLatino_H_3"))
                        ImpactTermination_row.Item("Standard_deviation_AsianPacificIslander_A_3") = AAPF.TwoStandardDeviationTestTerminationMostFavored(DR_Job.Item("Termination_Job_Total_Employee"), Max_Whites, DR_Job.Item("Termination_AsianPacificIslander_A_3"), DR_Job.Item("Terminated_Total"), Max_Minorities, DR_Job.Item("Terminated_AsianPacificIslander_A_3"), ImpactTermination_row("Adverse_impct_AsianPacificIslander_A_3"))
                        ImpactTermination_row.Item("Standard_deviation_NativeHawaiian_I_3") = AAPF.TwoStandardDeviationTestTerminationMostFavored(DR_Job.Item("Termination_Job_Total_Employee"), Max_Whites, DR_Job.Item("Termination_NativeHawaiian_I_3"), DR_Job.Item("Terminated_Total"), Max_Minorities, DR_Job.Item("Terminated_NativeHawaiian_I_3"), ImpactTermination_row("Adverse_impct_NativeHawaiian_I_3"))
                        ImpactTermination_row.Item("Standard_deviation_AmericanIndian_AlaskanNative_N_3") = AAPF.TwoStandardDeviationTestTerminationMostFavored(DR_Job.Item("Termination_Job_Total_Employee"), Max_Whites, DR_Job.Item("Termination_AmericanIndian_AlaskanNative_N_3"), DR_Job.Item("Terminated_Total"), Max_Minorities, DR_Job.Item("Terminated_AmericanIndian_AlaskanNative_N_3"), ImpactTermination_row("Adverse_impct_AmericanIndian_AlaskanNative_N_3"))
                        ImpactTermination_row.Item("Standard_deviation_TwoorMoreRaces_T_3") = AAPF.TwoStandardDeviationTestTerminationMostFavored(DR_Job.Item("Termination_Job_Total_Employee"), Max_Whites, DR_Job.Item("Termination_TwoorMoreRaces_T_3"), DR_Job.Item("Terminated_Total"), Max_Minorities, DR_Job.Item("Terminated_TwoorMoreRaces_T_3"), ImpactTermination_row("Adverse_impct_TwoorMoreRaces_T_3"))

                        ' In VB, a local declared without an initializer inside a loop keeps its
                        ' value from the end of the previous pass. Both locals are passed to the
                        ' next call and afterwards read as the comparison group's pool and
                        ' terminated counts in every race Fisher test.
                        Dim Fisher_MostFavored_Total As Integer
                        Dim Fisher_MostFavored_Terminated As Integer
                        ' The helper receives the short most-favored result, then a pool and
                        ' terminated pair for Whites and for each of the six races. These pairs
                        ' are read back from this row and converted with CInt, in the same order
                        ' as the row's columns.
                        AAPF.MostFavored_ValuesFor_FisherExactTest(Fisher_MostFavored_Total, Fisher_MostFavored_Terminated, MostFavored_BHAPNT, CInt(ImpactTermination_row.Item("Termination_Whites_W_3")), CInt(ImpactTermination_row.Item("Terminated_Whites_W_3")), CInt(ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3")), CInt(ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3")), CInt(ImpactTermination_row.Item("Termination_HispanicorLatino_H_3")), CInt(ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3")), CInt(ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3")), CInt(ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3")), CInt(ImpactTermination_row.Item("Termination_NativeHawaiian_I_3")), CInt(ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3")), CInt(ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3")), CInt(ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3")), CInt(ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3")), CInt(ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3")))

                        ' The women and minority Fisher tests compare their pair within the full
                        ' job-group total. They take both the stored ratio and the stored standard
                        ' deviation result, so those cells must be filled before these lines.
                        ImpactTermination_row.Item("FishersExactTest_Women") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_Male_Employee"), DR_Job.Item("Termination_Job_Female_Employee"), DR_Job.Item("Terminated_Males"), DR_Job.Item("Terminated_Female"), ImpactTermination_row.Item("Adverse_impct_White"), ImpactTermination_row.Item("Standard_deviation_white"), True)
                        ImpactTermination_row.Item("FishersExactTest_Minorities") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), DR_Job.Item("Termination_Job_NonMinorities_Employee"), ImpactTermination_row.Item("Termination_Job_Minorities_Employee"), DR_Job.Item("Terminated_NonMinorities"), ImpactTermination_row.Item("Terminated_Minorities"), ImpactTermination_row.Item("Adverse_impct_Minorities"), ImpactTermination_row.Item("Standard_deviation_Minorities"), False)
                        ' The race Fisher tests, Whites included, put the helper's comparison
                        ' counts where the plain report puts nonminorities, with the race itself
                        ' second. The ratio and standard deviation arguments are read from this
                        ' row.
                        ImpactTermination_row.Item("FishersExactTest_Whites_W_3") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), Fisher_MostFavored_Total, ImpactTermination_row.Item("Termination_Whites_W_3"), Fisher_MostFavored_Terminated, ImpactTermination_row.Item("Terminated_Whites_W_3"), ImpactTermination_row.Item("Adverse_impct_Whites_W_3"), ImpactTermination_row.Item("Standard_deviation_Whites_W_3"), False)
                        ImpactTermination_row.Item("FishersExactTest_BlackorAfricanAmerican_B_3") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), Fisher_MostFavored_Total, ImpactTermination_row.Item("Termination_BlackorAfricanAmerican_B_3"), Fisher_MostFavored_Terminated, ImpactTermination_row.Item("Terminated_BlackorAfricanAmerican_B_3"), ImpactTermination_row.Item("Adverse_impct_BlackorAfricanAmerican_B_3"), ImpactTermination_row.Item("Standard_deviation_BlackorAfricanAmerican_B_3"), False)
                        ImpactTermination_row.Item("FishersExactTest_HispanicorLatino_H_3") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), Fisher_MostFavored_Total, ImpactTermination_row.Item("Termination_HispanicorLatino_H_3"), Fisher_MostFavored_Terminated, ImpactTermination_row.Item("Terminated_HispanicorLatino_H_3"), ImpactTermination_row.Item("Adverse_impct_HispanicorLatino_H_3"), ImpactTermination_row.Item("Standard_deviation_HispanicorLatino_H_3"), False)
                        ImpactTermination_row.Item("FishersExactTest_AsianPacificIslander_A_3") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), Fisher_MostFavored_Total, ImpactTermination_row.Item("Termination_AsianPacificIslander_A_3"), Fisher_MostFavored_Terminated, ImpactTermination_row.Item("Terminated_AsianPacificIslander_A_3"), ImpactTermination_row.Item("Adverse_impct_AsianPacificIslander_A_3"), ImpactTermination_row.Item("Standard_deviation_AsianPacificIslander_A_3"), False)
                        ImpactTermination_row.Item("FishersExactTest_NativeHawaiian_I_3") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), Fisher_MostFavored_Total, ImpactTermination_row.Item("Termination_NativeHawaiian_I_3"), Fisher_MostFavored_Terminated, ImpactTermination_row.Item("Terminated_NativeHawaiian_I_3"), ImpactTermination_row.Item("Adverse_impct_NativeHawaiian_I_3"), ImpactTermination_row.Item("Standard_deviation_NativeHawaiian_I_3"), False)
                        ImpactTermination_row.Item("FishersExactTest_AmericanIndian_AlaskanNative_N_3") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), Fisher_MostFavored_Total, ImpactTermination_row.Item("Termination_AmericanIndian_AlaskanNative_N_3"), Fisher_MostFavored_Terminated, ImpactTermination_row.Item("Terminated_AmericanIndian_AlaskanNative_N_3"), ImpactTermination_row.Item("Adverse_impct_AmericanIndian_AlaskanNative_N_3"), ImpactTermination_row.Item("Standard_deviation_AmericanIndian_AlaskanNative_N_3"), False)
                        ImpactTermination_row.Item("FishersExactTest_TwoorMoreRaces_T_3") = AAPF.FisherExactProbabilityTest(DR_Job.Item("Termination_Job_Total_Employee"), Fisher_MostFavored_Total, ImpactTermination_row.Item("Termination_TwoorMoreRaces_T_3"), Fisher_MostFavored_Terminated, ImpactTermination_row.Item("Terminated_TwoorMoreRaces_T_3"), ImpactTermination_row.Item("Adverse_impct_TwoorMoreRaces_T_3"), ImpactTermination_row.Item("Standard_deviation_TwoorMoreRaces_T_3"), False)

                        ' Notes pass through from the query unchanged, as in the plain report.
                        ImpactTermination_row.Item("Notes") = DR_Job.Item("Notes")

                        ' The row is added last, after every computed cell is set. An exception
                        ' before this point keeps the row out of the table.
                        ImpctAnaly_Data_table.Rows.Add(ImpactTermination_row)
                    Next
                End If
            End If
            ' The empty table is attached even when no job groups qualify. As above, the new table
            ' goes into a new dataset.
            DS_ImpactTermination = New DataSet
            ' The table becomes part of this new dataset. The class field also keeps referring to
            ' it until the next report call assigns a new table.
            DS_ImpactTermination.Tables.Add(ImpctAnaly_Data_table)
            ' The finished dataset is passed to InsertImageDataSet before it is returned, as in
            ' the plain report.
            AAPF.InsertImageDataSet(DS_ImpactTermination)
            Return DS_ImpactTermination
        Catch ex As Exception
            ' As in the plain report, the message box blocks, and the function then returns
            ' Nothing.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
    End Function
    ''' <summary>
    ''' Assigns the most-favored schema to the shared table, every column a String, with the Whites,
    ''' MostFavored and Whites test columns that the plain schema lacks. Column names here must
    ''' exactly match the names the MostFavored report method assigns, because a mismatch throws
    ''' there.
    ''' </summary>
    Sub Create_table_ImpactHiring_MostFavored()


        ' A new table is made first, so no rows or columns from an earlier call of either report,
        ' and no dataset an earlier caller holds, carry over.
        ImpctAnaly_Data_table = New DataTable("TerminationStep9_RacialGroup")
        ' Each column is created, typed as System.String, then added to the table. Type.GetType
        ' with the full name gives the same type as GetType(String). Numbers and test results
        ' assigned later are converted to text, so consumers that sort or sum these columns must
        ' convert them back.
        Dim Data_column As New DataColumn("JobGroupCode")
        Data_column.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column)
        Dim Data_column1 As New DataColumn("Termination_Job_Total_Employee")
        Data_column1.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column1)
        Dim Data_column2 As New DataColumn("Termination_Job_Male_Employee")
        Data_column2.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column2)
        Dim Data_column3 As New DataColumn("Termination_Job_Female_Employee")
        Data_column3.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column3)
        Dim Data_column4 As New DataColumn("Termination_Job_NonMinorities_Employee")
        Data_column4.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column4)
        ' The DataColumn variable numbers do not follow table position. Only the order of the
        ' Columns.Add calls decides where a column appears, so Minorities follows NonMinorities
        ' here although its variable is Data_column17.
        Dim Data_column17 As New DataColumn("Termination_Job_Minorities_Employee")
        Data_column17.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column17)
        ' This is the Whites pool column, filled from the nonminority count by the report method.
        ' It sits just before the six race columns.
        Dim Data_column18 As New DataColumn("Termination_Whites_W_3")
        Data_column18.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column18)
        Dim Data_column5 As New DataColumn("Termination_BlackorAfricanAmerican_B_3")
        Data_column5.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column5)
        Dim Data_column6 As New DataColumn("Termination_HispanicorLatino_H_3")
        Data_column6.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column6)
        Dim Data_column7 As New DataColumn("Termination_AsianPacificIslander_A_3")
        Data_column7.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column7)
        Dim Data_column8 As New DataColumn("Termination_NativeHawaiian_I_3")
        Data_column8.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column8)
        Dim Data_column9 As New DataColumn("Termination_AmericanIndian_AlaskanNative_N_3")
        Data_column9.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column9)
        Dim Data_column10 As New DataColumn("Termination_TwoorMoreRaces_T_3")
        Data_column10.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column10)
        ' The terminated block starts here and follows the same layout as the pool block: total,
        ' sex, nonminorities, the minority sum, Whites, then the six races.
        Dim Data_column11 As New DataColumn("Terminated_Total")
        Data_column11.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column11)
        Dim Data_column12 As New DataColumn("Terminated_Males")
        Data_column12.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column12)
        Dim Data_column13 As New DataColumn("Terminated_Female")
        Data_column13.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column13)
        Dim Data_column14 As New DataColumn("Terminated_NonMinorities")
        Data_column14.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column14)
        Dim Data_column19 As New DataColumn("Terminated_Minorities")
        Data_column19.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column19)
        Dim Data_column20 As New DataColumn("Terminated_Whites_W_3")
        Data_column20.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column20)
        Dim Data_column15 As New DataColumn("Terminated_BlackorAfricanAmerican_B_3")
        Data_column15.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column15)
        Dim Data_column16 As New DataColumn("Terminated_HispanicorLatino_H_3")
        Data_column16.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column16)
        Dim Data_column21 As New DataColumn("Terminated_AsianPacificIslander_A_3")
        Data_column21.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column21)
        Dim Data_column22 As New DataColumn("Terminated_NativeHawaiian_I_3")
        Data_column22.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column22)
        Dim Data_column23 As New DataColumn("Terminated_AmericanIndian_AlaskanNative_N_3")
        Data_column23.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column23)
        Dim Data_column24 As New DataColumn("Terminated_TwoorMoreRaces_T_3")
        Data_column24.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column24)
        ' There are eleven percentage columns: male, females, nonminorities and minorities, then
        ' Whites and the six races.
        Dim Data_column25 As New DataColumn("Termination_Pool_Male_Per")
        Data_column25.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column25)
        Dim Data_column26 As New DataColumn("Termination_Pool_Females_Per")
        Data_column26.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column26)
        Dim Data_column27 As New DataColumn("Termination_Pool_NonMinorities_Per")
        Data_column27.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column27)
        Dim Data_column28 As New DataColumn("Termination_Pool_Minorities_Per")
        Data_column28.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column28)
        Dim Data_column29 As New DataColumn("Termination_Whites_W_3_Per")
        Data_column29.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column29)
        Dim Data_column30 As New DataColumn("Termination_BlackorAfricanAmerican_B_3_Per")
        Data_column30.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column30)
        Dim Data_column31 As New DataColumn("Termination_HispanicorLatino_H_3_Per")
        Data_column31.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column31)
        Dim Data_column32 As New DataColumn("Termination_AsianPacificIslander_A_3_Per")
        Data_column32.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column32)
        Dim Data_column33 As New DataColumn("Termination_NativeHawaiian_I_3_Per")
        Data_column33.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column33)
        Dim Data_column34 As New DataColumn("Termination_AmericanIndian_AlaskanNative_N_3_Per")
        Data_column34.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column34)
        Dim Data_column35 As New DataColumn("Termination_TwoorMoreRaces_T_3_Per")
        Data_column35.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column35)
        ' There is one rate column per pool: total, male, female, nonminorities, minorities,
        ' Whites and the six races.
        Dim Data_column36 As New DataColumn("Rate_of_Termination_Total")
        Data_column36.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column36)
        Dim Data_column37 As New DataColumn("Rate_of_Termination_Male")
        Data_column37.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column37)
        Dim Data_column38 As New DataColumn("Rate_of_Termination_Female")
        Data_column38.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column38)
        Dim Data_column39 As New DataColumn("Rate_of_Termination_NonMinorities")
        Data_column39.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column39)
        Dim Data_column40 As New DataColumn("Rate_of_Termination_Minorities")
        Data_column40.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column40)
        Dim Data_column41 As New DataColumn("Rate_of_Termination_Whites_W_3")
        Data_column41.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column41)
        Dim Data_column42 As New DataColumn("Rate_of_Termination_BlackorAfricanAmerican_B_3")
        Data_column42.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column42)
        Dim Data_column43 As New DataColumn("Rate_of_Termination_HispanicorLatino_H_3")
        Data_column43.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column43)
        Dim Data_column44 As New DataColumn("Rate_of_Termination_AsianPacificIslander_A_3")
        Data_column44.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column44)
        Dim Data_column45 As New DataColumn("Rate_of_Termination_NativeHawaiian_I_3")
        Data_column45.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column45)
        Dim Data_column46 As New DataColumn("Rate_of_Termination_AmericanIndian_AlaskanNative_N_3")
        Data_column46.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column46)
        Dim Data_column47 As New DataColumn("Rate_of_Termination_TwoorMoreRaces_T_3")
        Data_column47.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column47)
        ' MostFavored_Female holds the helper's result as returned. MostFavored_Minorities and
        ' MostFavored_BHAPNT, added next, hold long-name forms.
        Dim Data_column48 As New DataColumn("MostFavored_Female")
        Data_column48.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column48)

        Dim Data_column58 As New DataColumn("MostFavored_Minorities")
        Data_column58.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column58)
        Dim Data_column63 As New DataColumn("MostFavored_BHAPNT")
        Data_column63.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column63)

        ' Two impact ratio columns come first, for the sex pair and the minority pair. They are
        ' followed by Whites and the six races, which are all filled from one Group result.
        Dim Data_column49 As New DataColumn("Adverse_impct_White")
        Data_column49.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column49)
        Dim Data_column50 As New DataColumn("Adverse_impct_Minorities")
        Data_column50.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column50)

        Dim Data_column59 As New DataColumn("Adverse_impct_Whites_W_3")
        Data_column59.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column59)
        Dim Data_column51 As New DataColumn("Adverse_impct_BlackorAfricanAmerican_B_3")
        Data_column51.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column51)
        Dim Data_column52 As New DataColumn("Adverse_impct_HispanicorLatino_H_3")
        Data_column52.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column52)
        Dim Data_column53 As New DataColumn("Adverse_impct_AsianPacificIslander_A_3")
        Data_column53.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column53)
        Dim Data_column54 As New DataColumn("Adverse_impct_NativeHawaiian_I_3")
        Data_column54.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column54)
        Dim Data_column55 As New DataColumn("Adverse_impct_AmericanIndian_AlaskanNative_N_3")
        Data_column55.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column55)
        Dim Data_column56 As New DataColumn("Adverse_impct_TwoorMoreRaces_T_3")
        Data_column56.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column56)
        ' The standard deviation columns follow the same order as the ratio columns. The report
        ' method reads each race's ratio before it fills that race's column here.
        Dim Data_column57 As New DataColumn("Standard_deviation_white")
        Data_column57.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column57)
        Dim Data_column60 As New DataColumn("Standard_deviation_Minorities")
        Data_column60.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column60)
        Dim Data_column61 As New DataColumn("Standard_deviation_Whites_W_3")
        Data_column61.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column61)
        Dim Data_column62 As New DataColumn("Standard_deviation_BlackorAfricanAmerican_B_3")
        Data_column62.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column62)
        Dim Data_column64 As New DataColumn("Standard_deviation_HispanicorLatino_H_3")
        Data_column64.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column64)
        Dim Data_column65 As New DataColumn("Standard_deviation_AsianPacificIslander_A_3")
        Data_column65.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column65)
        Dim Data_column66 As New DataColumn("Standard_deviation_NativeHawaiian_I_3")
        Data_column66.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column66)
        Dim Data_column67 As New DataColumn("Standard_deviation_AmericanIndian_AlaskanNative_N_3")
        Data_column67.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column67)
        Dim Data_column68 As New DataColumn("Standard_deviation_TwoorMoreRaces_T_3")
        Data_column68.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column68)
        ' The Fisher columns hold women and minorities first, then Whites and the six races. The
        ' race entries depend on the comparison counts worked out for each row.
        Dim Data_column69 As New DataColumn("FishersExactTest_Women")
        Data_column69.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column69)
        Dim Data_column70 As New DataColumn("FishersExactTest_Minorities")
        Data_column70.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column70)

        Dim Data_column77 As New DataColumn("FishersExactTest_Whites_W_3")
        Data_column77.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column77)
        Dim Data_column71 As New DataColumn("FishersExactTest_BlackorAfricanAmerican_B_3")
        Data_column71.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column71)
        Dim Data_column72 As New DataColumn("FishersExactTest_HispanicorLatino_H_3")
        Data_column72.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column72)
        Dim Data_column73 As New DataColumn("FishersExactTest_AsianPacificIslander_A_3")
        Data_column73.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column73)
        Dim Data_column74 As New DataColumn("FishersExactTest_NativeHawaiian_I_3")
        Data_column74.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column74)
        Dim Data_column75 As New DataColumn("FishersExactTest_AmericanIndian_AlaskanNative_N_3")
        Data_column75.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column75)
        Dim Data_column76 As New DataColumn("FishersExactTest_TwoorMoreRaces_T_3")
        Data_column76.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column76)
        ' Notes comes last. Each name may appear only once, because adding a column whose name
        ' already exists throws DuplicateNameException.
        Dim Data_column78 As New DataColumn("Notes")
        Data_column78.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column78)
    End Sub

    ''' <summary>
    ''' Assigns the plain report's schema to the shared table, every column a String and without any
    ''' Whites or MostFavored columns. Names must match what the plain report method assigns,
    ''' because assigning to a name missing here throws ArgumentException inside that method's Try.
    ''' </summary>
    Sub Create_table_ImpactHiring()


        ' A new table is made first, so no rows or columns from an earlier call of either report,
        ' and no dataset an earlier caller holds, carry over.
        ImpctAnaly_Data_table = New DataTable("TerminationStep9_RacialGroup")
        ' The code-and-name label is the first column of this schema too, so both reports begin
        ' with the same column.
        Dim Data_column As New DataColumn("JobGroupCode")
        Data_column.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column)
        Dim Data_column1 As New DataColumn("Termination_Job_Total_Employee")
        Data_column1.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column1)
        Dim Data_column2 As New DataColumn("Termination_Job_Male_Employee")
        Data_column2.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column2)
        Dim Data_column3 As New DataColumn("Termination_Job_Female_Employee")
        Data_column3.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column3)
        Dim Data_column4 As New DataColumn("Termination_Job_NonMinorities_Employee")
        Data_column4.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column4)
        ' Here the minority pool directly follows NonMinorities, with no Whites column between it
        ' and the six race columns.
        Dim Data_column5 As New DataColumn("Termination_Job_Minorities_Employee")
        Data_column5.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column5)
        Dim Data_column6 As New DataColumn("Termination_BlackorAfricanAmerican_B_3")
        Data_column6.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column6)
        Dim Data_column7 As New DataColumn("Termination_HispanicorLatino_H_3")
        Data_column7.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column7)
        Dim Data_column8 As New DataColumn("Termination_AsianPacificIslander_A_3")
        Data_column8.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column8)
        Dim Data_column9 As New DataColumn("Termination_NativeHawaiian_I_3")
        Data_column9.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column9)
        Dim Data_column10 As New DataColumn("Termination_AmericanIndian_AlaskanNative_N_3")
        Data_column10.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column10)
        Dim Data_column11 As New DataColumn("Termination_TwoorMoreRaces_T_3")
        Data_column11.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column11)

        ' The terminated block mirrors the pool block: total, sex, nonminorities, the minority
        ' sum, then the six races.
        Dim Data_column12 As New DataColumn("Terminated_Total")
        Data_column12.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column12)
        Dim Data_column13 As New DataColumn("Terminated_Males")
        Data_column13.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column13)
        Dim Data_column14 As New DataColumn("Terminated_Female")
        Data_column14.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column14)
        Dim Data_column15 As New DataColumn("Terminated_NonMinorities")
        Data_column15.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column15)
        Dim Data_column16 As New DataColumn("Terminated_Minorities")
        Data_column16.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column16)
        Dim Data_column17 As New DataColumn("Terminated_BlackorAfricanAmerican_B_3")
        Data_column17.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column17)
        Dim Data_column18 As New DataColumn("Terminated_HispanicorLatino_H_3")
        Data_column18.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column18)
        Dim Data_column19 As New DataColumn("Terminated_AsianPacificIslander_A_3")
        Data_column19.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column19)
        Dim Data_column20 As New DataColumn("Terminated_NativeHawaiian_I_3")
        Data_column20.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column20)
        Dim Data_column21 As New DataColumn("Terminated_AmericanIndian_AlaskanNative_N_3")
        Data_column21.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column21)
        Dim Data_column22 As New DataColumn("Terminated_TwoorMoreRaces_T_3")
        Data_column22.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column22)

        ' There are ten percentage columns: male, females, nonminorities and minorities, then the
        ' six races.
        Dim Data_column23 As New DataColumn("Termination_Pool_Male_Per")
        Data_column23.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column23)
        Dim Data_column24 As New DataColumn("Termination_Pool_Females_Per")
        Data_column24.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column24)
        Dim Data_column25 As New DataColumn("Termination_Pool_NonMinorities_Per")
        Data_column25.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column25)
        Dim Data_column26 As New DataColumn("Termination_Pool_Minorities_Per")
        Data_column26.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column26)
        Dim Data_column27 As New DataColumn("Termination_BlackorAfricanAmerican_B_3_Per")
        Data_column27.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column27)
        Dim Data_column28 As New DataColumn("Termination_HispanicorLatino_H_3_Per")
        Data_column28.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column28)
        Dim Data_column29 As New DataColumn("Termination_AsianPacificIslander_A_3_Per")
        Data_column29.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column29)
        Dim Data_column30 As New DataColumn("Termination_NativeHawaiian_I_3_Per")
        Data_column30.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column30)
        Dim Data_column31 As New DataColumn("Termination_AmericanIndian_AlaskanNative_N_3_Per")
        Data_column31.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column31)
        Dim Data_column32 As New DataColumn("Termination_TwoorMoreRaces_T_3_Per")
        Data_column32.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column32)

        ' There are eleven rate columns, one for each pool, total included.
        Dim Data_column33 As New DataColumn("Rate_of_Termination_Total")
        Data_column33.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column33)
        Dim Data_column34 As New DataColumn("Rate_of_Termination_Male")
        Data_column34.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column34)
        Dim Data_column35 As New DataColumn("Rate_of_Termination_Female")
        Data_column35.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column35)
        Dim Data_column36 As New DataColumn("Rate_of_Termination_NonMinorities")
        Data_column36.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column36)
        Dim Data_column37 As New DataColumn("Rate_of_Termination_Minorities")
        Data_column37.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column37)
        Dim Data_column38 As New DataColumn("Rate_of_Termination_BlackorAfricanAmerican_B_3")
        Data_column38.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column38)
        Dim Data_column39 As New DataColumn("Rate_of_Termination_HispanicorLatino_H_3")
        Data_column39.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column39)
        Dim Data_column40 As New DataColumn("Rate_of_Termination_AsianPacificIslander_A_3")
        Data_column40.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column40)
        Dim Data_column41 As New DataColumn("Rate_of_Termination_NativeHawaiian_I_3")
        Data_column41.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column41)
        Dim Data_column42 As New DataColumn("Rate_of_Termination_AmericanIndian_AlaskanNative_N_3")
        Data_column42.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column42)
        Dim Data_column43 As New DataColumn("Rate_of_Termination_TwoorMoreRaces_T_3")
        Data_column43.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column43)

        ' There are eight ratio columns. The sex ratio column Adverse_impct_White is followed by
        ' minorities and the six races, and the report method compares each of these with
        ' nonminorities.
        Dim Data_column44 As New DataColumn("Adverse_impct_White")
        Data_column44.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column44)
        Dim Data_column45 As New DataColumn("Adverse_impct_Minorities")
        Data_column45.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column45)
        Dim Data_column46 As New DataColumn("Adverse_impct_BlackorAfricanAmerican_B_3")
        Data_column46.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column46)
        Dim Data_column47 As New DataColumn("Adverse_impct_HispanicorLatino_H_3")
        Data_column47.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column47)
        Dim Data_column48 As New DataColumn("Adverse_impct_AsianPacificIslander_A_3")
        Data_column48.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column48)
        Dim Data_column49 As New DataColumn("Adverse_impct_NativeHawaiian_I_3")
        Data_column49.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column49)
        Dim Data_column50 As New DataColumn("Adverse_impct_AmericanIndian_AlaskanNative_N_3")
        Data_column50.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column50)
        Dim Data_column51 As New DataColumn("Adverse_impct_TwoorMoreRaces_T_3")
        Data_column51.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column51)

        ' There are eight standard deviation columns. The race columns are filled from tests whose
        ' combined pool is nonminorities plus that race only.
        Dim Data_column52 As New DataColumn("Standard_deviation_white")
        Data_column52.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column52)
        Dim Data_column53 As New DataColumn("Standard_deviation_Minorities")
        Data_column53.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column53)
        Dim Data_column54 As New DataColumn("Standard_deviation_BlackorAfricanAmerican_B_3")
        Data_column54.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column54)
        Dim Data_column55 As New DataColumn("Standard_deviation_HispanicorLatino_H_3")
        Data_column55.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column55)
        Dim Data_column56 As New DataColumn("Standard_deviation_AsianPacificIslander_A_3")
        Data_column56.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column56)
        Dim Data_column57 As New DataColumn("Standard_deviation_NativeHawaiian_I_3")
        Data_column57.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column57)
        Dim Data_column58 As New DataColumn("Standard_deviation_AmericanIndian_AlaskanNative_N_3")
        Data_column58.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column58)
        Dim Data_column59 As New DataColumn("Standard_deviation_TwoorMoreRaces_T_3")
        Data_column59.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column59)

        ' There are eight Fisher columns. Unlike the most-favored report, none of the tests that
        ' fill them is given a standard deviation result.
        Dim Data_column60 As New DataColumn("FishersExactTest_Women")
        Data_column60.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column60)
        Dim Data_column61 As New DataColumn("FishersExactTest_Minorities")
        Data_column61.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column61)
        Dim Data_column62 As New DataColumn("FishersExactTest_BlackorAfricanAmerican_B_3")
        Data_column62.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column62)
        Dim Data_column63 As New DataColumn("FishersExactTest_HispanicorLatino_H_3")
        Data_column63.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column63)
        Dim Data_column64 As New DataColumn("FishersExactTest_AsianPacificIslander_A_3")
        Data_column64.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column64)
        Dim Data_column65 As New DataColumn("FishersExactTest_NativeHawaiian_I_3")
        Data_column65.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column65)
        Dim Data_column66 As New DataColumn("FishersExactTest_AmericanIndian_AlaskanNative_N_3")
        Data_column66.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column66)
        Dim Data_column67 As New DataColumn("FishersExactTest_TwoorMoreRaces_T_3")
        Data_column67.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column67)

        ' Notes is the last column in both schemas. Its position differs only because the
        ' most-favored schema has more columns before it.
        Dim Data_column77 As New DataColumn("Notes")
        Data_column77.DataType = Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(Data_column77)
    End Sub
End Class
