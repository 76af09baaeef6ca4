' Builds the action-oriented program table, one row per job group, and returns it in a DataSet.
' Generate_ReportStep10 reads job group codes and names from AAP_Functions and fetches each
' group's action plan data in turn. It copies that data when present and fills defaults when not,
' so every listed group appears. Create_table_Action_Oriented_Plan must run on the freshly created
' table before any rows are added.
Imports log4net
Imports log4net.Config
Imports System
Imports System.Data
Imports Jet.OleDb
Imports EVRAZO_CONNECTION
Public Class ReportStep10
    ''' <summary>
    ''' Reader fields are reassigned on every run. The job code reader stays open across the whole
    ''' loop, while a plan reader is opened and closed for each group.
    ''' </summary>
    Dim dtr_JobCode As OleDbDataReader
    Dim Dtr_Action_Plan As OleDbDataReader
    Dim DT_Action_Plan_ As DataTable = New DataTable()
    Dim DS_Action_Plan As DataSet
    Dim DT_Action_Plan_Row As DataRow
    Dim Period_id As Integer
    Dim DB_LOCATION As String
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New(PeriodID As Integer, DBLOCATION As String)
        XmlConfigurator.Configure()
        log.Debug(">>")
        Period_id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Returns the dataset, or Nothing after logging and showing a message box if any step throws.
    ''' </summary>
    Public Function Generate_ReportStep10() As DataSet
        log.Debug(">>")
        Try
            Dim AAPFunctions As EVRAZO.FUNCTIONS.AAP_Functions = New FUNCTIONS.AAP_Functions(Period_id, DB_LOCATION)

            dtr_JobCode = AAPFunctions.Get_Distinct_JobGroupCode_NameAOPReport()

            ' A new table is created before its columns are added, so repeated calls do not
            ' accumulate rows.
            DT_Action_Plan_ = New DataTable()
            Create_table_Action_Oriented_Plan()

            DS_Action_Plan = New DataSet

            While dtr_JobCode.Read
                Dtr_Action_Plan = AAPFunctions.Get_ActionOrientedPrg_Data(CStr(dtr_JobCode("JCode")))

                ' Only the first row returned for a job group is used; any further rows are
                ' ignored.
                If Dtr_Action_Plan.Read Then
                    DT_Action_Plan_Row = DT_Action_Plan_.NewRow()
                    DT_Action_Plan_Row("JobGroupName") = Dtr_Action_Plan("JobGroupName")
                    DT_Action_Plan_Row("JobGrpCode") = Dtr_Action_Plan("JobGrpCode")
                    DT_Action_Plan_Row("ProtectedGrp_W") = "Women"
                    DT_Action_Plan_Row("PlacementTrgt_W") = Dtr_Action_Plan("PlacementTrgt_W")
                    DT_Action_Plan_Row("ProtectedGrp_M") = "Minority"
                    DT_Action_Plan_Row("PlacementTrgt_M") = Dtr_Action_Plan("PlacementTrgt_M")
                    DT_Action_Plan_Row("Action_Plan_W") = Dtr_Action_Plan("Action_Plan_W")
                    DT_Action_Plan_Row("Action_Plan_M") = Dtr_Action_Plan("Action_Plan_M")
                Else
                    ' With no plan data the group still appears, named from the job code reader,
                    ' with "None" targets and empty plan text.
                    DT_Action_Plan_Row = DT_Action_Plan_.NewRow()
                    DT_Action_Plan_Row("JobGroupName") = dtr_JobCode("JName")
                    DT_Action_Plan_Row("JobGrpCode") = dtr_JobCode("JCode")
                    DT_Action_Plan_Row("ProtectedGrp_W") = "Women"
                    DT_Action_Plan_Row("PlacementTrgt_W") = "None"
                    DT_Action_Plan_Row("ProtectedGrp_M") = "Minority"
                    DT_Action_Plan_Row("PlacementTrgt_M") = "None"
                    DT_Action_Plan_Row("Action_Plan_W") = ""
                    DT_Action_Plan_Row("Action_Plan_M") = ""
                End If

                DT_Action_Plan_.Rows.Add(DT_Action_Plan_Row)

                ' Each group's reader is closed before the next job code is read, so only one plan
                ' reader is open at a time.
                If (Not Dtr_Action_Plan.IsClosed) Then
                    Dtr_Action_Plan.Close()

                End If

            End While

            If (Not dtr_JobCode.IsClosed) Then
                dtr_JobCode.Close()

            End If

            DS_Action_Plan.Tables.Add(DT_Action_Plan_)

            ' The dataset is passed to AAPFunctions.InsertImageDataSet before being returned.
            AAPFunctions.InsertImageDataSet(DS_Action_Plan)

                log.Debug("<<")
                Return DS_Action_Plan
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        Finally
        End Try
        log.Debug("<<")
    End Function
    ''' <summary>
    ''' Defines eight String columns. The names must match those filled in Generate_ReportStep10.
    ''' </summary>
    Private Sub Create_table_Action_Oriented_Plan()
        log.Debug(">>")
        DT_Action_Plan_.Columns.Clear()

        ' Add column objects to the table.
        Dim myDataColumn As DataColumn = New DataColumn("JobGroupName")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("JobGrpCode")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("ProtectedGrp_W")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("PlacementTrgt_W")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("ProtectedGrp_M")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("PlacementTrgt_M")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)

        myDataColumn = New DataColumn("Action_Plan_W")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)


        myDataColumn = New DataColumn("Action_Plan_M")
        myDataColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(myDataColumn)
        log.Debug("<<")
    End Sub
End Class
