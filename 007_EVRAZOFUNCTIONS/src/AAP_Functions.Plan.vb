''' <summary>
''' Plan name and footnote, table of contents (step 11), department action-plan write-ups, and the
''' employee and job group look-ups of steps 2 and 3 (tblAAPPeriodInfo, tblWorkFootnote,
''' tblContents, tblDeptActionPlan, tblEmployee, tblJobGroups, tblFeederJobs).
''' </summary>
Partial Public Class AAP_Functions

#Region "Plan"

    Public Function Get_AAPName() As String
        Return Query("SELECT AAPName FROM tblAAPPeriodInfo WHERE PeriodID=?", Period_ID).execute_scalar()
    End Function

    Public Sub UpdateAAPNAME(ByVal TheLastSavingName As String)
        Query("UPDATE tblAAPPeriodInfo SET AAPName=? WHERE PeriodID=?", TheLastSavingName, Period_ID).execute_non_query()
    End Sub

    ''' <summary>The single footnote row of the work-force analysis.</summary>
    Public Function Get_WorkFootnote() As String
        Return Query("SELECT WorkFootnote FROM tblWorkFootnote").execute_scalar()
    End Function

    ''' <summary>Census source text of the period (tblCensusSource), "" when none is saved.</summary>
    Public ReadOnly Property Census_Source_Data As String
        Get
            Return If(Query("SELECT CensusSource FROM tblCensusSource WHERE PeriodId=?", Period_ID).execute_scalar(), "")
        End Get
    End Property

    ''' <summary>
    ''' Title of a job group for display. Callers turn empty row items into 0 first, so 0, "" and
    ''' DBNull all mean "no title"; the title last saved for the code (HistoryJobGroup) is used then.
    ''' </summary>
    Public Function FormattedjobGroupName(ByVal strJobGroupCode As String, ByVal JobGroupName As Object) As String
        Dim name As String = If(JobGroupName Is Nothing OrElse IsDBNull(JobGroupName), "", CStr(JobGroupName).Trim)
        If name = "" OrElse name = "0" Then
            name = If(Query("SELECT JobGroupName FROM HistoryJobGroup WHERE JobGroupCode=?", strJobGroupCode).execute_scalar(), "")
        End If
        Return name
    End Function

#End Region

#Region "Table of contents"

    ''' <summary>
    ''' A new or upgraded plan file holds the default entries under PeriodID 0; they become the
    ''' period's own entries the first time the period has none.
    ''' </summary>
    Public Sub _Check_Insert_Period_ID()
        If CInt(Query("SELECT COUNT(*) FROM tblContents WHERE PeriodID=?", Period_ID).execute_scalar()) = 0 Then
            Query("UPDATE tblContents SET PeriodID=? WHERE PeriodID=0", Period_ID).execute_non_query()
        End If
    End Sub

    ''' <summary>True when no entry of the period has this description, so it may be added.</summary>
    Public Function _Check_Description(ByVal txt_toc As String) As Boolean
        Return CInt(Query("SELECT COUNT(*) FROM tblContents WHERE Description=? AND PeriodID=?", txt_toc, Period_ID).execute_scalar()) = 0
    End Function

    ''' <summary>Appends a main entry numbered one past the highest number in use.</summary>
    Public Sub Add_Toc_Description(ByVal txt_toc As String)
        Dim last As Integer = 0
        Dim dtr As OleDbDataReader = Query("SELECT ContentID FROM tblContents WHERE PeriodID=?", Period_ID).execute_data_reader()
        While dtr.Read()
            If IsNumeric(dtr("ContentID")) Then last = Math.Max(last, CInt(dtr("ContentID")))
        End While
        dtr.Close()
        Query("INSERT INTO tblContents (ContentID, Description, Description_File, PeriodID) VALUES (?,?,?,?)", CStr(last + 1), txt_toc, txt_toc, Period_ID).execute_non_query()
    End Sub

    Public Function Bind_TOC_Data() As DataSet
        Return Query("SELECT * FROM tblContents WHERE PeriodID=?", Period_ID).execute_dataset("tblContents")
    End Function

    ''' <summary>ContentID as stored: sub-entries keep their leading spaces ('   a').</summary>
    Public Sub Delete_TOC_Description(ByVal contentId As String)
        Query("DELETE FROM tblContents WHERE ContentID=? AND PeriodID=?", contentId, Period_ID).execute_non_query()
    End Sub

    Public Sub Update_Toc_Description(ByVal txt_toc As String, ByVal contentId As Object)
        Query("UPDATE tblContents SET Description=? WHERE ContentID=? AND PeriodID=?", txt_toc, contentId, Period_ID).execute_non_query()
    End Sub

    ''' <summary>ContentID, Description and the narrative it belongs to, in file order (step 11 report).</summary>
    Public Function Report_TOC() As DataSet
        _Check_Insert_Period_ID()
        Return Query("SELECT ContentID, Description, Description_File FROM tblContents WHERE PeriodID=?", Period_ID).execute_dataset("tblContents")
    End Function

#End Region

#Region "Action-oriented write-ups by department"

    ''' <summary>Distinct departments of the employees (column Emp_Dept), one write-up each.</summary>
    Public Function Get_EmployeeDepartment() As OleDbDataReader
        Return Query("SELECT DISTINCT Emp_Department AS Emp_Dept FROM tblEmployee WHERE Emp_Department IS NOT NULL AND PeriodID=? ORDER BY Emp_Department", Period_ID).execute_data_reader()
    End Function

    Public Function Get_AOP_ActionPlan(ByVal Emp_Dept As Object) As String
        Return If(Query("SELECT ActionPlan FROM tblDeptActionPlan WHERE Department=? AND PeriodID=?", Emp_Dept, Period_ID).execute_scalar(), "")
    End Function

    Public Function Get_Count_AOP_WriteUP(ByVal Emp_Dept As Object) As Integer
        Return CInt(Query("SELECT COUNT(*) FROM tblDeptActionPlan WHERE Department=? AND PeriodID=?", Emp_Dept, Period_ID).execute_scalar())
    End Function

    Public Sub Insert_AOP_WriteUp(ByVal department As Object, ByVal actionPlanText As Object)
        Query("INSERT INTO tblDeptActionPlan (Department, ActionPlan, PeriodID) VALUES (?,?,?)", department, actionPlanText, Period_ID).execute_non_query()
    End Sub

    Public Sub Update_AOP_WriteUp(ByVal department As Object, ByVal actionPlanText As Object)
        Query("UPDATE tblDeptActionPlan SET ActionPlan=? WHERE Department=? AND PeriodID=?", actionPlanText, department, Period_ID).execute_non_query()
    End Sub

