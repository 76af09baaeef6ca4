' Builds the two-table DataSet behind the disability hiring report. The first table has one
' action-plan row per distinct employee job group code, carrying the job group name and a
' percentage. The second is one summary row of disabled-applicant and hire counts plus workforce
' percentages. The caller constructs the object with a period and a database location, then calls
' Generate_ReportStep14. That method uses an AAP_Functions helper for every lookup, rebuilds both
' tables through the Create_table methods, and returns the dataset, with hasdata telling whether
' any of the four counts is nonzero. The summary table reuses the veteran-named columns of
' ReportStep13, so names such as totalveteran and VEVRAA carry disability figures here.
Imports Jet.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports EVRAZO.FUNCTIONS


Public Class ReportStep14
    Dim dtr_JobCode As OleDbDataReader
    Dim Dtr_Action_Plan As OleDbDataReader
    Dim DT_Action_Plan_ As New DataTable
    Dim DT_Protected_Veterans_ As New DataTable
    Dim DT_Protected_Veterans_Row As DataRow
    Dim DS_Action_Plan As DataSet
    Dim DT_Action_Plan_Row As DataRow
    Dim Period_id As Integer
    Dim DB_LOCATION As String
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Table 0 holds the job group rows and table 1 the summary. On exception the error is logged
    ''' and shown in a message box, and the function ends without a Return, so the caller gets
    ''' Nothing.
    ''' </summary>
    Function Generate_ReportStep14(ByRef hasdata As Boolean) As DataSet
        log.Debug(">>")
        Try
            hasdata = False
            Dim objFunction As New AAP_Functions(Period_id, DB_LOCATION)
            DS_Action_Plan = New DataSet
            Dim Dtr_ As OleDbDataReader
            ' A new table is built on each call because a DataTable can belong to only one
            ' DataSet.
            DT_Action_Plan_ = New DataTable
            Create_table_Action_Oriented_Plan()
            Dim Jobctr As Integer = 0

            ' Only table 0 of the returned set is read, and each of its rows must carry an
            ' Emp_JobGroupCode column.
            Dim DS_Jobs = objFunction.distinct_empjobgroupcodeData()
            Dim distinctJobsRowCount As Integer = DS_Jobs.Tables(0).Rows.Count
            ' Jobctr runs from 0 to count minus 1, adding one row per distinct code in the order
            ' the dataset returns them.
            While distinctJobsRowCount <> Jobctr

                DT_Action_Plan_Row = DT_Action_Plan_.NewRow

                DT_Action_Plan_Row("JobGroupName") = ""
                ' The code is padded to five characters, followed by a space and then the job
                ' group text. For example, code 1A becomes 1A plus four spaces before the name,
                ' which keeps names aligned for codes up to five characters. Longer codes are not
                ' cut.
                DT_Action_Plan_Row("JobGrpCode") = DS_Jobs.Tables(0).Rows(Jobctr)("Emp_JobGroupCode").ToString.PadRight(5) + " " + objFunction.get_TblJobGroups_Record(DS_Jobs.Tables(0).Rows(Jobctr)("Emp_JobGroupCode").ToString)
                ' Percentage text from the Step14 jobs lookup for this code, with % appended. Only
                ' the first two filled columns vary per row; the rest stay empty.
                DT_Action_Plan_Row("ProtectedGrp_W") = objFunction.get_TblStep14Jobs_Record(DS_Jobs.Tables(0).Rows(Jobctr)("Emp_JobGroupCode").ToString) + "%"
                DT_Action_Plan_Row("PlacementTrgt_W") = ""
                DT_Action_Plan_Row("ProtectedGrp_M") = ""
                DT_Action_Plan_Row("PlacementTrgt_M") = ""
                DT_Action_Plan_Row("Action_Plan_W") = ""
                DT_Action_Plan_Row("Action_Plan_M") = ""

                DT_Action_Plan_.Rows.Add(DT_Action_Plan_Row)
                Jobctr = Jobctr + 1
            End While

            ' With no job groups the loop adds nothing, so one blank row is added to keep table 0
            ' from being empty.
            If distinctJobsRowCount = 0 Then
                DT_Action_Plan_Row = DT_Action_Plan_.NewRow

                DT_Action_Plan_Row("JobGroupName") = ""
                DT_Action_Plan_Row("JobGrpCode") = ""
                DT_Action_Plan_Row("ProtectedGrp_W") = ""
                DT_Action_Plan_Row("PlacementTrgt_W") = ""
                DT_Action_Plan_Row("ProtectedGrp_M") = ""
                DT_Action_Plan_Row("PlacementTrgt_M") = ""
                DT_Action_Plan_Row("Action_Plan_W") = ""
                DT_Action_Plan_Row("Action_Plan_M") = ""

                DT_Action_Plan_.Rows.Add(DT_Action_Plan_Row)
            End If

            DS_Action_Plan.Tables.Add(DT_Action_Plan_)

            DT_Protected_Veterans_ = New DataTable
            Create_table_Protected_Veterans_()
            DT_Protected_Veterans_Row = DT_Protected_Veterans_.NewRow
            ' With no company info rows, the reader is never opened and the summary falls back to
            ' zeros and N/A.
            If objFunction.Get_TblCompanyInfo_Count <> 0 Then
                ' Using disposes the reader when the block ends, on every path, including the
                ' no-row branch and an exception.
                Using dtr_Protected_Veterans As OleDbDataReader = objFunction.Get_TBlCompanyInfo_TblNarativies_Record()
                If dtr_Protected_Veterans.Read Then

                    DT_Protected_Veterans_Row("date") = dtr_Protected_Veterans("CurrentYear")
                    Try
                        ' Long-form date range from the AAP year start and end. A missing or
                        ' non-date value makes CDate throw, and date becomes N/A.
                        DT_Protected_Veterans_Row("date") = Format(CDate(dtr_Protected_Veterans("LastAAPYearStarted")), "MMMM d, yyyy,") + " Through " + Format(CDate(dtr_Protected_Veterans("LastAAPYearEnded")), "MMMM d, yyyy")
                    Catch ex As Exception
                        DT_Protected_Veterans_Row("date") = "N/A"
                    End Try

                    ' Result holds the raw LastAAPYearEnded value here, not a compliance sentence.
                    DT_Protected_Veterans_Row("Result") = dtr_Protected_Veterans("LastAAPYearEnded")
                    ' Or evaluates all four comparisons; any nonzero disabled-applicant or hire
                    ' count sets hasdata.
                    If dtr_Protected_Veterans("Total_applicants_disabled") <> 0 Or dtr_Protected_Veterans("Total_disabled") <> 0 Or
                        dtr_Protected_Veterans("Total_hires_14") <> 0 Or dtr_Protected_Veterans("Total_hires_disabled") <> 0 Then
                        hasdata = True
                    End If
                    DT_Protected_Veterans_Row("totalapplicants") = dtr_Protected_Veterans("Total_applicants_disabled")
                    DT_Protected_Veterans_Row("totalveteran") = dtr_Protected_Veterans("Total_disabled")
                    DT_Protected_Veterans_Row("totalhires") = dtr_Protected_Veterans("Total_hires_14")
                    DT_Protected_Veterans_Row("hiresveteran") = dtr_Protected_Veterans("Total_hires_disabled")
                    ' WorkforceTarget and EntireWorkforce are formatted to one decimal with %, so
                    ' 7 gives 7.0%. They are stored in the Procenthiresveterans and VEVRAA
                    ' columns.
                    DT_Protected_Veterans_Row("Procenthiresveterans") = String.Format("{0:0.0}", dtr_Protected_Veterans("WorkforceTarget")) + "%"
                    DT_Protected_Veterans_Row("VEVRAA") = String.Format("{0:0.0}", dtr_Protected_Veterans("EntireWorkforce")) + "%"
                    dtr_Protected_Veterans.Close()
                Else

                    DT_Protected_Veterans_Row("date") = "N/A"
                    DT_Protected_Veterans_Row("totalapplicants") = "0"
                    DT_Protected_Veterans_Row("totalveteran") = "0"
                    DT_Protected_Veterans_Row("totalhires") = "0"
                    DT_Protected_Veterans_Row("hiresveteran") = "0"
                    ' Unlike ReportStep13, the missing-data percentage here is N/A rather than 0%.
                    DT_Protected_Veterans_Row("Procenthiresveterans") = "N/A"
                    DT_Protected_Veterans_Row("VEVRAA") = "0%"
                    DT_Protected_Veterans_Row("Result") = "N/A"
                    DT_Protected_Veterans_Row("ActionItem") = "N/A"
                End If
                End Using
            Else

                DT_Protected_Veterans_Row("date") = "N/A"
                DT_Protected_Veterans_Row("totalapplicants") = "0"
                DT_Protected_Veterans_Row("totalveteran") = "0"
                DT_Protected_Veterans_Row("totalhires") = "0"
                DT_Protected_Veterans_Row("hiresveteran") = "0"
                DT_Protected_Veterans_Row("Procenthiresveterans") = "N/A"
                DT_Protected_Veterans_Row("VEVRAA") = "0%"
                DT_Protected_Veterans_Row("Result") = "N/A"
                DT_Protected_Veterans_Row("ActionItem") = "N/A"
            End If

            DT_Protected_Veterans_.Rows.Add(DT_Protected_Veterans_Row)

            DS_Action_Plan.Tables.Add(DT_Protected_Veterans_)
            objFunction.InsertImageDataSet(DS_Action_Plan)
            log.Debug("<<")
            Return DS_Action_Plan

        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Same eight string columns as ReportStep13's action-plan table. The names must match the
    ''' assignments in Generate_ReportStep14, or those assignments throw.
    ''' </summary>
    Private Sub Create_table_Action_Oriented_Plan()
        log.Debug(">>")
        DT_Action_Plan_.Columns.Clear()

        Dim microindicatorColumn As New DataColumn("JobGroupName")
        microindicatorColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(microindicatorColumn)

        Dim p_narrativeColumn As New DataColumn("JobGrpCode")
        p_narrativeColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(p_narrativeColumn)

        Dim ProtectedGrp_WColumn As New DataColumn("ProtectedGrp_W")
        ProtectedGrp_WColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(ProtectedGrp_WColumn)

        Dim PlacementTrgt_WColumn As New DataColumn("PlacementTrgt_W")
        PlacementTrgt_WColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(PlacementTrgt_WColumn)

        Dim ProtectedGrp_MColumn As New DataColumn("ProtectedGrp_M")
        ProtectedGrp_MColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(ProtectedGrp_MColumn)

        Dim PlacementTrgt_MColumn As New DataColumn("PlacementTrgt_M")
        PlacementTrgt_MColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(PlacementTrgt_MColumn)

        Dim Action_Plan_WColumn As New DataColumn("Action_Plan_W")
        Action_Plan_WColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(Action_Plan_WColumn)

        Dim Action_Plan_MColumn As New DataColumn("Action_Plan_M")
        Action_Plan_MColumn.DataType = System.Type.GetType("System.String")
        DT_Action_Plan_.Columns.Add(Action_Plan_MColumn)

        log.Debug("<<")

    End Sub


    ''' <summary>
    ''' Same nine string column names as ReportStep13's summary table, so both reports share one row
    ''' layout.
    ''' </summary>
    Private Sub Create_table_Protected_Veterans_()
        log.Debug(">>")
        DT_Protected_Veterans_.Columns.Clear()

        Dim dateColumn As New DataColumn("date")
        dateColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(dateColumn)

        Dim totalapplicantsColumn As New DataColumn("totalapplicants")
        totalapplicantsColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(totalapplicantsColumn)

        Dim totalveteranColumn As New DataColumn("totalveteran")
        totalveteranColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(totalveteranColumn)

        Dim totalhiresColumn As New DataColumn("totalhires")
        totalhiresColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(totalhiresColumn)

        Dim hiresveteranColumn As New DataColumn("hiresveteran")
        hiresveteranColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(hiresveteranColumn)

        Dim Procenthiresveterans As New DataColumn("Procenthiresveterans")
        Procenthiresveterans.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(Procenthiresveterans)

        Dim VEVRAAColumn As New DataColumn("VEVRAA")
        VEVRAAColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(VEVRAAColumn)

        Dim ResultColumn As New DataColumn("Result")
        ResultColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(ResultColumn)

        Dim ActionItemColumn As New DataColumn("ActionItem")
        ActionItemColumn.DataType = System.Type.GetType("System.String")
        DT_Protected_Veterans_.Columns.Add(ActionItemColumn)

        log.Debug("<<")

    End Sub

End Class
