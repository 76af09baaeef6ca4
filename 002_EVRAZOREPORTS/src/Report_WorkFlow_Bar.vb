' Builds the per-employee rows behind a workflow bar report, sorting employees into White Males,
' Minorities and Females. Generate_ReportWorkFlowBar reads each job group code and fetches that
' group's employee rows through AAP_Functions. It maps each race code to a category and writes one
' or two rows per employee into the table laid out by Create_Table. That table is then placed in a
' new DataSet and passed to InsertImageDataSet before being returned.
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS
Imports log4net

Public Class Report_WorkFlow_Bar

    Dim dt As New DataTable("Tbl_Temp_bar")
    Dim Period_ID As Integer
    Dim dtr As OleDbDataReader
    Dim dr As DataRow
    Dim DB_LOCATION As String
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Public Sub New(PeriodID As Integer, DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Returns Nothing when an exception is caught, because the Catch only logs and shows a message
    ''' box.
    ''' </summary>
    Public Function Generate_ReportWorkFlowBar() As DataSet
        log.Debug(">>")
        Try
            Dim AAPObj As AAP_Functions
            Dim Ds_Temp As DataSet
            AAPObj = New AAP_Functions(Period_ID, DB_LOCATION)
            ' Recreated on each call because a DataTable can belong to only one DataSet, and the
            ' previous table already sits in the DataSet returned last time.
            dt = New DataTable("Tbl_Temp_bar")
            Create_Table()
            dtr = AAPObj.distinct_empjobgroupcode
            While dtr.Read
                Ds_Temp = AAPObj.Get_WorkFlowBar_Data(dtr("JCode"))
                ' A job group whose data is Nothing or has no tables adds no rows.
                If Not (Ds_Temp Is Nothing) Then
                    If (Ds_Temp.Tables.Count > 0) Then
                        Dim dt_Temp As DataTable = Ds_Temp.Tables(0)
                        Dim Dr_Temp As DataRow
                        For Each Dr_Temp In dt_Temp.Rows
                            ' W becomes White Males and the listed codes become Minorities; any
                            ' other code is kept as it is. The new value is written into the
                            ' fetched row itself.
                            Select Case Dr_Temp("Emp_Race")
                                Case "W"
                                    Dr_Temp("Emp_Race") = "White Males"
                                Case "B", "H", "A", "P", "N", "T"
                                    Dr_Temp("Emp_Race") = "Minorities"

                            End Select
                            ' A white female gets a single row under Females and none under White
                            ' Males. Every other employee gets a row under their category, and a
                            ' female gets a second row under Females, so a female with code B
                            ' yields one Minorities row and one Females row.
                            If Dr_Temp("Emp_Gender") = "F" And Dr_Temp("Emp_Race") = "White Males" Then
                                dr = dt.NewRow()
                                dr("JobGrpCode") = Dr_Temp("Emp_JobGroupCode")
                                dr("EmpID") = Dr_Temp("EmpID")
                                dr("Emp_Race") = "Females"
                                dr("Emp_Gender") = Dr_Temp("Emp_Gender")
                                dt.Rows.Add(dr)
                            Else
                                dr = dt.NewRow()
                                dr("JobGrpCode") = Dr_Temp("Emp_JobGroupCode")
                                dr("EmpID") = Dr_Temp("EmpID")
                                dr("Emp_Race") = Dr_Temp("Emp_Race")
                                dr("Emp_Gender") = Dr_Temp("Emp_Gender")
                                dt.Rows.Add(dr)
                                If Dr_Temp("Emp_Gender") = "F" Then
                                    dr = dt.NewRow()
                                    dr("JobGrpCode") = Dr_Temp("Emp_JobGroupCode")
                                    dr("EmpID") = Dr_Temp("EmpID")
                                    dr("Emp_Race") = "Females"
                                    dr("Emp_Gender") = Dr_Temp("Emp_Gender")
                                    dt.Rows.Add(dr)
                                End If
                            End If

                        Next

                    End If
                End If
            End While
            If Not dtr.IsClosed Then dtr.Close()
            Dim DS_BarEmp As DataSet = New DataSet()
            DS_BarEmp.Tables.Add(dt)
            AAPObj.InsertImageDataSet(DS_BarEmp)

            log.Debug("<<")
            Return DS_BarEmp
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        Finally
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then dtr.Close()
        End Try

        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Clears any existing columns before laying out the four string columns that the report rows
    ''' fill.
    ''' </summary>
    Public Sub Create_Table()
        log.Debug(">>")

        dt.Columns.Clear()
        Dim col_JobGrpCode As DataColumn = New DataColumn("JobGrpCode")
        col_JobGrpCode.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_JobGrpCode)

        Dim col_EmpID As DataColumn = New DataColumn("EmpID")
        col_EmpID.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_EmpID)

        Dim col_Emp_Race As DataColumn = New DataColumn("Emp_Race")
        col_Emp_Race.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Emp_Race)

        Dim col_Emp_Gender As DataColumn = New DataColumn("Emp_Gender")
        col_Emp_Gender.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(col_Emp_Gender)

        log.Debug("<<")
    End Sub
End Class
