' Builds the two-table DataSet behind the protected-veterans hiring report. The first table is a
' placeholder action-plan table. The second is a single summary row: applicant and hire counts,
' the hire percentage, the benchmark from the VEVRAA field, and compliance text chosen by
' comparing the two. A caller constructs the object with a period and a database location, then
' calls Generate_ReportStep13. That method creates an AAP_Functions helper with the same values,
' rebuilds both tables through the Create_table methods and reads one company record. It returns
' the dataset, with hasdata telling whether any of the four counts is nonzero. Both tables hold
' only string columns, so every number is stored as text.
Imports Jet.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EVRAZO.FUNCTIONS

Public Class ReportStep13
    Dim dtr_JobCode As OleDbDataReader
    Dim Dtr_Action_Plan As OleDbDataReader
    Dim DT_Action_Plan_ As New DataTable
    Dim DT_Protected_Veterans_ As New DataTable
    Dim DT_Protected_Veterans_Row As DataRow
    Dim DS_Action_Plan As DataSet
    Dim DT_Action_Plan_Row As DataRow
    Dim Period_id As Integer
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Logger named after the declaring type, which reflection finds at field initialisation, so
    ''' log output is attributed to ReportStep13.
    ''' </summary>
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Only stores the period and the database location. XmlConfigurator.Configure loads the
    ''' log4net settings from the application configuration each time an instance is built.
    ''' </summary>
    Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Returns a DataSet whose table 0 is the action-plan table and table 1 is the
    ''' protected-veterans summary. hasdata is reset to False first and set True only when the
    ''' company record has a nonzero count. On any exception the error is logged and shown in a
    ''' message box, and the function ends without a Return, so the caller gets Nothing.
    ''' </summary>
    Function Generate_ReportStep13(ByRef hasdata As Boolean) As DataSet
        log.Debug(">>")
        Try
            hasdata = False
            Dim objFunction As New AAP_Functions(Period_id, DB_LOCATION)
            DS_Action_Plan = New DataSet
            ' Fresh tables are built on each call because a DataTable can belong to only one
            ' DataSet. Adding the field's previous table to the new DataSet would throw.
            DT_Action_Plan_ = New DataTable
            ' Must run after the field points at the new table and before NewRow. NewRow takes the
            ' columns defined at that moment, and the assignments below refer to them by name.
            Create_table_Action_Oriented_Plan()

            ' The action-plan table gets exactly one row of empty strings, so table 0 is never
            ' empty.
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

            DS_Action_Plan.Tables.Add(DT_Action_Plan_)

            DT_Protected_Veterans_ = New DataTable
            Create_table_Protected_Veterans_()
            DT_Protected_Veterans_Row = DT_Protected_Veterans_.NewRow
            ' With no company info rows, the reader is never opened and the summary falls back to
            ' zeros and N/A.
            If objFunction.Get_TblCompanyInfo_Count <> 0 Then
                Dim dtr_Protected_Veterans As OleDbDataReader = objFunction.Get_TBlCompanyInfo_TblNarativies_Record()
                Try


                ' Only the first record is used; any further rows are not read.
                If dtr_Protected_Veterans.Read Then
                    Try
                        ' Builds a range of two long-form dates (month name, day, four-digit year)
                        ' joined by Through. A missing or non-date value makes CDate throw, and
                        ' the cell becomes N/A.
                        DT_Protected_Veterans_Row("date") = Format(CDate(dtr_Protected_Veterans("LastAAPYearStarted")), "MMMM d, yyyy,") + " Through " + Format(CDate(dtr_Protected_Veterans("LastAAPYearEnded")), "MMMM d, yyyy")
                    Catch ex As Exception
                        DT_Protected_Veterans_Row("date") = "N/A"
                    End Try
                    ' Uses Or, not OrElse, so all four fields are read and compared even after one
                    ' proves nonzero. Any nonzero count marks the report as having data.
                    If dtr_Protected_Veterans("Total_applicants") <> 0 Or dtr_Protected_Veterans("Total_veterans") <> 0 Or
                        dtr_Protected_Veterans("Total_hires") <> 0 Or dtr_Protected_Veterans("Total_hires_veterans") <> 0 Then
                        hasdata = True
                    End If
                    DT_Protected_Veterans_Row("totalapplicants") = dtr_Protected_Veterans("Total_applicants")
                    DT_Protected_Veterans_Row("totalveteran") = dtr_Protected_Veterans("Total_veterans")
                    DT_Protected_Veterans_Row("totalhires") = dtr_Protected_Veterans("Total_hires")
                    DT_Protected_Veterans_Row("hiresveteran") = dtr_Protected_Veterans("Total_hires_veterans")
                    Try
                        ' The text from Percentage_0 is later parsed as a Decimal after stripping
                        ' %, so it has to stay a plain number with an optional percent sign. A
                        ' failure here stores 0%.
                        DT_Protected_Veterans_Row("Procenthiresveterans") = objFunction.Percentage_0(dtr_Protected_Veterans("Total_hires"), dtr_Protected_Veterans("Total_hires_veterans"))
                    Catch ex As Exception
                        DT_Protected_Veterans_Row("Procenthiresveterans") = "0%"
                    End Try
                    ' The {0:0.0} format gives one decimal for a numeric field; for example, 6.4
                    ' becomes 6.4%. The % is stripped again below for the comparison.
                    DT_Protected_Veterans_Row("VEVRAA") = String.Format("{0:0.0}", dtr_Protected_Veterans("VEVRAA")) + "%"
                    Try
                        ' Adopts the national benchmark when it exceeds the organisation's own
                        ' hire percentage, or when that percentage is zero. For example, VEVRAA
                        ' 6.4% against 3% hires picks the first text, and against 7% it picks the
                        ' second. If either string does not parse as a Decimal, Result is N/A.
                        If Decimal.Parse(DT_Protected_Veterans_Row("VEVRAA").Replace("%", "")) > Decimal.Parse(DT_Protected_Veterans_Row("Procenthiresveterans").Replace("%", "")) Or Decimal.Parse(DT_Protected_Veterans_Row("Procenthiresveterans").Replace("%", "")) = 0 Then
                            DT_Protected_Veterans_Row("Result") = "In compliance with 41 CFR 60-300.45, our organization will adopt the national benchmark because it is higher than our own hiring percentage of protected veterans."
                        Else
                            DT_Protected_Veterans_Row("Result") = "Our organization's hiring percentage has exceeded the hiring benchmark and therefore is not required to adopt the national benchmark as its hiring target for protected veterans."
                        End If
                    Catch ex As Exception
                        DT_Protected_Veterans_Row("Result") = "N/A"
                    End Try
                    Try
                        ' Repeats the same test as Result, so ActionItem always agrees with it;
                        ' change both conditions together.
                        If Decimal.Parse(DT_Protected_Veterans_Row("VEVRAA").Replace("%", "")) > Decimal.Parse(DT_Protected_Veterans_Row("Procenthiresveterans").Replace("%", "")) Or Decimal.Parse(DT_Protected_Veterans_Row("Procenthiresveterans").Replace("%", "")) = 0 Then
                            DT_Protected_Veterans_Row("ActionItem") = "Our organization will conduct an annual assessment of its outreach and recruiting efforts."
                        Else
                            DT_Protected_Veterans_Row("ActionItem") = "Our organization's hiring percentage has exceeded the hiring benchmark and therefore no further assessment is required."
                        End If
                    Catch ex As Exception
                        DT_Protected_Veterans_Row("ActionItem") = "N/A"
                    End Try
                    ' Closed here after every field has been read from the record. The Finally
                    ' below also closes it on every other path.
                    dtr_Protected_Veterans.Close()
                Else
                    ' Same fallback values as the no-company-info branch below; keep the two in
                    ' step.
                    DT_Protected_Veterans_Row("date") = "N/A"
                    DT_Protected_Veterans_Row("totalapplicants") = "0"
                    DT_Protected_Veterans_Row("totalveteran") = "0"
                    DT_Protected_Veterans_Row("totalhires") = "0"
                    DT_Protected_Veterans_Row("hiresveteran") = "0"
                    DT_Protected_Veterans_Row("Procenthiresveterans") = "0%"
                    DT_Protected_Veterans_Row("VEVRAA") = "0%"
                    DT_Protected_Veterans_Row("Result") = "N/A"
                    DT_Protected_Veterans_Row("ActionItem") = "N/A"
                End If
                Finally
                    ' Runs on every path out of the inner Try, including the no-row branch and any
                    ' exception raised before the earlier Close.
                    dtr_Protected_Veterans.Close()
                End Try
            Else
                DT_Protected_Veterans_Row("date") = "N/A"
                DT_Protected_Veterans_Row("totalapplicants") = "0"
                DT_Protected_Veterans_Row("totalveteran") = "0"
                DT_Protected_Veterans_Row("totalhires") = "0"
                DT_Protected_Veterans_Row("hiresveteran") = "0"
                DT_Protected_Veterans_Row("Procenthiresveterans") = "0%"
                DT_Protected_Veterans_Row("VEVRAA") = "0%"
                DT_Protected_Veterans_Row("Result") = "N/A"
                DT_Protected_Veterans_Row("ActionItem") = "N/A"

            End If

            ' The row is added only after every column has been set in whichever branch ran.
            DT_Protected_Veterans_.Rows.Add(DT_Protected_Veterans_Row)

            DS_Action_Plan.Tables.Add(DT_Protected_Veterans_)
            ' Receives the dataset only after both tables are in it.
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
    ''' Clears any existing columns, then adds eight string columns whose names the report and
    ''' Generate_ReportStep13 rely on. Renaming a column here makes the row assignments there throw
    ''' an ArgumentException.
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
    ''' Nine string columns, with counts and percentages stored as text. Result and ActionItem hold
    ''' the compliance sentences chosen in Generate_ReportStep13.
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
