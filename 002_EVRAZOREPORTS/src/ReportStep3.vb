' Returns the job group codes and names of one period from tblJobGroups, limited to codes held by
' some employee whose upper-cased corporate init is not X. Generate_ReportStep3 opens a connection
' to the stored database location, runs the query, passes the result to
' AAP_Functions.InsertImageDataSet and returns it. On an exception it logs, shows a message box
' and returns Nothing.
Imports EVRAZO_CONNECTION
Imports EVRAZO.FUNCTIONS
Imports log4net
Imports System.Reflection
Public Class ReportStep3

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


    Function Generate_ReportStep3() As DataSet
        log.Debug(">>")
        Try
            Dim ObjAccessConnection As New DB_CONNECTION(DB_LOCATION)

            Dim ObjAAP_Functions As New AAP_Functions(Period_ID, DB_LOCATION)

            ' DISTINCT applies to the whole selected row, so a code stored under two different
            ' names appears twice.
            ObjAccessConnection.command_text("SELECT distinct(JobGroupcode), JobGroupName FROM tblJobGroups WHERE PeriodID=" & Period_ID & " and JobGroupcode in (select Emp_JobGroupCode from tblEmployee where UCase(Emp_CorporateInit)<>'X'  group by  Emp_JobGroupCode having count(1)>0) ", True)
            Dim dataset = ObjAccessConnection.execute_dataset("temp")

            ObjAAP_Functions.InsertImageDataSet(dataset)
            log.Debug("<<")

            Return dataset

        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        End Try
        log.Debug("<<")
    End Function
End Class
