Imports System.Reflection
Imports log4net

''' <summary>
''' Which wizard steps of the open plan hold their data, as Frm_MDI's menus and the census screen
''' read it after Init_array: Menu_Array(n) is True once step n is filled in (1 company details,
''' 2 employees, 3 feeder job groups, 4 census areas for every job group); item 0 is the plan
''' period itself. The open plan is the one in the Shared DB_LOCATION and Period_ID, which the
''' program sets whenever it opens a plan.
''' </summary>
Public Class AAP_MENU_ARRAY
    Private Shared ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    Public Shared Menu_Array As New List(Of Boolean)
    Public Shared DB_LOCATION As String
    Public Shared Period_ID As Integer = 1

    Private Shared ReadOnly Step_Counts() As String = {
        "SELECT COUNT(*) FROM tblAAPPeriodInfo WHERE PeriodID=?",
        "SELECT COUNT(*) FROM tblCompanyInfo WHERE PeriodID=?",
        "SELECT COUNT(*) FROM tblEmployee WHERE PeriodID=?",
        "SELECT COUNT(*) FROM tblFeederJobs WHERE PeriodID=?",
        "SELECT COUNT(*) FROM tblJobGroups WHERE PeriodID=?"}
    Private Const Census_Missing As String = "SELECT COUNT(*) FROM tblJobGroups g WHERE g.PeriodID=? AND NOT EXISTS (SELECT * FROM tblCensusInfo c WHERE c.JobGroupCode=g.JobGroupCode)"

    Public Sub Init_array()
        Menu_Array.Clear()
        Menu_Array.AddRange({False, False, False, False, False})
        Try
            For i As Integer = 0 To Step_Counts.Length - 1
                Menu_Array(i) = Count(Step_Counts(i)) > 0
            Next
            Menu_Array(4) = Menu_Array(4) And Count(Census_Missing) = 0
        Catch ex As Exception
            log.Error("", ex)
        End Try
    End Sub

    Private Shared Function Count(ByVal sql As String) As Integer
        Dim objDb As New DB_CONNECTION(DB_LOCATION)
        objDb.command_text(sql, True)
        objDb.add_parameter(Period_ID)
        Return CInt(objDb.execute_scalar())
    End Function
End Class
