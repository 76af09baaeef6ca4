Imports EVRAZO.FUNCTIONS
Imports log4net

''' <summary>
''' Step 12: the plan's narrative record (tblNarativies, one row per period). Of its narrative
''' columns only CurrentYear is read elsewhere (ReportStep14 through
''' Get_TBlCompanyInfo_TblNarativies_Record); the step 13/14 counts of the same row are theirs.
''' </summary>
Public Class Frm_AAPNarratives
    ''' <summary>
    ''' These values are taken from Frm_MDI once, when the form is created, and are not refreshed
    ''' while it stays open.
    ''' </summary>
    Dim AAPFunctions As AAP_Functions = New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim Period_Id As Integer = Frm_MDI.Period_id
    Dim DB_LOCATION As String = Frm_MDI.DB_LOCATION
    ''' <summary>
    ''' Becomes True when the year text changes. It is cleared after loading and after each save,
    ''' and it decides whether leaving the form offers to save.
    ''' </summary>
    Dim Value_Status As Boolean
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_AAPNarratives_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reloads the log4net configuration each time the form loads.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Try
            Me.WindowState = FormWindowState.Maximized
            Hover_Images(Nothing, pictureBoxSave)
            lbl_AAPName.Text = AAPFunctions.Get_AAPName()
            ' Reads the stored year for the current period into the text box.
            Dim conn = Command("SELECT CurrentYear FROM tblNarativies WHERE PeriodID=?", Period_Id)
            txt_CurrentYear.Text = conn.execute_scalar()
            ' Setting the text above fires TextChanged, so the flag is reset here; otherwise the
            ' loaded value would count as an unsaved edit.
            Value_Status = False
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Stores the current year; refused when it is empty. A period without a narrative record gets
    ''' one, with the step 13/14 counts at the values the plan upgrade gives them.
    ''' </summary>
    Public Function Save_Data() As Boolean
        log.Debug(">>")
        ' Text made only of spaces counts as empty.
        If txt_CurrentYear.Text.Trim = "" Then
            MsgBox("Please enter the current AAP year.", MsgBoxStyle.Exclamation, "EVRAZO")
            log.Debug("<<")
            Return False
        End If
        ' This must run before the UPDATE, because an UPDATE on a period with no row changes
        ' nothing.
        Frm_Step13.Get_Narativies_Row()
        ' The year is stored trimmed.
        Execute("UPDATE tblNarativies SET CurrentYear=? WHERE PeriodID=?", txt_CurrentYear.Text.Trim, Period_Id)
        Value_Status = False
        log.Debug("<<")
        Return True
    End Function

    Private Sub txt_CurrentYear_TextChanged(sender As Object, e As EventArgs) Handles txt_CurrentYear.TextChanged
        ' This also fires when code sets the text, which is why Load resets the flag afterwards.
        Value_Status = True
    End Sub

    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        Try
            ' Database errors from Save_Data land in the Catch below. The saved message appears
            ' only when Save_Data returns True.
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
        ' Opens the table of contents only when Save_Before_Leaving, given the change flag and
        ' Save_Data, returns True.
        If Save_Before_Leaving(Value_Status, AddressOf Save_Data) Then Go_To(New Frm_Table_Contents)
        log.Debug("<<")
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        ' Same check as above, but it moves on to step 13.
        If Save_Before_Leaving(Value_Status, AddressOf Save_Data) Then Go_To(New Frm_Step13)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        Show_Help("Pages\Completing Step 12 (Narratives).htm")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep12.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep1.LinkClicked
        ' A single handler serves all twelve step links; Frm_MDI works out the target from the
        ' sender.
        Frm_MDI.GoToStep(sender)
    End Sub

    Private Sub LinkLabelStep1_Paint(sender As Object, e As PaintEventArgs) Handles LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint, LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint, lblGoTo.Paint
        ' The step links and lblGoTo share the border drawing done by Frm_MDI.
        Frm_MDI.DrawBorder(sender, e)
    End Sub
End Class
