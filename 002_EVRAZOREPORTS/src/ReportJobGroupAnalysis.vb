' Builds a job-group analysis report as a DataSet holding one table. The table has a "Total" row
' for all employees, then one row per distinct job group code, each giving counts and whole-number
' percentages by gender, minority status and each race/gender pair.
' Generate_ReportJobGroupAnalysis gets the distinct codes, the overall employee count and the
' employee DataSet from an AAP_Functions object built from the stored period id and database
' location. It rebuilds the shared dt field through Create_Table, then fills each row by running
' DataTable.Select filters over the employee table. Column positions are looked up by name after
' Create_Table runs, so the names used in both methods must stay identical.
Imports EVRAZO.FUNCTIONS
Imports log4net


Public Class ReportJobGroupAnalysis
    ''' <summary>
    ''' Period id and database location are set only by the constructor and passed to the
    ''' AAP_Functions object that Generate_ReportJobGroupAnalysis creates on each call.
    ''' </summary>
    Dim Period_Id As Integer
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Generate_ReportJobGroupAnalysis puts a fresh table here on each call, so a second call on
    ''' the same instance does not add a table that already belongs to the first call's DataSet.
    ''' </summary>
    Dim dt As New DataTable("Tbl_Temp")
    ''' <summary>
    ''' Shared row buffer; each NewRow call replaces it, and a row only reaches the table through
    ''' dt.Rows.Add.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Holds the overall employee count while the Total row is built, then is overwritten with each
    ''' group's own count. It is therefore the divisor for whichever row is currently being filled.
    ''' </summary>
    Dim totalemp As Integer
    ''' <summary>
    ''' The logger is named after this class's type, found through reflection on the running
    ''' constructor of the field initializer.
    ''' </summary>
    Private log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    '____________________________________________________________________Constructor()______________________________________________________________________

    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        ' Reads log4net settings from the application's configuration file each time an instance
        ' is constructed, before the first log call below.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub

    '____________________________________________________________________Generate_ReportJobGroupAnalysis()______________________________________________________________________

    Public Function Generate_ReportJobGroupAnalysis()
        ' The ">>" and "<<" debug entries bracket each method, so a missing "<<" in the log shows
        ' where a run stopped.
        log.Debug(">>")
        Try
            ' The empty ArrayList created here is replaced by the list returned from
            ' Get_Distinct_JobGroupCode.
            Dim arraListGroupCode As New ArrayList
            Dim jobcode As String
            ' Starts at 0 by default and walks arraListGroupCode; it rises by one for each group
            ' row, so the loop runs exactly Count times.
            Dim i As Integer

            '----- Distinct JobCodeGroup  -----
            Dim objFunction As New FUNCTIONS.AAP_Functions(Period_Id, DB_LOCATION)
            ' Group rows are written in the order of this list, after the Total row.
            arraListGroupCode = objFunction.Get_Distinct_JobGroupCode()
            totalemp = objFunction.Total_Employee
            '----- Distinct JobCodeGroup  -----

            dt = New DataTable("Tbl_Temp")
            ' Must run before the IndexOf lookups below. IndexOf returns -1 for a column name that
            ' is not in dt, and writing a row item at -1 throws.
            Create_Table()

            ' With no employees, no rows are built and no percentages are divided out; the table
            ' still has all its columns and is still returned.
            If totalemp > 0 Then

                '******************************************Total*************************************************
                dr = dt.NewRow()
                ' Each column index is found once by name and reused for the Total row and every
                ' group row.
                Dim index_totalemp As Integer = dt.Columns.IndexOf("TotalEmp")
                Dim index_totalemp_JOBGROUPCD As Integer = dt.Columns.IndexOf("JobGroupCode")
                Dim index_totalemp_FemaleN As Integer = dt.Columns.IndexOf("Total_FemaleN")
                Dim index_totalemp_MinorityN As Integer = dt.Columns.IndexOf("Total_MinorityN")
                Dim index_totalemp_WhiteMaleN As Integer = dt.Columns.IndexOf("White_MaleN")
                Dim index_totalemp_BlackMaleN As Integer = dt.Columns.IndexOf("Black_MaleN")
                Dim index_totalemp_HispanMaleN As Integer = dt.Columns.IndexOf("Hispanic_MaleN")
                Dim index_totalemp_NativeMaleN As Integer = dt.Columns.IndexOf("Native_MaleN")
                Dim index_totalemp_HawainMaleN As Integer = dt.Columns.IndexOf("Hawaiian_MaleN")
                Dim index_totalemp_AsianMaleN As Integer = dt.Columns.IndexOf("Asian_MaleN")
                Dim index_totalemp_WhiteFeMaleN As Integer = dt.Columns.IndexOf("White_FeMaleN")
                Dim index_totalemp_BlackFeMaleN As Integer = dt.Columns.IndexOf("Black_FeMaleN")
                Dim index_totalemp_HispanFeMaleN As Integer = dt.Columns.IndexOf("Hispanic_FeMaleN")
                Dim index_totalemp_NativeFeMaleN As Integer = dt.Columns.IndexOf("Native_FeMaleN")
                Dim index_totalemp_HawaiianFeMaleN As Integer = dt.Columns.IndexOf("Hawaiian_FeMaleN")
                Dim index_totalemp_AsianFeMaleN As Integer = dt.Columns.IndexOf("Asian_FeMaleN")

                Dim index_totalemp_FemaleP As Integer = dt.Columns.IndexOf("Total_FemaleP")
                Dim index_totalemp_MinorityP As Integer = dt.Columns.IndexOf("Total_MinorityP")
                Dim index_totalemp_WhiteMaleP As Integer = dt.Columns.IndexOf("White_MaleP")
                Dim index_totalemp_BlackMaleP As Integer = dt.Columns.IndexOf("Black_MaleP")
                Dim index_totalemp_HispanMaleP As Integer = dt.Columns.IndexOf("Hispanic_MaleP")
                Dim index_totalemp_NativeMaleP As Integer = dt.Columns.IndexOf("Native_MaleP")
                Dim index_totalemp_HawainMaleP As Integer = dt.Columns.IndexOf("Hawaiian_MaleP")
                Dim index_totalemp_AsianMaleP As Integer = dt.Columns.IndexOf("Asian_MaleP")
                Dim index_totalemp_WhiteFeMaleP As Integer = dt.Columns.IndexOf("White_FeMaleP")
                Dim index_totalemp_BlackFeMaleP As Integer = dt.Columns.IndexOf("Black_FeMaleP")
                Dim index_totalemp_HispanFeMaleP As Integer = dt.Columns.IndexOf("Hispanic_FeMaleP")
                Dim index_totalemp_NativeFeMaleP As Integer = dt.Columns.IndexOf("Native_FeMaleP")
                Dim index_totalemp_HawaiianFeMaleP As Integer = dt.Columns.IndexOf("Hawaiian_FeMaleP")
                Dim index_totalemp_AsianFeMaleP As Integer = dt.Columns.IndexOf("Asian_FeMaleP")

                ' Table 0 of this DataSet is the source of every count. The filters read its
                ' Emp_Gender, Emp_Race and Emp_JobGroupCode columns.
                Dim dtg As DataSet = objFunction.Fill_Dtg_Employee

                ' The JobGroupCode column holds the literal "Total" for this row, which sets it
                ' apart from the group rows.
                dr(index_totalemp_JOBGROUPCD) = "Total"
                dr(index_totalemp) = totalemp
                ' Each count is the number of rows a Select filter matches (its Length). It is
                ' written into a String column, so it is stored as text.
                dr(index_totalemp_FemaleN) = dtg.Tables(0).Select("[Emp_Gender] = 'F'").Length
                ' The text count is multiplied through late binding into a Double before division,
                ' and CInt rounds half to even. For example, 3 females of 8 gives 37.5, which
                ' becomes "38%", while 1 of 8 gives 12.5, which becomes "12%".
                dr(index_totalemp_FemaleP) = CInt((dr(index_totalemp_FemaleN) * 100) / totalemp) & "%"
                ' Minority means any row whose Emp_Race is not 'W', whatever the gender.
                dr(index_totalemp_MinorityN) = dtg.Tables(0).Select("[Emp_Race] not in ('W')").Length
                dr(index_totalemp_MinorityP) = CInt((dr(index_totalemp_MinorityN) * 100) / totalemp) & "%"
                ' Each pair filter joins a one-letter race code with 'M' or 'F'. The column each
                ' result is written to fixes what that code is reported as, and the same
                ' code-to-column pairing is repeated in the group loop.
                dr(index_totalemp_WhiteMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'W' And [Emp_Gender] = 'M'").Length
                dr(index_totalemp_WhiteMaleP) = CInt((dr(index_totalemp_WhiteMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_BlackMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'B' And [Emp_Gender] = 'M'").Length
                dr(index_totalemp_BlackMaleP) = CInt((dr(index_totalemp_BlackMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_HispanMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'H' And [Emp_Gender] = 'M'").Length
                dr(index_totalemp_HispanMaleP) = CInt((dr(index_totalemp_HispanMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_NativeMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'N' And [Emp_Gender] = 'M'").Length
                dr(index_totalemp_NativeMaleP) = CInt((dr(index_totalemp_NativeMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_HawainMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'P' And [Emp_Gender] = 'M'").Length
                dr(index_totalemp_HawainMaleP) = CInt((dr(index_totalemp_HawainMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_AsianMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'A' And [Emp_Gender] = 'M'").Length
                dr(index_totalemp_AsianMaleP) = CInt((dr(index_totalemp_AsianMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_WhiteFeMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'W' And [Emp_Gender] = 'F'").Length
                dr(index_totalemp_WhiteFeMaleP) = CInt((dr(index_totalemp_WhiteFeMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_BlackFeMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'B' And [Emp_Gender] = 'F'").Length
                dr(index_totalemp_BlackFeMaleP) = CInt((dr(index_totalemp_BlackFeMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_HispanFeMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'H' And [Emp_Gender] = 'F'").Length
                dr(index_totalemp_HispanFeMaleP) = CInt((dr(index_totalemp_HispanFeMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_NativeFeMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'N' And [Emp_Gender] = 'F'").Length
                dr(index_totalemp_NativeFeMaleP) = CInt((dr(index_totalemp_NativeFeMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_HawaiianFeMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'P' And [Emp_Gender] = 'F'").Length
                dr(index_totalemp_HawaiianFeMaleP) = CInt((dr(index_totalemp_HawaiianFeMaleN) * 100) / totalemp) & "%"
                dr(index_totalemp_AsianFeMaleN) = dtg.Tables(0).Select("[Emp_Race] = 'A' And [Emp_Gender] = 'F'").Length
                dr(index_totalemp_AsianFeMaleP) = CInt((dr(index_totalemp_AsianFeMaleN) * 100) / totalemp) & "%"
                ' Added before the loop, so the Total row is always row 0 when there are
                ' employees.
                dt.Rows.Add(dr)
                '******************************************Total*************************************************

                While i <> arraListGroupCode.Count()

                    ' A new row for each group; the escaped jobcode below is used only inside
                    ' filter text.
                    dr = dt.NewRow()
                    jobcode = arraListGroupCode(i).ToString
                    ' Single quotes are doubled so the code stays one string literal inside the
                    ' Select filter expressions below. The JobGroupCode column keeps the original
                    ' code. For example, O'X is stored as O'X.
                    jobcode = jobcode.Replace("'", "''")

                    'count of employee in each group code
                    totalemp = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' ").Length

                    '----- JobGroupCode  -----
                    dr(index_totalemp_JOBGROUPCD) = arraListGroupCode(i).ToString
                    ' For a group row, TotalEmp is that group's matched count, so its percentages
                    ' are shares of the group, not of all employees.
                    dr(index_totalemp) = totalemp
                    ' Same filters as the Total row, with the job group condition joined in front
                    ' by "and", so every count is limited to the current group.
                    dr(index_totalemp_FemaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Gender] = 'F'").Length
                    dr(index_totalemp_FemaleP) = CInt((dr(index_totalemp_FemaleN) * 100) / totalemp) & "%"
                    ' The group minority count uses the same not-'W' rule as the Total row,
                    ' restricted to this group.
                    dr(index_totalemp_MinorityN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] not in ('W')").Length
                    dr(index_totalemp_MinorityP) = CInt((dr(index_totalemp_MinorityN) * 100) / totalemp) & "%"
                    ' Race/gender pairs follow the same letters and column order as the Total row,
                    ' so a change to one block needs the same change in the other.
                    dr(index_totalemp_WhiteMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'W' And [Emp_Gender] = 'M'").Length
                    dr(index_totalemp_WhiteMaleP) = CInt((dr(index_totalemp_WhiteMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_BlackMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'B' And [Emp_Gender] = 'M'").Length
                    dr(index_totalemp_BlackMaleP) = CInt((dr(index_totalemp_BlackMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_HispanMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'H' And [Emp_Gender] = 'M'").Length
                    dr(index_totalemp_HispanMaleP) = CInt((dr(index_totalemp_HispanMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_NativeMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'N' And [Emp_Gender] = 'M'").Length
                    dr(index_totalemp_NativeMaleP) = CInt((dr(index_totalemp_NativeMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_HawainMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'P' And [Emp_Gender] = 'M'").Length
                    dr(index_totalemp_HawainMaleP) = CInt((dr(index_totalemp_HawainMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_AsianMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'A' And [Emp_Gender] = 'M'").Length
                    dr(index_totalemp_AsianMaleP) = CInt((dr(index_totalemp_AsianMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_WhiteFeMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'W' And [Emp_Gender] = 'F'").Length
                    dr(index_totalemp_WhiteFeMaleP) = CInt((dr(index_totalemp_WhiteFeMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_BlackFeMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'B' And [Emp_Gender] = 'F'").Length
                    dr(index_totalemp_BlackFeMaleP) = CInt((dr(index_totalemp_BlackFeMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_HispanFeMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'H' And [Emp_Gender] = 'F'").Length
                    dr(index_totalemp_HispanFeMaleP) = CInt((dr(index_totalemp_HispanFeMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_NativeFeMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'N' And [Emp_Gender] = 'F'").Length
                    dr(index_totalemp_NativeFeMaleP) = CInt((dr(index_totalemp_NativeFeMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_HawaiianFeMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'P' And [Emp_Gender] = 'F'").Length
                    dr(index_totalemp_HawaiianFeMaleP) = CInt((dr(index_totalemp_HawaiianFeMaleN) * 100) / totalemp) & "%"
                    dr(index_totalemp_AsianFeMaleN) = dtg.Tables(0).Select("Emp_JobGroupCode='" & jobcode & "' and [Emp_Race] = 'A' And [Emp_Gender] = 'F'").Length
                    dr(index_totalemp_AsianFeMaleP) = CInt((dr(index_totalemp_AsianFeMaleN) * 100) / totalemp) & "%"
                    ' The group row is added after all of its columns are set, so rows appear in
                    ' distinct-code order after the Total row.
                    dt.Rows.Add(dr)
                    '----- JobGroupCode  -----

                    ' Go to the next row in the loop.
                    i = i + 1

                End While
            End If


            ' A new DataSet is made on each call to hold the table just built.
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ' The DataSet is passed to InsertImageDataSet on the same AAP_Functions object before
            ' it is returned, so any change that call makes is seen by the caller.
            objFunction.InsertImageDataSet(ds)

            log.Debug("<<")

            ' The return type is not declared, so the DataSet goes back as Object and callers must
            ' cast it.
            Return ds
        Catch ex As Exception
            ' The full exception, with its stack trace, is logged at error level with an empty
            ' message.
            log.Error("", ex)
            ' Shows the message in a modal box, which blocks the calling thread until the user
            ' closes it.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only after an exception is caught. The function then ends with no Return, so the
        ' caller gets Nothing instead of a DataSet.
        log.Debug("<<")
    End Function

    '____________________________________________________________________Create_Table()______________________________________________________________________

    Public Sub Create_Table()
        ' Defines the schema of dt that Generate_ReportJobGroupAnalysis reads by column name.
        log.Debug(">>")

        ' Clears all of the columns.
        dt.Columns.Clear()

        '1.Add DeptCodeDesc coulmn
        Dim DeptCodeDesc As New DataColumn("JobGroupCode")
        ' Holds either "Total" for the first row or the job group code for a group row.
        DeptCodeDesc.DataType = System.Type.GetType("System.String")
        ' Columns are added in report order, so this is column 0 and the order here is the order
        ' of the output table.
        dt.Columns.Add(DeptCodeDesc)

        '1.Add TotalEmp coulmn
        Dim TotalMun As New DataColumn("TotalEmp")
        ' TotalEmp is the only integer count column; every other count and percent column is typed
        ' as String.
        TotalMun.DataType = System.Type.GetType("System.Int32")
        dt.Columns.Add(TotalMun)

        '2.Add Total_FemaleN coulmn
        Dim Total_FemaleN As New DataColumn("Total_FemaleN")
        ' The count is kept as text, so the percentage step in Generate_ReportJobGroupAnalysis
        ' depends on late-bound conversion of this value back to a number.
        Total_FemaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Total_FemaleN)

        '2.Add Total_FemaleP coulmn
        Dim Total_FemaleP As New DataColumn("Total_FemaleP")
        ' Percent columns hold text such as "38%", with the percent sign added by string
        ' concatenation.
        Total_FemaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Total_FemaleP)

        '2.Add Total_MinorityN coulmn
        Dim Total_MinorityN As New DataColumn("Total_MinorityN")
        Total_MinorityN.DataType = System.Type.GetType("System.String")
        ' Minority count column, filled from the not-'W' race filter.
        dt.Columns.Add(Total_MinorityN)

        '2.Add Total_MinorityP coulmn
        Dim Total_MinorityP As New DataColumn("Total_MinorityP")
        Total_MinorityP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Total_MinorityP)

        '3.Add White_MaleN coulmn
        Dim White_MaleN As New DataColumn("White_MaleN")
        White_MaleN.DataType = System.Type.GetType("System.String")
        ' From here on, N and P columns for each race and gender come in pairs, and the N column
        ' always comes directly before its matching P column.
        dt.Columns.Add(White_MaleN)

        '3.Add White_MaleP coulmn
        Dim White_MaleP As New DataColumn("White_MaleP")
        White_MaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(White_MaleP)

        '4.Add Black_MaleN coulmn
        Dim Black_MaleN As New DataColumn("Black_MaleN")
        Black_MaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Black_MaleN)

        '4.Add Black_MaleP coulmn
        Dim Black_MaleP As New DataColumn("Black_MaleP")
        Black_MaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Black_MaleP)

        '5.Add Hispanic_MaleN coulmn
        Dim Hispanic_MaleN As New DataColumn("Hispanic_MaleN")
        Hispanic_MaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hispanic_MaleN)

        '5.Add Hispanic_MaleP coulmn
        Dim Hispanic_MaleP As New DataColumn("Hispanic_MaleP")
        Hispanic_MaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hispanic_MaleP)

        '6.Add Native_MaleN coulmn
        Dim Native_MaleN As New DataColumn("Native_MaleN")
        Native_MaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Native_MaleN)

        '6.Add Native_MaleP coulmn
        Dim Native_MaleP As New DataColumn("Native_MaleP")
        Native_MaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Native_MaleP)

        '7.Add Hawaiian_MaleN coulmn
        Dim Hawaiian_MaleN As New DataColumn("Hawaiian_MaleN")
        Hawaiian_MaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hawaiian_MaleN)

        '7.Add Hawaiian_MaleP coulmn
        Dim Hawaiian_MaleP As New DataColumn("Hawaiian_MaleP")
        Hawaiian_MaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hawaiian_MaleP)

        '8.Add Asian_MaleN coulmn
        Dim Asian_MaleN As New DataColumn("Asian_MaleN")
        Asian_MaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Asian_MaleN)

        '8.Add Asian_MaleP coulmn
        Dim Asian_MaleP As New DataColumn("Asian_MaleP")
        Asian_MaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Asian_MaleP)

        '9.Add White_FeMaleN coulmn
        Dim White_FeMaleN As New DataColumn("White_FeMaleN")
        White_FeMaleN.DataType = System.Type.GetType("System.String")
        ' Female race columns follow all male race columns, using the same race order: White,
        ' Black, Hispanic, Native, Hawaiian, Asian.
        dt.Columns.Add(White_FeMaleN)

        '9.Add White_FeMaleP coulmn
        Dim White_FeMaleP As New DataColumn("White_FeMaleP")
        White_FeMaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(White_FeMaleP)

        '10.Add Black_FeMaleN coulmn
        Dim Black_FeMaleN As New DataColumn("Black_FeMaleN")
        Black_FeMaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Black_FeMaleN)

        '10.Add Black_FeMaleP coulmn
        Dim Black_FeMaleP As New DataColumn("Black_FeMaleP")
        Black_FeMaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Black_FeMaleP)

        '11.Add Hispanic_FeMaleN coulmn
        Dim Hispanic_FeMaleN As New DataColumn("Hispanic_FeMaleN")
        Hispanic_FeMaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hispanic_FeMaleN)

        '11.Add Hispanic_FeMaleP coulmn
        Dim Hispanic_FeMaleP As New DataColumn("Hispanic_FeMaleP")
        Hispanic_FeMaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hispanic_FeMaleP)


        '12.Add Native_FeMaleN coulmn
        Dim Native_FeMaleN As New DataColumn("Native_FeMaleN")
        Native_FeMaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Native_FeMaleN)

        '12.Add Native_FeMaleP coulmn
        Dim Native_FeMaleP As New DataColumn("Native_FeMaleP")
        Native_FeMaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Native_FeMaleP)

        '13.Add Hawaiian_FeMaleN coulmn
        Dim Hawaiian_FeMaleN As New DataColumn("Hawaiian_FeMaleN")
        Hawaiian_FeMaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hawaiian_FeMaleN)

        '13.Add Hawaiian_FeMaleP coulmn
        Dim Hawaiian_FeMaleP As New DataColumn("Hawaiian_FeMaleP")
        Hawaiian_FeMaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Hawaiian_FeMaleP)

        '14.Add Asian_FeMaleN coulmn
        Dim Asian_FeMaleN As New DataColumn("Asian_FeMaleN")
        Asian_FeMaleN.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Asian_FeMaleN)

        '14.Add Asian_FeMaleP coulmn
        Dim Asian_FeMaleP As New DataColumn("Asian_FeMaleP")
        Asian_FeMaleP.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Asian_FeMaleP)

        '15.Add PeriodID coulmn
        Dim PeriodID As New DataColumn("PeriodID")
        ' PeriodID is the last column and the only Int64 column. Generate_ReportJobGroupAnalysis
        ' never looks up its index.
        PeriodID.DataType = System.Type.GetType("System.Int64")
        dt.Columns.Add(PeriodID)

        ' Leaves dt with its columns in place and no rows, ready for NewRow calls.
        log.Debug("<<")
    End Sub
End Class
