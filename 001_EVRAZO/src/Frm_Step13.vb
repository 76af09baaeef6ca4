' -----------------------------------------------------------------------------
' Step 13: applicant and hire counts of protected veterans and the VEVRAA hiring benchmark
' (tblNarativies row of the period), read by the benchmark analysis report.
' -----------------------------------------------------------------------------
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports log4net

Partial Public Class Frm_Step13
    Inherits MDIChild

    ''' <summary>
    ''' Helper bound to the period and plan database that are open when the form is created;
    ''' Frm_Step13_Closing disposes it.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Unsaved-changes flag. Editing any of the five boxes sets it, while loading and Update_val
    ''' clear it. PictureBox4 and PictureBox5 pass it to Save_Before_Leaving.
    ''' </summary>
    Dim Value_Status As Boolean = False
    Private log As ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The period's tblNarativies row, inserted first when missing with the values a plan upgrade
    ''' gives the step 13/14 columns (counts 0, WorkforceTarget 7), so the reports read numbers.
    ''' </summary>
    Friend Shared Function Get_Narativies_Row() As DataRow
        ' Frm_Step14 and both Update_val methods also call this, so whichever runs first for a
        ' period creates its row. Later calls find the row and insert nothing.
        If CInt(Command("SELECT COUNT(*) FROM tblNarativies WHERE PeriodID=?", Frm_MDI.Period_id).execute_scalar()) = 0 Then
            Execute("INSERT INTO tblNarativies (PeriodID, Total_applicants, Total_veterans, Total_hires, Total_hires_veterans, VEVRAA, Total_applicants_disabled, Total_disabled, Total_hires_14, Total_hires_disabled, WorkforceTarget, EntireWorkforce) VALUES (?,0,0,0,0,0,0,0,0,0,7,0)", Frm_MDI.Period_id)
        End If
        ' After the insert the query returns at least one row, so Rows(0) exists; if several rows
        ' share the PeriodID, the first one returned is used.
        Return Command("SELECT * FROM tblNarativies WHERE PeriodID=?", Frm_MDI.Period_id).execute_dataset("tblNarativies").Tables(0).Rows(0)
    End Function

    ''' <summary>True for a whole count of zero or more.</summary>
    Friend Shared Function Is_Count(ByVal box As TextBox) As Boolean
        Dim value As Long
        ' Long.TryParse allows surrounding spaces and a sign but no fraction. " 12 " and "0" pass,
        ' "-3" fails the >= 0 check, and "1.5" and an empty box fail to parse.
        Return Long.TryParse(box.Text.Trim, value) AndAlso value >= 0
    End Function

    ''' <summary>True for a percentage from 0 to 100.</summary>
    Friend Shared Function Is_Percent(ByVal box As TextBox) As Boolean
        ' AndAlso stops at IsNumeric, so CDbl only sees numeric text. Both bounds are inclusive:
        ' "0" and "100" pass, "100.5" fails.
        Return IsNumeric(box.Text) AndAlso CDbl(box.Text) >= 0 AndAlso CDbl(box.Text) <= 100
    End Function

    Private Sub Frm_Step13_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Try
            Me.WindowState = FormWindowState.Maximized
            ' With image Nothing, each box takes its images from its own name minus "pictureBox",
            ' for example Save1 and Save2 for pictureBoxSave.
            Hover_Images(Nothing, pictureBoxSave, pictureBoxViewReport)
            lbl_AAPName.Text = AAPFunctions.Get_AAPName
            If AAP_Registry.RenewStatus = True Then
                Me.pictureBoxViewReport.Enabled = False
            End If
            ' Filling the boxes fires TextChanged and sets Value_Status, which is why the flag is
            ' cleared again after the last box.
            Dim row As DataRow = Get_Narativies_Row()
            txt_Total_applicants.Text = row("Total_applicants").ToString
            txt_Total_veterans.Text = row("Total_veterans").ToString
            txt_Total_hires.Text = row("Total_hires").ToString
            txt_Total_hires_veterans.Text = row("Total_hires_veterans").ToString
            txt_VEVRAA.Text = row("VEVRAA").ToString
            Value_Status = False
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Public Function Validate_Values() As Boolean
        ' AndAlso stops at the first box that fails, so later boxes are not checked.
        Return Is_Count(txt_Total_applicants) AndAlso Is_Count(txt_Total_veterans) AndAlso Is_Count(txt_Total_hires) AndAlso
            Is_Count(txt_Total_hires_veterans) AndAlso Is_Percent(txt_VEVRAA)
    End Function

    Public Sub Update_val()
        log.Debug(">>")
        ' Called only so the row exists; without it, the UPDATE for a new period would match no
        ' row and save nothing.
        Get_Narativies_Row()
        ' Values bind to the ? markers in order, with PeriodID last. CLng and CDbl throw on text
        ' that would fail Validate_Values, so callers validate first, as Save does.
        Execute("UPDATE tblNarativies SET Total_applicants=?, Total_veterans=?, Total_hires=?, Total_hires_veterans=?, VEVRAA=? WHERE PeriodID=?",
                CLng(txt_Total_applicants.Text), CLng(txt_Total_veterans.Text), CLng(txt_Total_hires.Text), CLng(txt_Total_hires_veterans.Text),
                CDbl(txt_VEVRAA.Text), Frm_MDI.Period_id)
        Value_Status = False
        log.Debug("<<")
    End Sub

    ''' <summary>Saves when the values are valid; otherwise tells which input is expected.</summary>
    Private Function Save() As Boolean
        If Validate_Values() = False Then
            MsgBox("Please enter whole numbers for the counts and a percentage from 0 to 100 for the benchmark.", MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        Update_val()
        Return True
    End Function

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Total_applicants.TextChanged, txt_Total_veterans.TextChanged,
        txt_Total_hires.TextChanged, txt_Total_hires_veterans.TextChanged, txt_VEVRAA.TextChanged
        Value_Status = True
    End Sub

    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Total_applicants.Enter, txt_Total_veterans.Enter,
        txt_Total_hires.Enter, txt_Total_hires_veterans.Enter, txt_VEVRAA.Enter
        AAPFunctions.TextBoxEnter(sender)
    End Sub

    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        Try
            ' Invalid input makes Save show its own message and return False, so no success
            ' message follows; database errors land in the Catch.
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
        ' The lambda builds the report form only inside Show_Report, after its images\blank.gif
        ' check passes.
        Show_Report(Function() New Frm_Report_ProtectedVeteransHiringBenchmarkAnalysis)
        log.Debug("<<")
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        ' Moves to Frm_AAPNarratives when nothing changed, when the user answers No, or when Save
        ' succeeds. A failed validation keeps the user here with the edits intact.
        If Save_Before_Leaving(Value_Status, AddressOf Save) Then Go_To(New Frm_AAPNarratives)
        log.Debug("<<")
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        ' Same save rule on the way to Frm_Step14.
        If Save_Before_Leaving(Value_Status, AddressOf Save) Then Go_To(New Frm_Step14)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxInformation.Click
        ' Topic path inside EVRAZO.chm in the startup folder, opened by Show_Help.
        Show_Help("Pages\Step 13 (Protected Veterans).htm")
    End Sub

    Private Sub Frm_Step13_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Releases the helper created with the form.
        AAPFunctions.Dispose()
    End Sub

#Region "GO TO CONTROL"
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelStep1.LinkClicked, LinkLabelStep2.LinkClicked,
    LinkLabelStep3.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep7.LinkClicked,
    LinkLabelStep8.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep12.LinkClicked
        ' All twelve step links share this handler, and the sender identifies the link; these
        ' jumps do not consult Value_Status.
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
