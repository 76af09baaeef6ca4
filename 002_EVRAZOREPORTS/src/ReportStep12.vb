' Builds the dataset of distinct job title and job group code pairs for one period, ordered by
' group code. It keeps only job group codes held by some employee whose upper-cased corporate init
' is not X. The constructor stores the period and database location. Generate_ReportStep12 uses
' them to open a connection, run the query and pass the result to AAP_Functions.InsertImageDataSet
' before returning it.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
Imports log4net
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Reflection
Public Class ReportStep12
    Dim Period_ID As Integer
    Dim DB_LOCATION As String

    Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub


    Function Generate_ReportStep12() As DataSet
        log.Debug(">>")
        Try

            Dim ObjAccessConnection As New DB_CONNECTION(DB_LOCATION)
            Dim ObjAAP_Functions As New AAP_Functions(Period_ID, DB_LOCATION)
            ' Grouping on both columns collapses repeated pairs, so a title shared by many
            ' employees appears once per job group.
            Dim Command_text As String = "Select Emp_JobTitle , Emp_JobGroupCode from tblEmployee where PeriodID=" & Period_ID & " and Emp_JobGroupCode in " & " (select Emp_JobGroupCode from tblEmployee where UCase(Emp_CorporateInit)<>'X' group by  Emp_JobGroupCode having count(1)>0) GROUP BY Emp_JobTitle , Emp_JobGroupCode order by Emp_JobGroupCode;"
            ObjAccessConnection.command_text(Command_text, True)
            Dim dataset = ObjAccessConnection.execute_dataset("temp")


            ObjAAP_Functions.InsertImageDataSet(dataset)

            log.Debug("<<")
            Return dataset
        Catch ex As Exception
            log.Error("", ex)
            ' After the message box the function falls through and returns Nothing, so callers get
            ' no dataset on failure.
            MsgBox(ex.Message, , "Exception")
        End Try
        log.Debug("<<")
    End Function
End Class
