Imports EVRAZO.FUNCTIONS
Imports System.Reflection

''' <summary>
''' Builds the internal feeder pool analysis: for each job group, the names of its feeder groups and
''' their headcounts and percentages by gender and race.
''' </summary>
Public Class ReportInternalFeederPoolAnalysis
    Private Period_Id As Integer
    ''' <summary>
    ''' Field rather than local: Create_Table replaces it on every call, and the finished table is
    ''' handed to the returned DataSet.
    ''' </summary>
    Dim dt As New DataTable("temptable")
    Dim dtr_Item As Jet.OleDb.OleDbDataReader
    Dim Selected_JobCode As String
    Dim ds As DataSet

    Dim DB_LOCATION As String
    ''' <summary>
    ''' The logger is named after the declaring type, found through reflection on the current
    ''' method.
    ''' </summary>
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' log4net is configured from the XML configuration each time an instance is created. The
    ''' period and database location are kept for the AAP_Functions object built in each report run.
    ''' </summary>
    Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub

    Public Function GenerateInternalFeederPoolAnalysis() As DataSet
        log.Debug(">>")
        Try
            Dim dr As DataRow
            Dim FeederPoolTotal As Double = 0.0
            Dim counter As Integer = 0
            Dim FeederGroups As String
            Dim FeederGroupNames As New ArrayList
            Dim PFemales As Double = 0.0
            Dim PMinority As Double = 0.0
            ' The helper is built with the same period and database location as this report, so
            ' every count below comes from that period.
            Dim aap As AAP_Functions = New AAP_Functions(Period_Id, DB_LOCATION)
            ' This must run before dt.NewRow, so each new row carries all seventeen columns.
            Create_Table()

            ' The reader stays open for the whole loop and is closed after it.
            dtr_Item = aap.distinct_empjobgroupcode


            While dtr_Item.Read
                ' counter indexes the feeder names of the current job group, so it restarts at 0
                ' for each one.
                counter = 0
                ' The job group code is read from the reader's "JCode" column and used for every
                ' feeder lookup in this pass.
                Selected_JobCode = dtr_Item("JCode")

                ' The total is rounded to one decimal before the test, so a total under 0.05
                ' counts as zero.
                If Math.Round(aap.Calculate_Feeder_Total(aap.Get_Feeder_Group(Selected_JobCode)), 1) > 0.0 Then
                    ' The female count times 100 is rounded to one decimal, divided by the rounded
                    ' total, and the quotient rounded to a whole number. For example, 1 of 3 gives
                    ' 100 / 3 = 33.33, which becomes 33.
                    PFemales = (Math.Round(((Math.Round(aap.Calculate_Feeder_Female(aap.Get_Feeder_Group(Selected_JobCode)) * 100, 1) / Math.Round(aap.Calculate_Feeder_Total(aap.Get_Feeder_Group(Selected_JobCode)), 1)))))
                    PMinority = (Math.Round(((Math.Round(aap.Calculate_Feeder_Minority(aap.Get_Feeder_Group(Selected_JobCode)) * 100, 1) / Math.Round(aap.Calculate_Feeder_Total(aap.Get_Feeder_Group(Selected_JobCode)), 1)))))
                Else
                    PFemales = 0.0
                    PMinority = 0.0
                End If

                dr = dt.NewRow
                dr("JobGroup") = Selected_JobCode

                ' The same list feeds the name join below and every Calculate_Feeder call after
                ' it.
                FeederGroupNames = aap.Get_Feeder_Group(Selected_JobCode)
                FeederGroups = String.Empty
                If FeederGroupNames.Count > 0 Then

                    ' Joins the names with ", ", e.g. groups A and B give "A, B". A job group
                    ' without feeders shows "None".
                    While Not (counter = FeederGroupNames.Count)
                        ' The first name goes in without a separator, so the joined text never
                        ' starts with ", ".
                        If FeederGroups.Length = 0 Then
                            FeederGroups = FeederGroupNames(counter)
                        Else
                            FeederGroups = FeederGroups + ", " + FeederGroupNames(counter)
                        End If

                        counter = counter + 1

                    End While
                Else
                    FeederGroups = "None"
                End If
                dr("FeederJobGroup") = FeederGroups

                ' Counts are stored as text because every column is String, and the percentages
                ' below read them back with CDbl.
                dr("total") = aap.Calculate_Feeder_Total(FeederGroupNames)
                ' Each count is computed over the whole list of feeder group names, not over the
                ' job group itself.
                dr("Females") = aap.Calculate_Feeder_Female(FeederGroupNames)
                dr("Minorities") = aap.Calculate_Feeder_Minority(FeederGroupNames)
                dr("Black") = aap.Calculate_Feeder_Black(FeederGroupNames)
                dr("Hispanic") = aap.Calculate_Feeder_Hispanic(FeederGroupNames)
                dr("Native") = aap.Calculate_Feeder_Native(FeederGroupNames)
                dr("Hawaiian") = aap.Calculate_Feeder_Hawaiian(FeederGroupNames)
                dr("Asians") = aap.Calculate_Feeder_Asian(FeederGroupNames)

                ' Percentages are computed only for a positive total. Otherwise every share shows
                ' 0.0%, which avoids dividing by zero.
                If CDbl(dr("total")) > 0 Then

                    ' "Total" finds the "total" column because DataRow lookup falls back to a
                    ' case-insensitive match. Shares keep one decimal with no earlier rounding,
                    ' e.g. 1 of 3 gives 33.3%.
                    dr("PFemales") = String.Format("{0:0.0}", ((CDbl(dr("Females")) * 100 / CDbl(dr("Total"))))) + "%"
                    ' Each share divides by the same total, so a row's race shares can be compared
                    ' directly.
                    dr("PMinorities") = String.Format("{0:0.0}", ((CDbl(dr("Minorities")) * 100 / CDbl(dr("Total"))))) + "%"
                    dr("PBlack") = String.Format("{0:0.0}", ((CDbl(dr("Black")) * 100 / CDbl(dr("Total"))))) + "%"
                    dr("PHispanic") = String.Format("{0:0.0}", ((CDbl(dr("Hispanic")) * 100 / CDbl(dr("Total"))))) + "%"
                    dr("PNative") = String.Format("{0:0.0}", ((CDbl(dr("Native")) * 100 / CDbl(dr("Total"))))) + "%"
                    dr("PHawaiian") = String.Format("{0:0.0}", ((CDbl(dr("Hawaiian")) * 100 / CDbl(dr("Total"))))) + "%"
                    dr("PAsians") = String.Format("{0:0.0}", ((CDbl(dr("Asians")) * 100 / CDbl(dr("Total"))))) + "%"

                Else

                    ' These strings match the "{0:0.0}%" format of the other branch, so the
                    ' columns look alike.
                    dr("PFemales") = "0.0%"
                    dr("PMinorities") = "0.0%"
                    dr("PBlack") = "0.0%"
                    dr("PHispanic") = "0.0%"
                    dr("PNative") = "0.0%"
                    dr("PHawaiian") = "0.0%"
                    dr("PAsians") = "0.0%"

                End If
                ' The row joins the table only after all seventeen columns are filled.
                dt.Rows.Add(dr)
            End While

            ' The reader is closed as soon as the loop ends. The Finally block closes it again
            ' only if it is still open.
            If Not dtr_Item.IsClosed Then _
            dtr_Item.Close()

            ds = New DataSet()
            ds.Clear()
            ' A DataTable can belong to only one DataSet. Because Create_Table makes a new table
            ' on each call, this Add does not meet a table already owned by an earlier result.
            ds.Tables.Add(dt)
            ' The finished DataSet, with its one table, is passed to the helper before it is
            ' returned.
            aap.InsertImageDataSet(ds)
            log.Debug("<<")
            Return ds
        Catch ex As Exception
            ' On any failure, the exception is logged with an empty message and its text is shown
            ' in a message box. No Return follows, so the function returns Nothing, and callers
            ' must expect that.
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        Finally
            ' This runs on both the normal return and the error path. The null check covers a
            ' failure before the reader was first assigned.
            If dtr_Item IsNot Nothing AndAlso Not dtr_Item.IsClosed Then dtr_Item.Close()
        End Try
        ' This line is reached only after the Catch block, because the Try path returns earlier.
        log.Debug("<<")

    End Function
    ''' <summary>
    ''' A new table on each call lets repeated calls rebuild the schema without duplicate names.
    ''' Every column is String.
    ''' </summary>
    Private Sub Create_Table()
        log.Debug(">>")
        ' Replacing dt here drops any earlier table, so rows from a previous call never carry into
        ' this one.
        dt = New DataTable("temptable")
        ' With As New, Visual Basic creates a separate DataColumn for each name in the list, so
        ' each column below is its own instance.
        Dim section1, section2, section3, section4, section5, section6, section7, section8, section9, section10, section11, section12, section13, section14, section15, section16, section17 As New DataColumn()
        ' Type.GetType with the full name resolves to String, as the other columns do.
        section1.DataType = System.Type.GetType("System.String")
        section1.ColumnName = "JobGroup"
        dt.Columns.Add(section1)

        section2.DataType = System.Type.GetType("System.String")
        section2.ColumnName = "FeederJobGroup"
        dt.Columns.Add(section2)

        section3.DataType = System.Type.GetType("System.String")
        ' The name is lowercase, but DataRow lookups of "Total" still reach it through the
        ' case-insensitive fallback.
        section3.ColumnName = "total"
        dt.Columns.Add(section3)

        section4.DataType = System.Type.GetType("System.String")
        ' The seven count columns, Females through Asians, hold counts as text, which CDbl turns
        ' back into numbers.
        section4.ColumnName = "Females"
        dt.Columns.Add(section4)

        section5.DataType = System.Type.GetType("System.String")
        section5.ColumnName = "Minorities"
        dt.Columns.Add(section5)

        section6.DataType = System.Type.GetType("System.String")
        section6.ColumnName = "Black"
        dt.Columns.Add(section6)

        section7.DataType = System.Type.GetType("System.String")
        section7.ColumnName = "Hispanic"
        dt.Columns.Add(section7)

        section8.DataType = System.Type.GetType("System.String")
        section8.ColumnName = "Native"
        dt.Columns.Add(section8)

        section9.DataType = System.Type.GetType("System.String")
        section9.ColumnName = "Hawaiian"
        dt.Columns.Add(section9)

        section10.DataType = System.Type.GetType("System.String")
        section10.ColumnName = "Asians"
        dt.Columns.Add(section10)

        section11.DataType = System.Type.GetType("System.String")
        ' The seven P columns hold finished display text that ends in "%", not numbers.
        section11.ColumnName = "PFemales"
        dt.Columns.Add(section11)

        section12.DataType = System.Type.GetType("System.String")
        section12.ColumnName = "PMinorities"
        dt.Columns.Add(section12)

        section13.DataType = System.Type.GetType("System.String")
        section13.ColumnName = "PBlack"
        dt.Columns.Add(section13)

        section14.DataType = System.Type.GetType("System.String")
        section14.ColumnName = "PHispanic"
        dt.Columns.Add(section14)

        section15.DataType = System.Type.GetType("System.String")
        section15.ColumnName = "PNative"
        dt.Columns.Add(section15)

        section16.DataType = System.Type.GetType("System.String")
        section16.ColumnName = "PHawaiian"
        dt.Columns.Add(section16)

        section17.DataType = System.Type.GetType("System.String")
        section17.ColumnName = "PAsians"
        dt.Columns.Add(section17)
        ' The schema is now complete, with two name columns, eight count columns and seven
        ' percentage columns.
        log.Debug("<<")

    End Sub

End Class
