' Builds a DataSet for a census availability report. For each job group code from AAP_Functions,
' it reads that group's census records and folds every three consecutive records into one table
' row per area: the first record fills the M columns, the second the F columns and the third the T
' columns. It then appends one summary row per job group. Raw values become one-decimal percentage
' strings, and each value is also multiplied by its record's Weight and divided by 100 to give
' weighted figures. Running totals live in class fields and are zeroed after each job group.
' Create_table_Census must run before rows are built, and the finished table is merged into a
' DataSet that is passed to AAP_Functions.InsertImageDataSet and then returned.
Imports EVRAZO_CONNECTION
Imports Jet.OleDb
Imports System.Data
Imports EVRAZO.FUNCTIONS
Imports log4net


''' <summary>
''' Report step that turns census availability data into a printable dataset, grouped by job
''' group and census area. All working state lives in class fields.
''' </summary>
Public Class ReportStep4
    ''' <summary>
    ''' Period passed to the constructor; together with DB_LOCATION it scopes the AAP_Functions
    ''' instance created on each Generate_ReportStep4 run.
    ''' </summary>
    Dim Period_Id As Integer
    ''' <summary>
    ''' Database location string, handed unchanged to AAP_Functions alongside Period_Id.
    ''' </summary>
    Dim DB_LOCATION As String
    Dim Temp_Data_table As DataTable
    ''' <summary>
    ''' Table that holds the report rows. It is created once with the instance, and
    ''' Create_table_Census clears and rebuilds its columns before each run. Every cell holds a
    ''' string, so all numbers are formatted before they are stored.
    ''' </summary>
    Dim Per_Data_table As New DataTable
    ''' <summary>
    ''' Outer reader over job group codes. Each record's JCode drives one census query and labels
    ''' every row written for that group.
    ''' </summary>
    Dim dtr As Jet.OleDb.OleDbDataReader
    ''' <summary>
    ''' Inner reader over one job group's census records. It is reopened through this field for each
    ''' job group, closed before the next group is read, and also closed on the error path.
    ''' </summary>
    Dim Per_Data_Table_Census_data As Jet.OleDb.OleDbDataReader
    ''' <summary>
    ''' Position of the current census record within its group of three: 0, 1 or 2. It chooses
    ''' whether the record fills the M, F or T columns of the row.
    ''' </summary>
    Dim incCounter As Integer = 0
    Dim IncDifference As Integer = 0
    Dim MFT_Counter As Integer = 0
    Dim Total_Counter As Integer = 0
    ''' <summary>
    ''' Row under construction. It is created at position 0, filled across positions 1 and 2, and
    ''' added to the table only at position 2, so it has to persist between iterations of the inner
    ''' loop.
    ''' </summary>
    Dim Census_row As DataRow
    ''' <summary>
    ''' Result dataset. A new instance replaces it at the start of each run, so tables merged by an
    ''' earlier run are not carried into the next result.
    ''' </summary>
    Dim DS_Census As New DataSet
    Dim SqlQry As String
    ''' <summary>
    ''' Set right after a group of three is committed. It makes the position step skip its increment
    ''' once, so the counter stays at the 0 it was just reset to.
    ''' </summary>
    Dim FlgRow_Complete As Boolean = False
    Dim F_Counter As Integer
    ''' <summary>
    ''' Number of complete area rows written for the current job group. A summary row is added only
    ''' when this is above zero.
    ''' </summary>
    Dim A_Counter As Integer = 0
    ''' <summary>
    ''' Sum over areas of the weighted Total taken from each second (F) record, rounded to one
    ''' decimal after every addition. It is printed in the summary row's W_TotalT cell.
    ''' </summary>
    Dim Female_total As Double
    ''' <summary>
    ''' Total_Minority, Total_Black, Total_Hispanic, Total_Amin, Total_Asian, Total_Other and
    ''' Total_white sum the weighted values of each third (T) record, one term per area of the
    ''' current job group.
    ''' </summary>
    Dim Total_Minority As Double
    Dim Total_Black As Double
    ''' <summary>
    ''' Area of the row being built. It is read only from the first record of each group of three;
    ''' the Area values of the second and third records are never read.
    ''' </summary>
    Dim Grp_Area As String
    Dim Total_Hispanic As Double
    Dim Total_Amin As Double
    Dim Total_Asian As Double
    Dim Total_Other As Double
    Dim Total_white As Double
    ''' <summary>
    ''' Sum of the Weight values from the first record of each area in the current job group. It is
    ''' printed in the summary row's Weight cell.
    ''' </summary>
    Dim Total_Weight As Double
    Dim F_Total As Double
    Dim FlgTot_weight As Boolean
    ''' <summary>
    ''' Logger named after the declaring type, obtained through reflection.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Only stores the period and database location; no query runs until Generate_ReportStep4. The
    ''' log4net XML configuration is reapplied on every construction.
    ''' </summary>
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Builds the whole report: one row per complete census area group plus one summary row per job
    ''' group, returned as a DataSet. On any exception it logs, closes whichever readers are open,
    ''' shows a message box and returns Nothing, so callers must handle Nothing.
    ''' </summary>
    Public Function Generate_ReportStep4() As DataSet
        log.Debug(">>")
        Try
            ' One AAP_Functions instance serves the job group query, every per-group census query
            ' and the final InsertImageDataSet call, all for the same period and database
            ' location.
            Dim AAPFunctionobj As New AAP_Functions(Period_Id, DB_LOCATION)
            'Report data creating 
            dtr = AAPFunctionobj.distinct_empjobgroupcode()
            ' Must run before the loop. It removes rows and columns left by an earlier run and
            ' defines every column name the assignments below write to; a name missing there makes
            ' the first write throw.
            Create_table_Census()
            DS_Census = New DataSet
            ' One pass per job group code. A group's rows are written together: its area rows
            ' first, then its summary row last.
            While (dtr.Read())
                ' Both counters restart for each job group, so neither the position within a group
                ' of three nor the summary condition carries over from the previous group.
                incCounter = 0
                A_Counter = 0
                ' JCode is passed as a string. The returned records are grouped strictly by their
                ' order, not by the value of their Sex column.
                Per_Data_Table_Census_data = AAPFunctionobj.get_CensusInfo_N_Data_For_Report(CStr(dtr.Item("JCode")))
                F_Total = 0
                ' The position advances 0, 1, 2 and then returns to 0 when a row is committed, so
                ' records 1 to 3 form the first area row, records 4 to 6 the second, and so on.
                ' Records left over after the last full group of three are never added to the
                ' table.
                While (Per_Data_Table_Census_data.Read())
                    ' Position 0 starts a new row. It fills the job group, the area, the M
                    ' columns, the single Weight column and the weighted M columns.
                    If incCounter = 0 Then
                        Census_row = Per_Data_table.NewRow()
                        ' The job group comes from the outer reader, so every area row of one job
                        ' group carries the same code.
                        Census_row.Item("Job Group") = dtr.Item("JCode")
                        Grp_Area = CStr(Per_Data_Table_Census_data.Item("Area"))
                        Census_row.Item("Area") = Grp_Area
                        ' Sex is copied as it is; the M, F and T suffixes on the columns follow
                        ' record position only.
                        Census_row.Item("SexM") = Per_Data_Table_Census_data.Item("Sex")


                        ' Zero is written as the literal 0.0%. Any other value goes through the
                        ' {0:0.0} format, which rounds to one decimal: 12.37 becomes 12.4%, and a
                        ' nonzero value such as 0.04 also prints as 0.0%.
                        If Per_Data_Table_Census_data.Item("Total") = 0 Then
                            Census_row.Item("TotalM") = "0.0%"
                        Else
                            Census_row.Item("TotalM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Total")) + "%"
                        End If
                        If Per_Data_Table_Census_data.Item("Minority") = 0 Then
                            Census_row.Item("MinorityM") = "0.0%"
                        Else
                            Census_row.Item("MinorityM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Minority")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("Black") = 0 Then
                            Census_row.Item("BlackM") = "0.0%"
                        Else
                            Census_row.Item("BlackM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Black")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("Hispanic") = 0 Then
                            Census_row.Item("HispanicM") = "0.0%"
                        Else
                            Census_row.Item("HispanicM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Hispanic")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("AmIn") = 0 Then
                            Census_row.Item("AmInM") = "0.0%"
                        Else
                            Census_row.Item("AmInM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("AmIn")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("Asian") = 0 Then
                            Census_row.Item("AsianM") = "0.0%"
                        Else
                            Census_row.Item("AsianM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Asian")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("White") = 0 Then
                            Census_row.Item("WhiteM") = "0.0%"
                        Else
                            Census_row.Item("WhiteM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("White")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("Other") = 0 Then
                            Census_row.Item("OtherM") = "0.0%"
                        Else
                            Census_row.Item("OtherM") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Other")) + "%"
                        End If
                        ' The Weight shown in the row comes from this first record only. It is
                        ' also the multiplier for this record's weighted M columns.
                        If Per_Data_Table_Census_data.Item("Weight") = 0 Then
                            Census_row.Item("Weight") = "0.0%"
                        Else
                            Census_row.Item("Weight") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Weight")) + "%"
                        End If


                        ' Only position 0 adds to the weight total, so each area's weight is
                        ' counted once even though the second and third records carry their own
                        ' Weight.
                        Total_Weight += Per_Data_Table_Census_data.Item("Weight")

                        ' Weighted value is value × weight / 100, rounded to one decimal. Example:
                        ' Total 45.3 with Weight 20 gives 9.06, which rounds to 9.1 and prints as
                        ' 9.1%. The zero test runs on the rounded result, so Total 0.1 with Weight
                        ' 20 gives 0.02, which rounds to 0.0 and takes the zero branch.
                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Total")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_TotalM") = "0.0%"
                        Else
                            Census_row.Item("W_TotalM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Total")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        ' The same weighted formula applies to each race column using this
                        ' record's Weight. The M-row results are only displayed; none of them
                        ' feeds an accumulator.
                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Minority")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_MinorityM") = "0.0%"
                        Else
                            Census_row.Item("W_MinorityM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Minority")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Black")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_BlackM") = "0.0%"
                        Else
                            Census_row.Item("W_BlackM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Black")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Hispanic")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_HispanicM") = "0.0%"
                        Else
                            Census_row.Item("W_HispanicM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Hispanic")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("AmIn")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_AmInM") = "0.0%"
                        Else
                            Census_row.Item("W_AmInM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("AmIn")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        ' Math.Round here uses round-half-to-even, so an exact midpoint such as
                        ' 0.25 rounds to 0.2, not 0.3.
                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Asian")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_AsianM") = "0.0%"
                        Else
                            Census_row.Item("W_AsianM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Asian")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("White")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_WhiteM") = "0.0%"
                        Else
                            Census_row.Item("W_WhiteM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("White")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Other")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_OtherM") = "0.0%"
                        Else
                            Census_row.Item("W_OtherM") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Other")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                    ElseIf incCounter = 1 Then
                        ' Position 1 fills the F columns of the row started at position 0, using
                        ' its own values and Weight. Job Group, Area and Weight are left as
                        ' position 0 set them.
                        Census_row.Item("SexF") = Per_Data_Table_Census_data.Item("Sex")
                        If Per_Data_Table_Census_data.Item("Total") = 0 Then
                            Census_row.Item("TotalF") = "0.0%"
                        Else
                            Census_row.Item("TotalF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Total")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("Minority") = 0 Then
                            Census_row.Item("MinorityF") = "0.0%"
                        Else
                            Census_row.Item("MinorityF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Minority")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("Black") = 0 Then
                            Census_row.Item("BlackF") = "0.0%"
                        Else
                            Census_row.Item("BlackF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Black")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("Hispanic") = 0 Then
                            Census_row.Item("HispanicF") = "0.0%"
                        Else
                            Census_row.Item("HispanicF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Hispanic")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("AmIn") = 0 Then
                            Census_row.Item("AmInF") = "0.0%"
                        Else
                            Census_row.Item("AmInF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("AmIn")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("Asian") = 0 Then
                            Census_row.Item("AsianF") = "0.0%"
                        Else
                            Census_row.Item("AsianF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Asian")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("White") = 0 Then
                            Census_row.Item("WhiteF") = "0.0%"
                        Else
                            Census_row.Item("WhiteF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("White")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("Other") = 0 Then
                            Census_row.Item("OtherF") = "0.0%"
                        Else
                            Census_row.Item("OtherF") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Other")) + "%"
                        End If

                        ' The F-row weighted values use this second record's Weight, not the value
                        ' shown in the row's Weight column, which came from position 0.
                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Total")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_TotalF") = "0.0%"
                        Else
                            Census_row.Item("W_TotalF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Total")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If
                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Minority")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_MinorityF") = "0.0%"
                        Else
                            Census_row.Item("W_MinorityF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Minority")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Black")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_BlackF") = "0.0%"
                        Else
                            Census_row.Item("W_BlackF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Black")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Hispanic")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_HispanicF") = "0.0%"
                        Else
                            Census_row.Item("W_HispanicF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Hispanic")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("AmIn")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_AmInF") = "0.0%"
                        Else
                            Census_row.Item("W_AmInF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("AmIn")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Asian")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_AsianF") = "0.0%"
                        Else
                            Census_row.Item("W_AsianF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Asian")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("White")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_WhiteF") = "0.0%"
                        Else
                            Census_row.Item("W_WhiteF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("White")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Other")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_OtherF") = "0.0%"
                        Else
                            Census_row.Item("W_OtherF") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Other")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        ' Only this record's weighted Total feeds Female_total, and the running
                        ' sum is rounded again after each addition. Example: an earlier sum of 9.1
                        ' plus a term of 3.26, which rounds to 3.3, gives 12.4.
                        Female_total = Math.Round(Female_total + Math.Round(CDbl(Per_Data_Table_Census_data.Item("Total")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1), 1)

                    ElseIf incCounter = 2 Then
                        ' Position 2 fills the T columns, adds its weighted race values to the job
                        ' group totals, and then commits the row.
                        Census_row.Item("SexT") = Per_Data_Table_Census_data.Item("Sex")
                        If Per_Data_Table_Census_data.Item("Total") = 0 Then
                            Census_row.Item("TotalT") = "0.0%"
                        Else
                            Census_row.Item("TotalT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Total")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("Minority") = 0 Then
                            Census_row.Item("MinorityT") = "0.0%"
                        Else
                            Census_row.Item("MinorityT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Minority")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("Black") = 0 Then
                            Census_row.Item("BlackT") = "0.0%"
                        Else
                            Census_row.Item("BlackT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Black")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("Hispanic") = 0 Then
                            Census_row.Item("HispanicT") = "0.0%"
                        Else
                            Census_row.Item("HispanicT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Hispanic")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("AmIn") = 0 Then
                            Census_row.Item("AmInT") = "0.0%"
                        Else
                            Census_row.Item("AmInT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("AmIn")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("Asian") = 0 Then
                            Census_row.Item("AsianT") = "0.0%"
                        Else
                            Census_row.Item("AsianT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Asian")) + "%"
                        End If

                        If Per_Data_Table_Census_data.Item("White") = 0 Then
                            Census_row.Item("WhiteT") = "0.0%"
                        Else
                            Census_row.Item("WhiteT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("White")) + "%"
                        End If


                        If Per_Data_Table_Census_data.Item("Other") = 0 Then
                            Census_row.Item("OtherT") = "0.0%"
                        Else
                            Census_row.Item("OtherT") = String.Format("{0:0.0}", Per_Data_Table_Census_data.Item("Other")) + "%"
                        End If
                        ' Weighted T values are computed exactly as for positions 0 and 1, from
                        ' this third record's own values and Weight.
                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Total")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_TotalT") = "0.0%"
                        Else
                            Census_row.Item("W_TotalT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Total")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Minority")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_MinorityT") = "0.0%"
                        Else
                            Census_row.Item("W_MinorityT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Minority")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Black")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_BlackT") = "0.0%"
                        Else
                            Census_row.Item("W_BlackT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Black")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Hispanic")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_HispanicT") = "0.0%"
                        Else
                            Census_row.Item("W_HispanicT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Hispanic")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("AmIn")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_AmInT") = "0.0%"
                        Else
                            Census_row.Item("W_AmInT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("AmIn")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Asian")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_AsianT") = "0.0%"
                        Else
                            Census_row.Item("W_AsianT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Asian")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If

                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("White")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_WhiteT") = "0.0%"
                        Else
                            Census_row.Item("W_WhiteT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("White")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If


                        If CDbl(CStr((Math.Round(CDbl(Per_Data_Table_Census_data.Item("Other")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)))) = 0 Then
                            Census_row.Item("W_OtherT") = "0.0%"
                        Else
                            Census_row.Item("W_OtherT") = String.Format("{0:0.0}", (Math.Round(CDbl(Per_Data_Table_Census_data.Item("Other")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))) + "%"
                        End If
                        ' These sums become the summary row's W_*T cells. Only the third record of
                        ' each area contributes, and each term is already rounded to one decimal
                        ' before it is added.
                        Total_Minority += Math.Round(CDbl(Per_Data_Table_Census_data.Item("Minority")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)
                        Total_Black += Math.Round(CDbl(Per_Data_Table_Census_data.Item("Black")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)
                        Total_Hispanic += Math.Round(CDbl(Per_Data_Table_Census_data.Item("Hispanic")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)
                        Total_Amin += Math.Round(CDbl(Per_Data_Table_Census_data.Item("Amin")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)
                        Total_Asian += Math.Round(CDbl(Per_Data_Table_Census_data.Item("Asian")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)
                        Total_Other += Math.Round(CDbl(Per_Data_Table_Census_data.Item("Other")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1)



                        ' Total_white is rounded and then increased by a rounded term, so it stays
                        ' at one decimal. The other race sums add rounded terms without rounding
                        ' the running total itself.
                        Total_white = CDbl(CStr((Math.Round(Total_white, 1) + Math.Round(CDbl(Per_Data_Table_Census_data.Item("White")) * CDbl(Per_Data_Table_Census_data.Item("Weight")) / 100, 1))))

                        ' The row is added only here, after all three records have filled it. A
                        ' group cut short by the end of the reader leaves a partly filled row that
                        ' is discarded when the next group starts a new one.
                        Per_Data_table.Rows.Add(Census_row)
                        ' The reset and the flag work together so the next record starts a new
                        ' row. Without the flag, the increment below would move the counter to 1
                        ' and shift every later group.
                        incCounter = 0
                        A_Counter = A_Counter + 1
                        FlgRow_Complete = True
                    End If
                    ' Advances the position after records 0 and 1. After record 2, the branch only
                    ' clears the flag, so the counter stays at 0.
                    If Not FlgRow_Complete Then
                        incCounter = incCounter + 1
                    Else
                        FlgRow_Complete = False
                    End If
                End While
                ' Closed here because the next job group reopens a reader through the same field.
                If Not Per_Data_Table_Census_data.IsClosed Then
                    Per_Data_Table_Census_data.Close()
                End If
                ' A summary row is written only if at least one complete area row was added for
                ' this job group. A job group with fewer than three census records produces no
                ' rows at all.
                If A_Counter > 0 Then
                    ' Summary row layout: the M cells and the raw F and T cells are blank,
                    ' W_OtherM holds the text Bal of not, the weighted F cells hold captions, and
                    ' Weight plus the weighted T cells hold the job group totals. Area is set to
                    ' an empty string.
                    Census_row = Per_Data_table.NewRow()
                    Census_row.Item("Job Group") = dtr.Item("JCode")
                    Census_row.Item("Area") = ""
                    Census_row.Item("SexM") = String.Empty
                    Census_row.Item("TotalM") = String.Empty
                    Census_row.Item("MinorityM") = String.Empty
                    Census_row.Item("BlackM") = String.Empty
                    Census_row.Item("HispanicM") = String.Empty
                    Census_row.Item("AmInM") = String.Empty
                    Census_row.Item("AsianM") = String.Empty
                    Census_row.Item("WhiteM") = String.Empty
                    Census_row.Item("OtherM") = String.Empty
                    Census_row.Item("Weight") = String.Empty
                    Census_row.Item("W_TotalM") = String.Empty
                    Census_row.Item("W_MinorityM") = String.Empty
                    Census_row.Item("W_BlackM") = String.Empty
                    Census_row.Item("W_HispanicM") = String.Empty
                    Census_row.Item("W_AmInM") = String.Empty
                    Census_row.Item("W_AsianM") = String.Empty
                    Census_row.Item("W_WhiteM") = String.Empty
                    Census_row.Item("W_OtherM") = "Bal of not"

                    Census_row.Item("SexF") = String.Empty
                    Census_row.Item("TotalF") = String.Empty
                    Census_row.Item("MinorityF") = String.Empty
                    Census_row.Item("BlackF") = String.Empty
                    Census_row.Item("HispanicF") = String.Empty
                    Census_row.Item("AmInF") = String.Empty
                    Census_row.Item("AsianF") = String.Empty
                    Census_row.Item("WhiteF") = String.Empty
                    Census_row.Item("OtherF") = String.Empty
                    ' Each caption sits in a weighted F column of the same row that holds, in the
                    ' matching weighted T column, the total it labels.
                    Census_row.Item("W_TotalF") = "Female"
                    Census_row.Item("W_MinorityF") = "Minority"
                    Census_row.Item("W_BlackF") = "Black"
                    Census_row.Item("W_HispanicF") = "Hispanic"
                    Census_row.Item("W_AmInF") = "Am/In"
                    Census_row.Item("W_AsianF") = "Asian"
                    Census_row.Item("W_WhiteF") = "White"
                    ' W_OtherF is captioned H/L, while W_OtherT receives Total_Other.
                    Census_row.Item("W_OtherF") = "H/L"

                    Census_row.Item("SexT") = String.Empty
                    Census_row.Item("TotalT") = String.Empty
                    Census_row.Item("MinorityT") = String.Empty
                    Census_row.Item("BlackT") = String.Empty
                    Census_row.Item("HispanicT") = String.Empty
                    Census_row.Item("AmInT") = String.Empty
                    Census_row.Item("AsianT") = String.Empty
                    Census_row.Item("WhiteT") = String.Empty
                    Census_row.Item("OtherT") = String.Empty
                    ' Prints the sum of the first-record weights. Example: two areas weighted 60
                    ' and 40 print 100.0%; zero prints the literal 0.0%.
                    If Total_Weight = 0 Then
                        Census_row.Item("Weight") = "0.0%"
                    Else
                        Census_row.Item("Weight") = String.Format("{0:0.0}", Total_Weight) + "%"

                    End If

                    ' The summary's W_TotalT carries Female_total, the summed weighted Total of
                    ' each area's second record, under the Female caption.
                    If Female_total = 0 Then
                        Census_row.Item("W_TotalT") = "0.0%"
                    Else
                        Census_row.Item("W_TotalT") = String.Format("{0:0.0}", Female_total) + "%"
                        Female_total = 0
                    End If


                    ' Each remaining total is printed under its caption, using the same zero and
                    ' one-decimal rules as the area rows.
                    If Total_Minority = 0 Then
                        Census_row.Item("W_MinorityT") = "0.0%"
                    Else
                        Census_row.Item("W_MinorityT") = String.Format("{0:0.0}", Total_Minority) + "%"
                    End If


                    If Total_Black = 0 Then
                        Census_row.Item("W_BlackT") = "0.0%"
                    Else
                        Census_row.Item("W_BlackT") = String.Format("{0:0.0}", Total_Black) + "%"
                    End If


                    If Total_Hispanic = 0 Then
                        Census_row.Item("W_HispanicT") = "0.0%"
                    Else
                        Census_row.Item("W_HispanicT") = String.Format("{0:0.0}", Total_Hispanic) + "%"
                    End If


                    If Total_Amin = 0 Then
                        Census_row.Item("W_AmInT") = "0.0%"
                    Else
                        Census_row.Item("W_AmInT") = String.Format("{0:0.0}", Total_Amin) + "%"
                    End If


                    If Total_Asian = 0 Then
                        Census_row.Item("W_AsianT") = "0.0%"
                    Else
                        Census_row.Item("W_AsianT") = String.Format("{0:0.0}", Total_Asian) + "%"
                    End If

                    If Total_white = 0 Then
                        Census_row.Item("W_WhiteT") = "0.0%"
                    Else
                        Census_row.Item("W_WhiteT") = String.Format("{0:0.0}", Total_white) + "%"
                    End If


                    If Total_Other = 0 Then
                        Census_row.Item("W_OtherT") = "0.0%"
                    Else
                        Census_row.Item("W_OtherT") = String.Format("{0:0.0}", Total_Other) + "%"
                    End If
                    ' Appended after all area rows of the job group, so it closes that group's
                    ' block in the table.
                    Per_Data_table.Rows.Add(Census_row)
                End If
                ' The accumulators are zeroed after every job group, whether or not a summary row
                ' was written, so no total spans two job groups.
                Total_Weight = 0
                Female_total = 0
                Total_Minority = 0
                Total_Black = 0
                Total_Hispanic = 0
                Total_Amin = 0
                Total_Asian = 0
                Total_white = 0
                Total_Other = 0
            End While
            If Not dtr.IsClosed Then 'if not closed then only close this data reader
                dtr.Close()
            End If
            ' Merge brings Per_Data_table's columns and rows into the dataset created at the start
            ' of this run; the dataset is what is stored and returned.
            DS_Census.Merge(Per_Data_table)

            ' The dataset goes to AAP_Functions before the return. If this call throws, control
            ' moves to the Catch block and the caller gets Nothing instead of the report.
            AAPFunctionobj.InsertImageDataSet(DS_Census)
            log.Debug("<<")
            Return DS_Census
        Catch ex As Exception
            ' Error path: logs an empty message with the exception, then closes whichever readers
            ' are still open. Either reader may still be Nothing if the failure came early.
            log.Error("", ex)
            If Per_Data_Table_Census_data IsNot Nothing AndAlso Not Per_Data_Table_Census_data.IsClosed Then
                Per_Data_Table_Census_data.Close()
            End If
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then
                dtr.Close()
            End If
            ' This path returns no value, so after the closing log line the function ends and
            ' returns Nothing.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only after an exception, since the success path returns inside the Try block.
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Defines the report schema: two key columns, then M, F and T triples of string columns for
    ''' each raw measure, then Weight and the weighted triples. Names here must match the literal
    ''' names written in Generate_ReportStep4, because rows are filled by column name.
    ''' </summary>
    Public Sub Create_table_Census()

        log.Debug(">>")
        ' Rows and columns are both cleared, so a second call on the same instance rebuilds
        ' the same columns.
        Per_Data_table.Clear()
        Per_Data_table.Columns.Clear()

        ' Job Group and Area identify each area row; summary rows keep the job group and set Area
        ' to an empty string.
        Dim JobGroup As New DataColumn("Job Group")
        JobGroup.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(JobGroup)
        Dim Area As New DataColumn("Area")
        Area.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(Area)


        ' The Sex triple holds the Sex value of the first, second and third record of each area
        ' group, in that order.
        Dim SexM As New DataColumn("SexM")
        SexM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(SexM)
        Dim SexF As New DataColumn("SexF")
        SexF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(SexF)
        Dim SexT As New DataColumn("SexT")
        SexT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(SexT)

        ' The raw percentage triples follow, one per measure, each cell holding a preformatted
        ' string such as 12.4%.
        Dim TotalM As New DataColumn("TotalM")
        TotalM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(TotalM)
        Dim TotalF As New DataColumn("TotalF")
        TotalF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(TotalF)
        Dim TotalT As New DataColumn("TotalT")
        TotalT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(TotalT)

        Dim MinorityM As New DataColumn("MinorityM")
        MinorityM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(MinorityM)
        Dim MinorityF As New DataColumn("MinorityF")
        MinorityF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(MinorityF)
        Dim MinorityT As New DataColumn("MinorityT")
        MinorityT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(MinorityT)

        Dim BlackM As New DataColumn("BlackM")
        BlackM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(BlackM)
        Dim BlackF As New DataColumn("BlackF")
        BlackF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(BlackF)
        Dim BlackT As New DataColumn("BlackT")
        BlackT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(BlackT)

        Dim HispanicM As New DataColumn("HispanicM")
        HispanicM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(HispanicM)
        Dim HispanicF As New DataColumn("HispanicF")
        HispanicF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(HispanicF)
        Dim HispanicT As New DataColumn("HispanicT")
        HispanicT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(HispanicT)

        Dim AmInM As New DataColumn("AmInM")
        AmInM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(AmInM)
        Dim AmInF As New DataColumn("AmInF")
        AmInF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(AmInF)
        Dim AmInT As New DataColumn("AmInT")
        AmInT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(AmInT)

        Dim AsianM As New DataColumn("AsianM")
        AsianM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(AsianM)
        Dim AsianF As New DataColumn("AsianF")
        AsianF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(AsianF)
        Dim AsianT As New DataColumn("AsianT")
        AsianT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(AsianT)

        Dim WhiteM As New DataColumn("WhiteM")
        WhiteM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WhiteM)
        Dim WhiteF As New DataColumn("WhiteF")
        WhiteF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WhiteF)
        Dim WhiteT As New DataColumn("WhiteT")
        WhiteT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WhiteT)

        Dim OtherM As New DataColumn("OtherM")
        OtherM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(OtherM)
        Dim OtherF As New DataColumn("OtherF")
        OtherF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(OtherF)
        Dim OtherT As New DataColumn("OtherT")
        OtherT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(OtherT)

        ' Weight is a single column. Area rows fill it from their first record; summary rows fill
        ' it with the job group's weight total.
        Dim w As New DataColumn("Weight")
        w.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(w)
        ' The weighted triples start here. On summary rows the F column of each triple holds a
        ' caption and the T column holds a total.
        Dim WM As New DataColumn("W_TotalM")
        WM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WM)
        Dim WF As New DataColumn("W_TotalF")
        WF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WF)
        Dim WT As New DataColumn("W_TotalT")
        WT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WT)

        Dim WMinorityM As New DataColumn("W_MinorityM")
        WMinorityM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WMinorityM)
        Dim WMinorityF As New DataColumn("W_MinorityF")
        WMinorityF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WMinorityF)
        Dim WMinorityT As New DataColumn("W_MinorityT")
        WMinorityT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WMinorityT)

        Dim WBlackM As New DataColumn("W_BlackM")
        WBlackM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WBlackM)
        Dim WBlackF As New DataColumn("W_BlackF")
        WBlackF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WBlackF)
        Dim WBlackT As New DataColumn("W_BlackT")
        WBlackT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WBlackT)

        Dim WHispanicM As New DataColumn("W_HispanicM")
        WHispanicM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WHispanicM)
        Dim WHispanicF As New DataColumn("W_HispanicF")
        WHispanicF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WHispanicF)
        Dim WHispanicT As New DataColumn("W_HispanicT")
        WHispanicT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WHispanicT)

        Dim WAmInM As New DataColumn("W_AmInM")
        WAmInM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WAmInM)
        Dim WAmInF As New DataColumn("W_AmInF")
        WAmInF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WAmInF)
        Dim WAmInT As New DataColumn("W_AmInT")
        WAmInT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WAmInT)

        Dim WAsianM As New DataColumn("W_AsianM")
        WAsianM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WAsianM)
        Dim WAsianF As New DataColumn("W_AsianF")
        WAsianF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WAsianF)
        Dim WAsianT As New DataColumn("W_AsianT")
        WAsianT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WAsianT)

        Dim WWhiteM As New DataColumn("W_WhiteM")
        WWhiteM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WWhiteM)
        Dim WWhiteF As New DataColumn("W_WhiteF")
        WWhiteF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WWhiteF)
        Dim WWhiteT As New DataColumn("W_WhiteT")
        WWhiteT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WWhiteT)

        Dim WOtherM As New DataColumn("W_OtherM")
        OtherM.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WOtherM)
        Dim WOtherF As New DataColumn("W_OtherF")
        OtherF.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WOtherF)
        Dim WOtherT As New DataColumn("W_OtherT")
        OtherT.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(WOtherT)
        log.Debug("<<")
    End Sub

End Class