#End Region

#Region "Employees and job groups"

    ''' <summary>Empties tblEmployee through the import's own connection (Replace mode).</summary>
    Public Sub DeleteAllEmployee(ByVal Db_Conn As DB_CONNECTION)
        Db_Conn.command_text("DELETE FROM tblEmployee", True)
        Db_Conn.execute_non_query()
    End Sub

    ''' <summary>Distinct job group codes of the employees, column JCode.</summary>
    Public Function distinct_empjobgroupcode() As OleDbDataReader
        Return Query("SELECT DISTINCT Emp_JobGroupCode AS JCode FROM tblEmployee WHERE PeriodID=? ORDER BY Emp_JobGroupCode", Period_ID).execute_data_reader()
    End Function

    ''' <summary>Distinct job group codes of the employees, column Emp_JobGroupCode.</summary>
    Public Function distinct_empjobgroupcodeData() As DataSet
        Return Query("SELECT DISTINCT Emp_JobGroupCode FROM tblEmployee WHERE PeriodID=? ORDER BY Emp_JobGroupCode", Period_ID).execute_dataset("tblEmployee")
    End Function

    ''' <summary>Saved title of a job group, "" when it has none.</summary>
    Public Function get_TblJobGroups_Record(ByVal jobGroupCode As String) As String
        Return If(Query("SELECT JobGroupName FROM tblJobGroups WHERE JobGroupCode=? AND PeriodID=?", jobGroupCode, Period_ID).execute_scalar(), "")
    End Function

    ''' <summary>Feeder groups of a job group as the feeder screen shows and splits them: "1A, 2B".</summary>
    Public Function get_TblFeederJobs_Record(ByVal jobGroupCode As String) As String
        Dim feeders As New List(Of String)
        Dim dtr As OleDbDataReader = Query("SELECT Feedergroup FROM tblFeederJobs WHERE JobGroupCode=? AND PeriodID=? ORDER BY Feedergroup", jobGroupCode, Period_ID).execute_data_reader()
        While dtr.Read()
            feeders.Add(dtr("Feedergroup").ToString)
        End While
        dtr.Close()
        Return String.Join(", ", feeders)
    End Function

    ''' <summary>
    ''' After an employee import, sets the employee pools of steps 8 (promotions) and 9
    ''' (terminations) of every job group row of the period to the new head counts, counted as the
    ''' screens' "Use Job Group Count" does: corporate initiatives (X) left out, W is non-minority,
    ''' any other race minority, P the Native Hawaiian column.
    ''' </summary>
    Public Sub UpdateDataStep89()
        ' new job groups get their step 8 and 9 rows first
        InsertNewJobGroupPromotions()
        UpadateFirstRowtblImpactAnalysisTermination()
        Dim races() As String = {"W", "B", "H", "A", "P", "N", "T"}
        Dim counts As New Dictionary(Of String, Integer())
        Dim dtr As OleDbDataReader = Query("SELECT Emp_JobGroupCode, UCase(Emp_Gender) AS G, UCase(Emp_Race) AS R, COUNT(*) AS N FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' AND PeriodID=? GROUP BY Emp_JobGroupCode, UCase(Emp_Gender), UCase(Emp_Race)", Period_ID).execute_data_reader()
        While dtr.Read()
            Dim code As String = UCase(dtr("Emp_JobGroupCode").ToString)
            If Not counts.ContainsKey(code) Then counts(code) = New Integer(11) {}
            ' total, male, female, non-minority, minority, then the seven races in the order above
            Dim c() As Integer = counts(code)
            Dim n As Integer = CInt(dtr("N"))
            Dim g As String = dtr("G").ToString, r As String = dtr("R").ToString
            c(0) += n
            If g = "M" Then c(1) += n
            If g = "F" Then c(2) += n
            ' as in the screens' SQL, only an unknown (null) race is neither
            If r = "W" Then c(3) += n Else If Not IsDBNull(dtr("R")) Then c(4) += n
            If Array.IndexOf(races, r) >= 0 Then c(5 + Array.IndexOf(races, r)) += n
        End While
        dtr.Close()

        Dim tables(,) As String = {
            {"tblImpactAnalysisPromotion", "totalemployee=?, maleemployee=?, femaleemployee=?, nonminorityemployee=?, minorityemployee=?, Promotion_White_W_2=?, Promotion_BlackorAfricanAmerican_B_2=?, Promotion_HispanicorLatino_H_2=?, Promotion_AsianPacificIslander_A_2=?, Promotion_NativeHawaiian_I_2=?, Promotion_AmericanIndian_AlaskanNative_N_2=?, Promotion_TwoorMoreRaces_T_2=?"},
            {"tblImpactAnalysisTermination", "Termination_Job_Total_Employee=?, Termination_Job_Male_Employee=?, Termination_Job_Female_Employee=?, Termination_Job_NonMinorities_Employee=?, Termination_Job_Minorities_Employee=?, Termination_White_W_3=?, Termination_BlackorAfricanAmerican_B_3=?, Termination_HispanicorLatino_H_3=?, Termination_AsianPacificIslander_A_3=?, Termination_NativeHawaiian_I_3=?, Termination_AmericanIndian_AlaskanNative_N_3=?, Termination_TwoorMoreRaces_T_3=?"}}
        For t As Integer = 0 To 1
            Dim ds As DataSet = Query("SELECT JobGroupCode FROM " & tables(t, 0) & " WHERE PeriodID=?", Period_ID).execute_dataset("t")
            For Each row As DataRow In ds.Tables(0).Rows
                Dim code As String = row("JobGroupCode").ToString
                Dim values As New List(Of Object)
                For Each n As Integer In If(counts.ContainsKey(UCase(code)), counts(UCase(code)), New Integer(11) {})
                    values.Add(n)
                Next
                values.Add(code)
                values.Add(Period_ID)
                Query("UPDATE " & tables(t, 0) & " SET " & tables(t, 1) & " WHERE JobGroupCode=? AND PeriodID=?", values.ToArray()).execute_non_query()
            Next
        Next
    End Sub

#End Region

End Class
