' -----------------------------------------------------------------------------
' Step 14: data collection of individuals with disabilities (tblNarativies row of the period) and
' their share in each job group (TblStep14Jobs), read by the utilization analysis report.
' -----------------------------------------------------------------------------
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports log4net

Partial Public Class Frm_Step14
    Inherits MDIChild

    ''' <summary>
    ''' Helper bound to the open period and database; it supplies the job group data at load and is
    ''' disposed in Frm_Step14_Closing.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Job group codes, in the order their rows were built. Index i pairs with DisabilityBoxes(i),
    ''' and Update_val relies on the load loop growing both lists together.
    ''' </summary>
    Dim CodeArray As New List(Of String)
    ''' <summary>
    ''' Share boxes created at load, one per job group, placed in Panel1 rather than in the
    ''' designer.
    ''' </summary>
    Dim DisabilityBoxes As New List(Of TextBox)
    ''' <summary>
    ''' Unsaved-changes flag. Editing any fixed box or any share box sets it; load and Update_val
    ''' clear it.
    ''' </summary>
    Dim Value_Status As Boolean = False
    Private log As ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Frm_Step14_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Try
            Me.WindowState = FormWindowState.Maximized
            Hover_Images(Nothing, pictureBoxSave, pictureBoxViewReport)
            lbl_AAPName.Text = AAPFunctions.Get_AAPName
            If AAP_Registry.RenewStatus = True Then
                Me.pictureBoxViewReport.Enabled = False
            End If
            ' Shares step 13's row, so both steps read and write the same tblNarativies record; a
            ' missing row is created with defaults, including WorkforceTarget 7.
            Dim row As DataRow = Frm_Step13.Get_Narativies_Row()
            txt_Total_applicants_disabled.Text = row("Total_applicants_disabled").ToString
            txt_Total_disabled.Text = row("Total_disabled").ToString
            txt_Total_hires_14.Text = row("Total_hires_14").ToString
            txt_Total_hires_disabled.Text = row("Total_hires_disabled").ToString
            txt_WorkforceTarget.Text = row("WorkforceTarget").ToString
            txt_EntireWorkforce.Text = row("EntireWorkforce").ToString

            ' One row per job group code of the employees: code, title and the share to edit.
            Dim y As Integer = 10
            ' Each row sits 25 pixels below the previous one, starting at y=10, so the third code
            ' (i=2) lands at y=60. The code label is at x=9, the title at x=95 and the share box
            ' at x=440.
            For Each dr As DataRow In AAPFunctions.distinct_empjobgroupcodeData.Tables(0).Rows
                Dim code As String = dr("Emp_JobGroupCode").ToString
                ' Read before Add, so i is the new code's index; it also numbers the control
                ' names, for example Lbl_Code0 and Txt_Disability0.
                Dim i As Integer = CodeArray.Count
                CodeArray.Add(code)
                Dim lblCode As New Label With {.Name = "Lbl_Code" & i, .Text = code, .Location = New Point(9, y), .Size = New Size(80, 20),
                    .BorderStyle = BorderStyle.Fixed3D, .TextAlign = ContentAlignment.MiddleCenter}
                Dim lblName As New Label With {.Name = "Lbl_Name" & i, .Text = AAPFunctions.get_TblJobGroups_Record(code), .Location = New Point(95, y),
                    .Size = New Size(330, 20), .TextAlign = ContentAlignment.MiddleLeft}
                ' The saved share fills the box before any handler is attached, so loading it does
                ' not mark the form changed.
                Dim txt As New TextBox With {.Name = "Txt_Disability" & i, .Text = AAPFunctions.get_TblStep14Jobs_Record(code), .Location = New Point(440, y),
                    .Size = New Size(120, 20), .ForeColor = Color.Blue}
                DisabilityBoxes.Add(txt)
                Panel1.Controls.AddRange(New Control() {lblCode, lblName, txt})
                ' Wired to the same handlers as the fixed boxes, so editing a share marks the form
                ' changed.
                AddHandler txt.TextChanged, AddressOf txt_TextChanged
                AddHandler txt.Enter, AddressOf txt_Enter
                y += 25
            Next
            ' Clears the flag that filling the six fixed boxes set.
            Value_Status = False
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Public Function Validate_Values() As Boolean
        ' The four counts must be whole and non-negative; WorkforceTarget and EntireWorkforce must
        ' lie from 0 to 100.
        If Not (Frm_Step13.Is_Count(txt_Total_applicants_disabled) AndAlso Frm_Step13.Is_Count(txt_Total_disabled) AndAlso Frm_Step13.Is_Count(txt_Total_hires_14) AndAlso
            Frm_Step13.Is_Count(txt_Total_hires_disabled) AndAlso Frm_Step13.Is_Percent(txt_WorkforceTarget) AndAlso Frm_Step13.Is_Percent(txt_EntireWorkforce)) Then
            Return False
        End If
        ' All returns True for an empty list, so a plan whose employees have no job group codes
        ' validates on the fixed boxes alone.
        Return DisabilityBoxes.All(AddressOf Frm_Step13.Is_Percent)
    End Function

    ''' <summary>Writes the step 14 columns of the period's tblNarativies row and replaces its TblStep14Jobs rows.</summary>
    Public Sub Update_val()
        log.Debug(">>")
        ' Called only so the row exists for the UPDATE that follows.
        Frm_Step13.Get_Narativies_Row()
        ' Parameters bind in ? order with PeriodID last; the conversions assume Validate_Values
        ' has already passed.
        Execute("UPDATE tblNarativies SET Total_applicants_disabled=?, Total_disabled=?, Total_hires_14=?, Total_hires_disabled=?, WorkforceTarget=?, EntireWorkforce=? WHERE PeriodID=?",
                CLng(txt_Total_applicants_disabled.Text), CLng(txt_Total_disabled.Text), CLng(txt_Total_hires_14.Text), CLng(txt_Total_hires_disabled.Text),
                CDbl(txt_WorkforceTarget.Text), CDbl(txt_EntireWorkforce.Text), Frm_MDI.Period_id)
        ' Deleting first and then inserting replaces all of the period's job rows. A code no
        ' longer among the employees loses its row, and each listed code gets exactly one.
        Execute("DELETE FROM TblStep14Jobs WHERE PeriodID=?", Frm_MDI.Period_id)
        For i As Integer = 0 To CodeArray.Count - 1
            ' Example: codes 1A and 2B holding "3.5" and "10" are stored as the rows (1A, 3.5) and
            ' (2B, 10).
            Execute("INSERT INTO TblStep14Jobs (JobGroupCode, Disability, PeriodID) VALUES (?,?,?)", CodeArray(i), CDbl(DisabilityBoxes(i).Text), Frm_MDI.Period_id)
        Next
        Value_Status = False
        log.Debug("<<")
    End Sub

    ''' <summary>Saves when the values are valid; otherwise tells which input is expected.</summary>
    Private Function Save() As Boolean
        If Validate_Values() = False Then
            ' Reached when any count, workforce figure or share box fails validation; nothing is
            ' written.
            MsgBox("Please enter whole numbers for the counts and percentages from 0 to 100 for the goal, the workforce and each job group.", MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        Update_val()
        Return True
    End Function

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Total_applicants_disabled.TextChanged, txt_Total_disabled.TextChanged,
        txt_Total_hires_14.TextChanged, txt_Total_hires_disabled.TextChanged, txt_WorkforceTarget.TextChanged, txt_EntireWorkforce.TextChanged
        Value_Status = True
    End Sub

    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Total_applicants_disabled.Enter, txt_Total_disabled.Enter,
        txt_Total_hires_14.Enter, txt_Total_hires_disabled.Enter, txt_WorkforceTarget.Enter, txt_EntireWorkforce.Enter
        AAPFunctions.TextBoxEnter(sender)
    End Sub

    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        Try
            ' Invalid input returns False after its own message; exceptions from the delete or
            ' insert statements are caught below.
            If Save() Then
                MsgBox("Your work has been saved.", MsgBoxStyle.Information, "EVRAZO")
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        ' The report form is built only after Show_Report's images\blank.gif check passes.
        Show_Report(Function() New Frm_Report_DisabledIndividualsDataCollectionMetricUtilizationAnalysis)
        log.Debug("<<")
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        ' Moves to Frm_Step13 under the same save rule: unchanged, declined, or saved
        ' successfully.
        If Save_Before_Leaving(Value_Status, AddressOf Save) Then Go_To(New Frm_Step13)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxInformation.Click
        ' Topic path inside EVRAZO.chm in the startup folder.
        Show_Help("Pages\Step 14 (Disabled Individuals).htm")
    End Sub

    Private Sub Frm_Step14_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Releases the helper created with the form.
        AAPFunctions.Dispose()
    End Sub

#Region "GO TO CONTROL"
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelStep1.LinkClicked, LinkLabelStep2.LinkClicked,
    LinkLabelStep3.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep7.LinkClicked,
    LinkLabelStep8.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep12.LinkClicked
        ' The twelve step links share this handler, and the sender identifies the link.
        Frm_MDI.GoToStep(sender)
    End Sub

    Private Sub LinkLabelStep1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblGoTo.Paint,
        LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint,
        LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint
        ' One paint handler draws the border for lblGoTo and each step link.
        Frm_MDI.DrawBorder(sender, e)
    End Sub
#End Region

End Class
