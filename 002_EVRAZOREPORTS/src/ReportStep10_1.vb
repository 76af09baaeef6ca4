Imports log4net
Imports log4net.Config
''' <summary>
''' Department-level action-oriented programs. The data set comes whole from Get_AOPDepartment_Data1
''' and is then passed to InsertImageDataSet.
''' </summary>
Public Class ReportStep10_1
    Dim DT_Action_Plan_ As DataTable = New DataTable()
    Dim DS_Action_Plan As DataSet
    Dim DT_Action_Plan_Row As DataRow
    Dim Period_id As Integer
    Dim DB_Location As String
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Reads log4net settings from the application configuration on every construction, then keeps
    ''' the period and database location for Generate_ReportStep10_1.
    ''' </summary>
    Public Sub New(PeriodID As Integer, DBLOCATION As String)
        XmlConfigurator.Configure()
        log.Debug(">>")
        Period_id = PeriodID
        DB_Location = DBLOCATION
        log.Debug("<<")
    End Sub

    Public Function Generate_ReportStep10_1() As DataSet
        log.Debug(">>")
        Try
            ' The helper is built on each call from the period and location held since
            ' construction.
            Dim AAPFunctions As EVRAZO.FUNCTIONS.AAP_Functions = New FUNCTIONS.AAP_Functions(Period_id, DB_Location)

            DS_Action_Plan = New DataSet

            DS_Action_Plan = AAPFunctions.Get_AOPDepartment_Data1()

            ' DataSet is a reference type, so whatever InsertImageDataSet changes in it is present
            ' in the set returned below.
            AAPFunctions.InsertImageDataSet(DS_Action_Plan)

                log.Debug("<<")
                Return DS_Action_Plan
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        Finally
        End Try
        ' Reached only after an exception has been logged and shown to the user, so the function
        ' then returns Nothing.
        log.Debug("<<")
    End Function
End Class
