' Builds a per-job-group table of placement goals for women and minorities from a Jet database and
' returns it in a DataSet. GeneratePlacementGoalsSummary first creates a fresh table through
' Create_Table, then runs one aggregate query. For each job group it compares current utilization
' with an availability figure that blends feeder-group shares and census sums. Where utilization
' falls short, RuleofNinesTestValue picks either the standard deviation test or the 80 percent
' comparison, and the result decides whether a goal is set. Each row's goal strings are also
' inserted into two shared lists that other code can read.
Imports log4net
Imports log4net.Config
Imports System.DateTime
Imports System
Imports System.Data
Imports Jet.OleDb
Imports EVRAZO_CONNECTION
Public Class ReportPlacementGoalsSummary
    ''' <summary>
    ''' Result table. It is replaced with a new instance at the start of each report run, and
    ''' Create_Table adds its columns to whichever instance is current.
    ''' </summary>
    Dim dt As DataTable = New DataTable("dtPlacementGoalsSummary")
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Dim Period_Id As Integer
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Shared by every instance. Each report run inserts the minority placement goal for each job
    ''' group (an availability percentage or "None"), in query row order, starting at index 0.
    ''' </summary>
    Public Shared Availability_UTLMinority As New ArrayList
    ''' <summary>
    ''' Female counterpart of Availability_UTLMinority, filled in the same order and at the same
    ''' indexes.
    ''' </summary>
    Public Shared Availability_UTLFemale As New ArrayList

    Public Sub New(PeriodID As Integer, DBLOCATION As String)
        ' Loads log4net settings from the application configuration before the first log call.
        XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Returns a DataSet holding the single summary table. On any exception it logs, shows a
    ''' message box and returns Nothing, so callers must handle a missing result.
    ''' </summary>
    Public Function GeneratePlacementGoalsSummary() As DataSet
        log.Debug(">>")
        Try
            Dim DR As DataRow
            Dim DS_REPORT As DataSet
            Dim available_female As Double
            Dim available_minority As Double
            Dim available_female_x As Double
            Dim available_minority_x As Double
            Dim Test_result As Double
            Dim intcount As Integer = 0
            Dim femsum As Double = 0
            Dim minsum As Double = 0
            Dim AvailableFemales As Double = 0
            Dim AvailableMinorities As Double = 0
            Dim TestOutput As Double = 0
            Dim extFactorWeight As Double = 0
            Dim intFactorWeight As Double = 100
            Dim PercentIntFactor As Double = 0
            Dim feedTotal As Double = 0, feedFem As Double = 0, feedMin As Double = 0

            Dim AAPFunctions As EVRAZO.FUNCTIONS.AAP_Functions = New FUNCTIONS.AAP_Functions(Period_Id, DB_LOCATION)

            ' The table is recreated before Create_Table so that a second call starts empty
            ' instead of appending to the previous run's rows.
            dt = New DataTable("dtPlacementGoalsSummary")
            Create_Table()

            ' Returns one row per distinct job group code among employees whose upper-cased
            ' corporate initial is not 'X'; a null initial also fails the <> test and is excluded.
            ' Subqueries give the group name, head count, female count, count with race other than
            ' 'W', census-weighted female and minority sums (Total or Minority times Weight/100,
            ' for Sex 'F' or 'T'), the external factor weight, and total, female and minority
            ' counts of employees in the group's feeder groups.
            Dim Adapt As ADAPTER = New ADAPTER("SELECT (Select JobGroupName From TblJobGroups where JobGroupCode=JGCode.JCode) AS JobGroupName, (Select Count(1) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode) AS TotalEmp, (Select Count(1) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode ) AS TotalFem, (Select Count(1) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) AS TotalMin, (select sum(TblCensusData.Total * TblCensusData.Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('F')) AS FemSum, (select sum(Minority*Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('T')) AS MinSum, (Select extFactorWeight From tblAvlAnalysis Where JobGroupCode=JGCode.JCode) AS extFactorWeight, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X') AS FeedTot, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender)='F') AS FeedFem, (select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender) in ('F','M') And UCase(tblEmployee.Emp_Race) Not in ('W')) AS FeedMin, * FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE  UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode]. AS JGCode;", DB_LOCATION)

            Dim dsTemp As DataSet = New DataSet
            dsTemp = Adapt.RETURN_FILLED_DATASET

            ' If there is no dataset or no table, the loop is skipped and an empty table is still
            ' returned.
            If Not dsTemp Is Nothing Then
                If dsTemp.Tables.Count > 0 Then
                    Dim DT_Source As DataTable = dsTemp.Tables(0)
                    For Each drFromDB As DataRow In DT_Source.Rows
                        Dim DrGoals As DataRow = dt.NewRow()
                        DrGoals("JobGroup") = If(IsDBNull(drFromDB("JCode")), "", CStr(drFromDB("JCode")))
                        DrGoals("JobGroupName") = If(IsDBNull(drFromDB("JobGroupName")), "", CStr(drFromDB("JobGroupName")))
                        Dim numTotalJobGroup As Double = IIf(IsDBNull(drFromDB("TotalEmp")), 1.0, CDbl(drFromDB("TotalEmp")))
                        DrGoals("TotalEmp") = numTotalJobGroup
                        DrGoals("Females") = IIf(IsDBNull(drFromDB("TotalFem")), 0.0, CDbl(drFromDB("TotalFem")))
                        ' Utilization percentages are rounded to one decimal. For example, 7 women
                        ' among 50 employees gives 14.0, shown as "14.0%".
                        Dim PFemales As Double = Math.Round(CDbl(DrGoals("Females")) * 100 / numTotalJobGroup, 1)
                        DrGoals("PFemales") = String.Format("{0:0.0}", PFemales) & "%"
                        DrGoals("Minorities") = IIf(IsDBNull(drFromDB("TotalMin")), 0.0, CDbl(drFromDB("TotalMin")))
                        Dim PMinorities As Double = Math.Round(CDbl(DrGoals("Minorities")) * 100 / numTotalJobGroup, 1)
                        DrGoals("PMinorities") = String.Format("{0:0.0}", PMinorities) & "%"

                        If IsDBNull(drFromDB("FemSum")) Then
                            femsum = 0
                        Else
                            femsum = drFromDB("FemSum")
                        End If
                        If IsDBNull(drFromDB("MinSum")) Then
                            minsum = 0
                        Else
                            minsum = drFromDB("MinSum")
                        End If
                        ' A missing external weight means availability comes entirely from census
                        ' data: external weight 100, internal weight 100 - 100 = 0.
                        If IsDBNull(drFromDB("extFactorWeight")) Then
                            extFactorWeight = 100
                        Else
                            extFactorWeight = Math.Round(CDbl(drFromDB("extFactorWeight")), 1)
                        End If
                        PercentIntFactor = 100 - extFactorWeight


                        ' Feeder percentages are computed only when there are feeder employees.
                        ' AndAlso keeps a null count from being converted, and the > 0 check
                        ' avoids dividing by zero.
                        If Not IsDBNull(drFromDB("FeedTot")) AndAlso Math.Round(CDbl(drFromDB("FeedTot")), 1) > 0 Then
                            If IsDBNull(drFromDB("FeedFem")) Then
                                feedFem = 0
                            Else
                                feedFem = (CDbl(drFromDB("FeedFem")) * 100) / CDbl(drFromDB("FeedTot"))
                            End If
                            If IsDBNull(drFromDB("FeedMin")) Then
                                feedMin = 0
                            Else
                                feedMin = (CDbl(drFromDB("FeedMin")) * 100) / CDbl(drFromDB("FeedTot"))
                            End If
                        Else
                            feedFem = 0
                            feedMin = 0
                        End If


                        'Available Females percentage = ( (feed females ROUND(AVAILABILITY_FEMALES, 1)) * (100 - percentrnd(AVAILABILITY_FACTOR, 1)) + (j females ROUND(AVAILABILITY_FEMALES, 1)) * (percentrnd(AVAILABILITY_FACTOR, 1))) / 100
                        available_female_x = (feedFem * PercentIntFactor / 100) + (femsum * extFactorWeight / 100)
                        ' Formatting to one decimal and converting back to Double rounds
                        ' availability, so the comparison and the displayed figure use the same
                        ' value. For example, 3 of 12 feeder employees female gives 25; an
                        ' external weight of 60 leaves an internal weight of 40; with a census sum
                        ' of 30, availability is 25*0.4 + 30*0.6 = 28.0.
                        available_female = String.Format("{0:0.0}", available_female_x, 1)


                        ' Utilization at or above availability (equal included) needs no test and
                        ' produces no goal.
                        If (PFemales >= available_female) Then
                            DrGoals("TestUsedFemale") = "N/A"
                            DrGoals("SetPlacementFemale") = "No"
                        Else
                            ' Availability is passed as a fraction. With 50 employees at 28.0%,
                            ' the value is 50*0.28*0.72 = 10.08, which is above 9, so the standard
                            ' deviation test is used. A value of exactly 9 or less falls to the 80
                            ' percent comparison.
                            Test_result = RuleofNinesTestValue(numTotalJobGroup, available_female / 100)
                            If Test_result > 9 Then
                                ' The standard deviation test takes the female head count, not the
                                ' percentage.
                                DrGoals("SetPlacementFemale") = SetAPlacementGoalTheStandardDeviationTest(numTotalJobGroup, available_female / 100, DrGoals("Females"))
                                DrGoals("TestUsedFemale") = "SD"
                            Else
                                DrGoals("SetPlacementFemale") = CalculateSetPlacementGoalFemales(PFemales, available_female, numTotalJobGroup)
                                DrGoals("TestUsedFemale") = "4/5th"
                            End If
                        End If
                        DrGoals("Availability_Female") = String.Format("{0:0.0}", available_female) & "%"

                        ' Uses the same blend and rounding as for women, with the feeder minority
                        ' share and the census minority sum.
                        available_minority_x = (feedMin * PercentIntFactor / 100) + (minsum * extFactorWeight / 100)
                        available_minority = String.Format("{0:0.0}", available_minority_x, 1)

                        ' Mirrors the female decision; the test-name column for minorities is
                        ' TestUserMinority.
                        If (PMinorities >= available_minority) Then
                            DrGoals("TestUserMinority") = "N/A"
                            DrGoals("SetPlacementMinority") = "No"
                        Else
                            Test_result = RuleofNinesTestValue(numTotalJobGroup, available_minority / 100)
                            If Test_result > 9 Then
                                DrGoals("SetPlacementMinority") = SetAPlacementGoalTheStandardDeviationTest(numTotalJobGroup, available_minority / 100, DrGoals("Minorities"))
                                DrGoals("TestUserMinority") = "SD"
                            Else
                                DrGoals("SetPlacementMinority") = CalculateSetPlacementGoalMinorities(PMinorities, available_minority, numTotalJobGroup)
                                DrGoals("TestUserMinority") = "4/5th"
                            End If
                        End If

                        DrGoals("Availability_Minority") = String.Format("{0:0.0}", available_minority) & "%"

                        ' Only a "Yes*" result sets a goal, equal to the displayed availability
                        ' string; "No" and "N/A" give "None".
                        If Not IsDBNull(DrGoals("SetPlacementFemale")) Then
                            If DrGoals("SetPlacementFemale") = "Yes*" Then
                                DrGoals("PlacementGoalFemale") = DrGoals("Availability_Female")
                            Else
                                DrGoals("PlacementGoalFemale") = "None"
                            End If
                        Else
                            DrGoals("PlacementGoalFemale") = "None"
                        End If

                        If Not IsDBNull(DrGoals("SetPlacementMinority")) Then
                            If DrGoals("SetPlacementMinority") = "Yes*" Then
                                DrGoals("PlacementGoalMinority") = DrGoals("Availability_Minority")
                            Else
                                DrGoals("PlacementGoalMinority") = "None"
                            End If
                        Else
                            DrGoals("PlacementGoalMinority") = "None"
                        End If

                        'INSERT PLACEMENT GOAL FEMALE INTO ARRAY FOR USE WITHIN FORM VIEW OF UTILIZATION AVAILABILITY TABLE (SHOW PLACEMENT GOAL FIELD)
                        Availability_UTLFemale.Insert(intcount, DrGoals("PlacementGoalFemale"))

                        'INSERT PLACEMENT GOAL MINORITY INTO ARRAY FOR USE WITHIN FORM VIEW OF UTILIZATION AVAILABILITY TABLE (SHOW PLACEMENT GOAL FIELD)
                        Availability_UTLMinority.Insert(intcount, DrGoals("PlacementGoalMinority"))

                        'intcount must be internal count of database record count for Report from dbFile; DO NOT CHANGE!!!!!!!
                        intcount = intcount + 1

                        ' Rows are added in the same order as the list inserts, so list index
                        ' intcount matches this row's position in the table.
                        dt.Rows.Add(DrGoals)
                    Next

                End If
            End If

            ' The table is wrapped in a new DataSet and passed to AAPFunctions.InsertImageDataSet
            ' before being returned.
            DS_REPORT = New DataSet()
            DS_REPORT.Tables.Add(dt)

            AAPFunctions.InsertImageDataSet(DS_REPORT)

            log.Debug("<<")
            Return DS_REPORT
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        Finally
        End Try
        ' Reached only after an exception. The function ends without a Return, so it yields
        ' Nothing.
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Binomial variance n*p*(1-p) of the expected head count, with p as a fraction. The caller
    ''' compares it with 9 to choose which test to run.
    ''' </summary>
    Private Function RuleofNinesTestValue(ByVal dblTotalEmp As Double, ByVal dblAvailabilityFemalesOrMinority As Double) As Double
        Return dblTotalEmp * dblAvailabilityFemalesOrMinority * (1 - dblAvailabilityFemalesOrMinority)
    End Function

    'METHOD ONE
    Private Function SetAPlacementGoalTheStandardDeviationTest(ByVal dblTotalEmp As Double, ByVal dblAvailabilityFemalesOrMinority As Double, ByVal dblUtilizationFemalesOrMinority As Double) As String
        ' Takes the expected count n*p (rounded to 2 places) minus the actual count, and divides
        ' by the standard deviation sqrt(n*p*(1-p)) (rounded to 2 places). A result of 2 or more,
        ' after rounding to 2 places, gives "Yes*". For example, with n=50, p=0.28 and 7 women:
        ' (14 - 7) / 3.17 = 2.21, so "Yes*"; with 8 women the result is 1.89, giving "No".
        Return IIf(Math.Round((Math.Round((dblAvailabilityFemalesOrMinority * dblTotalEmp), 2) - dblUtilizationFemalesOrMinority) / Math.Round(Math.Sqrt(dblTotalEmp * dblAvailabilityFemalesOrMinority * (1 - dblAvailabilityFemalesOrMinority)), 2), 2) < 2, "No", "Yes*")
    End Function

    'METHOD TWO
    Private Function CalculateSetPlacementGoalFemales(ByVal PercentageFemale As String, ByVal AvailabilityFemales As String, ByVal totalemp As String) As Object
        ' The parameters are strings, so the doubles passed in are converted to text and back for
        ' the arithmetic and comparisons. A goal needs utilization below 80% of availability and a
        ' shortfall of about one whole employee or more. For example, availability 28, utilization
        ' 15 and 20 employees: 22.4 > 15 and 13*20/100 = 2.6, so "Yes*". With 5 employees at
        ' utilization 20, the shortfall is 8*5/100 = 0.4, giving "No".
        Return IIf(PercentageFemale = "N/A", "N/A", IIf(AvailabilityFemales * 0.8 > PercentageFemale And (AvailabilityFemales - PercentageFemale) * totalemp / 100 > 0.99999, "Yes*", "No"))
    End Function

    'METHOD TWO
    Private Function CalculateSetPlacementGoalMinorities(ByVal PercentageMinority As String, ByVal AvailabilityMinority As String, ByVal totalemp As String) As Object
        ' Applies the same rule as the female version to minority percentages.
        Return IIf(PercentageMinority = "N/A", "N/A", IIf(AvailabilityMinority * 0.8 > PercentageMinority And (AvailabilityMinority - PercentageMinority) * totalemp / 100 > 0.99999, "Yes*", "No"))
    End Function
    ''' <summary>
    ''' Defines fifteen columns, all String, so numeric counts stored in them are kept as text. The
    ''' names must match the keys GeneratePlacementGoalsSummary writes.
    ''' </summary>
    Private Sub Create_Table()
        log.Debug(">>")
        dt.Columns.Clear()

        ' Add column objects to the table.
        Dim myDataColumn As DataColumn = New DataColumn("JobGroup")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("JobGroupName")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("TotalEmp")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("Females")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("PFemales")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("Minorities")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("PMinorities")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("Availability_Female")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("Availability_Minority")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("SetPlacementFemale")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("SetPlacementMinority")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("PlacementGoalFemale")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("PlacementGoalMinority")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("TestUsedFemale")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)


        myDataColumn = New DataColumn("TestUserMinority")
        myDataColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(myDataColumn)
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Number of employees needed to reach availability: the availability percent of the total head
    ''' count minus the current count, rounded to a whole number; "N/A" when the goal is "None". For
    ''' example, 28, 50 and 7 give 14 - 7 = 7.
    ''' </summary>
    Private Function CalculateDifference(ByVal PlacementGoal As String, ByVal Availability As String, ByVal TotalEmp As String, ByVal CurrentUtilization As String) As Object
        Return IIf(PlacementGoal = "None", "N/A", Math.Round((Availability / 100 * TotalEmp) - CurrentUtilization))
    End Function

End Class
