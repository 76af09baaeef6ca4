' Builds a one-column DataSet for a workflow pie report from data fetched through AAP_Functions
' for the period and database location given to the constructor. Generate_ReportWorkFlowPie
' rebuilds the table through Create_Table, copies each reader row's JCode into it, closes the
' reader, and wraps the table in a DataSet that is handed to InsertImageDataSet before being
' returned.
Imports log4net
Imports System.Reflection
Imports EVRAZO.FUNCTIONS

Public Class Report_WorkFlow_Pie

    Dim dt As New DataTable("Tbl_Temp_pie")
    Dim DB_LOCATION As String
    Dim Period_Id As Integer
    Dim dr As DataRow

    Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")

    End Sub

    Public Function Generate_ReportWorkFlowPie() As DataSet

        log.Debug(">>")
        Try

            Dim AAP_Functions As New AAP_Functions(Period_Id, DB_LOCATION)

            ' The table has to be rebuilt before any rows are added, because Create_Table replaces
            ' dt.
            Create_Table()


            Dim dr_WorkFlow_Pie = AAP_Functions.Get_WorkFlowPie_Data()


            While dr_WorkFlow_Pie.Read

                dr = dt.NewRow()

                ' The lookup still reaches the "JobGroupCode" column, because a DataTable falls
                ' back to a case-insensitive match on column names.
                dr("JobGroupcode") = dr_WorkFlow_Pie("JCode")

                dt.Rows.Add(dr)

            End While
            If Not dr_WorkFlow_Pie.IsClosed Then
                dr_WorkFlow_Pie.Close()
            End If

            Dim ds As New DataSet
            ds.Tables.Add(dt)
            AAP_Functions.InsertImageDataSet(ds)
            log.Debug("<<")
            Return ds

        Catch ex As Exception
            ' On any failure the error is logged and shown to the user, and the caller gets
            ' Nothing rather than a DataSet.
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        End Try
        log.Debug("<<")
        Return Nothing

    End Function
    Public Sub Create_Table()

        log.Debug(">>")

        ' Starting from a fresh, empty table keeps a repeat call from adding a second
        ' "JobGroupCode" column, which would throw, or reusing a table owned by an earlier DataSet.
        dt = New DataTable("Tbl_Temp_pie")

        Dim dc As DataColumn

        dc = New DataColumn("JobGroupCode")
        dc.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(dc)

        log.Debug("<<")
    End Sub
End Class
