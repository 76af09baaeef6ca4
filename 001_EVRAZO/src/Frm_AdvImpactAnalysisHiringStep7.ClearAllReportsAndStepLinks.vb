' Resets every job group's hiring figures on this step and refreshes the matching on-screen
' fields, and handles the step's menu, hover and navigation events. The clear-all handler walks
' each control in pnlMain, uses its Text to find the matching row in the first table of DSHiring,
' and zeroes that row's counts. It sets the row's derived rates and statistics to "N/A", copies
' those values into the named controls on the control's first TabControlPanel, and then runs
' txt_Leave. The two report menu handlers first check for blank.gif under the startup folder and
' then open Frm_Impact_Analysis_Hiring_Report inside the same MDI parent, with different
' constructor arguments. The step links and lblGoTo pass their click and paint events to Frm_MDI.
Imports System.IO
Imports log4net
Imports DevComponents.DotNetBar
Imports CrystalDecisions.Shared
Imports EVRAZO.FUNCTIONS.AAP_Functions
Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits EVRAZO.MDIChild

    Private Sub PictureBoxClearAllActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClearAllActivity.Click
        ' The ">>" and "<<" debug lines mark entry to and exit from each handler in the log.
        log.Debug(">>")

        Dim StatInfo(9) As Single
        Dim SpreadsheetName As String = ""
        Dim ControlName As Control

        ' Every control directly inside pnlMain is treated as one job group. Its Text must be a
        ' JobGroupCode, and its first child must be a TabControlPanel, or the CType calls below
        ' throw.
        For Each ControlName In pnlMain.Controls
            ' The shared Adv_ImpactAnalysisHiring flag is set to True once per group, before that
            ' group's row is edited, so it is True whenever the loop has run at least once.
            Adv_ImpactAnalysisHiring = True
            SpreadsheetName = ControlName.Text
            ' Single quotes in the group code are doubled so the code can sit inside the quoted
            ' Select filter literal, for example O'Neil becomes 'O''Neil'. Only the first matching
            ' row is used, and if no row matches, indexing the empty result with (0) throws before
            ' any field of that group is changed.
            DRHiring = DSHiring.Tables(0).Select("JobGroupCode = '" & Replace(SpreadsheetName, "'", "''") & "'")(0)
            ' The row is stamped with the current Period_id before its counts are cleared. That
            ' links the cleared figures to the period now being worked on.
            DRHiring("PeriodID") = Period_id
            ' Every entered count is reset to 0: the applicant and external hire totals, the
            ' splits by sex and minority status, and the unknown columns.
            DRHiring("Applicant_Job_Total") = 0
            DRHiring("Applicant_Job_Male") = 0
            DRHiring("Applicant_Job_Female") = 0
            DRHiring("Applicant_Job_SexUnknown") = 0
            DRHiring("Applicant_Job_NonMinorities") = 0
            DRHiring("Applicant_Job_Minorities") = 0
            DRHiring("Applicant_Job_RaceUnknown") = 0
            DRHiring("External_Hires_Total") = 0
            DRHiring("External_Hires_Males") = 0
            DRHiring("External_Hires_Female") = 0
            DRHiring("External_Hires_NonMinorities") = 0
            DRHiring("External_Hires_Minorities") = 0
            DRHiring("External_Hires_RaceUnknown") = 0

            ' Per-race applicant counts are cleared separately from the minority and non-minority
            ' totals above, so both sets read 0 together.
            DRHiring("Applicant_BlackorAfricanAmerican_B_1") = 0
            DRHiring("Applicant_HispanicorLatino_H_1") = 0
            DRHiring("Applicant_AsianPacificIslander_A_1") = 0
            DRHiring("Applicant_NativeHawaiian_I_1") = 0
            DRHiring("Applicant_AmericanIndian_AlaskanNative_N_1") = 0
            DRHiring("Applicant_TwoorMoreRaces_T_1") = 0

            ' The per-race hire counts mirror the applicant columns and are cleared in the same
            ' order.
            DRHiring("Hire_BlackorAfricanAmerican_B_1") = 0
            DRHiring("Hire_HispanicorLatino_H_1") = 0
            DRHiring("Hire_AsianPacificIslander_A_1") = 0
            DRHiring("Hire_NativeHawaiian_I_1") = 0
            DRHiring("Hire_AmericanIndian_AlaskanNative_N_1") = 0
            DRHiring("Hire_TwoorMoreRaces_T_1") = 0

            ' Derived values are set to the text "N/A" rather than 0, so these columns must accept
            ' strings. After a clear-all, they show as not available instead of as a computed
            ' zero.
            DRHiring("Applicant_Pool_Male") = "N/A"
            DRHiring("Applicant_Pool_Females") = "N/A"
            DRHiring("Applicant_Pool_NonMinorities") = "N/A"
            DRHiring("Applicant_Pool_Minorities") = "N/A"
            DRHiring("Applicant_Pool_RaceUnknown") = "N/A"
            DRHiring("Rate_of_Hire_Total") = "N/A"
            DRHiring("Rate_of_Hire_Male") = "N/A"
            DRHiring("Rate_of_Hire_Female") = "N/A"
            DRHiring("Rate_of_Hire_SexUnknown") = "N/A"
            DRHiring("Rate_of_Hire_NonMinorities") = "N/A"
            DRHiring("Rate_of_Hire_Minorities") = "N/A"
            DRHiring("Rate_of_Hire_RaceUnknown") = "N/A"

            ' The adverse impact and standard deviation columns for both the white and the
            ' minority comparison are reset the same way.
            DRHiring("Adverse_impct_White") = "N/A"
            DRHiring("Adverse_impct_Minorities") = "N/A"
            DRHiring("Standard_deviation_white") = "N/A"
            DRHiring("Standard_deviation_Minorities") = "N/A"

            ' Each field is looked up by name among the first TabControlPanel's controls, using
            ' the form's *_Name members. A name with no matching control gives Nothing, and the
            ' later Text assignment then fails.
            Dim txt_Total_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Total_Applicant_Name)
            Dim lbl_Male_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Male_Applicant_Name)
            Dim txt_Female_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Female_Applicant_Name)
            Dim txt_Sunknown_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Sunknown_Applicant_Name)
            Dim txt_NonMin_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_NonMin_Applicant_Name)
            Dim txt_Min_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Min_Applicant_Name)
            Dim txt_RUnknown_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_RUnknown_Applicant_Name)

            Dim txt_Whites_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Whites_Applicant_Name)
            Dim txt_Blacks_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Blacks_Applicant_Name)
            Dim txt_Hisp_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Hisp_Applicant_Name)
            Dim txt_AsianPI_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_AsianPI_Applicant_Name)
            Dim txt_NativeHawaiian_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_NativeHawaiian_Applicant_Name)
            Dim txt_Native_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Native_Applicant_Name)
            Dim txt_TwoorMore_Applicant As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_TwoorMore_Applicant_Name)
            ' The external hire lookups follow the same pattern as the applicant lookups. The
            ' sex-unknown and race-unknown hire boxes are not looked up here, so they are not
            ' refreshed by this handler.
            Dim txt_Total_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Total_ExtHire_Name)
            Dim lbl_Male_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Male_ExtHire_Name)
            Dim txt_Female_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Female_ExtHire_Name)
            Dim txt_NonMin_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_NonMin_ExtHire_Name)

            Dim txt_Min_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Min_ExtHire_Name)
            Dim txt_Whites_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Whites_ExtHire_Name)
            Dim txt_Blacks_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Blacks_ExtHire_Name)
            Dim txt_Hisp_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Hisp_ExtHire_Name)
            Dim txt_AsianPI_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_AsianPI_ExtHire_Name)
            Dim txt_NativeHawaiian_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_NativeHawaiian_ExtHire_Name)
            Dim txt_Native_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_Native_ExtHire_Name)
            Dim txt_TwoorMore_ExtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(txt_TwoorMore_ExtHire_Name)
            ' The applicant pool, rate of hire, impact ratio, standard deviation and Fisher exact
            ' test labels are fetched here, so the computed results can be blanked as well.
            Dim lbl_Male_ApplicantPool As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Male_ApplicantPool_Name)
            Dim lbl_female_ApplicantPool As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_female_ApplicantPool_Name)
            Dim lbl_Sunknown_ApplicantPool As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Sunknown_ApplicantPool_Name)
            Dim lbl_NonMin_ApplicantPool As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_NonMin_ApplicantPool_Name)
            Dim lbl_Min_ApplicantPool As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Min_ApplicantPool_Name)
            Dim lbl_Runknown_ApplicantPool As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Runknown_ApplicantPool_Name)
            Dim lbl_Total_RtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Total_RtHire_Name)
            Dim lbl_Male_RtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Male_RtHire_Name)
            Dim lbl_Female_RtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Female_RtHire_Name)
            Dim lbl_NonMin_RtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_NonMin_RtHire_Name)
            Dim lbl_Min_RtHire As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Min_RtHire_Name)
            Dim lbl_Female_ImpctRatio As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Female_ImpctRatio_Name)
            Dim lbl_Min_ImpctRatio As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Min_ImpctRatio_Name)
            Dim lbl_Female_StdDev As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Female_StdDev_Name)
            Dim lbl_Min_StdDev As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Min_StdDev_Name)
            Dim lbl_Female_FisherExactTest As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Female_FisherExactTest_Name)
            Dim lbl_Min_FisherExactTest As Control = CType(ControlName.Controls(0), TabControlPanel).Controls.Item(lbl_Min_FisherExactTest_Name)

            ' Row values are assigned straight to Text, relying on implicit conversion, so a
            ' cleared count of 0 appears as "0".
            txt_Total_Applicant.Text = DRHiring("Applicant_Job_Total")
            lbl_Male_Applicant.Text = DRHiring("Applicant_Job_Male")
            txt_Female_Applicant.Text = DRHiring("Applicant_Job_Female")
            txt_Sunknown_Applicant.Text = DRHiring("Applicant_Job_SexUnknown")
            txt_NonMin_Applicant.Text = DRHiring("Applicant_Job_NonMinorities")
            txt_Min_Applicant.Text = DRHiring("Applicant_Job_Minorities")
            txt_RUnknown_Applicant.Text = DRHiring("Applicant_Job_RaceUnknown")
            txt_Total_ExtHire.Text = DRHiring("External_Hires_Total")
            lbl_Male_ExtHire.Text = DRHiring("External_Hires_Males")
            txt_Female_ExtHire.Text = DRHiring("External_Hires_Female")
            txt_NonMin_ExtHire.Text = DRHiring("External_Hires_NonMinorities")
            txt_Min_ExtHire.Text = DRHiring("External_Hires_Minorities")

            lbl_Male_ApplicantPool.Text = DRHiring("Applicant_Pool_Male")
            lbl_female_ApplicantPool.Text = DRHiring("Applicant_Pool_Females")
            ' The sex-unknown pool label is set directly to "N/A", because no row column for it is
            ' reset in this handler.
            lbl_Sunknown_ApplicantPool.Text = "N/A"
            lbl_NonMin_ApplicantPool.Text = DRHiring("Applicant_Pool_NonMinorities")
            lbl_Min_ApplicantPool.Text = DRHiring("Applicant_Pool_Minorities")
            lbl_Runknown_ApplicantPool.Text = DRHiring("Applicant_Pool_RaceUnknown")

            lbl_Total_RtHire.Text = DRHiring("Rate_of_Hire_Total")
            lbl_Male_RtHire.Text = DRHiring("Rate_of_Hire_Male")
            lbl_Female_RtHire.Text = DRHiring("Rate_of_Hire_Female")
            lbl_NonMin_RtHire.Text = DRHiring("Rate_of_Hire_NonMinorities")
            lbl_Min_RtHire.Text = DRHiring("Rate_of_Hire_Minorities")

            ' The female impact ratio and standard deviation labels are filled from the row's
            ' "white" columns. The minority labels are filled from the minority columns.
            lbl_Female_ImpctRatio.Text = DRHiring("Adverse_impct_White")
            lbl_Min_ImpctRatio.Text = DRHiring("Adverse_impct_Minorities")
            lbl_Female_StdDev.Text = DRHiring("Standard_deviation_white")
            lbl_Min_StdDev.Text = DRHiring("Standard_deviation_Minorities")
            ' The Fisher exact test labels have no row column reset in this handler, so their text
            ' is set to "N/A" directly.
            lbl_Female_FisherExactTest.Text = "N/A"
            lbl_Min_FisherExactTest.Text = "N/A"

            ' The whites applicant box shows the same cleared non-minorities value as
            ' txt_NonMin_Applicant, so after a reset both read 0.
            txt_Whites_Applicant.Text = DRHiring("Applicant_Job_NonMinorities")
            txt_Blacks_Applicant.Text = DRHiring("Applicant_BlackorAfricanAmerican_B_1")
            txt_Hisp_Applicant.Text = DRHiring("Applicant_HispanicorLatino_H_1")
            txt_AsianPI_Applicant.Text = DRHiring("Applicant_AsianPacificIslander_A_1")
            txt_NativeHawaiian_Applicant.Text = DRHiring("Applicant_NativeHawaiian_I_1")
            txt_Native_Applicant.Text = DRHiring("Applicant_AmericanIndian_AlaskanNative_N_1")
            txt_TwoorMore_Applicant.Text = DRHiring("Applicant_TwoorMoreRaces_T_1")

            ' Likewise, the whites hire box is filled from External_Hires_NonMinorities. The
            ' per-race hire boxes then follow with their own columns.
            txt_Whites_ExtHire.Text = DRHiring("External_Hires_NonMinorities")
            txt_Blacks_ExtHire.Text = DRHiring("Hire_BlackorAfricanAmerican_B_1")
            txt_Hisp_ExtHire.Text = DRHiring("Hire_HispanicorLatino_H_1")
            txt_AsianPI_ExtHire.Text = DRHiring("Hire_AsianPacificIslander_A_1")
            txt_NativeHawaiian_ExtHire.Text = DRHiring("Hire_NativeHawaiian_I_1")
            txt_Native_ExtHire.Text = DRHiring("Hire_AmericanIndian_AlaskanNative_N_1")
            txt_TwoorMore_ExtHire.Text = DRHiring("Hire_TwoorMoreRaces_T_1")

            ' This calls the form's txt_Leave handler with the total applicant box as sender, as
            ' if the user had just left that box. Whatever that handler does on leaving the box
            ' then runs on this group's cleared values before the next group is processed.
            txt_Leave(txt_Total_Applicant, New System.EventArgs)
        Next

        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClearAllActivity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClearAllActivity.MouseEnter
        log.Debug(">>")

        ' On hover, the button's background switches to the alternate ClearAllActivity2 image.
        ' MouseLeave restores ClearAllActivity1.
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity2

        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClearAllActivity_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClearAllActivity.MouseLeave
        log.Debug(">>")

        ' This restores the normal image, so the button only looks highlighted while the pointer
        ' is over it.
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity1

        log.Debug("<<")
    End Sub

    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")

        ' The report is opened only if blank.gif exists under the application's images folder.
        ' Otherwise the user is told to restart and no report form is created.
        If IO.File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
            Try
                ' The constructor argument 2 is the only thing that differs from the racial-groups
                ' handler, which passes 3. Setting MdiParent before Show makes the report open
                ' inside the same MDI container as this step.
                Dim FRM_Info As New Frm_Impact_Analysis_Hiring_Report(2)
                FRM_Info.MdiParent = Me.MdiParent
                FRM_Info.Show()
            Catch ex As Exception
                ' An exception from creating or showing the report is reported only when its
                ' message is recognised as a Crystal Reports engine error. Any other exception is
                ' logged and its message shown.
                If CrystalReportesEngineMessageError(ex.Message) Then
                    MsgBox(PleaseInstallTheCrystalReports)
                Else
                    log.Error(ex.Message, ex)
                    MsgBox(ex.Message)
                End If
            End Try
        Else
            ' The message shows the expected path built from Application.StartupPath, so the user
            ' can see where the image was looked for.
            MsgBox("File '" + Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
        End If

        log.Debug("<<")
    End Sub

    'Impact Analysis
    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")

        If IO.File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
            Try
                ' This path is the same as the summary handler except for the constructor argument
                ' 3. Changes to the file check or the error handling need to be made in both
                ' handlers.
                Dim FRM_Info As New Frm_Impact_Analysis_Hiring_Report(3)
                FRM_Info.MdiParent = Me.MdiParent
                FRM_Info.Show()
            Catch ex As Exception
                ' Crystal Reports engine errors produce the install message. Other exceptions are
                ' logged and their message shown.
                If CrystalReportesEngineMessageError(ex.Message) Then
                    MsgBox(PleaseInstallTheCrystalReports)
                Else
                    ' The full exception is logged before its message is shown. Crystal engine
                    ' errors, handled in the branch above, are not logged.
                    log.Error(ex.Message, ex)
                    MsgBox(ex.Message)
                End If
            End Try
        Else
            MsgBox("File '" + Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
        End If

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' One handler serves all twelve step links. The clicked link itself is passed to
    ''' Frm_MDI.GoToStep, which chooses the destination from that sender.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelStep12.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep1.LinkClicked
        Frm_MDI.GoToStep(sender)
    End Sub

    ''' <summary>
    ''' The twelve step links and lblGoTo share this paint handler. Border drawing is delegated to
    ''' Frm_MDI.DrawBorder with the painted control and its paint arguments, so every link gets the
    ''' same border.
    ''' </summary>
    Private Sub LinkLabelStep1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LinkLabelStep12.Paint, LinkLabelStep11.Paint, LinkLabelStep10.Paint, LinkLabelStep9.Paint, LinkLabelStep8.Paint, LinkLabelStep7.Paint, LinkLabelStep6.Paint, LinkLabelStep5.Paint, LinkLabelStep4.Paint, LinkLabelStep3.Paint, LinkLabelStep2.Paint, LinkLabelStep1.Paint, lblGoTo.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub
End Class
