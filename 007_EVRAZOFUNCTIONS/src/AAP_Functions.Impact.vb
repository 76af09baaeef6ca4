''' <summary>
''' Per-job-group rows of the impact analyses (steps 7, 8, 8.5 and 9) as the import procedures write
''' them. Count arrays: 0 total, 1 male, 2 female, 3 non-minority, 4 minority, 5 to 11 the races W, B,
''' H, A, I (P), N, T; applicants (hiring) carry sex unknown at 3 and race unknown at 6 besides. The
''' String arrays hold the analysis texts in the order of the text columns of the table.
''' </summary>
Partial Public Class AAP_Functions

    ''' <summary>
    ''' The race order here is the order of indices 5 to 11 in the employee, promotion and
    ''' termination count arrays.
    ''' </summary>
    Private Shared ReadOnly RaceNames() As String = {"White_W", "BlackorAfricanAmerican_B", "HispanicorLatino_H", "AsianPacificIslander_A", "NativeHawaiian_I", "AmericanIndian_AlaskanNative_N", "TwoorMoreRaces_T"}

    ''' <summary>
    ''' Example: ImpactColumns("a,b", "Promotion_", "_2") gives {"a", "b", "Promotion_White_W_2", …,
    ''' "Promotion_TwoorMoreRaces_T_2"}, which is the count columns followed by seven race columns.
    ''' </summary>
    Private Shared Function ImpactColumns(ByVal counts As String, ByVal racePrefix As String, ByVal raceSuffix As String) As String()
        Return counts.Split(","c).Concat(RaceNames.Select(Function(r) racePrefix & r & raceSuffix)).ToArray()
    End Function

    ''' <summary>
    ''' This list has 14 columns: 7 counts, then the races at indices 7 to 13.
    ''' </summary>
    Private Shared ReadOnly HiringApplicantColumns() As String = ImpactColumns("Applicant_Job_Total,Applicant_Job_Male,Applicant_Job_Female,Applicant_Job_SexUnknown,Applicant_Job_NonMinorities,Applicant_Job_Minorities,Applicant_Job_RaceUnknown", "Applicant_", "_1")
    ''' <summary>
    ''' This list has 13 columns. Hires carry no sex-unknown count, so race unknown is at index 5
    ''' and the races are at 6 to 12.
    ''' </summary>
    Private Shared ReadOnly HiringHireColumns() As String = ImpactColumns("External_Hires_Total,External_Hires_Males,External_Hires_Female,External_Hires_NonMinorities,External_Hires_Minorities,External_Hires_RaceUnknown", "Hire_", "_1")
    ''' <summary>
    ''' VB Split gives 16 result columns, so the String array saved with them is read for its first
    ''' 16 entries.
    ''' </summary>
    Private Shared ReadOnly HiringResultColumns() As String = Split("Applicant_Pool_Male,Applicant_Pool_Females,Applicant_Pool_NonMinorities,Applicant_Pool_Minorities,Applicant_Pool_RaceUnknown,Rate_of_Hire_Total,Rate_of_Hire_Male,Rate_of_Hire_Female,Rate_of_Hire_SexUnknown,Rate_of_Hire_NonMinorities,Rate_of_Hire_Minorities,Rate_of_Hire_RaceUnknown,Adverse_impct_White,Adverse_impct_Minorities,Standard_deviation_white,Standard_deviation_Minorities", ",")
    Private Shared ReadOnly PromotionEmployeeColumns() As String = ImpactColumns("totalemployee,maleemployee,femaleemployee,nonminorityemployee,minorityemployee", "Promotion_", "_2")
    Private Shared ReadOnly PromotionPromotedColumns() As String = ImpactColumns("totalpromotion,malepromotion,femalepromotion,nonminoritypromotion,minoritypromotion", "Promoted_", "_2")
    ''' <summary>
    ''' These 13 columns match indices 0 to 12 as CalculateJGAnalysisForPromotion fills them.
    ''' </summary>
    Private Shared ReadOnly PromotionResultColumns() As String = Split("malepromotionpercentage,femalepromotionpercentage,nonminoritypromotionpercentage,minoritypromotionpercentage,totalrateofpromotion,malerateofpromotion,femalerateofpromotion,nonminorityrateofpromotion,minorityrateofpromotion,impactratio1,impactratio2,standarddeviation1,standarddeviation2", ",")
    Private Shared ReadOnly TerminationEmployeeColumns() As String = ImpactColumns("Termination_Job_Total_Employee,Termination_Job_Male_Employee,Termination_Job_Female_Employee,Termination_Job_NonMinorities_Employee,Termination_Job_Minorities_Employee", "Termination_", "_3")
    Private Shared ReadOnly TerminationTerminatedColumns() As String = ImpactColumns("Terminated_Total,Terminated_Males,Terminated_Female,Terminated_NonMinorities,Terminated_Minorities", "Terminated_", "_3")
    ''' <summary>
    ''' These 13 columns follow the same index layout as CalculateJGAnalysisForTermination fills.
    ''' </summary>
    Private Shared ReadOnly TerminationResultColumns() As String = Split("Termination_Pool_Male_Per,Termination_Pool_Females_Per,Termination_Pool_NonMinorities_Per,Termination_Pool_Minorities_Per,Rate_of_Termination_Total,Rate_of_Termination_Male,Rate_of_Termination_Female,Rate_of_Termination_NonMinorities,Rate_of_Termination_Minorities,Adverse_impct_White,Adverse_impct_Minorities,Standard_deviation_white,Standard_deviation_Minorities", ",")

    ''' <summary>
    ''' The reader is left open for the caller to read and close. The job group matches without
    ''' regard to case, and only rows of this period are returned.
    ''' </summary>
    Private Function GetImpactRow(ByVal table As String, ByVal jobGroup As String) As OleDbDataReader
        Return Query("SELECT * FROM " & table & " WHERE PeriodID = ? AND UCASE(JobGroupCode) = UCASE(?)", Period_ID, jobGroup).execute_data_reader()
    End Function

    ''' <summary>Inserts the row of a job group, or updates it, with values(i) for the columns columns(i) (each array read up to its column count).</summary>
    Private Sub SaveImpactRow(ByVal table As String, ByVal jobGroup As String, ByVal insert As Boolean, ByVal columns As String()(), ByVal values As Array())
        ' Names and arguments are built in the same order because OleDb binds ? placeholders by
        ' position, not by name.
        Dim names As New List(Of String), args As New List(Of Object)
        For part As Integer = 0 To columns.Length - 1
            For i As Integer = 0 To columns(part).Length - 1
                ' Each values array must have at least as many elements as its column list, or
                ' GetValue throws IndexOutOfRangeException. Extra trailing elements are ignored.
                names.Add(columns(part)(i)) : args.Add(values(part).GetValue(i))
            Next
        Next
        ' The job group and period go last. This single order serves both statements: the INSERT
        ' appends JobGroupCode and PeriodID as its last columns, and the UPDATE's WHERE clause
        ' lists them in that same order.
        args.Add(jobGroup) : args.Add(Period_ID)
        If insert Then
            names.Add("JobGroupCode") : names.Add("PeriodID")
            ' Example for hiring: 14 + 13 + 16 value columns plus the 2 keys give 45 placeholders.
            Query("INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.Select(Function(n) "?")) & ")", args.ToArray()).execute_non_query()
        Else
            ' No row is added when none matches, so the caller must pick insert or update from the
            ' result of the matching Get… reader.
            Query("UPDATE " & table & " SET " & String.Join(", ", names.Select(Function(n) n & " = ?")) & " WHERE UCASE(JobGroupCode) = UCASE(?) AND PeriodID = ?", args.ToArray()).execute_non_query()
        End If
    End Sub

    ' ---- step 7: hiring (applicants, external hires)

    Public Function GetHiringJGInfo(ByVal s_JobGroupMatch As String) As OleDbDataReader
        Return GetImpactRow("tblImpactAnalysisHiring", s_JobGroupMatch)
    End Function

    Public Sub InsertHiringJGData(ByVal s_JobGroupMatch As String, ByVal ia_HiredNumbers As Integer(), ByVal ia_HiredNumbersRemaining As Integer(), ByVal s_RaceMatch As String())
        ' The three arrays map by position to applicant, hire and result columns. The first must
        ' hold at least 14 values, the second 13 and the third 16.
        SaveImpactRow("tblImpactAnalysisHiring", s_JobGroupMatch, True, {HiringApplicantColumns, HiringHireColumns, HiringResultColumns}, {ia_HiredNumbers, ia_HiredNumbersRemaining, s_RaceMatch})
    End Sub

    Public Sub UpdateHiringJGData(ByVal s_JobGroupMatch As String, ByVal ia_HiredNumbers As Integer(), ByVal ia_HiredNumbersRemaining As Integer(), ByVal s_RaceMatch As String())
        SaveImpactRow("tblImpactAnalysisHiring", s_JobGroupMatch, False, {HiringApplicantColumns, HiringHireColumns, HiringResultColumns}, {ia_HiredNumbers, ia_HiredNumbersRemaining, s_RaceMatch})
    End Sub

    ' ---- steps 8 and 8.5: promotions (employees, promotions)

    Public Function GetPromotionsJGInfo(ByVal sStrJG As String) As OleDbDataReader
        Return GetImpactRow("tblImpactAnalysisPromotion", sStrJG)
    End Function

    ''' <summary>
    ''' The first array fills the 12 employee columns and the second the 12 promoted columns. The
    ''' String array fills the 13 result columns.
    ''' </summary>
    Public Sub InsertPromotionsJGData(ByVal sStrJG As String, ByVal iPromotionAfterHire As Integer(), ByVal iPromotionTotal As Integer(), ByVal sJobGroup As String())
        SaveImpactRow("tblImpactAnalysisPromotion", sStrJG, True, {PromotionEmployeeColumns, PromotionPromotedColumns, PromotionResultColumns}, {iPromotionAfterHire, iPromotionTotal, sJobGroup})
    End Sub

    Public Sub UpdatePromotionsJGData(ByVal sStrJG As String, ByVal iPromotionAfterHire As Integer(), ByVal iPromotionTotal As Integer(), ByVal sJobGroup As String())
        SaveImpactRow("tblImpactAnalysisPromotion", sStrJG, False, {PromotionEmployeeColumns, PromotionPromotedColumns, PromotionResultColumns}, {iPromotionAfterHire, iPromotionTotal, sJobGroup})
    End Sub

    ''' <summary>
    ''' Reads the same columns as step 8, but from the 8.5 table.
    ''' </summary>
    Public Function GetPromotionsJGInfo85(ByVal jg As String) As OleDbDataReader
        Return GetImpactRow("tblImpactAnalysisPromotion85", jg)
    End Function

    ''' <summary>Reads the promoted counts of the reader's row (GetPromotionsJGInfo or GetPromotionsJGInfo85) into promotion, which keeps its values when there is no row, and closes the reader.</summary>
    Public Sub ReadStoredPromotions(ByVal reader As OleDbDataReader, ByVal promotion As Integer())
        ' When there is no reader, nothing is read or closed.
        If reader Is Nothing Then Return
        If reader.Read() Then
            For i As Integer = 0 To PromotionPromotedColumns.Length - 1
                ' Assigning the field to an Integer element relies on implicit conversion.
                ' promotion must hold at least 12 elements.
                promotion(i) = reader(PromotionPromotedColumns(i))
            Next
        End If
        ' The reader is closed whether or not a row was found.
        reader.Close()
    End Sub

    Public Sub InsertPromotionsJGData85(ByVal jg As String, ByVal race As Integer(), ByVal promotion As Integer(), ByVal validationresults As String())
        ' This uses the same column layout as InsertPromotionsJGData, aimed at the 8.5 table.
        SaveImpactRow("tblImpactAnalysisPromotion85", jg, True, {PromotionEmployeeColumns, PromotionPromotedColumns, PromotionResultColumns}, {race, promotion, validationresults})
    End Sub

    Public Sub UpdatePromotionsJGData85(ByVal jg As String, ByVal race As Integer(), ByVal promotion As Integer(), ByVal validationresults As String())
        SaveImpactRow("tblImpactAnalysisPromotion85", jg, False, {PromotionEmployeeColumns, PromotionPromotedColumns, PromotionResultColumns}, {race, promotion, validationresults})
    End Sub

    ''' <summary>Analysis texts of a promotion row, in the order of PromotionResultColumns, as the step 8 screen computes them.</summary>
    Public Sub CalculateJGAnalysisForPromotion(ByVal race As Integer(), ByVal promotion As Integer(), ByVal validationresults As String())
        ' Indices 0 to 3 pair the total race(0) with male, female, non-minority and minority in
        ' turn.
        For i As Integer = 0 To 3
            validationresults(i) = Percentage(race(0), race(i + 1))
        Next
        For i As Integer = 0 To 4
            ' Indices 4 to 8 pair each employee count with its promoted count, from total through
            ' minority.
            validationresults(4 + i) = RateofSubmission(race(i), promotion(i))
        Next
        ' Indices 9 and 10 compare male with female, then non-minority with minority. Indices 11
        ' and 12 run the two-standard-deviation test on the same pairs against the totals.
        validationresults(9) = ImpactRatio(race(1), race(2), promotion(1), promotion(2))
        validationresults(10) = ImpactRatio(race(3), race(4), promotion(3), promotion(4))
        validationresults(11) = TwoStandardDeviationTest(race(0), race(1), race(2), promotion(0), promotion(1), promotion(2))
        validationresults(12) = TwoStandardDeviationTest(race(0), race(3), race(4), promotion(0), promotion(3), promotion(4))
    End Sub

    ''' <summary>Adds a zeroed row for each job group of the period that has none yet.</summary>
    Private Sub InsertNewJobGroupRows(ByVal table As String, ByVal counts As IEnumerable(Of String))
        ' Existing rows are left untouched. The two Period_ID arguments bind first to the outer
        ' WHERE and then to the subquery, in text order. Example: if job groups 1, 2 and 3 exist
        ' and the table holds only 1, rows for 2 and 3 are added with every count set to 0.
        Query("INSERT INTO " & table & " (JobGroupCode, PeriodID, " & String.Join(", ", counts) & ") SELECT JobGroupCode, PeriodID, " & String.Join(", ", counts.Select(Function(c) "0")) &
              " FROM tblJobGroups WHERE PeriodID = ? AND JobGroupCode NOT IN (SELECT JobGroupCode FROM " & table & " WHERE PeriodID = ?)", Period_ID, Period_ID).execute_non_query()
    End Sub

    Public Sub InsertNewJobGroupPromotions()
        ' Zeroes the 12 employee and the 12 promoted columns of each new row.
        InsertNewJobGroupRows("tblImpactAnalysisPromotion", PromotionEmployeeColumns.Concat(PromotionPromotedColumns))
    End Sub

    Public Sub InsertNewJobGroupPromotions85()
        InsertNewJobGroupRows("tblImpactAnalysisPromotion85", PromotionEmployeeColumns.Concat(PromotionPromotedColumns))
    End Sub

    ''' <summary>Steps 8 and 9 share the employee counts (the first row of each job group): copies them from one table to the other.</summary>
    Private Sub CopyEmployeeCounts(ByVal fromTable As String, ByVal fromColumns As String(), ByVal toTable As String, ByVal toColumns As String())
        ' Column 0 is JobGroupCode. The rest follow fromColumns order.
        Dim ds As DataSet = Query("SELECT JobGroupCode, " & String.Join(", ", fromColumns) & " FROM " & fromTable & " WHERE PeriodID = ?", Period_ID).execute_dataset("Counts")
        ' Nothing is copied when the query yields no DataSet.
        If ds Is Nothing Then Return
        For Each row As DataRow In ds.Tables(0).Rows
            ' Counts map by position: both lists have 5 counts and 7 races, so
            ' Termination_White_W_3 goes to Promotion_White_W_2. Because only an update is issued,
            ' job groups with no row in the target table are skipped.
            SaveImpactRow(toTable, row(0), False, {toColumns}, {row.ItemArray.Skip(1).ToArray()})
        Next
    End Sub

    Public Sub UpadateFirstRowtblImpactAnalysisPromotions()
        ' No rows are created here, so job groups missing from the promotion table receive nothing
        ' unless InsertNewJobGroupPromotions ran first.
        CopyEmployeeCounts("tblImpactAnalysisTermination", TerminationEmployeeColumns, "tblImpactAnalysisPromotion", PromotionEmployeeColumns)
    End Sub

    Public Sub UpadateFirstRowtblImpactAnalysisTermination()
        ' Zeroed rows are added first so the copy that follows has a row to update for every job
        ' group of the period.
        InsertNewJobGroupRows("tblImpactAnalysisTermination", TerminationEmployeeColumns.Concat(TerminationTerminatedColumns))
        CopyEmployeeCounts("tblImpactAnalysisPromotion", PromotionEmployeeColumns, "tblImpactAnalysisTermination", TerminationEmployeeColumns)
    End Sub

    ' ---- step 9: terminations (employees, terminations)

    Public Function GetTerminationsJGInfo(ByVal FieldsNames As String) As OleDbDataReader
        ' The argument is a job group code, matched without regard to case.
        Return GetImpactRow("tblImpactAnalysisTermination", FieldsNames)
    End Function

    Public Sub InsertTerminationsJGData(ByVal FieldsNames As String, ByVal TerminationJGMatch As Integer(), ByVal TerminationSubTotalNewEmpMatch As Integer(), ByVal HourlyRateNames As String())
        ' The employee array fills the 12 employee columns and the terminated array the 12
        ' terminated columns. The String array fills the 13 result columns.
        SaveImpactRow("tblImpactAnalysisTermination", FieldsNames, True, {TerminationEmployeeColumns, TerminationTerminatedColumns, TerminationResultColumns}, {TerminationJGMatch, TerminationSubTotalNewEmpMatch, HourlyRateNames})
    End Sub

    Public Sub UpdateTerminationsJGData(ByVal FieldsNames As String, ByVal TerminationJGMatch As Integer(), ByVal TerminationSubTotalNewEmpMatch As Integer(), ByVal HourlyRateNames As String())
        SaveImpactRow("tblImpactAnalysisTermination", FieldsNames, False, {TerminationEmployeeColumns, TerminationTerminatedColumns, TerminationResultColumns}, {TerminationJGMatch, TerminationSubTotalNewEmpMatch, HourlyRateNames})
    End Sub

    ''' <summary>Analysis texts of a termination row, in the order of TerminationResultColumns, as the step 9 report computes them.</summary>
    Public Sub CalculateJGAnalysisForTermination(ByVal TerminationJGMatch As Integer(), ByVal TerminationSubTotalNewEmpMatch As Integer(), ByVal HourlyRateNames As String())
        Dim emp As Integer() = TerminationJGMatch, term As Integer() = TerminationSubTotalNewEmpMatch
        For i As Integer = 0 To 3
            ' Unlike the promotion version, each share also receives the total terminated count,
            ' term(0).
            HourlyRateNames(i) = PercentageTermination(emp(0), emp(i + 1), term(0))
        Next
        For i As Integer = 0 To 4
            ' Indices 4 to 8 pair each employee count with its terminated count, from total
            ' through minority.
            HourlyRateNames(4 + i) = RateofSubmission(emp(i), term(i))
        Next
        ' Indices 9 to 12 mirror the promotion layout, using the termination variants of the ratio
        ' and deviation functions.
        HourlyRateNames(9) = ImpactRatioTermination(emp(1), emp(2), term(1), term(2))
        HourlyRateNames(10) = ImpactRatioTermination(emp(3), emp(4), term(3), term(4))
        HourlyRateNames(11) = TwoStandardDeviationTestTermination(emp(0), emp(1), emp(2), term(0), term(1), term(2))
        HourlyRateNames(12) = TwoStandardDeviationTestTermination(emp(0), emp(3), emp(4), term(0), term(3), term(4))
    End Sub
End Class
