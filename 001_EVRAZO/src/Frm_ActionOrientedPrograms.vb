Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports Jet.OleDb
Imports log4net

''' <summary>
''' Step 10: placement targets and action plans for women and minorities, one entry per job group
''' of the plan's employees (tblActionOrientedPrg, read by ReportStep10).
''' </summary>
Public Class Frm_ActionOrientedPrograms
    ''' <summary>
    ''' These values are taken from Frm_MDI once, when the form is created.
    ''' </summary>
    Dim AAPFunctions As AAP_Functions = New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim Period_Id As Integer = Frm_MDI.Period_id
    Dim DB_LOCATION As String = Frm_MDI.DB_LOCATION
    ''' <summary>
    ''' Holds one row per job group in the same order as lst_JobGroups, so a list index is also a
    ''' row index.
    ''' </summary>
    Dim DT_AOP As New DataTable
    ''' <summary>
    ''' This is the row currently shown in the text boxes. It stays Nothing until the first
    ''' selection, so Store_Current has nothing to save before then.
    ''' </summary>
    Dim CurrentRow As DataRow
    ''' <summary>
    ''' Set while the text boxes are filled from a row, so those programmatic changes do not count
    ''' as user edits.
    ''' </summary>
    Dim Loading As Boolean
    Dim Value_Status As Boolean
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_ActionOrientedPrograms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Try
            Me.WindowState = FormWindowState.Maximized
            Hover_Images(Nothing, pictureBoxSave, pictureBoxViewReport)
            Hover_Images("WriteDepActionPlan", pictureBoxWriteUp)
            ' When RenewStatus is True the report button is disabled.
            If AAP_Registry.RenewStatus = True Then
                pictureBoxViewReport.Enabled = False
            End If
            lbl_AAPName.Text = AAPFunctions.Get_AAPName()
            Load_Data()
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' One row per job group, as the report lists them; a group without a stored entry starts with
    ''' the report's defaults ("None", no plan).
    ''' </summary>
    Private Sub Load_Data()
        log.Debug(">>")
        For Each name As String In {"JobGroupCode", "PlacementTrgt_W", "PlacementTrgt_M", "Action_Plan_W", "Action_Plan_M"}
            ' These columns are added without a type, so they are String columns.
            DT_AOP.Columns.Add(name)
        Next
        Dim dtr_JobCode As OleDbDataReader = AAPFunctions.Get_Distinct_JobGroupCode_NameAOPReport()
        While dtr_JobCode.Read
            Dim row As DataRow = DT_AOP.NewRow()
            row("JobGroupCode") = CStr(dtr_JobCode("JCode"))
            ' A second reader is opened for each job group. It is closed below before the next
            ' group is read.
            Dim dtr_AOP As OleDbDataReader = AAPFunctions.Get_ActionOrientedPrg_Data(CStr(dtr_JobCode("JCode")))
            If dtr_AOP.Read Then
                For Each name As String In {"PlacementTrgt_W", "PlacementTrgt_M", "Action_Plan_W", "Action_Plan_M"}
                    ' ToString turns stored nulls into "", so loaded values are always strings.
                    row(name) = dtr_AOP(name).ToString
                Next
            Else
                ' A group with no stored entry gets the default target "None" on both fields. Its
                ' action plans stay DBNull until Store_Current writes text there.
                row("PlacementTrgt_W") = "None"
                row("PlacementTrgt_M") = "None"
            End If
            dtr_AOP.Close()
            DT_AOP.Rows.Add(row)
            ' The list item is the code and name separated by two spaces. Items are added in row
            ' order, which keeps the list and the table aligned.
            lst_JobGroups.Items.Add(dtr_JobCode("JCode") & "  " & dtr_JobCode("JName").ToString)
        End While
        dtr_JobCode.Close()
        If lst_JobGroups.Items.Count > 0 Then
            ' Selecting the first group fires SelectedIndexChanged, which fills the text boxes
            ' from row 0.
            lst_JobGroups.SelectedIndex = 0
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>Keeps the text boxes' values in the row of the selected job group.</summary>
    Private Sub Store_Current()
        If CurrentRow Is Nothing Then Exit Sub
        ' Placement targets are trimmed, while the action plans are kept exactly as typed.
        CurrentRow("PlacementTrgt_W") = txt_PlacementTrgt_W.Text.Trim
        CurrentRow("PlacementTrgt_M") = txt_PlacementTrgt_M.Text.Trim
        CurrentRow("Action_Plan_W") = txt_Action_Plan_W.Text
        CurrentRow("Action_Plan_M") = txt_Action_Plan_M.Text
    End Sub

    Private Sub lst_JobGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_JobGroups.SelectedIndexChanged
        log.Debug(">>")
        ' Saves the boxes into the previous group's row before switching, so edits survive changes
        ' of selection.
        Store_Current()
        CurrentRow = DT_AOP.Rows(lst_JobGroups.SelectedIndex)
        Loading = True
        txt_PlacementTrgt_W.Text = CurrentRow("PlacementTrgt_W")
        txt_PlacementTrgt_M.Text = CurrentRow("PlacementTrgt_M")
        ' ToString covers the DBNull plans of groups that have no stored entry.
        txt_Action_Plan_W.Text = CurrentRow("Action_Plan_W").ToString
        txt_Action_Plan_M.Text = CurrentRow("Action_Plan_M").ToString
        Loading = False
        log.Debug("<<")
    End Sub

    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txt_PlacementTrgt_W.TextChanged, txt_PlacementTrgt_M.TextChanged, txt_Action_Plan_W.TextChanged, txt_Action_Plan_M.TextChanged
        ' Only user edits mark the form as changed.
        If Not Loading Then Value_Status = True
    End Sub

    ''' <summary>
    ''' Stores every job group's entry. Refused, with the first group concerned selected, when a
    ''' placement target is empty. Returns True when saved.
    ''' </summary>
    Public Function Save_Data() As Boolean
        log.Debug(">>")
        ' Called first so the visible group's edits are part of the check and the save.
        Store_Current()
        For i As Integer = 0 To DT_AOP.Rows.Count - 1
            ' Each value is a string here: either "None", ToString output or trimmed text. A
            ' target made only of spaces was trimmed to "" and is refused.
            If DT_AOP.Rows(i)("PlacementTrgt_W") = "" Or DT_AOP.Rows(i)("PlacementTrgt_M") = "" Then
                ' Changing the selection stores the current boxes first, then shows the failing
                ' group.
                lst_JobGroups.SelectedIndex = i
                MsgBox("Please enter the placement targets for women and minorities of every job group (None when there is no target).", MsgBoxStyle.Exclamation, "EVRAZO")
                log.Debug("<<")
                Return False
            End If
        Next
        For Each row As DataRow In DT_AOP.Rows
            ' The order matches the placeholders of both statements: the four fields, then the job
            ' group code, then the period.
            Dim values() As Object = {row("PlacementTrgt_W"), row("PlacementTrgt_M"), row("Action_Plan_W"), row("Action_Plan_M"), row("JobGroupCode"), Period_Id}
            If Not Execute("UPDATE tblActionOrientedPrg SET PlacementTrgt_W=?, PlacementTrgt_M=?, Action_Plan_W=?, Action_Plan_M=? WHERE JobGroupCode=? AND PeriodID=?", values) Then
                ' Insert is run only when the UPDATE call returns False.
                Execute("INSERT INTO tblActionOrientedPrg (PlacementTrgt_W, PlacementTrgt_M, Action_Plan_W, Action_Plan_M, JobGroupCode, PeriodID) VALUES (?, ?, ?, ?, ?, ?)", values)
            End If
        Next
        ' The flag is cleared only after every group is written. An exception partway through
        ' leaves it set.
        Value_Status = False
        log.Debug("<<")
        Return True
    End Function

    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        Try
            If Save_Data() Then
                MsgBox("Your work has been saved.", MsgBoxStyle.Information, "EVRAZO")
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        ' Opens Frm_ImpactAnalysisTermination_MostFavored only when Save_Before_Leaving, given the
        ' change flag and Save_Data, returns True.
        If Save_Before_Leaving(Value_Status, AddressOf Save_Data) Then Go_To(New Frm_ImpactAnalysisTermination_MostFavored)
        log.Debug("<<")
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        If Save_Before_Leaving(Value_Status, AddressOf Save_Data) Then Go_To(New Frm_Table_Contents)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxWriteUp_Click(sender As Object, e As EventArgs) Handles pictureBoxWriteUp.Click
        log.Debug(">>")
        Dim FWriteUp As New Frm_ActionOrientedProgramWriteUp
        ' Opened modally with this form as owner. It is disposed afterwards because a form shown
        ' with ShowDialog is not disposed when it closes.
        FWriteUp.ShowDialog(Me)
        FWriteUp.Dispose()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_Click(sender As Object, e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        ' The report form is passed as a function rather than as an instance, so Show_Report
        ' controls when it is created.
        Show_Report(Function() New Frm_Report_ActionOrientedProgram)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        Show_Help("Pages\Completing Step 10 (Action Oriented Programs).htm")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep12.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep1.LinkClicked
        Frm_MDI.GoToStep(sender)
    End Sub

    Private Sub LinkLabelStep1_Paint(sender As Object, e As PaintEventArgs) Handles LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint, LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint, lblGoTo.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub
End Class
