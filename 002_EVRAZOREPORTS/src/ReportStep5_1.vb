' Builds a report table with one row per distinct job group held by employees whose corporate init
' is not 'X'. Each row blends an external availability from weighted census data with an internal
' availability from employees in that group's feeder groups. One query returns all per-group
' figures, and each row is turned into preformatted percent strings in dt, whose columns
' Create_Table defines. The blended female and minority availabilities are also stored in two
' shared lists. Generate_ReportStep5_1 returns dt wrapped in a DataSet after handing it to the
' AAP_Functions helper.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
Imports log4net

Public Class ReportStep5_1
    ''' <summary>
    ''' Reporting period and database location from the constructor, passed to the AAP_Functions
    ''' helper and the ADAPTER query on each run.
    ''' </summary>
    Dim Period_Id As Integer
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Result table, rebuilt on every call to Generate_ReportStep5_1 and then placed into ds.
    ''' </summary>
    Dim dt As New DataTable("temptable")

    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Shared across all instances, so each run's blended availability strings add to what earlier
    ''' runs stored; nothing in this class clears them.
    ''' </summary>
    Public Shared Availability_Minority As New ArrayList
    Public Shared Availability_Female As New ArrayList

    ''' <summary>
    ''' The constructor only stores its arguments; the query runs when Generate_ReportStep5_1 is
    ''' called.
    ''' </summary>
    Public Sub New(PeriodID As Integer, DBLOCATION As String)
        ' Replaced obsolete Configure() with XMLConfigurator
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub


    Dim Selected_JobCode As String


    Dim ds As DataSet
    Dim DSAvail As New DataSet()


    ''' <summary>
    ''' Returns the DataSet holding dt on success. On any exception it logs, shows a message box and
    ''' falls through to End Function, so the caller gets Nothing.
    ''' </summary>
    Public Function Generate_ReportStep5_1()
        log.Debug(">>")

        Try
            Dim newrow As DataRow

            Dim femavl As Double = 0.0
            Dim minavl As Double = 0.0
            Dim FeedMin As Double = 0.0
            Dim FeedFem As Double = 0.0

            ' Starts at 100 so a group with no external weight puts the whole mix on the external
            ' side.
            Dim Feeder_External As Double = 100.0
            Dim Totalrows As Double = 0.0

            Dim Internal_Factor As Double = 0.0

            Dim indexI As Integer = 0
            Dim aapfunc As New EVRAZO.FUNCTIONS.AAP_Functions(Period_Id, DB_LOCATION)

            ' dt is a field that gets a fresh table on every call, so its columns are rebuilt here
            ' and no rows from a previous run remain.
            dt = New DataTable("temptable")
            ' Create_Table works on the field dt, so it must run after the new table is assigned
            ' and before any row is made.
            Create_Table()

            dt.Clear()

            Dim SQL As String = ""

            'Changed on 25-April-2018 to exclude corporate inits from internal ratio

            'SELECT TOTAL SUM OF FEMALES AND SUM OF MINORITY FROM TABLE TblCensusData and JOB GROUP SPECIFIC EXTERNAL FACTOR WEIGHTS VALUE FROM TABLE tblAvlAnalysis
            SQL = "SELECT" _
                & " (select sum(TblCensusData.Total * TblCensusData.Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('F')) AS FemSum," _
                & " (select sum(Minority*Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('T')) AS MinSum," _
                & " (Select extFactorWeight From tblAvlAnalysis Where JobGroupCode=JGCode.JCode) AS extFactorWeight," _
                & " (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X') AS FeedTot," _
                & " (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender)='F') AS FeedFem," _
                & " (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender) in ('F','M') And UCase(tblEmployee.Emp_Race) Not in ('W')) AS FeedMin," _
                & " (Select Count(1) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode) AS TotalEmp," _
                & "(Select Count(1) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode ) AS TotalFem," _
                & " (Select Count(1) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode) AS TotalMin," _
                & " * FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM(tblEmployee) WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode]. AS JGCode;"

            Dim myFundtn As New ADAPTER(SQL, DB_LOCATION)

            Dim ds1 As New DataSet()
            ds1 = myFundtn.RETURN_FILLED_DATASET()

            If Not ds1 Is Nothing Then
                If ds1.Tables.Count > 0 Then

                    Dim Dt_JGCodes As DataTable = ds1.Tables(0)
                    For Each MasterDT_row As DataRow In Dt_JGCodes.Rows

                        ' Each query row is one job group, so each pass of the loop adds exactly
                        ' one row to dt.
                        Selected_JobCode = MasterDT_row("JCode")

                        'ASSIGN TOTAL SUM OF FEMALES AND MINORITY FROM COLUMNS OF TABLE TblCensusData
                        If (IsDBNull((MasterDT_row("FemSum")))) Then
                            FeedFem = 0.0
                        Else
                            FeedFem = CDbl(MasterDT_row("FemSum"))
                        End If
                        If (IsDBNull((MasterDT_row("MinSum")))) Then
                            FeedMin = 0.0
                        Else
                            FeedMin = CDbl(MasterDT_row("MinSum"))
                        End If

                        ' The external weight is a percentage, and the internal weight is whatever
                        ' remains of 100, so the two always sum to 100 and Factortotal always
                        ' reads 100%. Example: extFactorWeight 80 gives Internal_Factor 20; no
                        ' value gives 100 and 0.
                        If (IsDBNull((MasterDT_row("extFactorWeight")))) Then
                            Feeder_External = 100.0
                        Else
                            Feeder_External = MasterDT_row("extFactorWeight")
                        End If

                        Internal_Factor = 100.0 - Feeder_External

                        ' The feeder percentages divide by FeedTot, so a null or zero feeder count
                        ' sets both to 0 instead of dividing. Example: FeedTot 50 and FeedFem 10
                        ' give femavl 10*100/50 = 20.
                        If Not IsDBNull(MasterDT_row("FeedTot")) Then
                            If (CDbl(MasterDT_row("FeedTot"))) > 0.0 Then

                                If (IsDBNull((MasterDT_row("FeedFem")))) Then
                                    femavl = 0.0
                                Else
                                    femavl = (CDbl(MasterDT_row("FeedFem")) * 100.0) / CDbl(MasterDT_row("FeedTot"))
                                End If
                                If (IsDBNull((MasterDT_row("FeedMin")))) Then
                                    minavl = 0.0
                                Else
                                    minavl = (CDbl(MasterDT_row("FeedMin")) * 100.0) / CDbl(MasterDT_row("FeedTot"))
                                End If


                            Else
                                femavl = 0.0
                                minavl = 0.0
                            End If

                        Else
                            femavl = 0.0
                            minavl = 0.0
                        End If

                        newrow = dt.NewRow()

                        newrow("JobGroup") = MasterDT_row("JCode")


                        ''ASSIGN TOTAL EMPLOYEES IN THE JOB GROUP
                        If (IsDBNull((MasterDT_row("TotalEmp")))) Then
                            Totalrows = 1.0
                        Else
                            Totalrows = CDbl(MasterDT_row("TotalEmp"))
                        End If

                        ' Codes 1A and 2A tag the external and internal rows of the report; both
                        ' sit in one DataTable row, and the second set of columns carries the
                        ' suffix 1.
                        newrow("FCode") = "1A"

                        newrow("Ftext") = "External Availabilities for Reasonable Recruitment Area(s)"

                        newrow("Females") = "" & aapfunc.Format_Into_String_0(CDbl(FeedFem)) & "" & "%"
                        newrow("Minorities") = "" & aapfunc.Format_Into_String_0(CDbl(FeedMin)) & "" & "%"
                        newrow("Weight") = "" & aapfunc.Format_Into_String_0(CDbl(Feeder_External)) & "" & "%"
                        ' Weighted external share is the census percent times the external weight.
                        ' Example: FemSum 30 with weight 80 gives 30*80/100 = 24 before
                        ' formatting.
                        newrow("W_Females") = "" & aapfunc.Format_Into_String_0(CDbl(FeedFem * Feeder_External / 100.0)) & "" & "%"
                        newrow("W_Minorities") = "" & aapfunc.Format_Into_String_0(CDbl(FeedMin * Feeder_External / 100.0)) & "" & "%"

                        newrow("FCode1") = "2A"
                        newrow("Ftext1") = "Feeder Availabilities (Internal)"

                        newrow("Females1") = "" & aapfunc.Format_Into_String_0(CDbl(femavl)) & "" & "%"
                        newrow("Minorities1") = "" & aapfunc.Format_Into_String_0(CDbl(minavl)) & "" & "%"
                        newrow("Weight1") = "" & aapfunc.Format_Into_String_0(CDbl(Internal_Factor)) & "" & "%"
                        ' Weighted internal share is the feeder percent times the internal weight.
                        ' Example: femavl 20 with weight 20 gives 4 before formatting.
                        newrow("W_Females1") = "" & aapfunc.Format_Into_String_0(CDbl(femavl * Internal_Factor / 100.0)) & "" & "%"
                        newrow("W_Minorities1") = "" & aapfunc.Format_Into_String_0(CDbl(minavl * Internal_Factor / 100.0)) & "" & "%"
                        newrow("Factortotal") = "" & aapfunc.Format_Into_String_0(CDbl(Feeder_External + Internal_Factor)) & "" & "%"
                        ' Blended availability is the sum of the two weighted shares. Continuing
                        ' the example, 4 + 24 gives 28 before formatting and the added % sign.
                        newrow("Avl_F") = "" & aapfunc.Format_Into_String_0(CDbl(((femavl * Internal_Factor / 100.0) + (FeedFem * Feeder_External / 100.0)))) & "" & "%"
                        newrow("Avl_M") = "" & aapfunc.Format_Into_String_0(CDbl(((minavl * Internal_Factor / 100.0) + (FeedMin * Feeder_External / 100.0)))) & "" & "%"

                        ' The stored values are the formatted strings, % sign included, not
                        ' numbers. indexI starts at 0 on each call, so this call's entries end up
                        ' at positions 0 through n-1 in the same order as dt's rows, ahead of any
                        ' older entries.
                        Availability_Female.Insert(indexI, newrow("Avl_F"))

                        Availability_Minority.Insert(indexI, newrow("Avl_M"))

                        indexI = indexI + 1
                        Dim d_TotalFemales As Double = 0.0
                        If (IsDBNull((MasterDT_row("TotalFem")))) Then
                            d_TotalFemales = 0.0
                        Else
                            d_TotalFemales = CDbl(MasterDT_row("TotalFem"))
                        End If

                        Dim d_TotalMinority As Double = 0.0
                        If (IsDBNull((MasterDT_row("TotalMin")))) Then
                            d_TotalMinority = 0.0
                        Else
                            d_TotalMinority = CDbl(MasterDT_row("TotalMin"))
                        End If

                        ' Utilization is the group's own female or minority count as a percent of
                        ' its total employees. Example: TotalFem 5 of TotalEmp 20 gives 25.
                        newrow("Util_F") = "" & aapfunc.Format_Into_String_0(d_TotalFemales * 100.0 / Totalrows) & "" & "%"
                        newrow("Util_M") = "" & aapfunc.Format_Into_String_0(d_TotalMinority * 100.0 / Totalrows) & "" & "%"
                        dt.Rows.Add(newrow)
                    Next


                End If
            End If


            ' ds is recreated on each call, so a DataSet returned earlier keeps its own table.
            ds = New DataSet()

            ds.Clear()
            ds.Tables.Add(dt)
            ' The helper receives the finished DataSet just before it is returned.
            aapfunc.InsertImageDataSet(ds)

            log.Debug("<<")

            Return ds
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try

        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Defines the 20 columns of dt. Each name must match a column written in
    ''' Generate_ReportStep5_1, or setting that column throws. Every column is String because each
    ''' value is stored as preformatted text.
    ''' </summary>
    Private Sub Create_Table()

        log.Debug(">>")

        ' Removes any existing columns so none are added twice if dt already has them.
        dt.Columns.Clear()


        Dim Column_JobGroup As New System.Data.DataColumn("JobGroup")
        Column_JobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_JobGroup)

        Dim Column_FCode As New System.Data.DataColumn("FCode")
        Column_FCode.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_FCode)


        Dim Column_FText As New System.Data.DataColumn("Ftext")
        Column_FText.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_FText)


        Dim Column_F As New System.Data.DataColumn("Females")
        Column_F.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_F)

        Dim Column_M As New System.Data.DataColumn("Minorities")
        Column_M.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_M)

        Dim Column_Weight As New System.Data.DataColumn("Weight")
        Column_Weight.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_Weight)

        Dim Column_WF As New System.Data.DataColumn("W_Females")
        Column_WF.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_WF)

        Dim Column_WM As New System.Data.DataColumn("W_Minorities")
        Column_WM.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_WM)

        ' Columns from here to W_Minorities1 repeat the first block for the internal feeder row.
        Dim Column_FCode1 As New System.Data.DataColumn("FCode1")
        Column_FCode1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_FCode1)

        Dim Column_FText1 As New System.Data.DataColumn("Ftext1")
        Column_FText1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_FText1)

        Dim Column_F1 As New System.Data.DataColumn("Females1")
        Column_F1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_F1)

        Dim Column_M1 As New System.Data.DataColumn("Minorities1")
        Column_M1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_M1)

        Dim Column_Weight1 As New System.Data.DataColumn("Weight1")
        Column_Weight1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_Weight1)

        Dim Column_WF1 As New System.Data.DataColumn("W_Females1")
        Column_WF1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_WF1)

        Dim Column_WM1 As New System.Data.DataColumn("W_Minorities1")
        Column_WM1.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_WM1)

        ' Factortotal, Avl_F and Avl_M hold the combined weight and blended availabilities, and
        ' Util_F and Util_M hold the group's own utilization.
        Dim Column_Fac As New System.Data.DataColumn("Factortotal")
        Column_Fac.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_Fac)

        Dim Column_Avl_F As New System.Data.DataColumn("Avl_F")
        Column_Avl_F.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_Avl_F)

        Dim Column_Avl_M As New System.Data.DataColumn("Avl_M")
        Column_Avl_M.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_Avl_M)

        Dim Column_util_F As New System.Data.DataColumn("Util_F")
        Column_util_F.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_util_F)

        Dim Column_Util_M As New System.Data.DataColumn("Util_M")
        Column_Util_M.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Column_Util_M)


        log.Debug("<<")

    End Sub
End Class
