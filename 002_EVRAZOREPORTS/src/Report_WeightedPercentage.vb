' Builds the dataset for a weighted-percentage census report, with one block of rows per job
' group. Generate_ReportForWeightedPercentage reads the distinct job group codes and fetches each
' group's census rows through AAP_Functions. It turns each value times its weight into a
' one-decimal percentage string, written into the table that Create_table_Census lays out. Each
' small group is padded to eight Sex triples and closed with three summary rows, while counters
' and running totals kept in class fields pick out female and race totals from the rows as they
' pass. At the end the table is merged into a new DataSet and an image column is filled with the
' company logo or a blank picture.
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports log4net

Public Class Report_WeightedPercentage
    Dim Period_Id As Integer
    Dim DB_LOCATION As String
    Dim Temp_Data_table As DataTable
    ''' <summary>
    ''' The working table that report rows are added to; Create_table_Census replaces it with a
    ''' fresh empty table at the start of each run, so rows from an earlier run are not carried
    ''' over.
    ''' </summary>
    Dim Per_Data_table As New DataTable
    Dim dtr As OleDbDataReader
    Dim Per_Data_Table_Census_data As OleDbDataReader
    ''' <summary>
    ''' incCounter counts rows written for the current job group, IncDifference holds how many Sex
    ''' triples are missing, and MFT_Counter cycles 0, 1, 2 to choose the M, F or T value of padding
    ''' and summary rows.
    ''' </summary>
    Dim incCounter As Integer = 0
    Dim IncDifference As Integer = 0
    Dim MFT_Counter As Integer = 0
    Dim Census_row As DataRow
    Dim DS_Census As New DataSet
    Dim SqlQry As String
    ''' <summary>
    ''' F_Counter and A_Counter choose which census rows feed the totals; they start at 0 and are
    ''' never reset anywhere in this class, so their three-row phase carries on across job groups
    ''' and across repeated calls on the same instance.
    ''' </summary>
    Dim F_Counter As Integer
    Dim A_Counter As Integer
    Dim Female_total As Double
    ''' <summary>
    ''' Running weighted totals for the current job group, shown in its totals row and cleared once
    ''' the group is finished.
    ''' </summary>
    Dim Total_Minority, Total_Black As Double, Grp_Area As String
    Dim Total_Hispanic, Total_Amin, Total_Asian, Total_Other, Total_white, Total_Weight, F_Total As Double
    Dim FlgTot_weight As Boolean
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Stores the period and database location that each run passes to AAP_Functions; log4net is
    ''' configured from the application configuration on every construction.
    ''' </summary>
    Public Sub New(PeriodID As Integer, DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Returns the finished DataSet, or Nothing when any step throws, because the Catch only logs
    ''' and shows a message box and the function then reaches its end without a Return.
    ''' </summary>
    Public Function Generate_ReportForWeightedPercentage() As DataSet
        log.Debug(">>")
        Try
            Dim AAPObj As AAP_Functions
            AAPObj = New AAP_Functions(Period_Id, DB_LOCATION)
            ' The byte-array Image column is built here but added only after the merge, so it
            ' appears in the returned table and never in Per_Data_table.
            Dim col_img As DataColumn = New DataColumn()
            col_img.ColumnName = "Image"
            col_img.DataType = System.Type.GetType("System.Byte[]")
            dtr = AAPObj.distinct_empjobgroupcode
            ' Must run before the loop, since every row below is created with
            ' Per_Data_table.NewRow and needs this column layout.
            Create_table_Census()
            DS_Census = New DataSet
            ' Per job group: copy its census rows as weighted percentages, append padding and
            ' summary rows if it is small enough, then clear the group's counters and totals.
            While dtr.Read
                incCounter = 0
                ' Closes the previous group's census reader before the next is opened, so at most
                ' one census reader is open at a time.
                If Per_Data_Table_Census_data IsNot Nothing AndAlso Not Per_Data_Table_Census_data.IsClosed Then Per_Data_Table_Census_data.Close()
                Per_Data_Table_Census_data = AAPObj.get_CensusInfo_N_Data_For_Report(dtr("JCode"))

                F_Total = 0

                ' Each census row becomes one report row carrying the job group code, its Sex and
                ' eight weighted percentage columns.
                While Per_Data_Table_Census_data.Read
                    Census_row = Per_Data_table.NewRow
                    Census_row("Job Group") = dtr("JCode")
                    Grp_Area = Per_Data_Table_Census_data("Area")
                    Census_row("Sex") = Per_Data_Table_Census_data("Sex")
                    ' Only F rows show the area, so within an M, F, T triple the area is printed
                    ' once, on the middle line.
                    If Per_Data_Table_Census_data("Sex") = "F" Then
                        Census_row("Area") = Grp_Area
                    Else
                        Census_row("Area") = ""
                    End If
                    If (Per_Data_Table_Census_data("Sex") = "T" Or Per_Data_Table_Census_data("Sex") = "t") Then
                        FlgTot_weight = True
                    Else
                        FlgTot_weight = False
                    End If
                    Grp_Area = ""
                    ' Each weighted column is Math.Round(value * Weight / 100, 1) with one decimal
                    ' and a percent sign; for example Total 12.5 at Weight 40 gives 5.0 and the
                    ' string "5.0%". A result that rounds to zero is written as "0.0%" directly.
                    If CDbl(Math.Round(Per_Data_Table_Census_data("Total") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_Total") = "0.0%"
                    Else
                        Census_row("W_Total") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("Total") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If

                    If CDbl(Math.Round(Per_Data_Table_Census_data("Minority") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_Minority") = "0.0%"
                    Else
                        Census_row("W_Minority") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("Minority") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If
                    If CDbl(Math.Round(Per_Data_Table_Census_data("Black") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_Black") = "0.0%"
                    Else
                        Census_row("W_Black") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("Black") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If
                    If CDbl(Math.Round(Per_Data_Table_Census_data("Hispanic") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_Hispanic") = "0.0%"
                    Else
                        Census_row("W_Hispanic") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("Hispanic") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If
                    If CDbl(Math.Round(Per_Data_Table_Census_data("AmIn") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_AmIn") = "0.0%"
                    Else
                        Census_row("W_AmIn") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("AmIn") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If
                    If CDbl(Math.Round(Per_Data_Table_Census_data("Asian") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_Asian") = "0.0%"
                    Else
                        Census_row("W_Asian") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("Asian") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If
                    If CDbl(Math.Round(Per_Data_Table_Census_data("White") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_White") = "0.0%"
                    Else
                        Census_row("W_White") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("White") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If
                    If CDbl(Math.Round(Per_Data_Table_Census_data("Other") * Per_Data_Table_Census_data("Weight") / 100, 1)) = 0 Then
                        Census_row("W_Other") = "0.0%"
                    Else
                        Census_row("W_Other") = String.Format("{0:0.0}", CDbl(Math.Round(Per_Data_Table_Census_data("Other") * Per_Data_Table_Census_data("Weight") / 100, 1))) + "%"
                    End If
                    ' F_Counter equals 1 on the second row of every three: row 0 skips, row 1 adds
                    ' and sets it to -2, then -1 and 0 follow. Female_total therefore sums the
                    ' weighted Total of rows 1, 4, 7 and so on, which are the F rows only while
                    ' census rows arrive in M, F, T order.
                    If F_Counter = 1 Then
                        Female_total = CDbl(Math.Round(Female_total + CDbl(Math.Round(Per_Data_Table_Census_data("Total") * Per_Data_Table_Census_data("Weight") / 100, 1)), 1))
                        F_Counter = -2
                    End If
                    ' A_Counter reaches 2 on rows 2, 5, 8 and so on, the T rows under that same
                    ' ordering, and only those rows feed the race totals; each added term is first
                    ' rounded to one decimal.
                    If A_Counter = 2 Then
                        Total_Minority = CDbl(Total_Minority + CDbl(Math.Round(Per_Data_Table_Census_data("Minority") * Per_Data_Table_Census_data("Weight") / 100, 1)))
                        Total_Black = CDbl(Total_Black + CDbl(Math.Round(Per_Data_Table_Census_data("Black") * Per_Data_Table_Census_data("Weight") / 100, 1)))
                        Total_Hispanic = CDbl(Total_Hispanic + CDbl(Math.Round(Per_Data_Table_Census_data("Hispanic") * Per_Data_Table_Census_data("Weight") / 100, 1)))
                        Total_Amin = CDbl(Total_Amin + CDbl(Math.Round(Per_Data_Table_Census_data("Amin") * Per_Data_Table_Census_data("Weight") / 100, 1)))
                        Total_Asian = CDbl(Total_Asian + CDbl(Math.Round(Per_Data_Table_Census_data("Asian") * Per_Data_Table_Census_data("Weight") / 100, 1)))
                        Total_Other = CDbl(Total_Other + CDbl(Math.Round(Per_Data_Table_Census_data("Other") * Per_Data_Table_Census_data("Weight") / 100, 1)))
                        ' Unlike the other race totals, the white total is itself rounded to one
                        ' decimal before the new term is added.
                        Total_white = CDbl(Math.Round(Total_white, 1) + CDbl(Math.Round(Per_Data_Table_Census_data("White") * Per_Data_Table_Census_data("Weight") / 100, 1)))
                        A_Counter = -1
                    End If

                    Per_Data_table.Rows.Add(Census_row)
                    ' incCounter feeds the padding step below; F_Counter and A_Counter advance on
                    ' every row, which is what drives their three-row cycle.
                    incCounter = incCounter + 1
                    F_Counter = F_Counter + 1
                    A_Counter = A_Counter + 1
                End While

                ' Groups of up to 24 rows are padded and get the summary block; larger groups get
                ' neither. The division is floating point: 6 rows give 2, so IncDifference is 6
                ' and 18 padding rows follow; 7 rows give 8 - 2.333 = 5.667, which CInt rounds to
                ' 6, so 18 rows are added for 25 in all.
                If incCounter / 3 <= 8 Then
                    IncDifference = CInt(8 - incCounter / 3)
                    incCounter = 0
                    ' Adds IncDifference all-zero triples; the loop ends on exact equality, which
                    ' is reached because incCounter starts at 0, rises by one each pass, and the
                    ' target is a whole multiple of 3.
                    While Not incCounter = IncDifference * 3
                        Census_row = Per_Data_table.NewRow
                        Census_row("Job Group") = dtr("JCode")
                        Census_row("Area") = Grp_Area
                        Select Case MFT_Counter
                            Case 0
                                Census_row("Sex") = "M"
                                Census_row("Area") = ""
                            Case 1
                                Census_row("Sex") = "F"
                                Census_row("Area") = Grp_Area
                            Case 2
                                Census_row("Sex") = "T"
                                Census_row("Area") = ""
                                ' Setting -1 here lets the increment below return the counter to
                                ' 0, so padding keeps cycling M, F, T.
                                MFT_Counter = -1
                        End Select
                        Census_row("W_Total") = "0.0%"
                        Census_row("W_Minority") = "0.0%"
                        Census_row("W_Black") = "0.0%"
                        Census_row("W_Hispanic") = "0.0%"
                        Census_row("W_AmIn") = "0.0%"
                        Census_row("W_Asian") = "0.0%"
                        Census_row("W_White") = "0.0%"
                        Census_row("W_Other") = "0.0%"
                        Per_Data_table.Rows.Add(Census_row)
                        incCounter = incCounter + 1
                        MFT_Counter = MFT_Counter + 1
                    End While

                    incCounter = 0
                    MFT_Counter = 0
                    ' Three summary rows follow, each without a Sex value: a row of zeros, a row
                    ' of column labels, then the group's totals. MFT_Counter was just reset so the
                    ' Select starts with the zeros row.
                    While Not incCounter = 3
                        Census_row = Per_Data_table.NewRow
                        Census_row("Job Group") = dtr("JCode")
                        Census_row("Area") = ""
                        Select Case MFT_Counter
                            Case 0
                                Census_row("W_Total") = "0.0%"
                                Census_row("W_Minority") = "0.0%"
                                Census_row("W_Black") = "0.0%"
                                Census_row("W_Hispanic") = "0.0%"
                                Census_row("W_AmIn") = "0.0%"
                                Census_row("W_Asian") = "0.0%"
                                Census_row("W_White") = "0.0%"
                                Census_row("W_Other") = "0.0%"
                            Case 1
                                Census_row("W_Total") = "Female"
                                Census_row("W_Minority") = "Minority"
                                Census_row("W_Black") = "Black"
                                Census_row("W_Hispanic") = "Hispanic"
                                Census_row("W_AmIn") = "AmIn"
                                Census_row("W_Asian") = "Asian"
                                Census_row("W_White") = "White"
                                Census_row("W_Other") = "Other"
                            Case 2
                                ' Weight is filled only in this totals row; every other row leaves
                                ' that column empty.
                                If Total_Weight = 0 Then
                                    Census_row("Weight") = "0.0%"
                                Else
                                    Census_row("Weight") = String.Format("{0:0.0}", CDbl(Total_Weight)) + "%"
                                End If
                                If Female_total = 0 Then
                                    Census_row("W_Total") = "0.0%"
                                Else
                                    Census_row("W_Total") = String.Format("{0:0.0}", CDbl(Female_total)) + "%"
                                    Female_total = 0
                                End If
                                If Total_Minority = 0 Then
                                    Census_row("W_Minority") = "0.0%"
                                Else
                                    Census_row("W_Minority") = String.Format("{0:0.0}", CDbl(Total_Minority)) + "%"
                                End If
                                If Total_Black = 0 Then
                                    Census_row("W_Black") = "0.0%"
                                Else
                                    Census_row("W_Black") = String.Format("{0:0.0}", CDbl(Total_Black)) + "%"
                                End If
                                If Total_Hispanic = 0 Then
                                    Census_row("W_Hispanic") = "0.0%"
                                Else
                                    Census_row("W_Hispanic") = String.Format("{0:0.0}", CDbl(Total_Hispanic)) + "%"
                                End If
                                If Total_Amin = 0 Then
                                    Census_row("W_AmIn") = "0.0%"
                                Else
                                    Census_row("W_AmIn") = String.Format("{0:0.0}", CDbl(Total_Amin)) + "%"
                                End If
                                If Total_Asian = 0 Then
                                    Census_row("W_Asian") = "0.0%"
                                Else
                                    Census_row("W_Asian") = String.Format("{0:0.0}", CDbl(Total_Asian)) + "%"
                                End If
                                If Total_white = 0 Then
                                    Census_row("W_White") = "0.0%"
                                Else
                                    Census_row("W_White") = String.Format("{0:0.0}", CDbl(Total_white)) + "%"
                                End If
                                If Total_Other = 0 Then
                                    Census_row("W_Other") = "0.0%"
                                Else
                                    Census_row("W_Other") = String.Format("{0:0.0}", CDbl(Total_Other)) + "%"
                                End If
                        End Select
                        Per_Data_table.Rows.Add(Census_row)
                        incCounter = incCounter + 1
                        MFT_Counter = MFT_Counter + 1
                    End While
                End If
                ' Clears the per-group counters and totals so the next job group starts from zero;
                ' F_Counter and A_Counter are left running.
                incCounter = 0
                MFT_Counter = 0
                Female_total = 0
                Total_Minority = 0
                Total_Black = 0
                Total_Hispanic = 0
                Total_Amin = 0
                Total_Asian = 0
                Total_Other = 0
                Total_white = 0
                Total_Weight = 0
            End While
            ' Closes both readers on the normal path; the Finally repeats these checks so the
            ' readers are also closed after an exception.
            If Per_Data_Table_Census_data IsNot Nothing AndAlso Not Per_Data_Table_Census_data.IsClosed Then Per_Data_Table_Census_data.Close()
            If Not dtr.IsClosed Then dtr.Close()
            ' Merge copies Per_Data_table into the still-empty DS_Census, making that copy
            ' Tables(0), and the image column is added to the copy.
            DS_Census.Merge(Per_Data_table)
            DS_Census.Tables(0).Columns.Add(col_img)

            If DS_Census.Tables(0).Rows.Count > 0 Then
                For i As Long = 0 To DS_Census.Tables(0).Rows.Count - 1
                    ' Only row 0 gets the company logo, and only when CompanyLogoPath is set and
                    ' the file exists. Every other row, and row 0 when there is no logo, gets
                    ' blank.gif from the images folder under the startup path. DefaultValue is
                    ' reassigned for each row and then written into that row.
                    If i = 0 And AAPObj.CompanyLogoPath <> "" And File.Exists(AAPObj.CompanyLogoPath) = True Then
                        col_img.DefaultValue = AAPObj.GetPhoto(AAPObj.CompanyLogoPath)
                    Else
                        col_img.DefaultValue = AAPObj.GetPhoto(System.Windows.Forms.Application.StartupPath + "\\images\\blank.gif")
                    End If

                    DS_Census.Tables(0).Rows(i)("Image") = col_img.DefaultValue
                Next
            End If
            log.Debug("<<")
            Return DS_Census
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        Finally
            If Per_Data_Table_Census_data IsNot Nothing AndAlso Not Per_Data_Table_Census_data.IsClosed Then Per_Data_Table_Census_data.Close()
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then dtr.Close()
        End Try

        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Replaces Per_Data_table with a new table of twelve string columns. The percentage columns
    ''' and Weight hold preformatted text such as "5.0%" or label words rather than numbers, so the
    ''' report shows them exactly as written.
    ''' </summary>
    Public Sub Create_table_Census()
        log.Debug(">>")
        Per_Data_table = New DataTable
        Dim col_Jobgroup As DataColumn = New DataColumn("Job Group")
        col_Jobgroup.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Jobgroup)

        Dim col_area As DataColumn = New DataColumn("Area")
        col_area.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_area)

        Dim col_sex As DataColumn = New DataColumn("Sex")
        col_sex.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_sex)

        Dim col_Total As DataColumn = New DataColumn("W_Total")
        col_Total.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Total)

        Dim col_Minority As DataColumn = New DataColumn("W_Minority")
        col_Minority.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Minority)

        Dim col_Black As DataColumn = New DataColumn("W_Black")
        col_Black.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Black)

        Dim col_Hispanic As DataColumn = New DataColumn("W_Hispanic")
        col_Hispanic.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Hispanic)

        Dim col_Amin As DataColumn = New DataColumn("W_AmIn")
        col_Amin.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Amin)

        Dim col_Asian As DataColumn = New DataColumn("W_Asian")
        col_Asian.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Asian)

        Dim col_White As DataColumn = New DataColumn("W_White")
        col_White.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_White)

        Dim col_Other As DataColumn = New DataColumn("W_Other")
        col_Other.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Other)

        Dim col_Weight As DataColumn = New DataColumn("Weight")
        col_Weight.DataType = System.Type.GetType("System.String")
        Per_Data_table.Columns.Add(col_Weight)
        log.Debug("<<")
    End Sub
End Class
