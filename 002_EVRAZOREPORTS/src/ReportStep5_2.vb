' Builds a per-job-group table of census, feeder, weighted availability and utilization figures
' for one period and returns it inside a DataSet. Generate_ReportStep5_2 first calls Create_Table
' to get an empty all-String table. It then reads the distinct job group codes and, for each one,
' asks an AAP_Functions instance built from the period id and database location for census
' figures, a weighting factor, feeder-group totals and employee counts. Every figure is written as
' one-decimal text with both genders added together; availability cells are derived by reading
' weighted cells back, and the '%' suffix is added only after the whole row is filled. The
' finished table goes into a new DataSet, which is passed to InsertImageDataSet and returned.
Imports log4net
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS
''' <summary>
''' The table, current row, reader and job code are fields rather than locals, so each call to
''' Generate_ReportStep5_2 overwrites them; Create_Table replaces dt at the start of every call.
''' </summary>
Public Class ReportStep5_2

#Region "Variable"
    ''' <summary>
    ''' Passed, together with DB_LOCATION, to the AAP_Functions instance that supplies every figure
    ''' in the report.
    ''' </summary>
    Dim Period_Id As Integer
    ''' <summary>
    ''' Replaced by Create_Table before any use, so the table inside the returned DataSet is always
    ''' the one built by the latest call.
    ''' </summary>
    Dim dt As New DataTable("temptable")
    ''' <summary>
    ''' Row being filled for the current job group; it belongs to no table until dt.Rows.Add at the
    ''' end of the loop pass.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Set only by the two-argument constructor; with the one-argument constructor it stays Nothing
    ''' and is passed as Nothing to AAP_Functions and DB_CONNECTION.
    ''' </summary>
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Kept as a field so the Catch block can close it whether the failure came during or after the
    ''' read loop.
    ''' </summary>
    Dim dtr_Item As OleDbDataReader
    ''' <summary>
    ''' Key for every per-group query below and the value matched against Emp_JobGroupCode in the
    ''' utilization filters.
    ''' </summary>
    Dim Selected_JobCode As String
    ''' <summary>
    ''' Reassigned to a fresh DataSet at the end of each successful run, so a returned set is not
    ''' reused by the next call.
    ''' </summary>
    Dim DS As New DataSet


    ''' <summary>
    ''' Logger named after this class, used for the entry and exit markers and for the exception in
    ''' the Catch block.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#End Region

#Region "New"

    ''' <summary>
    ''' Leaves DB_LOCATION as Nothing, so any database work in Generate_ReportStep5_2 runs with no
    ''' location.
    ''' </summary>
    Public Sub New(ByVal PeriodId As Integer)
        ' Every constructor reloads the log4net XML configuration, so each new instance applies
        ' whatever configuration is current at that moment.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        'get the period id
        Period_Id = PeriodId


        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' Constructor for the normal reporting path: the location given here is used both for the
    ''' helper object and for the connection opened in Generate_ReportStep5_2.
    ''' </summary>
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        ' get the period id
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION

        log.Debug("<<")
    End Sub

#End Region


