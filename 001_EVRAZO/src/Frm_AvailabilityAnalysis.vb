Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports EVRAZO_CONNECTION
Imports log4net

''' <summary>
''' Step 5: the weight of the external (census) availability of each job group, kept in tblAvlAnalysis.
''' The internal (feeder) weight is what is left of 100, as the availability reports take it.
''' </summary>
Public Class Frm_AvailabilityAnalysis
    ''' <summary>
    ''' Field initializers read Frm_MDI.Period_id and Frm_MDI.DB_LOCATION once, when the form is
    ''' constructed, so the form keeps that period and database for its whole life. AAPFunctions is
    ''' disposed in Frm_AvailabilityAnalysis_Closing.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Period written with every deleted and inserted tblAvlAnalysis row in SaveData.
    ''' </summary>
    Dim _PeriodID As Integer = Frm_MDI.Period_id
    Dim DB_LOCATION As String = Frm_MDI.DB_LOCATION
    ''' <summary>
    ''' The Load handler adds the four columns with no type, so DataTable makes them String columns.
    ''' Weights are therefore held as text, which is why the handlers below read them with ToString
    ''' and IsNumeric.
    ''' </summary>
    Dim dtWeights As New DataTable("tblAvlAnalysis")
    ''' <summary>
    ''' Unsaved-change flag. Any edit of an external weight sets it, and it is cleared only after
    ''' SaveData writes every row. GoToStep hands it to Save_Before_Leaving when another step is
    ''' chosen.
    ''' </summary>
    Dim Value_Status As Boolean = False
    Private log As ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_AvailabilityAnalysis_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Me.WindowState = FormWindowState.Maximized
        Hover_Images(Nothing, pictureBoxSave, pictureBoxViewReport)
        ' When AAP_Registry.RenewStatus is True the report button is disabled, so the report menu
        ' cannot be opened from this step.
        If AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If
        Try
            lbl_AAPName.Text = AAPFunctions.Get_AAPName
            For Each column As String In {"JobGroupCode", "JobGroupName", "extFactorWeight", "intFactorWeight"}
                dtWeights.Columns.Add(column)
            Next
            ' A job group without a stored weight shows 100, the weight the reports then use.
            Dim conn As New DB_CONNECTION(DB_LOCATION)
            ' Adds one row per distinct employee job group code. The internal weight starts as the
            ' complement, e.g. an external weight of 72.5 gives 27.5.
            For Each jobGroup As DataRow In AAPFunctions.distinct_empjobgroupcodeData.Tables(0).Rows
                Dim code As String = jobGroup("Emp_JobGroupCode").ToString
                Dim ext As Single = CSng(AAPFunctions.Census_ext_Factor(code, conn))
                dtWeights.Rows.Add(code, AAPFunctions.get_TblJobGroups_Record(code), ext, 100 - ext)
            Next
            conn.Dispose()
            ' Attached only after the rows are filled, so loading does not raise
            ' dtWeights_ColumnChanged and the form starts with Value_Status False.
            AddHandler dtWeights.ColumnChanged, AddressOf dtWeights_ColumnChanged
            grid_Avl.DataSource = dtWeights
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub dtWeights_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        ' Only external weight edits count. The write to intFactorWeight below raises
        ' ColumnChanged again, and this test ends that second call at once.
        If e.Column.ColumnName <> "extFactorWeight" Then Exit Sub
        Value_Status = True
        Dim ext As String = e.Row("extFactorWeight").ToString
        ' The internal weight follows the typed text: "60" gives "40". Blank or non-numeric text
        ' such as "abc" empties it until a number is typed.
        e.Row("intFactorWeight") = If(IsNumeric(ext), CStr(100 - CDbl(ext)), "")
    End Sub

    ''' <summary>Message for the first job group whose external weight is not a number from 0 to 100; "" when all are.</summary>
    Private Function Validate_Weights() As String
        ' Rows are checked in table order and the first failure wins: blank, "abc", "-1" and
        ' "100.5" are refused, while "0" and "100" pass.
        For Each row As DataRow In dtWeights.Rows
            Dim ext As String = row("extFactorWeight").ToString.Trim
            If Not IsNumeric(ext) OrElse CDbl(ext) < 0 OrElse CDbl(ext) > 100 Then
                Return "Please enter an external factor weight from 0 to 100 for job group " & row("JobGroupCode").ToString & "."
            End If
        Next
        Return ""
    End Function

    ''' <summary>Replaces the stored weights of every job group on screen; nothing is saved while a weight is invalid.</summary>
    Private Function SaveData() As Boolean
        log.Debug(">>")
        ' Commits the cell still being edited into dtWeights, so the value just typed is the one
        ' validated and saved.
        grid_Avl.EndEdit()
        Dim message As String = Validate_Weights()
        ' A refused weight stops the save before any row is deleted, so the stored weights stay as
        ' they were.
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        Try
            Dim conn As New DB_CONNECTION(DB_LOCATION)
            For Each row As DataRow In dtWeights.Rows
                ' Validate_Weights has already accepted every row, so this text converts to a
                ' number.
                Dim ext As Single = CSng(row("extFactorWeight"))
                ' Each job group is replaced for this period by deleting its stored row and
                ' inserting a new one. The parameters are added in the order of the ? marks they
                ' fill.
                conn.command_text("DELETE FROM tblAvlAnalysis WHERE JobGroupCode=? AND PeriodId=?", True)
                conn.add_parameter(row("JobGroupCode"))
                conn.add_parameter(_PeriodID)
                conn.execute_non_query()
                conn.command_text("INSERT INTO tblAvlAnalysis (JobGroupCode, extFactorWeight, intFactorWeight, PeriodId) VALUES (?, ?, ?, ?)", True)
                ' The internal weight is recomputed from the external one instead of read from
                ' intFactorWeight, so the stored pair adds to 100, e.g. 35 and 65.
                For Each value As Object In {row("JobGroupCode"), ext, 100 - ext, _PeriodID}
                    conn.add_parameter(value)
                Next
                conn.execute_non_query()
            Next
            conn.Dispose()
            ' Cleared only once every row is written. An exception skips this line, so the change
            ' still counts as unsaved.
            Value_Status = False
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "EVRAZO")
            Return False
        End Try
        log.Debug("<<")
        Return True
    End Function

    ''' <summary>Offers to save unsaved changes, then replaces this form by the given one in the same MDI parent; a refused save keeps this form.</summary>
    Private Sub GoToStep(ByVal nextForm As Form)
        ' A form the user does not reach is disposed here, since the caller created it but it was
        ' never shown.
        If Save_Before_Leaving(Value_Status, AddressOf SaveData) Then Go_To(nextForm) Else nextForm.Dispose()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        ' Moves focus off the grid before the step change and its save prompt.
        PictureBox4.Focus()
        GoToStep(New Frm_CensusDatabase)
        log.Debug("<<")
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        PictureBox5.Focus()
        GoToStep(New Frm_PriorYearAnalysis)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        pictureBoxSave.Focus()
        ' SaveData shows its own message when it refuses or fails, so only success is reported
        ' here.
        If SaveData() Then
            MsgBox("Your work has been saved.", MsgBoxStyle.Information, "EVRAZO")
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        ' The menu opens just under the View Report button, as on the feeder step.
        Dim p As Point = Me.PointToScreen(panelAction.Location)
        p.X += pictureBoxViewReport.Location.X + 20
        p.Y += pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height
        ContextMenuStripViewReports.Show(p, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub

    Private Sub ViewReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewAvailabilityAnalysisToolStripMenuItem.Click,
        ViewAvailabilityExcludingWhiteToolStripMenuItem.Click, ViewWeightedPercentageToolStripMenuItem.Click, ViewPlacementGoalsSummaryToolStripMenuItem.Click,
        ViewManagementPlanningToolStripMenuItem.Click
        log.Debug(">>")
        ' One handler serves the five report items. The clicked item is matched by reference, and
        ' the management planning item, matching none of the four tests, falls through to the last
        ' return. Show_Report receives a factory, so a report form is built only when it invokes
        ' it.
        Show_Report(Function() As Form
                        If sender Is ViewAvailabilityAnalysisToolStripMenuItem Then Return New Frm_Report_Availability_Analysis
                        If sender Is ViewAvailabilityExcludingWhiteToolStripMenuItem Then Return New Frm_Report_Availability_Excluding_White
                        If sender Is ViewWeightedPercentageToolStripMenuItem Then Return New Frm_Report_WeightedPercentage
                        If sender Is ViewPlacementGoalsSummaryToolStripMenuItem Then Return New Form_Report_PlacementGoalsSummary
                        Return New Frm_Report_ManagementPlanning
                    End Function)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxInformation.Click
        Show_Help("Pages\Completing Step 5 (The Availability Analysis).htm")
    End Sub

    Private Sub Frm_AvailabilityAnalysis_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Releases the AAP_Functions created with the form's fields.
        AAPFunctions.Dispose()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep1.LinkClicked, LinkLabelStep2.LinkClicked,
        LinkLabelStep3.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep7.LinkClicked,
        LinkLabelStep8.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep12.LinkClicked
        ' All twelve step links share this handler and pass the clicked label to Frm_MDI.GoToStep.
        Frm_MDI.GoToStep(sender)
    End Sub

    Private Sub LinkLabelStep1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles lblGoTo.Paint,
        LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint,
        LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint
        ' lblGoTo and all twelve step links are painted through Frm_MDI.DrawBorder.
        Frm_MDI.DrawBorder(sender, e)
    End Sub
End Class
