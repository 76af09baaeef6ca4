' Produces the data for the racial-group hiring impact report, in a standard form and a
' most-favored form, for one reporting period and database location. Each public report method
' first rebuilds the shared table through its matching Create_table method. It then runs one query
' for job groups that have external hires and turns each result row into a report row: the counts
' are copied and the AAP_Functions helpers supply the computed values. The table is wrapped in a
' new DataSet, passed to InsertImageDataSet and returned. Later helper calls read values written
' earlier in the same row, so the order of steps matters. Any exception is shown in a message box,
' and the method then returns Nothing.
Imports log4net
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION


''' <summary>
''' Builds the hiring adverse-impact report for racial groups. Each row covers one job group with at
''' least one external hire. It holds the raw applicant and hire counts plus the pool shares, hire
''' rates, impact ratios, two-standard-deviation tests and Fisher exact tests computed from them.
''' There are two reports, a standard one and a most-favored-group one, and each builds its own
''' column set on a new table held in the same field.
''' </summary>
Public Class Step7_RacialGroups

    ''' <summary>
    ''' Both report methods use this field. Each call replaces it with a new table and builds its
    ''' columns first, and the table keeps this name whichever report fills it.
    ''' </summary>
    Dim ImpctAnaly_Data_table As New DataTable("HiringAnalysisStep1_RacialGroups")
    ''' <summary>
    ''' Holds the row being filled in the current loop pass. Both reports assign it from NewRow at
    ''' the top of each pass, so a row already added to the table is not written to again. Between
    ''' calls it still refers to the last row built.
    ''' </summary>
    Dim ImpactHiring_row As DataRow
    ''' <summary>
    ''' Database location given to the constructor. It is passed unchanged both to the query adapter
    ''' and to each new AAP_Functions instance.
    ''' </summary>
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Reporting period given to the constructor. This class passes it only to AAP_Functions and
    ''' does not use it in the query text, so the query itself has no period filter.
    ''' </summary>
    Dim Period_ID As Integer
    ''' <summary>
    ''' Only stores the two values. No table is built and no database is read until a report method
    ''' runs, so one instance can produce either report, and can produce each one more than once.
    ''' </summary>
    Public Sub New(PeriodId As Integer, DBLocation As String)
        Period_ID = PeriodId
        DB_LOCATION = DBLocation
    End Sub

    ''' <summary>
    ''' Builds the standard report. For each job group it computes pool shares, hire rates, impact
    ''' ratios, two-standard-deviation tests and Fisher tests, in that order. The order matters
    ''' because the Fisher calls take the ratio and deviation results already stored in the row as
    ''' inputs. It returns a DataSet holding one table, or Nothing after any error.
    ''' </summary>
    Public Function Generate_ReportStep7_RacialGroups() As DataSet
        Try
            ' A new helper object is made on every call from the stored period and location. All
            ' the shares, rates and tests below come from this one instance, and it also handles
            ' InsertImageDataSet at the end.
            Dim ImpctAnaly As New EVRAZO.FUNCTIONS.AAP_Functions(Period_ID, DB_LOCATION)

            'supported data
            'find Job Groups in employee table
            'analyze external hires table
            'This function  will compare the total of applicant and the total of external hires by job and race with the Over Availability table
            'and determine if there is or not an adverse impact.
            Call Create_table_ImpactHiring()
            ' The bracketed derived table lists each distinct job group code among employees whose
            ' Emp_CorporateInit, in upper case, is not X. A row where that field is Null fails the
            ' comparison and is left out as well. The joins keep only codes found in all three
            ' sources, and the WHERE clause drops groups with no external hires. JobGrpCode joins
            ' code and name, so code 2 with the name Clerical becomes '2 - Clerical'. The outer
            ' ORDER BY sorts rows by code.
            Dim DBAdapted As New EVRAZO_CONNECTION.ADAPTER("SELECT tblImpactAnalysisHiring.Applicant_Job_Total, tblImpactAnalysisHiring.Applicant_Job_Male, tblImpactAnalysisHiring.Applicant_Job_Female, tblImpactAnalysisHiring.Applicant_Job_SexUnknown, tblImpactAnalysisHiring.Applicant_Job_NonMinorities, tblImpactAnalysisHiring.Applicant_Job_Minorities, tblImpactAnalysisHiring.Applicant_Job_RaceUnknown, tblImpactAnalysisHiring.External_Hires_Total, tblImpactAnalysisHiring.External_Hires_Males, tblImpactAnalysisHiring.External_Hires_Female, tblImpactAnalysisHiring.External_Hires_NonMinorities, tblImpactAnalysisHiring.External_Hires_Minorities, tblImpactAnalysisHiring.Applicant_BlackorAfricanAmerican_B_1, tblImpactAnalysisHiring.Hire_BlackorAfricanAmerican_B_1, tblImpactAnalysisHiring.Applicant_HispanicorLatino_H_1, tblImpactAnalysisHiring.Hire_HispanicorLatino_H_1, tblImpactAnalysisHiring.Applicant_AsianPacificIslander_A_1, tblImpactAnalysisHiring.Hire_AsianPacificIslander_A_1, tblImpactAnalysisHiring.Applicant_NativeHawaiian_I_1, tblImpactAnalysisHiring.Hire_NativeHawaiian_I_1, tblImpactAnalysisHiring.Applicant_AmericanIndian_AlaskanNative_N_1, tblImpactAnalysisHiring.Hire_AmericanIndian_AlaskanNative_N_1, tblImpactAnalysisHiring.Applicant_TwoorMoreRaces_T_1, tblImpactAnalysisHiring.Hire_TwoorMoreRaces_T_1,  tblImpactAnalysisHiring.Notes ,JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisHiring ON JGCode.JCode = tblImpactAnalysisHiring.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode Where tblImpactAnalysisHiring.External_Hires_Total <> 0 ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim DBDataTable As New DataSet
            ' RETURN_FILLED_DATASET replaces the empty DataSet made on the line above. If it gives
            ' Nothing, or a DataSet with no tables, the loop is skipped. The method still returns
            ' a DataSet whose table has every column and no rows.
            DBDataTable = DBAdapted.RETURN_FILLED_DATASET
            If Not DBDataTable Is Nothing Then

                If DBDataTable.Tables.Count > 0 Then

                    ' Only the first table of the result is read. Report rows are added in the
                    ' order the query returns them, which is job group code order.
                    With DBDataTable.Tables(0)


                        'For each row in the table
                        For Each row__ImpctAnaly As DataRow In .Rows

                            ' NewRow gives a row with this table's columns but does not add it to
                            ' the table. The row joins the table only at Rows.Add below, after
                            ' every column has been set.
                            ImpactHiring_row = ImpctAnaly_Data_table.NewRow
                            ImpactHiring_row("JobGrpCode") = row__ImpctAnaly("JobGrpCode")

                            ' The counts are copied as the query returns them into String columns,
                            ' so they are stored as text. A Null count copies across here without
                            ' error. The CInt conversions below throw InvalidCastException on it,
                            ' which sends the whole report to the Catch block.
                            ImpactHiring_row("Applicant_Job_Total") = row__ImpctAnaly("Applicant_Job_Total")
                            ImpactHiring_row("Applicant_Job_Male") = row__ImpctAnaly("Applicant_Job_Male")
                            ImpactHiring_row("Applicant_Job_Female") = row__ImpctAnaly("Applicant_Job_Female")
                            ImpactHiring_row("Applicant_Job_SexUnknown") = row__ImpctAnaly("Applicant_Job_SexUnknown")
                            ImpactHiring_row("Applicant_Job_NonMinorities") = row__ImpctAnaly("Applicant_Job_NonMinorities")
                            ImpactHiring_row("Applicant_Job_Minorities") = row__ImpctAnaly("Applicant_Job_Minorities")
                            ImpactHiring_row("Applicant_Job_RaceUnknown") = row__ImpctAnaly("Applicant_Job_RaceUnknown")
                            ImpactHiring_row("Applicant_BlackorAfricanAmerican_B_1") = row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")
                            ImpactHiring_row("Applicant_HispanicorLatino_H_1") = row__ImpctAnaly("Applicant_HispanicorLatino_H_1")
                            ImpactHiring_row("Applicant_AsianPacificIslander_A_1") = row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")
                            ImpactHiring_row("Applicant_NativeHawaiian_I_1") = row__ImpctAnaly("Applicant_NativeHawaiian_I_1")
                            ImpactHiring_row("Applicant_AmericanIndian_AlaskanNative_N_1") = row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")
                            ImpactHiring_row("Applicant_TwoorMoreRaces_T_1") = row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")
                            ImpactHiring_row("External_Hires_Total") = row__ImpctAnaly("External_Hires_Total")
                            ImpactHiring_row("External_Hires_Males") = row__ImpctAnaly("External_Hires_Males")
                            ImpactHiring_row("External_Hires_Female") = row__ImpctAnaly("External_Hires_Female")
                            ImpactHiring_row("External_Hires_NonMinorities") = row__ImpctAnaly("External_Hires_NonMinorities")
                            ImpactHiring_row("External_Hires_Minorities") = row__ImpctAnaly("External_Hires_Minorities")
                            ImpactHiring_row("Hire_BlackorAfricanAmerican_B_1") = row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")
                            ImpactHiring_row("Hire_HispanicorLatino_H_1") = row__ImpctAnaly("Hire_HispanicorLatino_H_1")
                            ImpactHiring_row("Hire_AsianPacificIslander_A_1") = row__ImpctAnaly("Hire_AsianPacificIslander_A_1")
                            ImpactHiring_row("Hire_NativeHawaiian_I_1") = row__ImpctAnaly("Hire_NativeHawaiian_I_1")
                            ImpactHiring_row("Hire_AmericanIndian_AlaskanNative_N_1") = row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")
                            ImpactHiring_row("Hire_TwoorMoreRaces_T_1") = row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")

                            ' Every pool share passes the job's total applicant count first and
                            ' the group's count second. With 50 applicants, 20 of them male, the
                            ' call is Percentage(50, 20). The six race-group shares also take the
                            ' full total as their first argument, not the count of applicants
                            ' whose race is known.
                            ImpactHiring_row("Percentage_Pool_Male") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Male")))
                            ImpactHiring_row("Percentage_Pool_Females") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Female")))
                            ImpactHiring_row("Percentage_Pool_SexUnknown") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_SexUnknown")))
                            ImpactHiring_row("Percentage_Pool_NonMinorities") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")))
                            ImpactHiring_row("Percentage_Pool_Minorities") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")))
                            ImpactHiring_row("Percentage_Pool_RaceUnknown") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown")))
                            ImpactHiring_row("Percentage_Pool_BlackorAfricanAmerican_B_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")))
                            ImpactHiring_row("Percentage_Pool_HispanicorLatino_H_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")))
                            ImpactHiring_row("Percentage_Pool_AsianPacificIslander_A_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")))
                            ImpactHiring_row("Percentage_Pool_NativeHawaiian_I_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")))
                            ImpactHiring_row("Percentage_Pool_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")))
                            ImpactHiring_row("Percentage_Pool_TwoorMoreRaces_T_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")))

                            ' Each hire rate passes a group's applicant count first and that
                            ' group's hires second. For example, 40 female applicants with 4
                            ' female hires give RateofSubmission(40, 4). Rate_of_Hire_Total pairs
                            ' all applicants with all external hires, and the query's WHERE clause
                            ' keeps that hire total from being 0. Group applicant counts can still
                            ' be 0.
                            ImpactHiring_row("Rate_of_Hire_Total") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("External_Hires_Total")))
                            ImpactHiring_row("Rate_of_Hire_Male") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("External_Hires_Males")))
                            ImpactHiring_row("Rate_of_Hire_Female") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Female")))
                            ImpactHiring_row("Rate_of_Hire_NonMinorities") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")))
                            ImpactHiring_row("Rate_of_Hire_Minorities") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")))
                            ImpactHiring_row("Rate_of_Hire_BlackorAfricanAmerican_B_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")))
                            ImpactHiring_row("Rate_of_Hire_HispanicorLatino_H_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")))
                            ImpactHiring_row("Rate_of_Hire_AsianPacificIslander_A_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")))
                            ImpactHiring_row("Rate_of_Hire_NativeHawaiian_I_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")))
                            ImpactHiring_row("Rate_of_Hire_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")))
                            ImpactHiring_row("Rate_of_Hire_TwoorMoreRaces_T_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")))


                            ' ImpactRatio takes the reference group's applicants, the compared
                            ' group's applicants, the reference group's hires and the compared
                            ' group's hires, in that order. For women the reference is men, so 30
                            ' male and 20 female applicants with 6 and 2 hires give
                            ' ImpactRatio(30, 20, 6, 2). For minorities the reference is
                            ' non-minorities.
                            ImpactHiring_row("Adverse_impct_Women") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Males")), CInt(row__ImpctAnaly("External_Hires_Female")))
                            ImpactHiring_row("Adverse_impct_Minorities") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")))
                            ' Each race group is compared with the whole non-minority count, for
                            ' both applicants and hires, not with the other race groups. All six
                            ' lines share this shape and differ only in which group's applicant
                            ' and hire columns they pass.
                            ImpactHiring_row("Adverse_impct_BlackorAfricanAmerican_B_1") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")))
                            ImpactHiring_row("Adverse_impct_HispanicorLatino_H_1") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")))
                            ImpactHiring_row("Adverse_impct_AsianPacificIslander_A_1") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")))
                            ImpactHiring_row("Adverse_impct_NativeHawaiian_I_1") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")))
                            ImpactHiring_row("Adverse_impct_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")))
                            ImpactHiring_row("Adverse_impct_TwoorMoreRaces_T_1") = ImpctAnaly.ImpactRatio(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")))

                            ' The pool given to the test leaves out applicants of unknown sex: 65
                            ' applicants with 5 of unknown sex pass 60 as the first argument. Male
                            ' and female applicants follow, then all external hires, then male and
                            ' female hires. The hire total is passed as stored, without any
                            ' unknown-sex deduction.
                            ImpactHiring_row("Standard_deviation_Women") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_SexUnknown"))), CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Total")), CInt(row__ImpctAnaly("External_Hires_Males")), CInt(row__ImpctAnaly("External_Hires_Female")))
                            ' The minority test has the same shape but removes applicants of
                            ' unknown race from the pool. So 80 applicants with 8 of unknown race
                            ' pass 72, followed by non-minority and minority applicants and the
                            ' matching hire counts.
                            ImpactHiring_row("Standard_deviation_Minorities") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_Total")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")))

                            ' For a single race group the pool is only non-minorities plus that
                            ' group. For example, 30 non-minority and 12 Black applicants give a
                            ' pool of 42, and 6 plus 1 hires give 7. Applicants and hires in the
                            ' other race groups take no part in these six tests.
                            ImpactHiring_row("Standard_deviation_BlackorAfricanAmerican_B_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")) + CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), (CInt(row__ImpctAnaly("External_Hires_NonMinorities")) + CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1"))), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")))
                            ImpactHiring_row("Standard_deviation_HispanicorLatino_H_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")) + CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), (CInt(row__ImpctAnaly("External_Hires_NonMinorities")) + CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1"))), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")))
                            ImpactHiring_row("Standard_deviation_AsianPacificIslander_A_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")) + CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), (CInt(row__ImpctAnaly("External_Hires_NonMinorities")) + CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1"))), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")))
                            ImpactHiring_row("Standard_deviation_NativeHawaiian_I_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")) + CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), (CInt(row__ImpctAnaly("External_Hires_NonMinorities")) + CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1"))), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")))
                            ImpactHiring_row("Standard_deviation_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")) + CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), (CInt(row__ImpctAnaly("External_Hires_NonMinorities")) + CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1"))), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")))
                            ImpactHiring_row("Standard_deviation_TwoorMoreRaces_T_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")) + CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), (CInt(row__ImpctAnaly("External_Hires_NonMinorities")) + CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1"))), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")))

                            ' The Fisher calls read back the impact ratio and deviation result
                            ' just written to this row, so the ImpactRatio and
                            ' TwoStandardDeviationTest lines must stay above them. The ratio goes
                            ' through CStr. The deviation value is passed as the stored object.
                            ' The last argument is True only for the women comparison.
                            ImpactHiring_row("FishersExactTest_Women") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Males")), CInt(row__ImpctAnaly("External_Hires_Female")), CStr(ImpactHiring_row("Adverse_impct_Women")), ImpactHiring_row("Standard_deviation_Women"), True)
                            ' For minorities and for every race group the first argument is the
                            ' job's full applicant total, not the pairwise pool used by the
                            ' deviation tests above. The final flag is False in each of these
                            ' calls.
                            ImpactHiring_row("FishersExactTest_Minorities") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")), CStr(ImpactHiring_row("Adverse_impct_Minorities")), ImpactHiring_row("Standard_deviation_Minorities"), False)
                            ImpactHiring_row("FishersExactTest_BlackorAfricanAmerican_B_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")), CStr(ImpactHiring_row("Adverse_impct_BlackorAfricanAmerican_B_1")), ImpactHiring_row("Standard_deviation_BlackorAfricanAmerican_B_1"), False)
                            ImpactHiring_row("FishersExactTest_HispanicorLatino_H_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")), CStr(ImpactHiring_row("Adverse_impct_HispanicorLatino_H_1")), ImpactHiring_row("Standard_deviation_HispanicorLatino_H_1"), False)
                            ImpactHiring_row("FishersExactTest_AsianPacificIslander_A_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")), CStr(ImpactHiring_row("Adverse_impct_AsianPacificIslander_A_1")), ImpactHiring_row("Standard_deviation_AsianPacificIslander_A_1"), False)
                            ImpactHiring_row("FishersExactTest_NativeHawaiian_I_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")), CStr(ImpactHiring_row("Adverse_impct_NativeHawaiian_I_1")), ImpactHiring_row("Standard_deviation_NativeHawaiian_I_1"), False)
                            ImpactHiring_row("FishersExactTest_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")), CStr(ImpactHiring_row("Adverse_impct_AmericanIndian_AlaskanNative_N_1")), ImpactHiring_row("Standard_deviation_AmericanIndian_AlaskanNative_N_1"), False)
                            ImpactHiring_row("FishersExactTest_TwoorMoreRaces_T_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")), CStr(ImpactHiring_row("Adverse_impct_TwoorMoreRaces_T_1")), ImpactHiring_row("Standard_deviation_TwoorMoreRaces_T_1"), False)


                            ' Notes is copied last, exactly as read, and takes no part in any
                            ' calculation.
                            ImpactHiring_row("Notes") = row__ImpctAnaly("Notes")

                            ' The row is added only after all of its columns are set. An exception
                            ' earlier in this pass leaves it out, and the Catch block then
                            ' discards the whole table anyway.
                            ImpctAnaly_Data_table.Rows.Add(ImpactHiring_row)

                        Next

                    End With

                End If

            End If

            ' A fresh DataSet is made on each call. A DataTable can belong to only one DataSet at
            ' a time. Create_table_ImpactHiring made a new table at the start of this call, so
            ' this Add does not clash with a DataSet returned by an earlier call.
            Dim ds As New DataSet
            ds.Tables.Add(ImpctAnaly_Data_table)

            ' InsertImageDataSet receives the finished DataSet after the report table is in it.
            ' Anything it adds therefore sits alongside that table in what the caller gets back.
            ImpctAnaly.InsertImageDataSet(ds)

            ' Return is inside the Try, so the caller gets a DataSet only when every step above
            ' has succeeded.
            Return ds
        Catch ex As Exception
            ' On any exception the message is shown in a modal box. The function then ends without
            ' a Return, so it gives Nothing. Callers must check for Nothing, and any rows already
            ' built are lost with the table.
            MsgBox(ex.Message, vbOKOnly, "Exception")
        End Try


    End Function

    ''' <summary>
    ''' Builds the most-favored form of the report. Besides the standard counts, shares and rates,
    ''' it adds a non-minority W_1 column to each set of results and names the most-favored group
    ''' for each comparison. The race-group deviation and Fisher tests are driven by values that the
    ''' most-favored helper calls take part in producing. The steps in each pass must keep their
    ''' order, because later calls read Z1_column, the impact values and the deviation results set
    ''' earlier in the same row.
    ''' </summary>
    Public Function Generate_ReportStep7_RacialGroups_MostFavored() As DataSet

        Try
            ' As in the standard report, a new helper is made per call from the stored period and
            ' location. It serves every calculation and the final InsertImageDataSet.
            Dim ImpctAnaly As New EVRAZO.FUNCTIONS.AAP_Functions(Period_ID, DB_LOCATION)

            'Supported Data
            'find Job Groups in employee table
            'analyze external hires table
            'This function  will compare the total of applicant and the total of external hires by job and race with the Over Availability table
            'and determine if there is or not an adverse impact.
            Call Create_table_ImpactHiring_MostFavored()
            ' The query text is identical to the standard report's. Both reports therefore cover
            ' the same job groups and emit their rows in the same code order. A change to one
            ' query text is needed in the other to keep the two reports aligned row for row.
            Dim DBAdapted As New EVRAZO_CONNECTION.ADAPTER("SELECT tblImpactAnalysisHiring.Applicant_Job_Total, tblImpactAnalysisHiring.Applicant_Job_Male, tblImpactAnalysisHiring.Applicant_Job_Female, tblImpactAnalysisHiring.Applicant_Job_SexUnknown, tblImpactAnalysisHiring.Applicant_Job_NonMinorities, tblImpactAnalysisHiring.Applicant_Job_Minorities, tblImpactAnalysisHiring.Applicant_Job_RaceUnknown, tblImpactAnalysisHiring.External_Hires_Total, tblImpactAnalysisHiring.External_Hires_Males, tblImpactAnalysisHiring.External_Hires_Female, tblImpactAnalysisHiring.External_Hires_NonMinorities, tblImpactAnalysisHiring.External_Hires_Minorities, tblImpactAnalysisHiring.Applicant_BlackorAfricanAmerican_B_1, tblImpactAnalysisHiring.Hire_BlackorAfricanAmerican_B_1, tblImpactAnalysisHiring.Applicant_HispanicorLatino_H_1, tblImpactAnalysisHiring.Hire_HispanicorLatino_H_1, tblImpactAnalysisHiring.Applicant_AsianPacificIslander_A_1, tblImpactAnalysisHiring.Hire_AsianPacificIslander_A_1, tblImpactAnalysisHiring.Applicant_NativeHawaiian_I_1, tblImpactAnalysisHiring.Hire_NativeHawaiian_I_1, tblImpactAnalysisHiring.Applicant_AmericanIndian_AlaskanNative_N_1, tblImpactAnalysisHiring.Hire_AmericanIndian_AlaskanNative_N_1, tblImpactAnalysisHiring.Applicant_TwoorMoreRaces_T_1, tblImpactAnalysisHiring.Hire_TwoorMoreRaces_T_1,  tblImpactAnalysisHiring.Notes ,JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN tblImpactAnalysisHiring ON JGCode.JCode = tblImpactAnalysisHiring.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode Where tblImpactAnalysisHiring.External_Hires_Total <> 0 ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim DBDataTable As New DataSet
            ' As in the standard report, Nothing or a DataSet with no tables skips the loop. The
            ' result is a returned table that has every most-favored column and no rows.
            DBDataTable = DBAdapted.RETURN_FILLED_DATASET
            If Not DBDataTable Is Nothing Then

                If DBDataTable.Tables.Count > 0 Then

                    With DBDataTable.Tables(0)

                        ' Z1 and Z2 are declared once for the whole loop, not per row, and start
                        ' at 0. They are passed to MostFavored_ValuesFor_FisherExactTest and are
                        ' then read by the W_1 and race-group Fisher tests in the same pass.
                        Dim Z1 As Integer
                        Dim Z2 As Integer
                        ' Set each pass from MostFavoredWBHAPNT. It feeds two later steps: the
                        ' long-name MostFavored_BHAPNT column and the
                        ' MostFavored_ValuesFor_FisherExactTest call.
                        Dim Z1_column As String

                        ' Holds the structure returned by ImpactRatioMostFavoredWBHAPNT for one
                        ' row. It is overwritten in each pass before any of its values are read.
                        Dim Group__temp As EVRAZO.FUNCTIONS.Group

                        'For each row in the table
                        For Each row__ImpctAnaly As DataRow In .Rows

                            ' A fresh row is taken for each job group, filled in the order below
                            ' and added to the table only at the end of the pass.
                            ImpactHiring_row = ImpctAnaly_Data_table.NewRow
                            ImpactHiring_row("JobGrpCode") = row__ImpctAnaly("JobGrpCode")

                            ' Counts are copied into text columns as in the standard report. A
                            ' Null count passes here without error but fails at the first CInt
                            ' below.
                            ImpactHiring_row("Applicant_Job_Total") = row__ImpctAnaly("Applicant_Job_Total")
                            ImpactHiring_row("Applicant_Job_Male") = row__ImpctAnaly("Applicant_Job_Male")
                            ImpactHiring_row("Applicant_Job_Female") = row__ImpctAnaly("Applicant_Job_Female")
                            ImpactHiring_row("Applicant_Job_SexUnknown") = row__ImpctAnaly("Applicant_Job_SexUnknown")
                            ImpactHiring_row("Applicant_Job_NonMinorities") = row__ImpctAnaly("Applicant_Job_NonMinorities")
                            ImpactHiring_row("Applicant_Job_Minorities") = row__ImpctAnaly("Applicant_Job_Minorities")
                            ImpactHiring_row("Applicant_Job_RaceUnknown") = row__ImpctAnaly("Applicant_Job_RaceUnknown")
                            ImpactHiring_row("Applicant_BlackorAfricanAmerican_B_1") = row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")
                            ImpactHiring_row("Applicant_HispanicorLatino_H_1") = row__ImpctAnaly("Applicant_HispanicorLatino_H_1")
                            ImpactHiring_row("Applicant_AsianPacificIslander_A_1") = row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")
                            ImpactHiring_row("Applicant_NativeHawaiian_I_1") = row__ImpctAnaly("Applicant_NativeHawaiian_I_1")
                            ImpactHiring_row("Applicant_AmericanIndian_AlaskanNative_N_1") = row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")
                            ImpactHiring_row("Applicant_TwoorMoreRaces_T_1") = row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")
                            ImpactHiring_row("External_Hires_Total") = row__ImpctAnaly("External_Hires_Total")
                            ImpactHiring_row("External_Hires_Males") = row__ImpctAnaly("External_Hires_Males")
                            ImpactHiring_row("External_Hires_Female") = row__ImpctAnaly("External_Hires_Female")
                            ImpactHiring_row("External_Hires_NonMinorities") = row__ImpctAnaly("External_Hires_NonMinorities")
                            ImpactHiring_row("External_Hires_Minorities") = row__ImpctAnaly("External_Hires_Minorities")
                            ImpactHiring_row("Hire_BlackorAfricanAmerican_B_1") = row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")
                            ImpactHiring_row("Hire_HispanicorLatino_H_1") = row__ImpctAnaly("Hire_HispanicorLatino_H_1")
                            ImpactHiring_row("Hire_AsianPacificIslander_A_1") = row__ImpctAnaly("Hire_AsianPacificIslander_A_1")
                            ImpactHiring_row("Hire_NativeHawaiian_I_1") = row__ImpctAnaly("Hire_NativeHawaiian_I_1")
                            ImpactHiring_row("Hire_AmericanIndian_AlaskanNative_N_1") = row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")
                            ImpactHiring_row("Hire_TwoorMoreRaces_T_1") = row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")

                            ' The first six shares pass exactly the same arguments as in the
                            ' standard report: the full applicant total first, then the group
                            ' count.
                            ImpactHiring_row("Percentage_Pool_Male") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Male")))
                            ImpactHiring_row("Percentage_Pool_Females") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Female")))
                            ImpactHiring_row("Percentage_Pool_SexUnknown") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_SexUnknown")))
                            ImpactHiring_row("Percentage_Pool_NonMinorities") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")))
                            ImpactHiring_row("Percentage_Pool_Minorities") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")))
                            ImpactHiring_row("Percentage_Pool_RaceUnknown") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown")))
                            ' The W_1 share passes the same arguments as
                            ' Percentage_Pool_NonMinorities. With 50 applicants, 30 of them
                            ' non-minority, both calls receive Percentage(50, 30).
                            ImpactHiring_row("Percentage_Pool_W_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")))
                            ImpactHiring_row("Percentage_Pool_BlackorAfricanAmerican_B_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")))
                            ImpactHiring_row("Percentage_Pool_HispanicorLatino_H_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")))
                            ImpactHiring_row("Percentage_Pool_AsianPacificIslander_A_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")))
                            ImpactHiring_row("Percentage_Pool_NativeHawaiian_I_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")))
                            ImpactHiring_row("Percentage_Pool_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")))
                            ImpactHiring_row("Percentage_Pool_TwoorMoreRaces_T_1") = ImpctAnaly.Percentage(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")))

                            ' Hire rates keep the standard report's argument order, applicants
                            ' first and hires second. The query guarantees that the total hire
                            ' count is not 0.
                            ImpactHiring_row("Rate_of_Hire_Total") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("External_Hires_Total")))
                            ImpactHiring_row("Rate_of_Hire_Male") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("External_Hires_Males")))
                            ImpactHiring_row("Rate_of_Hire_Female") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Female")))
                            ImpactHiring_row("Rate_of_Hire_NonMinorities") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")))
                            ImpactHiring_row("Rate_of_Hire_Minorities") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")))
                            ' Rate_of_Hire_W_1 passes the same non-minority applicant and hire
                            ' counts as Rate_of_Hire_NonMinorities just above.
                            ImpactHiring_row("Rate_of_Hire_W_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")))
                            ImpactHiring_row("Rate_of_Hire_BlackorAfricanAmerican_B_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")))
                            ImpactHiring_row("Rate_of_Hire_HispanicorLatino_H_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")))
                            ImpactHiring_row("Rate_of_Hire_AsianPacificIslander_A_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")))
                            ImpactHiring_row("Rate_of_Hire_NativeHawaiian_I_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")))
                            ImpactHiring_row("Rate_of_Hire_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")))
                            ImpactHiring_row("Rate_of_Hire_TwoorMoreRaces_T_1") = ImpctAnaly.RateofSubmission(CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")))


                            ' Both values are set to Integer.MinValue afresh in every pass, before
                            ' MostFavoredWBHAPNT receives them. What reaches the W_1 and
                            ' race-group deviation tests below therefore comes from this row's
                            ' call or is still Integer.MinValue. It never comes from an earlier
                            ' row.
                            Dim Race1_ptr As Integer = Integer.MinValue
                            Dim Race2_ptr As Integer = Integer.MinValue

                            ' For the sex comparison, MostFavored gets male applicants, female
                            ' applicants, male hires and female hires, in that order. The flag is
                            ' True here, as in every women comparison in both reports. Its result
                            ' is stored as it comes back.
                            ImpactHiring_row("MostFavored_Female") = ImpctAnaly.MostFavored(CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Males")), CInt(row__ImpctAnaly("External_Hires_Female")), True)
                            ' The minority comparison uses the same call with non-minority and
                            ' minority counts and a False flag. Unlike the sex result, its value
                            ' goes through MostFavoredNonMinMinToLongNames before it is stored.
                            ImpactHiring_row("MostFavored_Minorities") = ImpctAnaly.MostFavoredNonMinMinToLongNames(ImpctAnaly.MostFavored(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")), False))
                            ' MostFavoredWBHAPNT takes seven applicant counts in a fixed order:
                            ' non-minority, Black, Hispanic, Asian/Pacific Islander, Native
                            ' Hawaiian, American Indian/Alaskan Native and Two or More Races. The
                            ' seven hire counts follow in the same order, then Race1_ptr and
                            ' Race2_ptr. Its string result is kept in Z1_column for the two later
                            ' calls.
                            Z1_column = ImpctAnaly.MostFavoredWBHAPNT(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")), Race1_ptr, Race2_ptr)
                            ' The column stores the long-name form of Z1_column. Z1_column itself
                            ' stays in its returned form for
                            ' MostFavored_ValuesFor_FisherExactTest.
                            ImpactHiring_row("MostFavored_BHAPNT") = ImpctAnaly.MostFavoredWBHAPNTToLongNames(Z1_column)

                            ' ImpactRatioMostFavored keeps ImpactRatio's argument order, with the
                            ' reference group's counts before the compared group's. It adds the
                            ' same True or False flag that the MostFavored calls use.
                            ImpactHiring_row("Adverse_impct_Women") = ImpctAnaly.ImpactRatioMostFavored(CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Males")), CInt(row__ImpctAnaly("External_Hires_Female")), True)
                            ImpactHiring_row("Adverse_impct_Minorities") = ImpctAnaly.ImpactRatioMostFavored(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")), False)
                            ' One call yields the impact values for non-minorities and all six
                            ' race groups together. It takes the same fourteen counts, in the same
                            ' order, as MostFavoredWBHAPNT above.
                            Group__temp = ImpctAnaly.ImpactRatioMostFavoredWBHAPNT(CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")))

                            ' Each value of the returned group goes to its matching column: WValue
                            ' to W_1, BValue to Black, HValue to Hispanic, AValue to Asian/Pacific
                            ' Islander. The remaining assignments follow on the next lines.
                            ImpactHiring_row("Adverse_impct_W_1") = Group__temp.WValue
                            ImpactHiring_row("Adverse_impct_BlackorAfricanAmerican_B_1") = Group__temp.BValue
                            ImpactHiring_row("Adverse_impct_HispanicorLatino_H_1") = Group__temp.HValue
                            ImpactHiring_row("Adverse_impct_AsianPacificIslander_A_1") = Group__temp.AValue
                            ' PValue is stored in the NativeHawaiian column, NValue in American
                            ' Indian/Alaskan Native and TValue in Two or More Races.
                            ImpactHiring_row("Adverse_impct_NativeHawaiian_I_1") = Group__temp.PValue
                            ImpactHiring_row("Adverse_impct_AmericanIndian_AlaskanNative_N_1") = Group__temp.NValue
                            ImpactHiring_row("Adverse_impct_TwoorMoreRaces_T_1") = Group__temp.TValue

                            ' The sex and minority deviation tests use the MostFavored variant
                            ' with the same pools as the standard report. For example, 65
                            ' applicants less 5 of unknown sex gives 60. The variant also takes
                            ' the True or False flag.
                            ImpactHiring_row("Standard_deviation_Women") = ImpctAnaly.TwoStandardDeviationTestMostFavored((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_SexUnknown"))), CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Total")), CInt(row__ImpctAnaly("External_Hires_Males")), CInt(row__ImpctAnaly("External_Hires_Female")), True)
                            ImpactHiring_row("Standard_deviation_Minorities") = ImpctAnaly.TwoStandardDeviationTestMostFavored((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_Total")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")), False)
                            ' The W_1 and race-group tests all use the known-race applicant pool
                            ' and all external hires: 100 applicants with 4 of unknown race give
                            ' 96. Race1_ptr is the second argument and Race2_ptr the fifth, where
                            ' the standard report passes the reference group's applicants and
                            ' hires. The third and sixth arguments are the compared group's
                            ' applicants and hires.
                            ImpactHiring_row("Standard_deviation_W_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), Race1_ptr, CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Total")), Race2_ptr, CInt(row__ImpctAnaly("External_Hires_NonMinorities")))
                            ' The remaining race groups repeat the W_1 pattern and change only the
                            ' group's applicant and hire columns.
                            ImpactHiring_row("Standard_deviation_BlackorAfricanAmerican_B_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), Race1_ptr, CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("External_Hires_Total")), Race2_ptr, CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")))
                            ImpactHiring_row("Standard_deviation_HispanicorLatino_H_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), Race1_ptr, CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("External_Hires_Total")), Race2_ptr, CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")))
                            ImpactHiring_row("Standard_deviation_AsianPacificIslander_A_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), Race1_ptr, CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("External_Hires_Total")), Race2_ptr, CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")))
                            ImpactHiring_row("Standard_deviation_NativeHawaiian_I_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), Race1_ptr, CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("External_Hires_Total")), Race2_ptr, CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")))
                            ImpactHiring_row("Standard_deviation_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), Race1_ptr, CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("External_Hires_Total")), Race2_ptr, CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")))
                            ImpactHiring_row("Standard_deviation_TwoorMoreRaces_T_1") = ImpctAnaly.TwoStandardDeviationTest((CInt(row__ImpctAnaly("Applicant_Job_Total")) - CInt(row__ImpctAnaly("Applicant_Job_RaceUnknown"))), Race1_ptr, CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("External_Hires_Total")), Race2_ptr, CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")))

                            ' The women and minority Fisher tests are built exactly as in the
                            ' standard report. They likewise read the impact and deviation results
                            ' already written to this row.
                            ImpactHiring_row("FishersExactTest_Women") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_Male")), CInt(row__ImpctAnaly("Applicant_Job_Female")), CInt(row__ImpctAnaly("External_Hires_Males")), CInt(row__ImpctAnaly("External_Hires_Female")), CStr(ImpactHiring_row("Adverse_impct_Women")), ImpactHiring_row("Standard_deviation_Women"), True)
                            ImpactHiring_row("FishersExactTest_Minorities") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("Applicant_Job_Minorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_Minorities")), CStr(ImpactHiring_row("Adverse_impct_Minorities")), ImpactHiring_row("Standard_deviation_Minorities"), False)

                            ' This call comes after Z1_column is set and before the W_1 and
                            ' race-group Fisher tests, which take Z1 and Z2 as their second and
                            ' fourth arguments. It receives Z1 and Z2, then Z1_column, then each
                            ' group's applicant count followed by its hire count, with
                            ' non-minorities first and the six race groups after them.
                            ImpctAnaly.MostFavored_ValuesFor_FisherExactTest(Z1, Z2, Z1_column, CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")), CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")), CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")), CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")), CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")), CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")))

                            ' For W_1 and every race group, the Fisher test takes the full
                            ' applicant total, then Z1 where the standard report passes
                            ' non-minority applicants, then the group's applicants. Z2 follows
                            ' where the standard report passes non-minority hires, then the
                            ' group's hires. The last three arguments are this row's impact value
                            ' as text, its deviation result and False.
                            ImpactHiring_row("FishersExactTest_W_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), Z1, CInt(row__ImpctAnaly("Applicant_Job_NonMinorities")), Z2, CInt(row__ImpctAnaly("External_Hires_NonMinorities")), CStr(ImpactHiring_row("Adverse_impct_W_1")), ImpactHiring_row("Standard_deviation_W_1"), False)
                            ' The remaining groups follow the same pattern. Each reads the
                            ' Adverse_impct and Standard_deviation columns of its own group, so
                            ' those columns must already be filled.
                            ImpactHiring_row("FishersExactTest_BlackorAfricanAmerican_B_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), Z1, CInt(row__ImpctAnaly("Applicant_BlackorAfricanAmerican_B_1")), Z2, CInt(row__ImpctAnaly("Hire_BlackorAfricanAmerican_B_1")), CStr(ImpactHiring_row("Adverse_impct_BlackorAfricanAmerican_B_1")), ImpactHiring_row("Standard_deviation_BlackorAfricanAmerican_B_1"), False)
                            ImpactHiring_row("FishersExactTest_HispanicorLatino_H_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), Z1, CInt(row__ImpctAnaly("Applicant_HispanicorLatino_H_1")), Z2, CInt(row__ImpctAnaly("Hire_HispanicorLatino_H_1")), CStr(ImpactHiring_row("Adverse_impct_HispanicorLatino_H_1")), ImpactHiring_row("Standard_deviation_HispanicorLatino_H_1"), False)
                            ImpactHiring_row("FishersExactTest_AsianPacificIslander_A_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), Z1, CInt(row__ImpctAnaly("Applicant_AsianPacificIslander_A_1")), Z2, CInt(row__ImpctAnaly("Hire_AsianPacificIslander_A_1")), CStr(ImpactHiring_row("Adverse_impct_AsianPacificIslander_A_1")), ImpactHiring_row("Standard_deviation_AsianPacificIslander_A_1"), False)
                            ImpactHiring_row("FishersExactTest_NativeHawaiian_I_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), Z1, CInt(row__ImpctAnaly("Applicant_NativeHawaiian_I_1")), Z2, CInt(row__ImpctAnaly("Hire_NativeHawaiian_I_1")), CStr(ImpactHiring_row("Adverse_impct_NativeHawaiian_I_1")), ImpactHiring_row("Standard_deviation_NativeHawaiian_I_1"), False)
                            ImpactHiring_row("FishersExactTest_AmericanIndian_AlaskanNative_N_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), Z1, CInt(row__ImpctAnaly("Applicant_AmericanIndian_AlaskanNative_N_1")), Z2, CInt(row__ImpctAnaly("Hire_AmericanIndian_AlaskanNative_N_1")), CStr(ImpactHiring_row("Adverse_impct_AmericanIndian_AlaskanNative_N_1")), ImpactHiring_row("Standard_deviation_AmericanIndian_AlaskanNative_N_1"), False)
                            ImpactHiring_row("FishersExactTest_TwoorMoreRaces_T_1") = ImpctAnaly.FisherExactProbabilityTest(CInt(row__ImpctAnaly("Applicant_Job_Total")), Z1, CInt(row__ImpctAnaly("Applicant_TwoorMoreRaces_T_1")), Z2, CInt(row__ImpctAnaly("Hire_TwoorMoreRaces_T_1")), CStr(ImpactHiring_row("Adverse_impct_TwoorMoreRaces_T_1")), ImpactHiring_row("Standard_deviation_TwoorMoreRaces_T_1"), False)


                            ' Notes is copied last, unchanged, as in the standard report.
                            ImpactHiring_row("Notes") = row__ImpctAnaly("Notes")

                            ' The row joins the table only after every calculation in this pass
                            ' has succeeded.
                            ImpctAnaly_Data_table.Rows.Add(ImpactHiring_row)

                        Next

                    End With

                End If

            End If

            ' As in the standard report, a new DataSet takes the table that
            ' Create_table_ImpactHiring_MostFavored made at the start of this call, so the Add
            ' does not clash with a DataSet returned earlier.
            Dim ds As New DataSet
            ds.Tables.Add(ImpctAnaly_Data_table)

            ' InsertImageDataSet receives the finished DataSet with the report table already in
            ' it, the same as in the standard report.
            ImpctAnaly.InsertImageDataSet(ds)

            ' Reached only when every row was built without an exception.
            Return ds
        Catch ex As Exception
            ' The error is shown in a message box and the function then gives Nothing, dropping
            ' any rows already built.
            MsgBox(ex.Message, vbOKOnly, "Exception")
        End Try
    End Function

    ''' <summary>
    ''' Defines the most-favored report's columns, every one typed String, in the order the returned
    ''' table presents them. Compared with Create_table_ImpactHiring, it adds a W_1 column to the
    ''' pool share, hire rate, impact, deviation and Fisher sets, plus three MostFavored_ columns.
    ''' Every name must match the strings used in Generate_ReportStep7_RacialGroups_MostFavored,
    ''' because writing to a DataRow through a name the table lacks throws ArgumentException.
    ''' </summary>
    Public Sub Create_table_ImpactHiring_MostFavored()
        ' A new table is made first, so no rows or columns from an earlier call of either report,
        ' and no dataset an earlier caller holds, carry over.
        ImpctAnaly_Data_table = New DataTable("HiringAnalysisStep1_RacialGroups")


        ' System.Type.GetType with "System.String" resolves to the String type, as in every column
        ' below. Numeric results are therefore kept as text, and any sort on these columns is
        ' textual, which puts 10 before 9.
        Dim col1 As New DataColumn("JobGrpCode")
        col1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col1)

        ' Applicant counts come first: the job totals by sex and by minority status, then the six
        ' race groups in the fixed order used throughout.
        Dim col2 As New DataColumn("Applicant_Job_Total")
        col2.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col2)
        Dim col3 As New DataColumn("Applicant_Job_Male")
        col3.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col3)
        Dim col4 As New DataColumn("Applicant_Job_Female")
        col4.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col4)
        Dim col5 As New DataColumn("Applicant_Job_SexUnknown")
        col5.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col5)
        Dim col6 As New DataColumn("Applicant_Job_NonMinorities")
        col6.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col6)
        Dim col7 As New DataColumn("Applicant_Job_Minorities")
        col7.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col7)
        Dim col8 As New DataColumn("Applicant_Job_RaceUnknown")
        col8.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col8)
        Dim col9 As New DataColumn("Applicant_BlackorAfricanAmerican_B_1")
        col9.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col9)
        Dim col10 As New DataColumn("Applicant_HispanicorLatino_H_1")
        col10.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col10)
        Dim col11 As New DataColumn("Applicant_AsianPacificIslander_A_1")
        col11.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col11)
        Dim col12 As New DataColumn("Applicant_NativeHawaiian_I_1")
        col12.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col12)
        Dim col13 As New DataColumn("Applicant_AmericanIndian_AlaskanNative_N_1")
        col13.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col13)
        Dim col14 As New DataColumn("Applicant_TwoorMoreRaces_T_1")
        col14.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col14)

        ' Hire counts follow in the same layout. The names mix the plural Males with the singular
        ' Female, and the report code uses them exactly as written here.
        Dim col15 As New DataColumn("External_Hires_Total")
        col15.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col15)
        Dim col16 As New DataColumn("External_Hires_Males")
        col16.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col16)
        Dim col17 As New DataColumn("External_Hires_Female")
        col17.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col17)
        Dim col18 As New DataColumn("External_Hires_NonMinorities")
        col18.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col18)
        Dim col19 As New DataColumn("External_Hires_Minorities")
        col19.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col19)
        Dim col20 As New DataColumn("Hire_BlackorAfricanAmerican_B_1")
        col20.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col20)
        Dim col21 As New DataColumn("Hire_HispanicorLatino_H_1")
        col21.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col21)
        Dim col22 As New DataColumn("Hire_AsianPacificIslander_A_1")
        col22.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col22)
        Dim col23 As New DataColumn("Hire_NativeHawaiian_I_1")
        col23.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col23)
        Dim col24 As New DataColumn("Hire_AmericanIndian_AlaskanNative_N_1")
        col24.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col24)
        Dim col25 As New DataColumn("Hire_TwoorMoreRaces_T_1")
        col25.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col25)

        ' Pool share columns. Percentage_Pool_Females is plural here, while the count columns use
        ' Female.
        Dim col25_1 As New DataColumn("Percentage_Pool_Male")
        col25_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col25_1)
        Dim col26 As New DataColumn("Percentage_Pool_Females")
        col26.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col26)
        Dim col27 As New DataColumn("Percentage_Pool_SexUnknown")
        col27.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col27)
        Dim col28 As New DataColumn("Percentage_Pool_NonMinorities")
        col28.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col28)
        Dim col29 As New DataColumn("Percentage_Pool_Minorities")
        col29.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col29)
        Dim col30 As New DataColumn("Percentage_Pool_RaceUnknown")
        col30.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col30)

        ' The extra non-minority share column sits after RaceUnknown and before the race groups.
        Dim col30_1 As New DataColumn("Percentage_Pool_W_1")
        col30_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col30_1)

        Dim col31 As New DataColumn("Percentage_Pool_BlackorAfricanAmerican_B_1")
        col31.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col31)
        Dim col32 As New DataColumn("Percentage_Pool_HispanicorLatino_H_1")
        col32.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col32)
        Dim col33 As New DataColumn("Percentage_Pool_AsianPacificIslander_A_1")
        col33.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col33)
        Dim col34 As New DataColumn("Percentage_Pool_NativeHawaiian_I_1")
        col34.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col34)
        Dim col35 As New DataColumn("Percentage_Pool_AmericanIndian_AlaskanNative_N_1")
        col35.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col35)
        Dim col36 As New DataColumn("Percentage_Pool_TwoorMoreRaces_T_1")
        col36.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col36)

        ' Hire rate columns, with the overall total first.
        Dim col37 As New DataColumn("Rate_of_Hire_Total")
        col37.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col37)
        Dim col38 As New DataColumn("Rate_of_Hire_Male")
        col38.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col38)
        Dim col39 As New DataColumn("Rate_of_Hire_Female")
        col39.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col39)
        Dim col40 As New DataColumn("Rate_of_Hire_NonMinorities")
        col40.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col40)
        Dim col41 As New DataColumn("Rate_of_Hire_Minorities")
        col41.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col41)

        ' The extra non-minority hire rate sits before the race groups, in the same position as
        ' its share column above.
        Dim col41_1 As New DataColumn("Rate_of_Hire_W_1")
        col41_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col41_1)

        Dim col42 As New DataColumn("Rate_of_Hire_BlackorAfricanAmerican_B_1")
        col42.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col42)
        Dim col43 As New DataColumn("Rate_of_Hire_HispanicorLatino_H_1")
        col43.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col43)
        Dim col44 As New DataColumn("Rate_of_Hire_AsianPacificIslander_A_1")
        col44.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col44)
        Dim col45 As New DataColumn("Rate_of_Hire_NativeHawaiian_I_1")
        col45.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col45)
        Dim col46 As New DataColumn("Rate_of_Hire_AmericanIndian_AlaskanNative_N_1")
        col46.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col46)
        Dim col47 As New DataColumn("Rate_of_Hire_TwoorMoreRaces_T_1")
        col47.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col47)

        ' These three columns hold the MostFavored result for sex, the long name for the minority
        ' result and the long name for Z1_column, in that order.
        Dim col47_0 As New DataColumn("MostFavored_Female")
        col47_0.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col47_0)
        Dim col47_1 As New DataColumn("MostFavored_Minorities")
        col47_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col47_1)
        Dim col47_2 As New DataColumn("MostFavored_BHAPNT")
        col47_2.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col47_2)

        ' Impact columns for sex and for minority status, filled by ImpactRatioMostFavored.
        Dim col48 As New DataColumn("Adverse_impct_Women")
        col48.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col48)
        Dim col49 As New DataColumn("Adverse_impct_Minorities")
        col49.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col49)

        ' Non-minority impact column, filled from the WValue of the returned group.
        Dim col49_1 As New DataColumn("Adverse_impct_W_1")
        col49_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col49_1)

        Dim col50 As New DataColumn("Adverse_impct_BlackorAfricanAmerican_B_1")
        col50.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col50)
        Dim col51 As New DataColumn("Adverse_impct_HispanicorLatino_H_1")
        col51.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col51)
        Dim col52 As New DataColumn("Adverse_impct_AsianPacificIslander_A_1")
        col52.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col52)
        Dim col53 As New DataColumn("Adverse_impct_NativeHawaiian_I_1")
        col53.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col53)
        Dim col54 As New DataColumn("Adverse_impct_AmericanIndian_AlaskanNative_N_1")
        col54.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col54)
        Dim col55 As New DataColumn("Adverse_impct_TwoorMoreRaces_T_1")
        col55.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col55)

        ' Deviation columns for sex and for minority status, filled by the MostFavored variant of
        ' the test.
        Dim col56 As New DataColumn("Standard_deviation_Women")
        col56.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col56)
        Dim col57 As New DataColumn("Standard_deviation_Minorities")
        col57.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col57)

        ' Non-minority deviation column. It is the first of the tests that take Race1_ptr and
        ' Race2_ptr.
        Dim col57_1 As New DataColumn("Standard_deviation_W_1")
        col57_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col57_1)

        Dim col58 As New DataColumn("Standard_deviation_BlackorAfricanAmerican_B_1")
        col58.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col58)
        Dim col59 As New DataColumn("Standard_deviation_HispanicorLatino_H_1")
        col59.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col59)
        Dim col60 As New DataColumn("Standard_deviation_AsianPacificIslander_A_1")
        col60.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col60)
        Dim col61 As New DataColumn("Standard_deviation_NativeHawaiian_I_1")
        col61.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col61)
        Dim col62 As New DataColumn("Standard_deviation_AmericanIndian_AlaskanNative_N_1")
        col62.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col62)
        Dim col63 As New DataColumn("Standard_deviation_TwoorMoreRaces_T_1")
        col63.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col63)

        ' Fisher columns for women and minorities, computed as in the standard report.
        Dim col63_1 As New DataColumn("FishersExactTest_Women")
        col63_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col63_1)

        Dim col63_2 As New DataColumn("FishersExactTest_Minorities")
        col63_2.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col63_2)

        ' Non-minority Fisher column, filled after its impact and deviation columns because it
        ' reads both.
        Dim col63_3 As New DataColumn("FishersExactTest_W_1")
        col63_3.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col63_3)

        Dim col64 As New DataColumn("FishersExactTest_BlackorAfricanAmerican_B_1")
        col64.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col64)
        Dim col65 As New DataColumn("FishersExactTest_HispanicorLatino_H_1")
        col65.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col65)
        Dim col66 As New DataColumn("FishersExactTest_AsianPacificIslander_A_1")
        col66.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col66)
        Dim col67 As New DataColumn("FishersExactTest_NativeHawaiian_I_1")
        col67.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col67)
        Dim col68 As New DataColumn("FishersExactTest_AmericanIndian_AlaskanNative_N_1")
        col68.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col68)
        Dim col69 As New DataColumn("FishersExactTest_TwoorMoreRaces_T_1")
        col69.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col69)


        ' Notes is the last column in this report too.
        Dim col70 As New DataColumn("Notes")
        col70.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col70)

    End Sub


    ''' <summary>
    ''' Defines the standard report's columns, all typed String, in the order they appear in the
    ''' returned table. It has no W_1 or MostFavored_ columns, and the standard report writes to
    ''' none of those names. Writing to any name not created here would throw ArgumentException
    ''' while a row is being filled.
    ''' </summary>
    Public Sub Create_table_ImpactHiring()
        ' A new table is made first, so no rows or columns from an earlier call of either report,
        ' including the most-favored report's extra columns, carry over.
        ImpctAnaly_Data_table = New DataTable("HiringAnalysisStep1_RacialGroups")


        ' The job group label, code and name joined, comes first.
        Dim col1 As New DataColumn("JobGrpCode")
        col1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col1)

        ' Applicant counts by sex and minority status, then the six race groups in the same order
        ' as the hire and result columns.
        Dim col2 As New DataColumn("Applicant_Job_Total")
        col2.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col2)
        Dim col3 As New DataColumn("Applicant_Job_Male")
        col3.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col3)
        Dim col4 As New DataColumn("Applicant_Job_Female")
        col4.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col4)
        Dim col5 As New DataColumn("Applicant_Job_SexUnknown")
        col5.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col5)
        Dim col6 As New DataColumn("Applicant_Job_NonMinorities")
        col6.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col6)
        Dim col7 As New DataColumn("Applicant_Job_Minorities")
        col7.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col7)
        Dim col8 As New DataColumn("Applicant_Job_RaceUnknown")
        col8.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col8)
        Dim col9 As New DataColumn("Applicant_BlackorAfricanAmerican_B_1")
        col9.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col9)
        Dim col10 As New DataColumn("Applicant_HispanicorLatino_H_1")
        col10.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col10)
        Dim col11 As New DataColumn("Applicant_AsianPacificIslander_A_1")
        col11.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col11)
        Dim col12 As New DataColumn("Applicant_NativeHawaiian_I_1")
        col12.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col12)
        Dim col13 As New DataColumn("Applicant_AmericanIndian_AlaskanNative_N_1")
        col13.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col13)
        Dim col14 As New DataColumn("Applicant_TwoorMoreRaces_T_1")
        col14.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col14)

        ' Hire counts in the same layout as the applicant counts, including the Males and Female
        ' spellings used by the report code.
        Dim col15 As New DataColumn("External_Hires_Total")
        col15.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col15)
        Dim col16 As New DataColumn("External_Hires_Males")
        col16.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col16)
        Dim col17 As New DataColumn("External_Hires_Female")
        col17.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col17)
        Dim col18 As New DataColumn("External_Hires_NonMinorities")
        col18.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col18)
        Dim col19 As New DataColumn("External_Hires_Minorities")
        col19.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col19)
        Dim col20 As New DataColumn("Hire_BlackorAfricanAmerican_B_1")
        col20.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col20)
        Dim col21 As New DataColumn("Hire_HispanicorLatino_H_1")
        col21.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col21)
        Dim col22 As New DataColumn("Hire_AsianPacificIslander_A_1")
        col22.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col22)
        Dim col23 As New DataColumn("Hire_NativeHawaiian_I_1")
        col23.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col23)
        Dim col24 As New DataColumn("Hire_AmericanIndian_AlaskanNative_N_1")
        col24.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col24)
        Dim col25 As New DataColumn("Hire_TwoorMoreRaces_T_1")
        col25.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col25)

        ' Pool share columns, with Percentage_Pool_Females spelled in the plural.
        Dim col25_1 As New DataColumn("Percentage_Pool_Male")
        col25_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col25_1)
        Dim col26 As New DataColumn("Percentage_Pool_Females")
        col26.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col26)
        Dim col27 As New DataColumn("Percentage_Pool_SexUnknown")
        col27.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col27)
        Dim col28 As New DataColumn("Percentage_Pool_NonMinorities")
        col28.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col28)
        Dim col29 As New DataColumn("Percentage_Pool_Minorities")
        col29.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col29)
        Dim col30 As New DataColumn("Percentage_Pool_RaceUnknown")
        col30.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col30)
        Dim col31 As New DataColumn("Percentage_Pool_BlackorAfricanAmerican_B_1")
        col31.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col31)
        Dim col32 As New DataColumn("Percentage_Pool_HispanicorLatino_H_1")
        col32.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col32)
        Dim col33 As New DataColumn("Percentage_Pool_AsianPacificIslander_A_1")
        col33.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col33)
        Dim col34 As New DataColumn("Percentage_Pool_NativeHawaiian_I_1")
        col34.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col34)
        Dim col35 As New DataColumn("Percentage_Pool_AmericanIndian_AlaskanNative_N_1")
        col35.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col35)
        Dim col36 As New DataColumn("Percentage_Pool_TwoorMoreRaces_T_1")
        col36.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col36)

        ' Hire rate columns, with the overall total first.
        Dim col37 As New DataColumn("Rate_of_Hire_Total")
        col37.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col37)
        Dim col38 As New DataColumn("Rate_of_Hire_Male")
        col38.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col38)
        Dim col39 As New DataColumn("Rate_of_Hire_Female")
        col39.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col39)
        Dim col40 As New DataColumn("Rate_of_Hire_NonMinorities")
        col40.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col40)
        Dim col41 As New DataColumn("Rate_of_Hire_Minorities")
        col41.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col41)
        Dim col42 As New DataColumn("Rate_of_Hire_BlackorAfricanAmerican_B_1")
        col42.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col42)
        Dim col43 As New DataColumn("Rate_of_Hire_HispanicorLatino_H_1")
        col43.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col43)
        Dim col44 As New DataColumn("Rate_of_Hire_AsianPacificIslander_A_1")
        col44.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col44)
        Dim col45 As New DataColumn("Rate_of_Hire_NativeHawaiian_I_1")
        col45.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col45)
        Dim col46 As New DataColumn("Rate_of_Hire_AmericanIndian_AlaskanNative_N_1")
        col46.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col46)
        Dim col47 As New DataColumn("Rate_of_Hire_TwoorMoreRaces_T_1")
        col47.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col47)

        ' Impact ratio columns: women, minorities, then each race group compared with
        ' non-minorities.
        Dim col48 As New DataColumn("Adverse_impct_Women")
        col48.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col48)
        Dim col49 As New DataColumn("Adverse_impct_Minorities")
        col49.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col49)
        Dim col50 As New DataColumn("Adverse_impct_BlackorAfricanAmerican_B_1")
        col50.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col50)
        Dim col51 As New DataColumn("Adverse_impct_HispanicorLatino_H_1")
        col51.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col51)
        Dim col52 As New DataColumn("Adverse_impct_AsianPacificIslander_A_1")
        col52.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col52)
        Dim col53 As New DataColumn("Adverse_impct_NativeHawaiian_I_1")
        col53.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col53)
        Dim col54 As New DataColumn("Adverse_impct_AmericanIndian_AlaskanNative_N_1")
        col54.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col54)
        Dim col55 As New DataColumn("Adverse_impct_TwoorMoreRaces_T_1")
        col55.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col55)


        ' Two-standard-deviation columns in the same group order as the impact columns.
        Dim col56 As New DataColumn("Standard_deviation_Women")
        col56.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col56)
        Dim col57 As New DataColumn("Standard_deviation_Minorities")
        col57.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col57)
        Dim col58 As New DataColumn("Standard_deviation_BlackorAfricanAmerican_B_1")
        col58.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col58)
        Dim col59 As New DataColumn("Standard_deviation_HispanicorLatino_H_1")
        col59.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col59)
        Dim col60 As New DataColumn("Standard_deviation_AsianPacificIslander_A_1")
        col60.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col60)
        Dim col61 As New DataColumn("Standard_deviation_NativeHawaiian_I_1")
        col61.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col61)
        Dim col62 As New DataColumn("Standard_deviation_AmericanIndian_AlaskanNative_N_1")
        col62.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col62)
        Dim col63 As New DataColumn("Standard_deviation_TwoorMoreRaces_T_1")
        col63.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col63)


        ' Fisher columns. These are filled last in each row, because they read the impact and
        ' deviation columns above.
        Dim col63_1 As New DataColumn("FishersExactTest_Women")
        col63_1.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col63_1)

        Dim col63_2 As New DataColumn("FishersExactTest_Minorities")
        col63_2.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col63_2)

        Dim col64 As New DataColumn("FishersExactTest_BlackorAfricanAmerican_B_1")
        col64.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col64)
        Dim col65 As New DataColumn("FishersExactTest_HispanicorLatino_H_1")
        col65.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col65)
        Dim col66 As New DataColumn("FishersExactTest_AsianPacificIslander_A_1")
        col66.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col66)
        Dim col67 As New DataColumn("FishersExactTest_NativeHawaiian_I_1")
        col67.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col67)
        Dim col68 As New DataColumn("FishersExactTest_AmericanIndian_AlaskanNative_N_1")
        col68.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col68)
        Dim col69 As New DataColumn("FishersExactTest_TwoorMoreRaces_T_1")
        col69.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col69)


        ' Notes, copied unchanged from the query, is the final column.
        Dim col70 As New DataColumn("Notes")
        col70.DataType = System.Type.GetType("System.String")
        ImpctAnaly_Data_table.Columns.Add(col70)

    End Sub


End Class
