Imports System.IO

''' <summary>
''' Data getters of the report builders (002). Employee counts leave out corporate initiatives
''' (Emp_CorporateInit X in any case), as the reports' own SQL does; race codes are W, B, H, A, P,
''' N, T, and "Other" is any race outside W, B, H, A, N.
''' </summary>
Partial Public Class AAP_Functions

    ''' <summary>
    ''' Emp_Counted starts with a space and ends with a parameter mark, so it can be appended
    ''' straight after "WHERE" or "AND". Parameters here are positional, so Period_ID must be passed
    ''' after the values of any marks that come before this text in the SQL.
    ''' </summary>
    Private Const Emp_Counted As String = " UCase(Emp_CorporateInit)<>'X' AND PeriodID=?"
    ''' <summary>
    ''' Appended right after another condition. It leaves W, B, H, A and N out, so P and T rows, and
    ''' any code outside the seven, count as "Other". For example, a female employee with race T
    ''' counts toward the Other columns.
    ''' </summary>
    Private Const Race_Other As String = " AND UCase(Emp_Race) NOT IN ('W','B','H','A','N')"

    ''' <summary>
    ''' execute_scalar hands results back as text. An empty or missing result, such as SUM over no
    ''' rows, becomes 0. Any other text goes through CDbl, which throws on non-numeric input.
    ''' </summary>
    Private Shared Function To_Double(ByVal value As String) As Double
        If String.IsNullOrEmpty(value) Then Return 0
        Return CDbl(value)
    End Function

#Region "Feeder pool"

    ''' <summary>Feeder job groups of one job group (tblFeederJobs).</summary>
    Public Function Get_Feeder_Group(ByVal Selected_JobCode As String) As ArrayList
        ' Plain strings in Feedergroup order. A job group with no feeders gives an empty list,
        ' which Feeder_Count turns into 0.
        Dim groups As New ArrayList
        Dim dtr As OleDbDataReader = Query("SELECT Feedergroup FROM tblFeederJobs WHERE JobGroupCode=? AND PeriodID=? ORDER BY Feedergroup", Selected_JobCode, Period_ID).execute_data_reader()
        While dtr.Read()
            groups.Add(dtr("Feedergroup").ToString)
        End While
        dtr.Close()
        Return groups
    End Function

    ''' <summary>Employees of the feeder groups that meet the extra condition.</summary>
    Private Function Feeder_Count(ByVal feederGroup As ArrayList, ByVal condition As String) As Double
        ' An empty IN () list would not be valid SQL, so the count stops here with 0 instead of
        ' querying.
        If feederGroup Is Nothing OrElse feederGroup.Count = 0 Then Return 0
        ' Copying leaves the caller's list untouched. Period_ID goes last because its mark, inside
        ' Emp_Counted, follows all the IN marks.
        Dim values As New ArrayList(feederGroup)
        values.Add(Period_ID)
        ' One mark per feeder group; for three feeders this gives "?,?,?".
        Dim marks As String = String.Join(",", Enumerable.Repeat("?", feederGroup.Count))
        ' The extra condition holds only literals, so the parameter list needs nothing beyond the
        ' feeder codes and the period.
        Return To_Double(Query("SELECT COUNT(*) FROM tblEmployee WHERE Emp_JobGroupCode IN (" & marks & ") AND" & Emp_Counted & condition, values.ToArray()).execute_scalar())
    End Function

    Public Function Calculate_Feeder_Total(ByVal feederGroup As ArrayList) As Double
        Return Feeder_Count(feederGroup, "")
    End Function

    Public Function Calculate_Feeder_Female(ByVal feederGroup As ArrayList) As Double
        Return Feeder_Count(feederGroup, " AND UCase(Emp_Gender)='F'")
    End Function

    Public Function Calculate_Feeder_Minority(ByVal feederGroup As ArrayList) As Double
        ' Here minority means female or male with any race but W. Rows with another gender value
        ' are left out of this count, although Calculate_Feeder_Total still counts them.
        Return Feeder_Count(feederGroup, " AND UCase(Emp_Gender) IN ('F','M') AND UCase(Emp_Race) NOT IN ('W')")
    End Function

    Public Function Calculate_Feeder_Black(ByVal feederGroup As ArrayList) As Double
        Return Feeder_Count(feederGroup, " AND UCase(Emp_Race)='B'")
    End Function

    Public Function Calculate_Feeder_Hispanic(ByVal feederGroup As ArrayList) As Double
        Return Feeder_Count(feederGroup, " AND UCase(Emp_Race)='H'")
    End Function

    Public Function Calculate_Feeder_Asian(ByVal feederGroup As ArrayList) As Double
        Return Feeder_Count(feederGroup, " AND UCase(Emp_Race)='A'")
    End Function

    Public Function Calculate_Feeder_Hawaiian(ByVal feederGroup As ArrayList) As Double
        ' P is the code the Native Hawaiian columns use.
        Return Feeder_Count(feederGroup, " AND UCase(Emp_Race)='P'")
    End Function

    Public Function Calculate_Feeder_Native(ByVal feederGroup As ArrayList) As Double
        Return Feeder_Count(feederGroup, " AND UCase(Emp_Race)='N'")
    End Function

    Public Function Calculate_Feeder_Female_Black(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='F' AND UCase(Emp_Race)='B'")
    End Function

    Public Function Calculate_Feeder_Female_Hispanic(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='F' AND UCase(Emp_Race)='H'")
    End Function

    Public Function Calculate_Feeder_Female_Asian(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='F' AND UCase(Emp_Race)='A'")
    End Function

    Public Function Calculate_Feeder_Female_Amin(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='F' AND UCase(Emp_Race)='N'")
    End Function

    Public Function Calculate_Feeder_Female_Others(ByVal feeder_group As ArrayList) As Double
        ' Race_Other puts P and T under Others here, next to the separate Hawaiian count above.
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='F'" & Race_Other)
    End Function

    Public Function Calculate_Feeder_Male_Black(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='M' AND UCase(Emp_Race)='B'")
    End Function

    Public Function Calculate_Feeder_Male_Hispanic(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='M' AND UCase(Emp_Race)='H'")
    End Function

    Public Function Calculate_Feeder_Male_Asian(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='M' AND UCase(Emp_Race)='A'")
    End Function

    Public Function Calculate_Feeder_Male_Amin(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='M' AND UCase(Emp_Race)='N'")
    End Function

    Public Function Calculate_Feeder_Male_Others(ByVal feeder_group As ArrayList) As Double
        Return Feeder_Count(feeder_group, " AND UCase(Emp_Gender)='M'" & Race_Other)
    End Function

#End Region

#Region "Census availability (step 5.2, on the caller's connection)"

    ''' <summary>
    ''' Runs on the connection the caller passes in, not through Query. Values are added in argument
    ''' order, so they must follow the order of the ? marks in sql.
    ''' </summary>
    Private Function Conn_Scalar(ByVal ObjConn As DB_CONNECTION, ByVal sql As String, ByVal ParamArray values() As Object) As String
        ObjConn.command_text(sql, True)
        For Each value As Object In values
            ObjConn.add_parameter(value)
        Next
        Return ObjConn.execute_scalar()
    End Function

    ''' <summary>Weighted census share (value × Weight / 100 summed over the job group's areas).</summary>
    Private Function Census_Sum(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION, ByVal column As String, ByVal sex As String) As Double
        ' The column name is pasted into the SQL text, so only the fixed names used by the
        ' wrappers below go here. Sex, job group and period follow the order of the marks.
        ' Example: Black 10 at Weight 60 plus Black 20 at Weight 40 gives 6 + 8 = 14. With no
        ' census areas, SUM is null and To_Double returns 0.
        Return To_Double(Conn_Scalar(ObjConn, "SELECT SUM(" & column & "*Weight/100) FROM tblCensusData WHERE Sex=? AND CensusID IN (SELECT CensusID FROM tblCensusInfo WHERE JobGroupCode=? AND PeriodID=?)", sex, Selected_JobCode, Period_ID))
    End Function

    Public Function Census_Black_Female(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "Black", "F")
    End Function

    Public Function Census_Black_Male(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "Black", "M")
    End Function

    Public Function Census_Hispanic_Female(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "Hispanic", "F")
    End Function

    Public Function Census_Hispanic_Male(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "Hispanic", "M")
    End Function

    Public Function Census_Asian_Female(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "Asian", "F")
    End Function

    Public Function Census_Asian_Male(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "Asian", "M")
    End Function

    Public Function Census_Amin_Female(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "AmIn", "F")
    End Function

    Public Function Census_Amin_Male(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "AmIn", "M")
    End Function

    Public Function Census_Other_Female(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        ' Reads the census Other column, which is a separate figure from the Race_Other employee
        ' filter.
        Return Census_Sum(Selected_JobCode, ObjConn, "Other", "F")
    End Function

    Public Function Census_Other_Male(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return Census_Sum(Selected_JobCode, ObjConn, "Other", "M")
    End Function

    ''' <summary>External factor weight of the job group; 100 when none is stored, as the other reports take it.</summary>
    Public Function Census_ext_Factor(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        ' A missing row or a null weight both arrive as empty text. A stored 75 returns 75.0.
        Dim weight As String = Conn_Scalar(ObjConn, "SELECT extFactorWeight FROM tblAvlAnalysis WHERE JobGroupCode=? AND PeriodId=?", Selected_JobCode, Period_ID)
        If String.IsNullOrEmpty(weight) Then Return 100
        Return CDbl(weight)
    End Function

    Public Function get_Total_Employee(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        ' The job group code comes first and the period second, matching the mark in the WHERE
        ' clause and then the one inside Emp_Counted.
        Return To_Double(Conn_Scalar(ObjConn, "SELECT COUNT(*) FROM tblEmployee WHERE Emp_JobGroupCode=? AND" & Emp_Counted, Selected_JobCode, Period_ID))
    End Function

    Public Function Get_Total_OtherFemale(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        ' Female employees outside W, B, H, A and N, meant to match Census_Other_Female in the
        ' availability comparison.
        Return To_Double(Conn_Scalar(ObjConn, "SELECT COUNT(*) FROM tblEmployee WHERE Emp_JobGroupCode=? AND" & Emp_Counted & " AND UCase(Emp_Gender)='F'" & Race_Other, Selected_JobCode, Period_ID))
    End Function

    Public Function get_Total_OtherMale(ByVal Selected_JobCode As String, ByVal ObjConn As DB_CONNECTION) As Double
        Return To_Double(Conn_Scalar(ObjConn, "SELECT COUNT(*) FROM tblEmployee WHERE Emp_JobGroupCode=? AND" & Emp_Counted & " AND UCase(Emp_Gender)='M'" & Race_Other, Selected_JobCode, Period_ID))
    End Function

    ''' <summary>Census areas of one job group with their rows, M, F, T per area in stored order.</summary>
    Public Function get_CensusInfo_N_Data_For_Report(ByVal jobGroupCode As String) As OleDbDataReader
        ' Ordering by CensusID and then Serial keeps each area's rows together, so the caller can
        ' start a new area whenever CensusID changes. The caller has to close the reader.
        Return Query("SELECT tblCensusInfo.Area, tblCensusData.* FROM tblCensusInfo INNER JOIN tblCensusData ON tblCensusInfo.CensusID = tblCensusData.CensusID WHERE tblCensusInfo.JobGroupCode=? AND tblCensusInfo.PeriodID=? ORDER BY tblCensusInfo.CensusID, tblCensusData.Serial", jobGroupCode, Period_ID).execute_data_reader()
    End Function

#End Region

#Region "Company logo"

    Public ReadOnly Property CompanyLogoPath() As String
        Get
            ' Appending "" turns a missing path into "", which is what InsertImageDataSet tests
            ' for.
            Return Query("SELECT Company_LogoPath FROM tblCompanyInfo WHERE PeriodID=?", Period_ID).execute_scalar() & ""
        End Get
    End Property

    Public Function GetPhoto(ByVal filePath As String) As Byte()
        ' Reads the whole file at once and throws if it is missing or unreadable.
        Return File.ReadAllBytes(filePath)
    End Function

    ''' <summary>
    ''' Adds the Byte() column "Image" to the first table: the company logo on its first row when the
    ''' plan names an existing logo file, images\blank.gif on every other row.
    ''' </summary>
    Public Sub InsertImageDataSet(ByVal ds1 As DataSet)
        log.Debug(">>")
        Try
            Dim table As DataTable = ds1.Tables(0)
            ' The column is added only when absent, so running this twice on one DataSet does not
            ' fail on a duplicate column name.
            If Not table.Columns.Contains("Image") Then table.Columns.Add("Image", GetType(Byte()))
            Dim logo As String = CompanyLogoPath
            ' The blank image is read lazily and at most once. Every non-logo row then shares the
            ' same array. Example: three rows with a valid logo gives the logo on row 0 and one
            ' blank array on rows 1 and 2.
            Dim blank As Byte() = Nothing
            For i As Integer = 0 To table.Rows.Count - 1
                ' Only row 0 can carry the logo. When the logo path is empty or the file is gone,
                ' row 0 gets the blank image too.
                If i = 0 AndAlso logo <> "" AndAlso File.Exists(logo) Then
                    table.Rows(i)("Image") = GetPhoto(logo)
                Else
                    If blank Is Nothing Then blank = GetPhoto(Path.Combine(Application.StartupPath, "images", "blank.gif"))
                    table.Rows(i)("Image") = blank
                End If
            Next
        Catch ex As Exception
            ' Any failure, such as a missing table or an unreadable blank.gif, is logged and
            ' swallowed. Rows already filled keep their images and the rest stay null.
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

#End Region

#Region "Employees"

    Public Function Fill_Dtg_Employee() As DataSet
        Return Query("SELECT * FROM tblEmployee WHERE" & Emp_Counted, Period_ID).execute_dataset("tblEmployee")
    End Function

    Public Function Get_Distinct_JobGroupCode() As ArrayList
        Dim codes As New ArrayList
        ' Only codes that have at least one counted employee appear, so a group made up entirely
        ' of corporate initiatives is missing here.
        Dim dtr As OleDbDataReader = Query("SELECT DISTINCT Emp_JobGroupCode FROM tblEmployee WHERE" & Emp_Counted & " ORDER BY Emp_JobGroupCode", Period_ID).execute_data_reader()
        While dtr.Read()
            codes.Add(dtr("Emp_JobGroupCode").ToString)
        End While
        dtr.Close()
        Return codes
    End Function

    Public Function Total_Employee() As Integer
        ' COUNT comes back as text, and To_Double plus CInt turn it into an Integer.
        Return CInt(To_Double(Query("SELECT COUNT(*) FROM tblEmployee WHERE" & Emp_Counted, Period_ID).execute_scalar()))
    End Function

    Public ReadOnly Property Distinct_EmpDepartment() As OleDbDataReader
        Get
            ' The department column is renamed Department, and rows with a null department are
            ' skipped. The caller must close the returned reader.
            Return Query("SELECT DISTINCT Emp_Department AS Department FROM tblEmployee WHERE Emp_Department IS NOT NULL AND PeriodID=? ORDER BY Emp_Department", Period_ID).execute_data_reader()
        End Get
    End Property

    ''' <summary>Employees of one department, corporate initiatives included, grouped by job title.</summary>
    Public Function Get_WorkForceAnalysis_Data(ByVal department As String) As OleDbDataReader
        ' Ordered by job title so the caller can group consecutive rows of the same title.
        Return Query("SELECT Emp_JobTitle, Emp_JobGroupCode, Emp_HourlyRate, Emp_PayGrade, Emp_CorporateInit, Emp_Gender, Emp_Race FROM tblEmployee WHERE Emp_Department=? AND PeriodID=? ORDER BY Emp_JobTitle", department, Period_ID).execute_data_reader()
    End Function

    Public Function Get_WorkFlowBar_Data(ByVal JCode As Object) As DataSet
        Return Query("SELECT EmpID, Emp_Gender, Emp_Race, Emp_JobGroupCode FROM tblEmployee WHERE Emp_JobGroupCode=? AND" & Emp_Counted & " ORDER BY EmpID", JCode, Period_ID).execute_dataset("tblEmployee")
    End Function

    ''' <summary>One row per counted employee, so the pie shares follow the head count of each job group.</summary>
    Public Function Get_WorkFlowPie_Data() As OleDbDataReader
        ' No DISTINCT, so a job group with five counted employees yields five rows.
        Return Query("SELECT Emp_JobGroupCode AS JCode FROM tblEmployee WHERE" & Emp_Counted & " ORDER BY Emp_JobGroupCode", Period_ID).execute_data_reader()
    End Function

#End Region

#Region "Action-oriented programmes, company info, step 14"

    Public Function Get_Distinct_JobGroupCode_NameAOPReport() As OleDbDataReader
        ' The LEFT JOIN keeps codes that have no tblJobGroups row, with a null JName. The join
        ' does not filter tblJobGroups by period, so one code can appear once for each distinct
        ' title saved under it.
        Return Query("SELECT DISTINCT tblEmployee.Emp_JobGroupCode AS JCode, tblJobGroups.JobGroupName AS JName FROM tblEmployee LEFT JOIN tblJobGroups ON tblEmployee.Emp_JobGroupCode = tblJobGroups.JobGroupCode WHERE UCase(tblEmployee.Emp_CorporateInit)<>'X' AND tblEmployee.PeriodID=? ORDER BY tblEmployee.Emp_JobGroupCode", Period_ID).execute_data_reader()
    End Function

    Public Function Get_ActionOrientedPrg_Data(ByVal jobGroupCode As String) As OleDbDataReader
        ' The LEFT JOIN keeps programme rows whose job group has no saved title. Only the
        ' programme table is filtered by period.
        Return Query("SELECT tblJobGroups.JobGroupName, tblActionOrientedPrg.JobGroupCode AS JobGrpCode, PlacementTrgt_W, PlacementTrgt_M, Action_Plan_W, Action_Plan_M FROM tblActionOrientedPrg LEFT JOIN tblJobGroups ON tblActionOrientedPrg.JobGroupCode = tblJobGroups.JobGroupCode WHERE tblActionOrientedPrg.JobGroupCode=? AND tblActionOrientedPrg.PeriodId=?", jobGroupCode, Period_ID).execute_data_reader()
    End Function

    Public Function Get_AOPDepartment_Data1() As DataSet
        ' One row per saved department write-up of the period, in department order.
        Return Query("SELECT Department, ActionPlan FROM tblDeptActionPlan WHERE PeriodID=? ORDER BY Department", Period_ID).execute_dataset("tblDeptActionPlan")
    End Function

    Public ReadOnly Property Get_TblCompanyInfo_Count() As Integer
        Get
            ' The number of company info rows saved for the period, as an Integer.
            Return CInt(To_Double(Query("SELECT COUNT(*) FROM tblCompanyInfo WHERE PeriodID=?", Period_ID).execute_scalar()))
        End Get
    End Property

    Public Function Get_TBlCompanyInfo_TblNarativies_Record() As OleDbDataReader
        ' Yields one row for each pairing of a company info row with a narrative row of the same
        ' period. SELECT * brings both tables' columns, PeriodID included.
        Return Query("SELECT * FROM tblCompanyInfo INNER JOIN tblNarativies ON tblCompanyInfo.PeriodID = tblNarativies.PeriodID WHERE tblCompanyInfo.PeriodID=?", Period_ID).execute_data_reader()
    End Function

    ''' <summary>Stored disability target of one job group as text ("0" when none).</summary>
    Public Function get_TblStep14Jobs_Record(ByVal jobGroupCode As String) As String
        ' Both a missing row and a null Disability come back as empty text, and both map to "0".
        Dim value As String = Query("SELECT Disability FROM TblStep14Jobs WHERE JobGroupCode=? AND PeriodID=?", jobGroupCode, Period_ID).execute_scalar()
        If String.IsNullOrEmpty(value) Then Return "0"
        Return value
    End Function

#End Region

End Class
