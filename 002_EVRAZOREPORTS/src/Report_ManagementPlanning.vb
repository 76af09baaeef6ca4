' Builds a per-job-group table that compares female and minority headcounts with estimated
' availability and decides whether a placement goal is set for each group. One aggregate query
' returns, for each job group that has employees not marked 'X', the headcounts, census-weighted
' sums, an external-factor weight and counts from feeder groups. The generator loop turns each
' query row into availability figures and runs one of two tests, chosen by the rule-of-nines
' value. From the test result it derives the goal and the shortfall. Every value is stored as text
' in a table that Create_Table rebuilds on each call, then wrapped in a DataSet and passed to
' AAP_Functions before it is returned. The period and database location given to the constructor
' feed both the query and AAP_Functions.
Imports CrystalDecisions.CrystalReports.Engine

Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION

Imports System.Reflection
Imports log4net


Public Class Report_ManagementPlanning


    ''' <summary>
    ''' Result table, replaced by Create_Table at the start of every generation, so this initial
    ''' instance is never filled.
    ''' </summary>
    Private dt As New DataTable("ManagementPlaning")
    Private Period_Id As Integer
    Private DB_LOCATION As String
    Private log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    ''' <summary>
    ''' Only stores the period and database location; no database work happens until
    ''' Generate_ReportManagementPlanning is called.
    ''' </summary>
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        ' Loads log4net settings from the application configuration before the first log call
        ' below.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Returns a DataSet holding one row per job group, or Nothing when any exception is caught,
    ''' because the Catch path ends without a Return.
    ''' </summary>
    Public Function Generate_ReportManagementPlanning()
        log.Debug(">>")

        Try
            Dim pctFemale, pctMin As Double
            Dim Number As Integer = 0
            Dim SumofFemales As Double = 0.0
            Dim SumofMin As Double = 0.0
            Dim extWeightTotal As Double = 100.0
            Dim FeedTotalWeight As Double = 0.0
            Dim FemWeight As Double = 0.0
            Dim MinWeight As Double = 0.0
            Dim AvailabilityFemale As Double
            Dim AvailabilityMinority As Double
            Dim TotalEmp As Double
            Dim dr As DataRow

            Dim AAP As AAP_Functions = New AAP_Functions(Period_Id, DB_LOCATION)
            ' Must run before the loop so rows are created against a fresh table with all fifteen
            ' string columns.
            Create_Table()

            ' Access-style SQL (UCase, bracketed derived table). Employees whose Emp_CorporateInit
            ' is 'X' are excluded from every count; under SQL null rules, rows with a null
            ' Emp_CorporateInit also fail the <>'X' test and are left out. FemSum uses census rows
            ' with Sex 'F', while MinSum uses rows with Sex 'T'. FeedMin counts only feeder
            ' employees whose gender is F or M, but TotalMin has no gender filter.
            Dim DB As New ADAPTER("SELECT (Select JobGroupName From TblJobGroups where JobGroupCode=JGCode.JCode) AS JobGroupName, (Select Count(1) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode) AS TotalEmp, (Select Count(1) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode ) AS TotalFem, (Select Count(1) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) AS TotalMin, (select sum(TblCensusData.Total * TblCensusData.Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('F')) AS FemSum, (select sum(Minority*Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('T')) AS MinSum, (Select extFactorWeight From tblAvlAnalysis Where JobGroupCode=JGCode.JCode) AS extFactorWeight, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X') AS FeedTot, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender)='F') AS FeedFem, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender) in ('F','M') And UCase(tblEmployee.Emp_Race) Not in ('W')) AS FeedMin, * FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE  UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode]. AS JGCode;", DB_LOCATION)
            Dim data As DataSet = New DataSet()
            data = DB.RETURN_FILLED_DATASET()
            ' Null data or an empty table list leaves the table with no rows, and an empty DataSet
            ' is still returned.
            If Not data Is Nothing Then
                If data.Tables.Count > 0 Then
                    Dim dtMan As DataTable
                    dtMan = data.Tables(0)
                    For Each row As DataRow In dtMan.Rows


                        dr = dt.NewRow()
                        'Job Group
                        dr("JobGroup") = If(IsDBNull(row("JCode")), "", CType(row("JCode"), String))

                        'Job Group Name
                        dr("JobGroupName") = If(IsDBNull(row("JobGroupName")), "", CType(row("JobGroupName"), String))

                        'Total Employees
                        TotalEmp = IIf(IsDBNull(row("TotalEmp")), 1.0, CType(row("TotalEmp"), Double))
                        ' A null TotalEmp falls back to 1.0 so the percentage divisions below
                        ' never divide by a null. For example, 3 females out of 20 give a
                        ' pctFemale of 15.0 and a PFemales of "15.0%".
                        dr("TotalEmp") = TotalEmp

                        dr("Females") = IIf(IsDBNull(row("TotalFem")), 0.0, CType(row("TotalFem"), Double))

                        pctFemale = Math.Round((((CType(dr("Females"), Double) * 100) / TotalEmp)), 1)
                        dr("PFemales") = String.Format("{0:0.0}", pctFemale) & "%"


                        dr("Minorities") = IIf(IsDBNull(row("TotalMin")), 0.0, CType(row("TotalMin"), Double))

                        pctMin = Math.Round((((CType(dr("Minorities"), Double) * 100) / TotalEmp)), 1)
                        dr("PMinorities") = String.Format("{0:0.0}", pctMin) & "%"

                        If IsDBNull(row("FemSum")) Then
                            SumofFemales = 0.0
                        Else
                            SumofFemales = CType(row("FemSum"), Double)
                        End If

                        If IsDBNull(row("MinSum")) Then
                            SumofMin = 0.0
                        Else
                            SumofMin = CType(row("MinSum"), Double)
                        End If

                        ' A missing external-factor weight means availability comes entirely from
                        ' census data, because FeedTotalWeight then becomes 0.
                        If IsDBNull(row("extFactorWeight")) Then
                            extWeightTotal = 100.0
                        Else
                            extWeightTotal = Math.Round(CType(row("extFactorWeight"), Double), 1)
                        End If
                        FeedTotalWeight = 100.0 - extWeightTotal

                        ' Feeder percentages are computed only when the feeder total, rounded to
                        ' one decimal, is positive; otherwise both weights stay 0, which avoids
                        ' dividing by zero.
                        If Not IsDBNull(row("FeedTot")) Then
                            If Math.Round(CType(row("FeedTot"), Double), 1) > 0 Then
                                If IsDBNull(row("FeedFem")) Then
                                    FemWeight = 0.0
                                Else
                                    FemWeight = CType(row("FeedFem"), Double) * 100 / CType(row("FeedTot"), Double)
                                End If

                                If IsDBNull(row("FeedMin")) Then
                                    MinWeight = 0.0
                                Else
                                    MinWeight = CType(row("FeedMin"), Double) * 100 / CType(row("FeedTot"), Double)
                                End If
                            Else
                                FemWeight = 0.0
                                MinWeight = 0.0
                            End If
                        Else
                            FemWeight = 0.0
                            MinWeight = 0.0
                        End If

                        ' Availability is the weighted blend of the feeder percentage and the
                        ' census sum, rounded to one decimal through the string format and
                        ' converted back to Double. Example: ext weight 60 gives a feeder weight
                        ' of 40; 5 of 20 feeder employees are female, so FemWeight is 25; with a
                        ' FemSum of 30, the result is 25*40/100 + 30*60/100 = 28.0.
                        AvailabilityFemale = String.Format("{0:0.0}", (FemWeight * FeedTotalWeight / 100) + (SumofFemales * extWeightTotal / 100), 1)

                        ' With 50 employees and 28.0% availability, 50*0.28*0.72 = 10.08, which is
                        ' above 9, so the standard deviation test is used; smaller groups fall
                        ' back to the 80% comparison.
                        If RuleofNinesTestValue(TotalEmp, AvailabilityFemale / 100) > 9 Then
                            dr("SetPlacementFemale") = SetAPlacementGoalTheStandardDeviationTest(TotalEmp, (AvailabilityFemale / 100), dr("Females"))
                        Else
                            dr("SetPlacementFemale") = CalculateSetPlacementGoalFemales(CStr(pctFemale), CStr(AvailabilityFemale), CStr(TotalEmp))
                        End If
                        dr("Availability_Female") = String.Format("{0:0.0}", AvailabilityFemale) & "%"


                        ' Same blend as the female figure, using feeder minority share and MinSum.
                        AvailabilityMinority = String.Format("{0:0.0}", (MinWeight * FeedTotalWeight / 100) + (SumofMin * extWeightTotal / 100), 1)

                        If RuleofNinesTestValue(TotalEmp, AvailabilityMinority / 100) > 9 Then
                            dr("SetPlacementMinority") = SetAPlacementGoalTheStandardDeviationTest(TotalEmp, (AvailabilityMinority / 100), dr("Minorities"))
                        Else
                            dr("SetPlacementMinority") = CalculateSetPlacementGoalMinorities(CStr(pctMin), CStr(AvailabilityMinority), CStr(TotalEmp))
                        End If
                        dr("Availability_Minority") = String.Format("{0:0.0}", AvailabilityMinority) & "%"

                        ' Only the exact text "Yes*" sets a goal; the goal equals the availability
                        ' text, e.g. "28.0%", and any other result becomes "None".
                        If Not IsDBNull(dr("SetPlacementFemale")) Then
                            If dr("SetPlacementFemale") = "Yes*" Then
                                dr("PlacementGoalFemale") = dr("Availability_Female")
                            Else
                                dr("PlacementGoalFemale") = "None"
                            End If
                        Else
                            dr("PlacementGoalFemale") = "None"
                        End If

                        If Not IsDBNull(dr("SetPlacementMinority")) Then
                            If dr("SetPlacementMinority") = "Yes*" Then
                                dr("PlacementGoalMinority") = dr("Availability_Minority")
                            Else
                                dr("PlacementGoalMinority") = "None"
                            End If
                        Else
                            dr("PlacementGoalMinority") = "None"
                        End If

                        ' Difference receives the raw availability number rather than the "%"
                        ' text, plus the stored headcount string.
                        dr("DiffFemale") = CalculateDifferenceFemale(CStr(dr("PlacementGoalFemale")), CStr(AvailabilityFemale), TotalEmp, CStr(dr("Females")))
                        dr("DiffMinority") = CalculateDifferenceMinority(CStr(dr("PlacementGoalMinority")), CStr(AvailabilityMinority), TotalEmp, CStr(dr("Minorities")))
                        Number += 1
                        dt.Rows.Add(dr)
                    Next
                End If
            End If

            ' The table is attached to a new DataSet on each call; because Create_Table made a
            ' fresh table, it is not already owned by an earlier DataSet, which ADO.NET would
            ' reject.
            Dim dsManage As New DataSet
            dsManage.Tables.Add(dt)
            AAP.InsertImageDataSet(dsManage)

            log.Debug("<<")
            Return dsManage
        Catch ex As Exception
            ' The error is logged and shown to the user, then control falls through to return
            ' Nothing.
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Computes n*p*(1-p), where p is a fraction between 0 and 1 rather than a percentage; the
    ''' caller compares the result with 9.
    ''' </summary>
    Private Function RuleofNinesTestValue(ByVal dblTotalEmp As Double, ByVal dblAvailabilityFemalesOrMinority As Double) As Double
        Return (dblTotalEmp * dblAvailabilityFemalesOrMinority * (1 - dblAvailabilityFemalesOrMinority))
    End Function

    ''' <summary>
    ''' Returns "Yes*" when (expected - actual) divided by the standard deviation is at least 2,
    ''' with each part rounded to 2 decimals. Example: n=50 and p=0.28 give an expected 14.00 and
    ''' sqrt(10.08) rounded to 3.17; with 6 females, (14-6)/3.17 = 2.52, so the result is "Yes*". An
    ''' actual count above the expected one gives a negative value and "No".
    ''' </summary>
    Private Function SetAPlacementGoalTheStandardDeviationTest(ByVal dblTotalEmp As Double, ByVal dblAvailabilityFemalesOrMinority As Double, ByVal dblUtilizationFemalesOrMinority As Double) As String
        Return (IIf(Math.Round((Math.Round(dblAvailabilityFemalesOrMinority * dblTotalEmp, 2) - dblUtilizationFemalesOrMinority) / Math.Round(Math.Sqrt(dblTotalEmp * dblAvailabilityFemalesOrMinority * (1 - dblAvailabilityFemalesOrMinority)), 2), 2) < 2, "No", "Yes*"))
    End Function

    ''' <summary>
    ''' Inputs are numeric text that late binding converts to Double. A goal is set only if the
    ''' female percentage is below 80% of availability and the gap is worth more than about one
    ''' person. Example: availability 28.0, 15.0% female, 20 employees: 22.4 &gt; 15 and
    ''' (28-15)*20/100 = 2.6, so the result is "Yes*".
    ''' </summary>
    Private Function CalculateSetPlacementGoalFemales(ByVal PercentageFemale As String, ByVal AvailabilityFemales As String, ByVal totalemp As String)
        Return IIf(PercentageFemale = "N/A", "N/A", IIf((AvailabilityFemales * 0.8) > PercentageFemale And ((AvailabilityFemales - PercentageFemale) * totalemp) / 100 > 0.99999, "Yes*", "No"))
    End Function

    ''' <summary>
    ''' Same 80% and one-person rule as the female version, applied to the minority percentage and
    ''' availability.
    ''' </summary>
    Private Function CalculateSetPlacementGoalMinorities(ByVal PercentageMinority As String, ByVal AvailabilityMinority As String, ByVal totalemp As String)
        Return IIf(PercentageMinority = "N/A", "N/A", IIf((AvailabilityMinority * 0.8) > PercentageMinority And ((AvailabilityMinority - PercentageMinority) * totalemp) / 100 > 0.99999, "Yes*", "No"))
    End Function

    ''' <summary>
    ''' Every column is typed as String, so numeric values are stored as text and converted back
    ''' implicitly wherever the generator reads them, such as dr("Females").
    ''' </summary>
    Private Sub Create_Table()
        log.Debug(">>")

        dt = New DataTable("ManagementPlaning")

        Dim Col_JobGroup As DataColumn
        Col_JobGroup = New DataColumn("JobGroup")
        Col_JobGroup.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_JobGroup)

        Dim Col_JobGroupName As DataColumn
        Col_JobGroupName = New DataColumn("JobGroupName")
        Col_JobGroupName.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_JobGroupName)

        Dim Col_TotalEmp As DataColumn
        Col_TotalEmp = New DataColumn("TotalEmp")
        Col_TotalEmp.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_TotalEmp)

        Dim Col_Females As DataColumn
        Col_Females = New DataColumn("Females")
        Col_Females.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_Females)

        Dim Col_PFemales As DataColumn
        Col_PFemales = New DataColumn("PFemales")
        Col_PFemales.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_PFemales)

        Dim Col_Minorities As DataColumn
        Col_Minorities = New DataColumn("Minorities")
        Col_Minorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_Minorities)

        Dim Col_PMinorities As DataColumn
        Col_PMinorities = New DataColumn("PMinorities")
        Col_PMinorities.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_PMinorities)

        Dim Col_Ava_Fem As DataColumn
        Col_Ava_Fem = New DataColumn("Availability_Female")
        Col_Ava_Fem.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_Ava_Fem)

        Dim Col_Ava_Min As DataColumn
        Col_Ava_Min = New DataColumn("Availability_Minority")
        Col_Ava_Min.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_Ava_Min)

        Dim Col_SPGFem As DataColumn
        Col_SPGFem = New DataColumn("SetPlacementFemale")
        Col_SPGFem.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_SPGFem)

        Dim Col_SPGMin As DataColumn
        Col_SPGMin = New DataColumn("SetPlacementMinority")
        Col_SPGMin.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_SPGMin)

        Dim Col_PGFem As DataColumn
        Col_PGFem = New DataColumn("PlacementGoalFemale")
        Col_PGFem.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_PGFem)

        Dim Col_PGMin As DataColumn
        Col_PGMin = New DataColumn("PlacementGoalMinority")
        Col_PGMin.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_PGMin)

        Dim Col_DifFemale As DataColumn
        Col_DifFemale = New DataColumn("DiffFemale")
        Col_DifFemale.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_DifFemale)

        Dim Col_DifMin As DataColumn
        Col_DifMin = New DataColumn("DiffMinority")
        Col_DifMin.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Col_DifMin)

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Gap between expected and actual headcount, or "N/A" when no goal was set. Math.Round rounds
    ''' midpoints to even, so 2.5 becomes 2.
    ''' </summary>
    Private Function CalculateDifference(ByVal PlacementGoal As String, ByVal Availability As String, ByVal TotalEmp As String, ByVal CurrentUtilization As String)
        Return IIf(PlacementGoal = "None", "N/A", Math.Round(CType(Availability, Double) / 100 * TotalEmp - CurrentUtilization))
    End Function

    Private Function CalculateDifferenceFemale(ByVal PlacementGoalFemale As String, ByVal AvailabilityFemale As String, ByVal TotalEmp As String, ByVal CurrentUtilizationfemale As String)
        ' Example: availability 28.0 with 50 employees and 6 females gives Math.Round(14 - 6) = 8.
        Return IIf(PlacementGoalFemale = "None", "N/A", Math.Round(CType(AvailabilityFemale, Double) / 100 * TotalEmp - CurrentUtilizationfemale))
    End Function

    Private Function CalculateDifferenceMinority(ByVal PlacementGoalMinority As String, ByVal AvailabilityMinority As String, ByVal TotalEmp As String, ByVal CurrentUtilizationMinority As String)
        ' Same expected-minus-actual calculation as the female version, using minority
        ' availability and the minority headcount.
        Return IIf(PlacementGoalMinority = "None", "N/A", Math.Round(CType(AvailabilityMinority, Double) / 100 * TotalEmp - CurrentUtilizationMinority))
    End Function

End Class
