' Builds an availability and utilization summary with one row per job group: headcounts, female
' and minority shares, availability figures blended from census and feeder-group data, and whether
' a placement goal applies. The constructor stores the period and database location.
' GenerateAvailabilityandUtilization rebuilds the result table through Create_Table and runs one
' aggregate query. It then derives each figure row by row, using the two placement-goal helpers,
' and returns the table in a new DataSet after passing it to AAP_Functions. The placement goals
' are also inserted into two shared lists that other classes can read.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
Imports System.Reflection

Public Class ReportAvailabilityandUtilizationSummery
    ''' <summary>
    ''' Only a starting value: Create_Table replaces it at the start of every generation, so each
    ''' call returns the table it built itself.
    ''' </summary>
    Dim dt As New DataTable("temp_avaliability_utilization")
    Dim Period_Id As Integer
    Dim DB_LOCATION As String
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Shared by all instances and never cleared here. Each generation inserts from index 0 upward,
    ''' so a later run's goals end up ahead of the goals left by earlier runs.
    ''' </summary>
    Public Shared Availability_UTLMinority As New ArrayList
    Public Shared Availability_UTLFemale As New ArrayList

    Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        ' Reads the log4net configuration from the application config every time an instance is
        ' constructed.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' When an exception is caught, it is logged and shown in a message box, and execution falls
    ''' through to the end of the function, which then returns Nothing.
    ''' </summary>
    Public Function GenerateAvailabilityandUtilization() As DataSet
        log.Debug(">>")
        Try
            Dim dr As DataRow
            Dim i As Integer = 0

            Dim FemSum As Double = 0.0
            Dim MinSum As Double = 0.0
            Dim feedfemcount As Double = 0.0
            Dim feedmincount As Double = 0.0
            Dim extFactorWeight As Double = 100.0
            Dim intFactorWeight As Double = 0.0

            ' Built with the same period and location as this instance and used only at the end,
            ' to receive the finished DataSet.
            Dim aap As AAP_Functions = New AAP_Functions(Period_Id, DB_LOCATION)
            Create_Table()

            ' Access-style SQL with one row per distinct job group code among employees whose
            ' corporate flag isn't X. Correlated subqueries return the group name and the
            ' headcount, female and non-white counts. They also return the census female and
            ' minority sums scaled by their Weight percent and the group's external factor weight.
            ' Finally they count employees, females and non-white F or M employees in the group's
            ' feeder groups, always excluding flag X.
            Dim dba1 As New EVRAZO_CONNECTION.ADAPTER("SELECT (Select JobGroupName From TblJobGroups where JobGroupCode=JGCode.JCode) AS JobGroupName, " _
                                                       & "(Select Count(1) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode) AS TotalEmp, " _
                                                       & "(Select Count(1) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode= JGCode.JCode ) AS TotalFem, " _
                                                       & "(Select Count(1) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) AS TotalMin, " _
                                                       & "(select sum(TblCensusData.Total * TblCensusData.Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('F')) AS FemSum, " _
                                                       & "(select sum(Minority*Weight/100) as temp From TblCensusData Where CensusId in (Select CensusId from TblCensusInfo where JobGroupCode=JGCode.JCode) And Sex in ('T')) AS MinSum, " _
                                                       & "(Select extFactorWeight From tblAvlAnalysis Where JobGroupCode=JGCode.JCode) AS extFactorWeight, " _
                                                       & "(select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X') AS FeedTot, " _
                                                       & "(select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender)='F') AS FeedFem, " _
                                                       & "(select count(1) from tblEmployee,tblFeederJobs where tblEmployee.Emp_JobGroupCode=tblFeederJobs.Feedergroup and tblFeederJobs.JobGroupCode = JGCode.JCode and UCase(tblEmployee.Emp_CorporateInit)<>'X' And UCase(tblEmployee.Emp_Gender) in ('F','M') And UCase(tblEmployee.Emp_Race) Not in ('W')) AS FeedMin, * " _
                                                       & "FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE  UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode]. AS JGCode;", DB_LOCATION)
            Dim ds As DataSet = New DataSet()
            ds = dba1.RETURN_FILLED_DATASET()
            Dim dt1 As DataTable

            ' When the query gives no dataset or no table, an empty table with all its columns is
            ' still returned.
            If ds IsNot Nothing Then
                If ds.Tables.Count > 0 Then
                    dt1 = ds.Tables(0)
                    For Each drow As DataRow In dt1.Rows
                        dr = dt.NewRow
                        dr("JobGroup") = If(IsDBNull(drow("JCode")), "", CStr(drow("JCode")))
                        dr("JobGroupName") = If(IsDBNull(drow("JobGroupName")), "", CStr(drow("JobGroupName")))


                        ' A missing headcount becomes 1, so the percentage divisions below never
                        ' divide by a null value.
                        Dim totalEmp As Double = IIf(IsDBNull(drow("TotalEmp")), 1.0, CDbl(drow("TotalEmp")))
                        dr("TotalEmp") = totalEmp

                        dr("Females") = IIf(IsDBNull(drow("TotalFem")), 0.0, CDbl(drow("TotalFem")))
                        ' Example: 3 females out of 12 employees gives 300 / 12 = 25, stored as
                        ' "25.0%".
                        Dim PercentageFemale As Double = Math.Round((((CDbl(dr("Females")) * 100) / totalEmp)), 1)
                        dr("PFemales") = String.Format("{0:0.0}", PercentageFemale) + "%"

                        dr("Minorities") = IIf(IsDBNull(drow("TotalMin")), 0.0, CDbl(drow("TotalMin")))
                        Dim PercentageMinority As Double = Math.Round((((CDbl(dr("Minorities")) * 100) / totalEmp)), 1)
                        dr("PMinorities") = String.Format("{0:0.0}", PercentageMinority) + "%"

                        ' Census sums are rounded to one decimal before weighting; a null sum
                        ' counts as 0.
                        If IsDBNull(drow("FemSum")) Then
                            FemSum = 0.0
                        Else
                            FemSum = Math.Round(CDbl(drow("FemSum")), 1)
                        End If
                        If IsDBNull(drow("MinSum")) Then
                            MinSum = 0.0
                        Else
                            MinSum = Math.Round(CDbl(drow("MinSum")), 1)
                        End If
                        ' A missing external weight puts all of availability on census data. The
                        ' internal weight is the remainder up to 100, so 80 external leaves 20 for
                        ' the feeder groups.
                        If IsDBNull(drow("extFactorWeight")) Then
                            extFactorWeight = 100.0
                        Else
                            extFactorWeight = Math.Round(CDbl(drow("extFactorWeight")), 1)
                        End If
                        intFactorWeight = (100.0 - extFactorWeight)

                        ' Feeder percentages are computed only when the feeder groups hold
                        ' employees, so FeedTot is never a zero divisor; otherwise both
                        ' percentages are 0.
                        If Not IsDBNull(drow("FeedTot")) AndAlso (Math.Round(CDbl(drow("FeedTot")), 1) > 0.0) Then
                            If IsDBNull(drow("FeedFem")) Then
                                feedfemcount = 0.0
                            Else
                                ' Math.Round without a digit count rounds to a whole percent,
                                ' sending halves to the even number: 1 female out of 8 feeder
                                ' employees gives 12.5, which is stored as 12.
                                feedfemcount = Math.Round(((Math.Round(CDbl(drow("FeedFem")) * 100.0, 1)) / Math.Round(CDbl(drow("FeedTot")), 1)))
                            End If
                            If IsDBNull(drow("FeedMin")) Then
                                feedmincount = 0.0
                            Else
                                feedmincount = Math.Round(((Math.Round(CDbl(drow("FeedMin")) * 100.0, 1)) / Math.Round(CDbl(drow("FeedTot")), 1)))
                            End If
                        Else
                            feedfemcount = 0.0
                            feedmincount = 0.0
                        End If
                        ' Availability is the feeder percent scaled by the internal weight plus
                        ' the census sum scaled by the external weight, each rounded to one
                        ' decimal before adding. Example: feeder 38 at weight 20 gives 7.6, and
                        ' census 45.3 at weight 80 gives 36.24, rounded to 36.2, for a total of
                        ' 43.8.
                        Dim AvailabilityFemale As Double = CDbl(String.Format("{0:0.0}", ((Math.Round((feedfemcount * intFactorWeight / 100.0), 1)) + (Math.Round((FemSum * extFactorWeight / 100.0), 1))), 1))
                        dr("Availability_Female") = String.Format("{0:0.0}", AvailabilityFemale) + "%"

                        Dim AvailabilityMinority As Double = CDbl(String.Format("{0:0.0}", ((Math.Round((feedmincount * intFactorWeight / 100.0), 1)) + (Math.Round((MinSum * extFactorWeight / 100.0), 1))), 1))
                        dr("Availability_Minority") = String.Format("{0:0.0}", AvailabilityMinority) + "%"

                        ' Passes the Double percentages and headcount into String parameters, so
                        ' they are converted implicitly. The helpers return "Yes*", "No" or "N/A".
                        dr("SetPlacementFemale") = CalculateSetPlacementGoalFemales(PercentageFemale, AvailabilityFemale, totalEmp)
                        dr("SetPlacementMinority") = CalculateSetPlacementGoalMinorities(PercentageMinority, AvailabilityMinority, totalEmp)


                        ' Only an exact "Yes*" copies the availability text into the goal; "No",
                        ' "N/A" or a null value gives "None".
                        If Not IsDBNull(dr("SetPlacementFemale")) Then
                            If (dr("SetPlacementFemale") = "Yes*") Then
                                dr("PlacementGoalFemale") = dr("Availability_Female")
                            Else
                                dr("PlacementGoalFemale") = "None"
                            End If
                        Else
                            dr("PlacementGoalFemale") = "None"
                        End If


                        If Not IsDBNull(dr("SetPlacementMinority")) Then
                            If (dr("SetPlacementMinority") = "Yes*") Then
                                dr("PlacementGoalMinority") = dr("Availability_Minority")
                            Else
                                dr("PlacementGoalMinority") = "None"
                            End If
                        Else
                            dr("PlacementGoalMinority") = "None"
                        End If
                        ' Goals go into the shared lists in the same order as the rows are added
                        ' to the table.
                        Availability_UTLFemale.Insert(i, dr("PlacementGoalFemale"))
                        Availability_UTLMinority.Insert(i, dr("PlacementGoalMinority"))
                        i = i + 1
                        dt.Rows.Add(dr)
                    Next
                End If
            End If

            Dim ds1 = New DataSet
            ' The same table object that was filled above goes into a new DataSet, which is then
            ' handed to AAP_Functions before it is returned.
            ds1.Tables.Add(dt)
            aap.InsertImageDataSet(ds1)
            log.Debug("<<")
            Return ds1
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")

    End Function
    ''' <summary>
    ''' Returns "Yes*" when the current share is below 80 percent of availability and the shortfall,
    ''' applied to the headcount, is above about one person. The text "N/A" as the current share
    ''' returns "N/A". Arithmetic and comparisons turn the String parameters back into numbers.
    ''' Example: 20.0% of 10 employees with 43.8 availability gives 35.04 &gt; 20 and 23.8 * 10 /
    ''' 100 = 2.38 &gt; 0.99999, so the result is "Yes*". The same shares with 4 employees give
    ''' 0.952, so the result is "No".
    ''' </summary>
    Private Function CalculateSetPlacementGoalFemales(ByVal PercentageFemale As String, ByVal AvailabilityFemales As String, ByVal totalemp As String)
        Return (IIf(PercentageFemale = "N/A", "N/A", IIf(((AvailabilityFemales * 0.8) > PercentageFemale) And (((AvailabilityFemales - PercentageFemale) * totalemp / 100.0) > 0.99999), "Yes*", "No")))
    End Function
    ''' <summary>
    ''' The same two-part test as the female helper, applied to the minority share and minority
    ''' availability.
    ''' </summary>
    Private Function CalculateSetPlacementGoalMinorities(ByVal PercentageMinority As String, ByVal AvailabilityMinority As String, ByVal totalemp As String)
        Return (IIf(PercentageMinority = "N/A", "N/A", IIf(((AvailabilityMinority * 0.8) > PercentageMinority) And (((AvailabilityMinority - PercentageMinority) * totalemp / 100.0) > 0.99999), "Yes*", "No")))
    End Function

    ''' <summary>
    ''' A new table on each call lets it be rebuilt on a reused instance without duplicate
    ''' column names. Every column is String, so numbers are stored as text and read back with CDbl.
    ''' </summary>
    Private Sub Create_Table()
        log.Debug(">>")
        dt = New DataTable("temp_avaliability_utilization")
        ' As New in this multiple declaration gives each listed variable its own DataColumn
        ' instance.
        Dim dc_section1, dc1_2, dc2_3, dc3_4, dc4_5, dc5_6, dc6_7, dc7_8, dc8_9, dc9_10, dc10_11, dc11_12 As New DataColumn()
        ' Columns are added in this order, which fixes the column order seen by whoever reads the
        ' returned table.
        dc_section1.DataType = System.Type.GetType("System.String")
        dc_section1.ColumnName = "JobGroup"
        dt.Columns.Add(dc_section1)

        dc1_2.DataType = System.Type.GetType("System.String")
        dc1_2.ColumnName = "JobGroupName"
        dt.Columns.Add(dc1_2)

        dc2_3.DataType = System.Type.GetType("System.String")
        dc2_3.ColumnName = "TotalEmp"
        dt.Columns.Add(dc2_3)

        dc3_4.DataType = System.Type.GetType("System.String")
        dc3_4.ColumnName = "Females"
        dt.Columns.Add(dc3_4)

        dc4_5.DataType = System.Type.GetType("System.String")
        dc4_5.ColumnName = "PFemales"
        dt.Columns.Add(dc4_5)

        dc5_6.DataType = System.Type.GetType("System.String")
        dc5_6.ColumnName = "Minorities"
        dt.Columns.Add(dc5_6)

        dc6_7.DataType = System.Type.GetType("System.String")
        dc6_7.ColumnName = "PMinorities"
        dt.Columns.Add(dc6_7)

        dc7_8.DataType = System.Type.GetType("System.String")
        dc7_8.ColumnName = "Availability_Female"
        dt.Columns.Add(dc7_8)

        dc8_9.DataType = System.Type.GetType("System.String")
        dc8_9.ColumnName = "Availability_Minority"
        dt.Columns.Add(dc8_9)

        dc9_10.DataType = System.Type.GetType("System.String")
        dc9_10.ColumnName = "SetPlacementFemale"
        dt.Columns.Add(dc9_10)

        dc10_11.DataType = System.Type.GetType("System.String")
        dc10_11.ColumnName = "SetPlacementMinority"
        dt.Columns.Add(dc10_11)

        dc11_12.DataType = System.Type.GetType("System.String")
        dc11_12.ColumnName = "PlacementGoalFemale"
        dt.Columns.Add(dc11_12)

        ' Declared on its own but configured the same way, as a String column like the rest.
        Dim dc12_13 As New DataColumn()
        dc12_13.DataType = System.Type.GetType("System.String")
        dc12_13.ColumnName = "PlacementGoalMinority"
        dt.Columns.Add(dc12_13)
        log.Debug("<<")

    End Sub

End Class