#Region "Generate_ReportStep5_2"

    ''' <summary>
    ''' Returns a DataSet with one table holding one row per distinct job group code. On any
    ''' exception it shows a message box and falls through to End Function, so the caller receives
    ''' Nothing instead of an exception.
    ''' </summary>
    Public Function Generate_ReportStep5_2() As DataSet
        log.Debug(">>")
        Try
            ' One helper for the whole run; every census, feeder and employee figure comes from
            ' its methods, keyed by the job code and, for most of them, the shared ObjConn.
            Dim report_5_2_obj As New AAP_Functions(Period_Id, DB_LOCATION)
            ' Declared outside the loop and reset at the top of each pass, so no value carries
            ' over from one job group to the next.
            Dim achievable_extr_Factor As Double = 0.0
            Dim achievable_other_factor As Double = 0.0
            Dim census_Black_female As Double = 0.0
            Dim census_Hispanic_female As Double = 0.0
            Dim census_Asian_female As Double = 0.0
            Dim census_Amin_female As Double = 0.0
            Dim census_other_female As Double = 0.0
            Dim census_black_male As Double = 0.0
            Dim census_hispanic_male As Double = 0.0
            Dim census_asian_male As Double = 0.0
            Dim census_amin_male As Double = 0.0
            Dim census_other_male As Double = 0.0
            Dim feeder_Black_female As Double = 0.0
            Dim feeder_hispanic_female As Double = 0.0
            Dim feeder_asian_female As Double = 0.0
            Dim feeder_Amin_female As Double = 0.0
            Dim feeder_other_female As Double = 0.0
            Dim feeder_Black_male As Double = 0.0
            Dim feeder_hispanic_male As Double = 0.0
            Dim feeder_asian_male As Double = 0.0
            Dim feeder_Amin_male As Double = 0.0
            Dim feeder_other_male As Double = 0.0
            ' Divisor for the utilization percentages; a Double, so those divisions are done in
            ' floating point.
            Dim total_employee As Double = 0.0

            'table will be clear, when view report again
            'clear table
            Create_Table()

            'to get index of jobgroupcode
            Dim index_jobgroupCode As Integer = dt.Columns.IndexOf("JobGroup")

            ' Indexes are looked up once because Create_Table fixes the columns for the whole run.
            ' A name not found returns -1, and writing dr(-1) throws, so a renamed column fails on
            ' the first row.
            Dim index_CensusBlack_F As Integer = dt.Columns.IndexOf("CensusBlack_F")
            Dim index_CensusHispanic_F As Integer = dt.Columns.IndexOf("CensusHispanic_F")
            Dim index_CensusAsian_F As Integer = dt.Columns.IndexOf("CensusAsian_F")
            Dim index_CensusAmin_F As Integer = dt.Columns.IndexOf("CensusAmin_F")
            Dim index_CensusOther_F As Integer = dt.Columns.IndexOf("CensusOther_F")
            Dim index_CensusWeight_F As Integer = dt.Columns.IndexOf("CensusWeight_F")
            Dim index_CensuswBlack_F As Integer = dt.Columns.IndexOf("CensuswBlack_F")
            Dim index_Censuswhispanic_F As Integer = dt.Columns.IndexOf("Censuswhispanic_F")
            Dim index_CensuswAsian_F As Integer = dt.Columns.IndexOf("CensuswAsian_F")
            Dim index_CensuswAmin_F As Integer = dt.Columns.IndexOf("CensuswAmin_F")
            Dim index_CensuswOther_F As Integer = dt.Columns.IndexOf("CensuswOther_F")
            Dim index_FeederBlack_F As Integer = dt.Columns.IndexOf("FeederBlack_F")
            Dim index_FeederHispanic_F As Integer = dt.Columns.IndexOf("FeederHispanic_F")
            Dim index_FeederAsian_F As Integer = dt.Columns.IndexOf("FeederAsian_F")
            Dim index_FeederAmin_F As Integer = dt.Columns.IndexOf("FeederAmin_F")
            Dim index_FeederOther_F As Integer = dt.Columns.IndexOf("FeederOther_F")
            Dim index_FeederWeight_F As Integer = dt.Columns.IndexOf("FeederWeight_F")
            Dim index_FeederwBlack_F As Integer = dt.Columns.IndexOf("FeederwBlack_F")
            Dim index_Feederwhispanic_F As Integer = dt.Columns.IndexOf("Feederwhispanic_F")
            Dim index_FeederwAsian_F As Integer = dt.Columns.IndexOf("FeederwAsian_F")
            Dim index_FeederwAmin_F As Integer = dt.Columns.IndexOf("FeederwAmin_F")
            Dim index_FeederwOther_F As Integer = dt.Columns.IndexOf("FeederwOther_F")
            ' Availability columns: each is the sum of the matching weighted census and weighted
            ' feeder cells.
            Dim index_avl_black As Integer = dt.Columns.IndexOf("Avl_Black")
            Dim index_avl_hispanic As Integer = dt.Columns.IndexOf("Avl_Hispanic")
            Dim index_avl_asian As Integer = dt.Columns.IndexOf("Avl_Asian")
            Dim index_avl_AmIn As Integer = dt.Columns.IndexOf("Avl_AmIn")
            Dim index_avl_other As Integer = dt.Columns.IndexOf("Avl_Other")
            ' Utilization columns: each is the job group's share of employees of one race code,
            ' with both genders added.
            Dim index_utl_black As Integer = dt.Columns.IndexOf("Utl_Black")
            Dim index_utl_hispanic As Integer = dt.Columns.IndexOf("Utl_Hispanic")
            Dim index_utl_asian As Integer = dt.Columns.IndexOf("Utl_Asian")
            Dim index_utl_Amin As Integer = dt.Columns.IndexOf("Utl_AmIn")
            Dim index_utl_other As Integer = dt.Columns.IndexOf("Utl_Other")

            ' get the connection to db
            Dim ObjConn As New EVRAZO_CONNECTION.DB_CONNECTION(DB_LOCATION)

            '-----------------------------------------
            'to get the employee table data
            '-----------------------------------------
            Dim employee_dataset As DataSet = report_5_2_obj.Fill_Dtg_Employee()

            '------------------------------------------
            ' Get the data from the job group table
            '------------------------------------------
            dtr_Item = report_5_2_obj.distinct_empjobgroupcode
            ' One table row per code returned by the reader; if no codes come back, the table
            ' stays empty and is still returned.
            While dtr_Item.Read()

                ' NewRow gives a row with dt's 33 columns but does not add it, so a failure
                ' partway through a row leaves that row out of dt.
                dr = dt.NewRow

                ' The feeder Else branch never assigns feeder_Amin_female, so this reset is what
                ' gives its column 0.0 for a job group with no feeder total.
                achievable_extr_Factor = 0.0
                achievable_other_factor = 0.0
                census_Black_female = 0.0
                census_Hispanic_female = 0.0
                census_Asian_female = 0.0
                census_Amin_female = 0.0
                census_other_female = 0.0
                census_black_male = 0.0
                census_hispanic_male = 0.0
                census_asian_male = 0.0
                census_amin_male = 0.0
                census_other_male = 0.0
                feeder_Black_male = 0.0
                feeder_hispanic_male = 0.0
                feeder_asian_male = 0.0
                feeder_Amin_male = 0.0
                feeder_other_male = 0.0
                feeder_Black_female = 0.0
                feeder_hispanic_female = 0.0
                feeder_asian_female = 0.0
                feeder_Amin_female = 0.0
                feeder_other_female = 0.0
                total_employee = 0.0

                'to get the selected jobcode
                Selected_JobCode = CType(dtr_Item("JCode"), String)

                ' The job code is stored exactly as read; every other cell in the row is numeric
                ' text.
                dr(index_jobgroupCode) = Selected_JobCode

                '------------------------------
                'to fill the table census data
                '------------------------------

                'column 2nd
                census_Black_female = report_5_2_obj.Census_Black_Female(Selected_JobCode, ObjConn)

                ' The male figure is added into the female variable, so from here on
                ' census_Black_female holds the two-gender total, and the _F column shows both
                ' genders.
                census_black_male = report_5_2_obj.Census_Black_Male(Selected_JobCode, ObjConn)
                census_Black_female = census_Black_female + census_black_male

                ' Rounded to one decimal and formatted as "0.0" text; the '%' is added only in the
                ' suffix block at the end of the pass.
                dr(index_CensusBlack_F) = String.Format("{0:0.0}", Math.Round(census_Black_female, 1))

                'column3rd
                census_Hispanic_female = report_5_2_obj.Census_Hispanic_Female(Selected_JobCode, ObjConn)

                census_hispanic_male = report_5_2_obj.Census_Hispanic_Male(Selected_JobCode, ObjConn)
                ' Same two-gender combine as for Black; each of the five census groups repeats
                ' this fetch, add and format pattern.
                census_Hispanic_female = census_Hispanic_female + census_hispanic_male

                dr(index_CensusHispanic_F) = String.Format("{0:0.0}", Math.Round(census_Hispanic_female, 1))


                'column4th
                census_Asian_female = report_5_2_obj.Census_Asian_Female(Selected_JobCode, ObjConn)

                census_asian_male = report_5_2_obj.Census_Asian_Male(Selected_JobCode, ObjConn)
                census_Asian_female = census_Asian_female + census_asian_male

                dr(index_CensusAsian_F) = String.Format("{0:0.0}", Math.Round(census_Asian_female, 1))

                'column5th
                census_Amin_female = report_5_2_obj.Census_Amin_Female(Selected_JobCode, ObjConn)

                census_amin_male = report_5_2_obj.Census_Amin_Male(Selected_JobCode, ObjConn)
                census_Amin_female = census_Amin_female + census_amin_male

                dr(index_CensusAmin_F) = String.Format("{0:0.0}", Math.Round(census_Amin_female, 1))

                'column6th
                census_other_female = report_5_2_obj.Census_Other_Female(Selected_JobCode, ObjConn)

                census_other_male = report_5_2_obj.Census_Other_Male(Selected_JobCode, ObjConn)
                census_other_female = census_other_female + census_other_male

                ' Last of the five census columns; the weighting step below reuses these same
                ' combined, unrounded variables and not the rounded text.
                dr(index_CensusOther_F) = String.Format("{0:0.0}", Math.Round(census_other_female, 1))

                'column7th
                achievable_extr_Factor = report_5_2_obj.Census_ext_Factor(Selected_JobCode, ObjConn)
                ' Rounded before both uses, so the displayed external weight and its complement
                ' below always add up to 100.0; for example, 37.46 becomes 37.5, which gives 62.5
                ' for the feeder side.
                achievable_extr_Factor = Math.Round(achievable_extr_Factor, 1)
                ' This column already ends in '%' here, which is why it is left out of the suffix
                ' block at the end of the loop.
                dr(index_CensusWeight_F) = String.Format("{0:0.0}", achievable_extr_Factor) & "%"

                ' Complement used as the feeder weight. Example: factor 30 gives 70; a combined
                ' Black census of 12.4 becomes 12.4 * 30 / 100 = 3.72, stored as "3.7". A factor
                ' of 0 gives 100, so all weighted census cells become "0.0" and the feeder side
                ' carries the full weight.
                achievable_other_factor = 100 - achievable_extr_Factor
                'compute achievable ex and others only if achievable extr has value

                If (achievable_extr_Factor <> 0) Then
                    'col 8
                    dr(index_CensuswBlack_F) = String.Format("{0:0.0}", Math.Round((census_Black_female * achievable_extr_Factor) / 100, 1))

                    'col 9
                    dr(index_Censuswhispanic_F) = String.Format("{0:0.0}", Math.Round((census_Hispanic_female * achievable_extr_Factor) / 100, 1))

                    'col10
                    dr(index_CensuswAsian_F) = String.Format("{0:0.0}", Math.Round((census_Asian_female * achievable_extr_Factor) / 100, 1))

                    'col11
                    dr(index_CensuswAmin_F) = String.Format("{0:0.0}", Math.Round((census_Amin_female * achievable_extr_Factor) / 100, 1))

                    'col 12
                    dr(index_CensuswOther_F) = String.Format("{0:0.0}", Math.Round((census_other_female * achievable_extr_Factor) / 100, 1))
                Else
                    'col 8
                    dr(index_CensuswBlack_F) = "0.0"

                    'col 9
                    dr(index_Censuswhispanic_F) = "0.0"

                    'col10
                    dr(index_CensuswAsian_F) = "0.0"

                    'col11
                    dr(index_CensuswAmin_F) = "0.0"

                    'col 12
                    dr(index_CensuswOther_F) = "0.0"
                End If

                '-------------------------------
                'to fill the table feeder data
                '-------------------------------
                'col13th
                Dim feeder_group As ArrayList = report_5_2_obj.Get_Feeder_Group(Selected_JobCode)

                ' Divisor for every feeder share, rounded to one decimal each time it is used.
                ' Each share is Math.Round(count * 100, 1) / total, then Math.Round with no digit
                ' count, which rounds to a whole number, with halves going to the even number.
                ' Example: 3 of 7 gives 300 / 7 = 42.857, then 43. The female and male shares are
                ' then added, formatted and implicitly converted back to Double.
                Dim feeder_total As Double = report_5_2_obj.Calculate_Feeder_Total(feeder_group)
                ' The guard tests the total after rounding, so a total such as 0.04, which rounds
                ' to 0.0, takes the Else branch and is never used as a divisor. In that branch the
                ' "0.0" strings convert to 0 in the Double variables.
                If (Math.Round(report_5_2_obj.Calculate_Feeder_Total(feeder_group), 1) > 0) Then

                    'col13th
                    feeder_Black_female = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Female_Black(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col14th
                    feeder_hispanic_female = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Female_Hispanic(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col15th
                    feeder_asian_female = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Female_Asian(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col16th
                    feeder_Amin_female = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Female_Amin(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col17th
                    feeder_other_female = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Female_Others(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col18th
                    feeder_Black_male = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Male_Black(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col19th
                    feeder_hispanic_male = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Male_Hispanic(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col20th
                    feeder_Amin_male = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Male_Amin(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col21th
                    feeder_asian_male = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Male_Asian(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col22th
                    feeder_other_male = Math.Round((Math.Round(report_5_2_obj.Calculate_Feeder_Male_Others(feeder_group) * 100, 1)) / Math.Round(feeder_total, 1))

                    'col 13
                    feeder_Black_female = String.Format("{0:0.0}", feeder_Black_female + feeder_Black_male)

                    'col 14
                    feeder_hispanic_female = String.Format("{0:0.0}", feeder_hispanic_female + feeder_hispanic_male)

                    'col 15
                    feeder_asian_female = String.Format("{0:0.0}", feeder_asian_female + feeder_asian_male)

                    'col 16
                    feeder_Amin_female = String.Format("{0:0.0}", feeder_Amin_female + feeder_Amin_male)

                    'col 17
                    feeder_other_female = String.Format("{0:0.0}", feeder_other_female + feeder_other_male)
                Else
                    'col 13
                    feeder_Black_female = "0.0"

                    'col 14
                    feeder_hispanic_female = "0.0"

                    'col 15
                    feeder_asian_female = "0.0"

                    'col 17
                    feeder_other_female = "0.0"

                    'col 20
                    feeder_Black_male = "0.0"

                    'col 21
                    feeder_hispanic_male = "0.0"

                    'col 23
                    feeder_asian_male = "0.0"

                    'col 24
                    feeder_other_male = "0.0"
                End If

                'col13th fill
                dr(index_FeederBlack_F) = String.Format("{0:0.0}", feeder_Black_female)

                'col14th fill
                dr(index_FeederHispanic_F) = String.Format("{0:0.0}", feeder_hispanic_female)

                'col15th fill
                dr(index_FeederAsian_F) = String.Format("{0:0.0}", feeder_asian_female)

                'col16th fill
                dr(index_FeederAmin_F) = String.Format("{0:0.0}", feeder_Amin_female)

                'col17th fill
                dr(index_FeederOther_F) = String.Format("{0:0.0}", feeder_other_female)


                'col18th
                dr(index_FeederWeight_F) = String.Format("{0:0.0}", achievable_other_factor) & "%"

                'compute achievable Feeder Black, Hispanic... only if achievable other has value
                If (achievable_other_factor <> 0) Then
                    'col19th
                    dr(index_FeederwBlack_F) = String.Format("{0:0.0}", Math.Round((feeder_Black_female * achievable_other_factor) / 100, 1))

                    'col 20th
                    dr(index_Feederwhispanic_F) = String.Format("{0:0.0}", Math.Round((feeder_hispanic_female * achievable_other_factor) / 100, 1))

                    'col 21th
                    dr(index_FeederwAsian_F) = String.Format("{0:0.0}", Math.Round((feeder_asian_female * achievable_other_factor) / 100, 1))

                    'col 22th
                    dr(index_FeederwAmin_F) = String.Format("{0:0.0}", Math.Round((feeder_Amin_female * achievable_other_factor) / 100, 1))

                    'col 23th
                    dr(index_FeederwOther_F) = String.Format("{0:0.0}", Math.Round((feeder_other_female * achievable_other_factor) / 100, 1))
                Else
                    'col 19th
                    dr(index_FeederwBlack_F) = "0.0"

                    'col 20th
                    dr(index_Feederwhispanic_F) = "0.0"

                    'col 21th
                    dr(index_FeederwAsian_F) = "0.0"

                    'col 22th
                    dr(index_FeederwAmin_F) = "0.0"

                    'col 23th
                    dr(index_FeederwOther_F) = "0.0"
                End If

                'Col 25th'
                dr(index_avl_black) = String.Format("{0:0.0}", Math.Round(CDbl(dr("CensuswBlack_F")) + CDbl(dr("FeederwBlack_F")), 1))

                'Col 26th'
                dr(index_avl_hispanic) = String.Format("{0:0.0}", Math.Round(CDbl(dr("CensuswHispanic_F")) + CDbl(dr("FeederwHispanic_F")), 1))

                'Col 27th'
                dr(index_avl_AmIn) = String.Format("{0:0.0}", Math.Round(CDbl(dr("CensuswAmin_F")) + CDbl(dr("FeederwAmin_F")), 1))

                'Col 28th'
                dr(index_avl_asian) = String.Format("{0:0.0}", Math.Round(CDbl(dr("CensuswAsian_F")) + CDbl(dr("FeederwAsian_F")), 1))

                'Col 29th'
                dr(index_avl_other) = String.Format("{0:0.0}", Math.Round(CDbl(dr("CensuswOther_F")) + CDbl(dr("FeederwOther_F")), 1))

                '---------------------------------------
                'to fill the table employee utilization
                '---------------------------------------

                'compute total emp based on jobgroup, gender
                'col 30
                total_employee = report_5_2_obj.get_Total_Employee(Selected_JobCode, ObjConn)

                ' Counts rows of the employee table whose job group, race code ('B' here) and
                ' gender match, for 'F' and for 'M', then divides each count by total_employee and
                ' adds the two. Example: 2 women and 3 men of 20 employees gives 10 + 15 = "25.0".
                ' The 'Other' column instead uses two counts from AAP_Functions. Because the
                ' division is floating point, a total_employee of 0 does not throw; the cell gets
                ' NaN or infinity text.
                dr(index_utl_black) = String.Format("{0:0.0}", Math.Round(employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'B' And [Emp_Gender] = 'F'").Length() * 100 / total_employee + employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'B' And [Emp_Gender] = 'M'").Length() * 100 / total_employee, 1))

                'col 31
                dr(index_utl_hispanic) = String.Format("{0:0.0}", Math.Round(employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'H' And [Emp_Gender] = 'F'").Length() * 100 / total_employee + employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'H' And [Emp_Gender] = 'M'").Length() * 100 / total_employee, 1))

                'col 32
                dr(index_utl_Amin) = String.Format("{0:0.0}", Math.Round(employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'N' And [Emp_Gender] = 'F'").Length() * 100 / total_employee + employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'N' And [Emp_Gender] = 'M'").Length() * 100 / total_employee, 1))

                'col 33
                dr(index_utl_asian) = String.Format("{0:0.0}", Math.Round(employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'A' And [Emp_Gender] = 'F'").Length() * 100 / total_employee + employee_dataset.Tables(0).Select("Emp_JobGroupCode='" & (Selected_JobCode) & "' and [Emp_Race] = 'A' And [Emp_Gender] = 'M'").Length() * 100 / total_employee, 1))

                'col 34
                dr(index_utl_other) = String.Format("{0:0.0}", Math.Round((report_5_2_obj.Get_Total_OtherFemale(Selected_JobCode, ObjConn) * 100 / total_employee) + (report_5_2_obj.get_Total_OtherMale(Selected_JobCode, ObjConn) * 100 / total_employee), 1))


                'enclose all value in data with '%' mark
                dr(index_CensusBlack_F) = dr(index_CensusBlack_F) & "%"
                ' The suffix is added only after the availability cells have read the weighted
                ' cells back with CDbl. Appended earlier, those reads would see text such as
                ' "3.7%". Example: a weighted census of 3.7 plus a feeder share of 43 at a weight
                ' of 70 (30.1) gives "33.8". The two weight columns are skipped because they
                ' already end in '%'.
                dr(index_CensusHispanic_F) = dr(index_CensusHispanic_F) & "%"

                dr(index_CensusAsian_F) = dr(index_CensusAsian_F) & "%"

                dr(index_CensusAmin_F) = dr(index_CensusAmin_F) & "%"

                dr(index_CensusOther_F) = dr(index_CensusOther_F) & "%"

                ' Weighted census cells get the suffix even when they hold the "0.0" set for a
                ' zero external factor, so every numeric column ends in '%' the same way.
                dr(index_CensuswBlack_F) = dr(index_CensuswBlack_F) & "%"

                dr(index_Censuswhispanic_F) = dr(index_Censuswhispanic_F) & "%"

                dr(index_CensuswAsian_F) = dr(index_CensuswAsian_F) & "%"

                dr(index_CensuswAmin_F) = dr(index_CensuswAmin_F) & "%"

                dr(index_CensuswOther_F) = dr(index_CensuswOther_F) & "%"

                dr(index_FeederBlack_F) = dr(index_FeederBlack_F) & "%"

                dr(index_FeederHispanic_F) = dr(index_FeederHispanic_F) & "%"

                dr(index_FeederAsian_F) = dr(index_FeederAsian_F) & "%"

                dr(index_FeederAmin_F) = dr(index_FeederAmin_F) & "%"

                dr(index_FeederOther_F) = dr(index_FeederOther_F) & "%"

                ' The weighted feeder cells are suffixed last among the inputs to the availability
                ' columns, since the availability values were computed from their plain text
                ' earlier in this pass.
                dr(index_FeederwBlack_F) = dr(index_FeederwBlack_F) & "%"

                dr(index_Feederwhispanic_F) = dr(index_Feederwhispanic_F) & "%"

                dr(index_FeederwAsian_F) = dr(index_FeederwAsian_F) & "%"

                dr(index_FeederwAmin_F) = dr(index_FeederwAmin_F) & "%"

                dr(index_FeederwOther_F) = dr(index_FeederwOther_F) & "%"

                ' The availability cells are complete at this point; adding the suffix changes
                ' only their text, not the sums already taken.
                dr(index_avl_black) = dr(index_avl_black) & "%"

                dr(index_avl_hispanic) = dr(index_avl_hispanic) & "%"

                dr(index_avl_AmIn) = dr(index_avl_AmIn) & "%"

                dr(index_avl_asian) = dr(index_avl_asian) & "%"

                dr(index_avl_other) = dr(index_avl_other) & "%"

                ' For utilization cells holding NaN or infinity text, the suffix is added to that
                ' text in the same way.
                dr(index_utl_black) = dr(index_utl_black) & "%"

                dr(index_utl_hispanic) = dr(index_utl_hispanic) & "%"

                dr(index_utl_Amin) = dr(index_utl_Amin) & "%"

                dr(index_utl_asian) = dr(index_utl_asian) & "%"

                dr(index_utl_other) = dr(index_utl_other) & "%"

                ' Only a fully built row reaches the table; an exception earlier in the pass skips
                ' this row and moves to the Catch block.
                dt.Rows.Add(dr)
            End While

            '---------------------------
            'close the data reader
            '---------------------------
            If dtr_Item.IsClosed = False Then dtr_Item.Close()

            ' A DataTable can belong to only one DataSet. Because Create_Table makes a new dt on
            ' each call, adding it to this new set succeeds on repeated runs.
            DS = New DataSet
            DS.Clear()

            'add  data table to DS
            DS.Tables.Add(dt)
            ' Called after the report table is in DS, so it receives the finished set and not an
            ' empty one.
            report_5_2_obj.InsertImageDataSet(DS)

            log.Debug("<<")
            ' Normal exit; the returned set holds dt and whatever InsertImageDataSet put into it.
            Return DS

        Catch ex As Exception
            ' dtr_Item may be Nothing on a first call that failed early, or may be a reader
            ' already closed from an earlier run; both cases are checked before Close.
            If dtr_Item IsNot Nothing AndAlso dtr_Item.IsClosed = False Then dtr_Item.Close()
            log.Error("", ex)
            ' The message box is the only report the user gets. Control then reaches End Function
            ' without a Return, so the function returns Nothing.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only after the Catch block, since the successful path returns from inside Try.
        log.Debug("<<")
    End Function

#End Region

#Region "create table"

    ''' <summary>
    ''' Makes a new table with the 34 columns in report order.
    ''' Generate_ReportStep5_2 looks up every column by name, so a name changed here must change
    ''' there too (case aside). All columns are String so that cells can carry formatted text with
    ''' "%".
    ''' </summary>
    Private Sub Create_Table()
        'start a new table
        dt = New DataTable("temptable")

        'create the columns

        'column 1st
        Dim JobGroup As DataColumn = New DataColumn("JobGroup")
        'String
        JobGroup.DataType = Type.GetType("System.String")

        ' First column, holding the job code. Its position matters only for display, because the
        ' other method looks columns up by name.
        dt.Columns.Add(JobGroup)

        'column 2nd
        Dim CensusBlack_F As DataColumn = New DataColumn("CensusBlack_F")
        ' Every column after JobGroup also holds text, so a numeric cell can take the '%' suffix;
        ' this is also why availability values are parsed back with CDbl.
        CensusBlack_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensusBlack_F)

        'column 3rd
        Dim CensusHispanic_F As DataColumn = New DataColumn("CensusHispanic_F")
        CensusHispanic_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensusHispanic_F)

        'column 4th
        Dim CensusAsian_F As DataColumn = New DataColumn("CensusAsian_F")
        CensusAsian_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensusAsian_F)


        'column 5th

        Dim CensusAmin_F As DataColumn = New DataColumn("CensusAmin_F")
        CensusAmin_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensusAmin_F)


        'column 6th
        Dim CensusOther_F As DataColumn = New DataColumn("CensusOther_F")
        CensusOther_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensusOther_F)

        'column 7th
        Dim CensusWeight_F As DataColumn = New DataColumn("CensusWeight_F")
        CensusWeight_F.DataType = Type.GetType("System.String")
        ' Weight column placed between the census values and their weighted versions; it is the
        ' only census column written with '%' at once.
        dt.Columns.Add(CensusWeight_F)

        'column 8th
        Dim CensuswBlack_F As DataColumn = New DataColumn("CensuswBlack_F")
        CensuswBlack_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensuswBlack_F)

        'column 9th
        Dim CensuswHispanic_F As DataColumn = New DataColumn("CensuswHispanic_F")
        CensuswHispanic_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensuswHispanic_F)

        'column 10th

        Dim CensuswAsian_F As DataColumn = New DataColumn("CensuswAsian_F")
        CensuswAsian_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensuswAsian_F)

        'column 11th
        Dim CensuswAmin_F As DataColumn = New DataColumn("CensuswAmin_F")
        CensuswAmin_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensuswAmin_F)

        'column 12th
        Dim CensusWOther_F As DataColumn = New DataColumn("CensusWOther_F")
        CensusWOther_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(CensusWOther_F)

        'column 13th
        Dim FeederBlack_F As DataColumn = New DataColumn("FeederBlack_F")
        FeederBlack_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederBlack_F)

        'column 14th
        Dim FeederHispanic_F As DataColumn = New DataColumn("FeederHispanic_F")
        FeederHispanic_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederHispanic_F)

        'column 15th
        Dim FeederAsian_F As DataColumn = New DataColumn("FeederAsian_F")
        FeederAsian_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederAsian_F)

        'column 16th
        Dim FeederAmin_F As DataColumn = New DataColumn("FeederAmin_F")
        FeederAmin_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederAmin_F)


        'column 17th
        Dim FeederOther_F As DataColumn = New DataColumn("FeederOther_F")
        FeederOther_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederOther_F)


        'column 18th
        Dim FeederWeight_F As DataColumn = New DataColumn("FeederWeight_F")
        FeederWeight_F.DataType = Type.GetType("System.String")
        ' Feeder weight column, written from the complement of the census weight rather than from
        ' any feeder query.
        dt.Columns.Add(FeederWeight_F)


        'column 19th
        Dim FeederwBlack_F As DataColumn = New DataColumn("FeederwBlack_F")
        FeederwBlack_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederwBlack_F)


        'column 20th
        Dim FeederwHispanic_F As DataColumn = New DataColumn("FeederwHispanic_F")
        FeederwHispanic_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederwHispanic_F)

        'column 21th
        Dim FeederwAsian_F As DataColumn = New DataColumn("FeederwAsian_F")
        FeederwAsian_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederwAsian_F)

        'column 22th

        Dim FeederwAmin_F As DataColumn = New DataColumn("FeederwAmin_F")
        FeederwAmin_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederwAmin_F)

        'column 23th
        Dim FeederwOther_F As DataColumn = New DataColumn("FeederwOther_F")
        FeederwOther_F.DataType = Type.GetType("System.String")
        dt.Columns.Add(FeederwOther_F)

        'column 24th
        Dim Avl_Black As DataColumn = New DataColumn("Avl_Black")
        Avl_Black.DataType = Type.GetType("System.String")
        ' The availability block lists Asian before AmIn. The other method fills AmIn first, but
        ' it writes by column index, so the fill order does not change the layout.
        dt.Columns.Add(Avl_Black)

        'column 25th
        Dim Avl_Hispanic As DataColumn = New DataColumn("Avl_Hispanic")
        Avl_Hispanic.DataType = Type.GetType("System.String")
        dt.Columns.Add(Avl_Hispanic)

        'column 26th
        Dim Avl_Asian As DataColumn = New DataColumn("Avl_Asian")
        Avl_Asian.DataType = Type.GetType("System.String")
        dt.Columns.Add(Avl_Asian)


        'column 27th
        Dim Avl_AmIn As DataColumn = New DataColumn("Avl_AmIn")
        Avl_AmIn.DataType = Type.GetType("System.String")
        dt.Columns.Add(Avl_AmIn)


        'column 28th
        Dim Avl_Other As DataColumn = New DataColumn("Avl_Other")
        Avl_Other.DataType = Type.GetType("System.String")
        dt.Columns.Add(Avl_Other)

        'column 29th
        Dim Utl_Black As DataColumn = New DataColumn("Utl_Black")
        ' Utilization columns close the table; they are the only ones derived from employee counts
        ' and not from census or feeder figures.
        Utl_Black.DataType = Type.GetType("System.String")
        dt.Columns.Add(Utl_Black)

        'column 30th
        Dim Utl_Hispanic As DataColumn = New DataColumn("Utl_Hispanic")
        Utl_Hispanic.DataType = Type.GetType("System.String")
        dt.Columns.Add(Utl_Hispanic)

        'column 31th
        Dim Utl_Asian As DataColumn = New DataColumn("Utl_Asian")
        Utl_Asian.DataType = Type.GetType("System.String")
        dt.Columns.Add(Utl_Asian)


        'column 32th
        Dim Utl_AmIn As DataColumn = New DataColumn("Utl_AmIn")
        Utl_AmIn.DataType = Type.GetType("System.String")
        dt.Columns.Add(Utl_AmIn)


        'column 33th
        Dim Utl_Other As DataColumn = New DataColumn("Utl_Other")
        Utl_Other.DataType = Type.GetType("System.String")
        ' Last column added; Generate_ReportStep5_2 fills it with the sum of two AAP_Functions
        ' counts instead of a filter on the employee table.
        dt.Columns.Add(Utl_Other)

    End Sub

#End Region

End Class
