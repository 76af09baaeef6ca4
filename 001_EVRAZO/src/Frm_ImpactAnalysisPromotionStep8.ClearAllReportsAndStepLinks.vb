' Resets every job group's promotion figures on the promotion impact-analysis form, opens the
' related reports, and routes the step links and their borders to the MDI parent. The clear-all
' handler walks each control in pnlMain. It treats the control's text as a job group code and
' finds that group's row in the shared DSPromotionData table. It zeroes the promotion counts in
' that row, recomputes the derived statistics through AAPFunctions, and copies every value back
' into named controls inside the group's tab panel. The report menu items first check that a
' startup image file exists, then open a report form as an MDI child. The step links and borders
' are delegated to Frm_MDI.
Imports EVRAZO.FUNCTIONS
Imports System.IO
Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits EVRAZO.MDIChild


    ''' <summary>
    ''' Promotion counts are cleared in two places, first in the DataRow and then in the labels, so
    ''' the table and the screen stay in step. Each row's employee counts are kept as they are. The
    ''' statistics are recomputed in the row before any label is written, because the labels are
    ''' filled only by reading back from the row.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClearAllActivity.Click
        log.Debug(">>")
        ' Every figure is held as a string, because the row values are taken with ToString and the
        ' AAPFunctions helpers are called with these strings.
        Dim strJobGroupName$ = ""
        Dim totalemployee$ = "0"
        Dim maleemployee$ = "0"
        Dim femaleemployee$ = "0"
        Dim nonminorityemployee$ = "0"
        Dim minorityemployee$ = "0"
        Dim blackemployee_b$ = "0"
        Dim hispanemployee_h$ = "0"
        Dim asianemployee_a$ = "0"
        Dim nativeemployee_i$ = "0"
        Dim americanemployee_n$ = "0"
        Dim twoormoreemployee_t$ = "0"
        Dim totalpromotion$ = "0"
        Dim malepromotion$ = "0"
        Dim femalepromotion$ = "0"
        Dim nonminoritypromotion$ = "0"
        Dim minoritypromotion$ = "0"

        'Promoted_BlackorAfricanAmerican_B
        'Promoted_HispanicorLatino_H
        'Promoted_AsianPacificIslander_A
        'Promoted_NativeHawaiian_I
        'Promoted_AmericanIndian_AlaskanNative_N
        'Promoted_TwoorMoreRaces_T

        For Each NewCTRL As Control In pnlMain.Controls
            ' This class-level flag is set on every pass, so after the loop it is True whenever
            ' pnlMain holds at least one control.
            Impact_Promotion = True

            ' The control's Text must be a JobGroupCode that exists in table 0, or the lookup
            ' below fails.
            strJobGroupName = NewCTRL.Text
            ' Single quotes are doubled so the code stays one literal in the Select filter; for
            ' example, a code A'1 becomes JobGroupCode='A''1'. If no row matches, indexing the
            ' empty result with (0) throws IndexOutOfRangeException. When several rows match, only
            ' the first is used.
            DRPromotionData = DSPromotionData.Tables(0).[Select]("JobGroupCode='" & Replace(strJobGroupName, "'", "''") & "'", "")(0)
            ' The employee counts are read back unchanged, because the recomputed percentages and
            ' rates below still need them.
            totalemployee = DRPromotionData("totalemployee").ToString
            maleemployee = DRPromotionData("maleemployee").ToString
            femaleemployee = DRPromotionData("femaleemployee").ToString
            nonminorityemployee = DRPromotionData("nonminorityemployee").ToString
            minorityemployee = DRPromotionData("minorityemployee").ToString
            blackemployee_b = DRPromotionData("Promotion_BlackorAfricanAmerican_B_2").ToString
            hispanemployee_h = DRPromotionData("Promotion_HispanicorLatino_H_2").ToString
            asianemployee_a = DRPromotionData("Promotion_AsianPacificIslander_A_2").ToString
            nativeemployee_i = DRPromotionData("Promotion_NativeHawaiian_I_2").ToString
            americanemployee_n = DRPromotionData("Promotion_AmericanIndian_AlaskanNative_N_2").ToString
            twoormoreemployee_t = DRPromotionData("Promotion_TwoorMoreRaces_T_2").ToString
            ' All five promotion counts are forced to "0". This is the clear step, and the rate,
            ' ratio and deviation calls below are fed these zeros.
            totalpromotion = "0"
            malepromotion = "0"
            femalepromotion = "0"
            nonminoritypromotion = "0"
            minoritypromotion = "0"
            ' The zeroed counts are stored in the row itself, since the labels further down are
            ' filled from the row and not from the locals.
            DRPromotionData("totalpromotion") = totalpromotion
            DRPromotionData("malepromotion") = malepromotion
            DRPromotionData("femalepromotion") = femalepromotion
            DRPromotionData("nonminoritypromotion") = nonminoritypromotion
            DRPromotionData("minoritypromotion") = minoritypromotion

            ' The six per-race promoted columns are also reset to "0". These columns are not used
            ' as inputs to any statistic recomputed below.
            DRPromotionData("Promoted_BlackorAfricanAmerican_B_2") = "0"
            DRPromotionData("Promoted_HispanicorLatino_H_2") = "0"
            DRPromotionData("Promoted_AsianPacificIslander_A_2") = "0"
            DRPromotionData("Promoted_NativeHawaiian_I_2") = "0"
            DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2") = "0"
            DRPromotionData("Promoted_TwoorMoreRaces_T_2") = "0"

            ' The percentages use only employee counts, so they are recomputed from unchanged
            ' inputs. For example, a group with totalemployee "10" and maleemployee "6" passes
            ' ("10", "6") both before and after a clear.
            DRPromotionData("malepromotionpercentage") = AAPFunctions.Percentage(totalemployee, maleemployee)
            DRPromotionData("femalepromotionpercentage") = AAPFunctions.Percentage(totalemployee, femaleemployee)
            DRPromotionData("nonminoritypromotionpercentage") = AAPFunctions.Percentage(totalemployee, nonminorityemployee)
            DRPromotionData("minoritypromotionpercentage") = AAPFunctions.Percentage(totalemployee, minorityemployee)
            ' Each rate is called with an employee count and a promotion count of "0". For
            ' example, RateofSubmission("10", "0") is called for the total.
            DRPromotionData("totalrateofpromotion") = AAPFunctions.RateofSubmission(totalemployee, totalpromotion)
            DRPromotionData("malerateofpromotion") = AAPFunctions.RateofSubmission(maleemployee, malepromotion)
            DRPromotionData("femalerateofpromotion") = AAPFunctions.RateofSubmission(femaleemployee, femalepromotion)
            DRPromotionData("nonminorityrateofpromotion") = AAPFunctions.RateofSubmission(nonminorityemployee, nonminoritypromotion)
            DRPromotionData("minorityrateofpromotion") = AAPFunctions.RateofSubmission(minorityemployee, minoritypromotion)
            ' The first impact ratio pairs the male and female groups, and the second pairs the
            ' non-minority and minority groups. Each is called with both promotion arguments set
            ' to "0".
            DRPromotionData("impactratio1") = AAPFunctions.ImpactRatio(maleemployee, femaleemployee, malepromotion, femalepromotion)
            DRPromotionData("impactratio2") = AAPFunctions.ImpactRatio(nonminorityemployee, minorityemployee, nonminoritypromotion, minoritypromotion)
            ' The deviation tests receive the total together with the two groups of each pairing,
            ' in the order total, group A, group B, for both employees and promotions.
            DRPromotionData("standarddeviation1") = AAPFunctions.TwoStandardDeviationTest(totalemployee, maleemployee, femaleemployee, totalpromotion, malepromotion, femalepromotion)
            DRPromotionData("standarddeviation2") = AAPFunctions.TwoStandardDeviationTest(totalemployee, nonminorityemployee, minorityemployee, totalpromotion, nonminoritypromotion, minoritypromotion)

            ' Each group control must have a TabControlPanel as its first child, or DirectCast
            ' throws InvalidCastException. Every name looked up here must exist in that panel.
            ' Controls(name) returns Nothing for a missing name, and setting Text on it then
            ' throws.
            Dim tbl_totalemployee As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("totalemployee")
            Dim tbl_lbl_male_noofemployee As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_noofemployee")
            Dim tbl_femaleemployee As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("femaleemployee")
            Dim tbl_lbl_non_minoritynoofemployee As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_non_minoritynoofemployee")
            Dim tbl_minorityemployee As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("minorityemployee")

            Dim tbl_totalpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("totalpromotion")
            Dim tbl_lbl_male_noofpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_noofpromotion")
            Dim tbl_femalepromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("femalepromotion")
            Dim tbl_lbl_non_minority_noofpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_non_minority_noofpromotion")
            Dim tbl_minoritypromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("minoritypromotion")

            Dim tbl_Promoted_BlackorAfricanAmerican_B_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_BlackorAfricanAmerican_B_2")
            Dim tbl_Promoted_HispanicorLatino_H_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_HispanicorLatino_H_2")
            Dim tbl_Promoted_AsianPacificIslander_A_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_AsianPacificIslander_A_2")
            Dim tbl_Promoted_NativeHawaiian_I_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_NativeHawaiian_I_2")
            Dim tbl_Promoted_AmericanIndian_AlaskanNative_N_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_AmericanIndian_AlaskanNative_N_2")
            Dim tbl_Promoted_TwoorMoreRaces_T_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_TwoorMoreRaces_T_2")


            Dim tbl_lbl_male_promotionpercentage As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_promotionpercentage")
            Dim tbl_lbl_female_promotionpercentage As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_female_promotionpercentage")
            Dim tbl_lbl_nonminoritypromotionpercentage As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_nonminoritypromotionpercentage")
            Dim tbl_lbl_minoritypromotionpercentage As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_minoritypromotionpercentage")

            Dim tbl_lbl_total_rateofpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_total_rateofpromotion")
            Dim tbl_lbl_male_rateofpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_rateofpromotion")
            Dim tbl_lbl_femalerateofpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_femalerateofpromotion")
            Dim tbl_lbl_nonminorityrateofpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_nonminorityrateofpromotion")
            Dim tbl_lbl_minorityrateofpromotion As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_minorityrateofpromotion")

            Dim tbl_lbl_impact_ratio_1 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_impact_ratio_1")
            Dim tbl_lbl_impact_ratio_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_impact_ratio_2")

            Dim tbl_lbl_standarddeviation_1 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_standarddeviation_1")
            Dim tbl_lbl_standarddeviation_2 As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_standarddeviation_2")

            Dim tbl_lbl_Female_FisherExactTest As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_Female_FisherExactTest")
            Dim tbl_lbl_Min_FisherExactTest As Control = DirectCast(NewCTRL.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_Min_FisherExactTest")


            ' Labels are filled by reading back from the row, so they show exactly what was stored
            ' above, including the recomputed statistics.
            tbl_totalemployee.Text = DRPromotionData("totalemployee")
            tbl_lbl_male_noofemployee.Text = DRPromotionData("maleemployee")
            tbl_femaleemployee.Text = DRPromotionData("femaleemployee")
            tbl_lbl_non_minoritynoofemployee.Text = DRPromotionData("nonminorityemployee")
            tbl_minorityemployee.Text = DRPromotionData("minorityemployee")
            tbl_totalpromotion.Text = DRPromotionData("totalpromotion")
            tbl_lbl_male_noofpromotion.Text = DRPromotionData("malepromotion")
            tbl_femalepromotion.Text = DRPromotionData("femalepromotion")
            tbl_lbl_non_minority_noofpromotion.Text = DRPromotionData("nonminoritypromotion")
            tbl_minoritypromotion.Text = DRPromotionData("minoritypromotion")

            ' The race promoted labels now show the "0" values just written to the row.
            tbl_Promoted_BlackorAfricanAmerican_B_2.Text = DRPromotionData("Promoted_BlackorAfricanAmerican_B_2")
            tbl_Promoted_HispanicorLatino_H_2.Text = DRPromotionData("Promoted_HispanicorLatino_H_2")
            tbl_Promoted_AsianPacificIslander_A_2.Text = DRPromotionData("Promoted_AsianPacificIslander_A_2")
            tbl_Promoted_NativeHawaiian_I_2.Text = DRPromotionData("Promoted_NativeHawaiian_I_2")
            tbl_Promoted_AmericanIndian_AlaskanNative_N_2.Text = DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2")
            tbl_Promoted_TwoorMoreRaces_T_2.Text = DRPromotionData("Promoted_TwoorMoreRaces_T_2")

            ' The percentage labels are refreshed even though their inputs did not change, so
            ' every statistic label is rewritten in the same pass.
            tbl_lbl_male_promotionpercentage.Text = DRPromotionData("malepromotionpercentage")
            tbl_lbl_female_promotionpercentage.Text = DRPromotionData("femalepromotionpercentage")
            tbl_lbl_nonminoritypromotionpercentage.Text = DRPromotionData("nonminoritypromotionpercentage")
            tbl_lbl_minoritypromotionpercentage.Text = DRPromotionData("minoritypromotionpercentage")

            tbl_lbl_total_rateofpromotion.Text = DRPromotionData("totalrateofpromotion")
            tbl_lbl_male_rateofpromotion.Text = DRPromotionData("malerateofpromotion")
            tbl_lbl_femalerateofpromotion.Text = DRPromotionData("femalerateofpromotion")
            tbl_lbl_nonminorityrateofpromotion.Text = DRPromotionData("nonminorityrateofpromotion")
            tbl_lbl_minorityrateofpromotion.Text = DRPromotionData("minorityrateofpromotion")

            tbl_lbl_impact_ratio_1.Text = DRPromotionData("impactratio1")
            tbl_lbl_impact_ratio_2.Text = DRPromotionData("impactratio2")

            tbl_lbl_standarddeviation_1.Text = DRPromotionData("standarddeviation1")
            tbl_lbl_standarddeviation_2.Text = DRPromotionData("standarddeviation2")

            ' The Fisher exact test labels are not recomputed here. They are set to the class's
            ' strNaN text.
            tbl_lbl_Female_FisherExactTest.Text = strNaN
            tbl_lbl_Min_FisherExactTest.Text = strNaN

            ' txt_Leave is called directly with the total-employee control as sender. It runs only
            ' after the row and all labels hold the cleared values, so it sees the reset state for
            ' this group.
            txt_Leave(tbl_totalemployee, New System.EventArgs())
        Next
        ' Every handler in this file logs ">>" on entry and "<<" on exit.
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The button image is swapped on hover, and MouseLeave restores ClearAllActivity1.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClearAllActivity.MouseEnter
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClearAllActivity_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClearAllActivity.MouseLeave
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The report form is opened only when the image file exists under the startup folder.
    ''' Otherwise a message asks the user to restart.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")
        Try
            If File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
                ' The promotion report form gets argument 2 here, while the racial-groups item
                ' below passes 3 to the same form. Setting MdiParent to this form's parent makes
                ' the report a sibling child window.
                Dim CrystalReportsAdultEducationPrograms = New Frm_Report_ImpactAnalysisPromotion(2)
                CrystalReportsAdultEducationPrograms.MdiParent = MdiParent
                CrystalReportsAdultEducationPrograms.Show()
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif" & "' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            Dim strExc As String = ex.Message
            If AAP_Functions.CrystalReportesEngineMessageError(strExc) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' This follows the same existence check and error handling as the summary item above, and
    ''' differs only in the argument passed to the report form.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")
        Try
            If File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
                Dim CrystalReportsAdultEducationPrograms = New Frm_Report_ImpactAnalysisPromotion(3)
                CrystalReportsAdultEducationPrograms.MdiParent = MdiParent
                CrystalReportsAdultEducationPrograms.Show()
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif" & "' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            Dim strExc As String = ex.Message
            If AAP_Functions.CrystalReportesEngineMessageError(strExc) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' All twelve step links share this handler. The clicked label is passed as sender, so
    ''' Frm_MDI.GoToStep must work out the target step from that control.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep1.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep12.LinkClicked
        Frm_MDI.GoToStep(sender)
    End Sub

    ''' <summary>
    ''' Thirteen controls share this paint handler: the twelve step links plus lblGoTo. Each passes
    ''' its own sender and paint arguments to Frm_MDI.DrawBorder, so the border drawing lives in one
    ''' place.
    ''' </summary>
    Private Sub LinkLabelStep1_Paint(sender As Object, e As PaintEventArgs) Handles LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint, LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint, lblGoTo.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub

End Class
