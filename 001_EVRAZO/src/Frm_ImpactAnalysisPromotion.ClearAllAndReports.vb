' Resets the promotion side of the impact analysis on every job-group tab of this form, and opens
' the promotion impact report windows. The clear-all handler walks the tabs in pnlMain and finds
' each tab's row in the shared DSPromotionData table through DRPromotionData. It zeroes the
' promotion counts, recomputes the derived statistics with AAPFunctions from the unchanged
' employee counts, and then copies the row into the tab's named controls. The row is what the
' controls are filled from, so each row must be updated before its tab's controls are written. Two
' picture-box handlers swap the button image on hover, and two menu handlers open
' Frm_Report_ImpactAnalysisPromotion in the same MDI container, differing only in the constructor
' they call.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REPORTS
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.SUBDATABASE
Imports EVRAZO.ENCRYPTION
Imports EVRAZO.REGISTRY
Imports EVRAZO.MESSAGESTRING
Imports EVRAZO_CONNECTION
Imports System.Drawing.Printing


Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits MDIChild

    ''' <summary>
    ''' There is no Try block here, so any exception leaves the handler and stops the loop. Tabs
    ''' handled before the failure stay cleared, and the rest keep their old figures.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_Click(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.Click

        log.Debug(">>")

        ' Counts are held as strings because they come from row values through ToString. They are
        ' converted with CInt only where the AAPFunctions helpers need integers, and each is
        ' overwritten on every pass before it is used.
        Dim tempJobGroup As String = ""
        Dim TotalEmployee As String = "0"
        Dim MaleEmployee As String = "0"
        Dim FemaleEmployee As String = "0"
        Dim NonMinorityEmployee As String = "0"
        Dim MinorityEmployee As String = "0"

        Dim Promoted_BlackorAfricanAmerican_B_2 As String = "0"
        Dim Promoted_HispanicorLatino_H_2 As String = "0"
        Dim Promoted_AsianPacificIslander_A_2 As String = "0"
        Dim Promoted_NativeHawaiian_I_2 As String = "0"
        Dim Promoted_AmericanIndian_AlaskanNative_N_2 As String = "0"
        Dim Promoted_TwoorMoreRaces_T_2 As String = "0"

        Dim TotalApplicant As String = "0"
        Dim MaleApplicant As String = "0"
        Dim FemaleApplicant As String = "0"
        Dim NonMinorityApplicant As String = "0"
        Dim MinorityApplicant As String = "0"

        ' Every direct child of pnlMain is treated as a job-group tab whose Text is the
        ' JobGroupCode and whose first child holds the fields, and they are handled in collection
        ' order.
        For Each ctrl As Control In pnlMain.Controls
            ' The flag is set at the start of each pass, before anything that can throw, so it is
            ' True after the first tab even if a later lookup fails.
            Impact_Promotion = True
            tempJobGroup = ctrl.Text
            ' Single quotes are doubled for the DataTable filter syntax, so a tab text of O'Neil
            ' becomes the filter JobGroupCode='O''Neil'. Taking (0) needs at least one matching
            ' row; an empty result throws IndexOutOfRangeException, and with duplicates only the
            ' first row is cleared.
            DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode='" & Replace(tempJobGroup, "'", "''") & "'", "")(0)

            ' The employee counts are left unchanged and drive every recomputation below. A DBNull
            ' value gives an empty string through ToString, and CInt("") throws
            ' InvalidCastException, so these columns must hold numbers.
            TotalEmployee = DRPromotionData("totalemployee").ToString()
            MaleEmployee = DRPromotionData("maleemployee").ToString()
            FemaleEmployee = DRPromotionData("femaleemployee").ToString()
            NonMinorityEmployee = DRPromotionData("nonminorityemployee").ToString()
            MinorityEmployee = DRPromotionData("minorityemployee").ToString()

            Promoted_BlackorAfricanAmerican_B_2 = DRPromotionData("Promotion_BlackorAfricanAmerican_B_2").ToString()
            Promoted_HispanicorLatino_H_2 = DRPromotionData("Promotion_HispanicorLatino_H_2").ToString()
            Promoted_AsianPacificIslander_A_2 = DRPromotionData("Promotion_AsianPacificIslander_A_2").ToString()
            Promoted_NativeHawaiian_I_2 = DRPromotionData("Promotion_NativeHawaiian_I_2").ToString()
            Promoted_AmericanIndian_AlaskanNative_N_2 = DRPromotionData("Promotion_AmericanIndian_AlaskanNative_N_2").ToString()
            Promoted_TwoorMoreRaces_T_2 = DRPromotionData("Promotion_TwoorMoreRaces_T_2").ToString()


            ' Resetting to "0" on each pass means every tab ends with zero promotions, and the
            ' helper calls below receive zero for every promotion argument.
            TotalApplicant = "0"
            MaleApplicant = "0"
            FemaleApplicant = "0"
            NonMinorityApplicant = "0"
            MinorityApplicant = "0"


            ' The zeros are written into the row rather than straight to the controls, because the
            ' controls are filled from the row further down. The row columns therefore hold the
            ' string "0".
            DRPromotionData("totalpromotion") = TotalApplicant
            DRPromotionData("malepromotion") = MaleApplicant
            DRPromotionData("femalepromotion") = FemaleApplicant
            DRPromotionData("nonminoritypromotion") = NonMinorityApplicant
            DRPromotionData("minoritypromotion") = MinorityApplicant

            ' The per-race promoted columns are zeroed in the row too, and their text boxes are
            ' filled from these same columns below.
            DRPromotionData("Promoted_BlackorAfricanAmerican_B_2") = "0"
            DRPromotionData("Promoted_HispanicorLatino_H_2") = "0"
            DRPromotionData("Promoted_AsianPacificIslander_A_2") = "0"
            DRPromotionData("Promoted_NativeHawaiian_I_2") = "0"
            DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2") = "0"
            DRPromotionData("Promoted_TwoorMoreRaces_T_2") = "0"

            ' The percentages depend only on employee counts: the total comes first and the group
            ' count second. They come out the same as before the reset and are recomputed only so
            ' the row and labels stay consistent.
            DRPromotionData("malepromotionpercentage") = AAPFunctions.Percentage(CInt(TotalEmployee), CInt(MaleEmployee))
            DRPromotionData("femalepromotionpercentage") = AAPFunctions.Percentage(CInt(TotalEmployee), CInt(FemaleEmployee))
            DRPromotionData("nonminoritypromotionpercentage") = AAPFunctions.Percentage(CInt(TotalEmployee), CInt(NonMinorityEmployee))
            DRPromotionData("minoritypromotionpercentage") = AAPFunctions.Percentage(CInt(TotalEmployee), CInt(MinorityEmployee))

            ' Each rate takes a group's employee count and then its promotion count. The promotion
            ' count is now always zero, so these reflect a zero-promotion state.
            DRPromotionData("totalrateofpromotion") = AAPFunctions.RateofSubmission(CInt(TotalEmployee), CInt(TotalApplicant))
            DRPromotionData("malerateofpromotion") = AAPFunctions.RateofSubmission(CInt(MaleEmployee), CInt(MaleApplicant))
            DRPromotionData("femalerateofpromotion") = AAPFunctions.RateofSubmission(CInt(FemaleEmployee), CInt(FemaleApplicant))
            DRPromotionData("nonminorityrateofpromotion") = AAPFunctions.RateofSubmission(CInt(NonMinorityEmployee), CInt(NonMinorityApplicant))
            DRPromotionData("minorityrateofpromotion") = AAPFunctions.RateofSubmission(CInt(MinorityEmployee), CInt(MinorityApplicant))

            ' ImpactRatio takes both groups' employee counts, then both groups' promotion counts.
            ' The first call compares male with female, and the second compares non-minority with
            ' minority.
            DRPromotionData("impactratio1") = AAPFunctions.ImpactRatio(CInt(MaleEmployee), CInt(FemaleEmployee), CInt(MaleApplicant), CInt(FemaleApplicant))
            DRPromotionData("impactratio2") = AAPFunctions.ImpactRatio(CInt(NonMinorityEmployee), CInt(MinorityEmployee), CInt(NonMinorityApplicant), CInt(MinorityApplicant))

            ' Each test gets the total and the two group employee counts, followed by the matching
            ' total and group promotion counts in the same order.
            DRPromotionData("standarddeviation1") = AAPFunctions.TwoStandardDeviationTest(CInt(TotalEmployee), CInt(MaleEmployee), CInt(FemaleEmployee), CInt(TotalApplicant), CInt(MaleApplicant), CInt(FemaleApplicant))
            DRPromotionData("standarddeviation2") = AAPFunctions.TwoStandardDeviationTest(CInt(TotalEmployee), CInt(NonMinorityEmployee), CInt(MinorityEmployee), CInt(TotalApplicant), CInt(NonMinorityApplicant), CInt(MinorityApplicant))


            ' The tab's first child is cast to TabControlPanel, and CType throws
            ' InvalidCastException if it is another type. Controls.Item(name) returns Nothing when
            ' no child has that key, and the Text assignments below would then throw
            ' NullReferenceException, so each panel must contain every control named here.
            Dim txtTotalEmployee As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("totalemployee")
            Dim lbl_male_noofemployee As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_male_noofemployee")
            Dim txtFemaleEmployee As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("femaleemployee")
            Dim lbl_non_minoritynoofemployee As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_non_minoritynoofemployee")
            Dim txtMinorityEmployee As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("minorityemployee")

            Dim totalpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("totalpromotion")
            Dim lbl_male_noofpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_male_noofpromotion")
            Dim femalepromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("femalepromotion")
            Dim lbl_non_minority_noofpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_non_minority_noofpromotion")
            Dim minoritypromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("minoritypromotion")

            Dim Promoted_BlackorAfricanAmerican_B_2_txt As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("Promoted_BlackorAfricanAmerican_B_2")
            Dim Promoted_HispanicorLatino_H_2_txt As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("Promoted_HispanicorLatino_H_2")
            Dim Promoted_AsianPacificIslander_A_2_txt As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("Promoted_AsianPacificIslander_A_2")
            Dim Promoted_NativeHawaiian_I_2_txt As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("Promoted_NativeHawaiian_I_2")
            Dim Promoted_AmericanIndian_AlaskanNative_N_2_txt As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("Promoted_AmericanIndian_AlaskanNative_N_2")
            Dim Promoted_TwoorMoreRaces_T_2_txt As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("Promoted_TwoorMoreRaces_T_2")

            Dim lbl_male_promotionpercentage As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_male_promotionpercentage")
            Dim lbl_female_promotionpercentage As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_female_promotionpercentage")
            Dim lbl_nonminoritypromotionpercentage As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_nonminoritypromotionpercentage")
            Dim lbl_minoritypromotionpercentage As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_minoritypromotionpercentage")

            Dim lbl_total_rateofpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_total_rateofpromotion")
            Dim lbl_male_rateofpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_male_rateofpromotion")
            Dim lbl_femalerateofpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_femalerateofpromotion")
            Dim lbl_nonminorityrateofpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_nonminorityrateofpromotion")
            Dim lbl_minorityrateofpromotion As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_minorityrateofpromotion")

            Dim lbl_impact_ratio_1 As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_impact_ratio_1")
            Dim lbl_impact_ratio_2 As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_impact_ratio_2")
            Dim lbl_standarddeviation_1 As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_standarddeviation_1")
            Dim lbl_standarddeviation_2 As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_standarddeviation_2")

            Dim lbl_Female_FisherExactTest As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_Female_FisherExactTest")
            Dim lbl_Min_FisherExactTest As Control = CType(ctrl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls.Item("lbl_Min_FisherExactTest")

            ' Text is assigned from the row's Object values through implicit conversion, which the
            ' language allows only with Option Strict Off. The labels therefore show exactly what
            ' was stored above, including the zeros.
            txtTotalEmployee.Text = DRPromotionData("totalemployee")
            lbl_male_noofemployee.Text = DRPromotionData("maleemployee")
            txtFemaleEmployee.Text = DRPromotionData("femaleemployee")
            lbl_non_minoritynoofemployee.Text = DRPromotionData("nonminorityemployee")
            txtMinorityEmployee.Text = DRPromotionData("minorityemployee")

            totalpromotion.Text = DRPromotionData("totalpromotion")
            lbl_male_noofpromotion.Text = DRPromotionData("malepromotion")
            femalepromotion.Text = DRPromotionData("femalepromotion")
            lbl_non_minority_noofpromotion.Text = DRPromotionData("nonminoritypromotion")
            minoritypromotion.Text = DRPromotionData("minoritypromotion")

            Promoted_BlackorAfricanAmerican_B_2_txt.Text = DRPromotionData("Promoted_BlackorAfricanAmerican_B_2")
            Promoted_HispanicorLatino_H_2_txt.Text = DRPromotionData("Promoted_HispanicorLatino_H_2")
            Promoted_AsianPacificIslander_A_2_txt.Text = DRPromotionData("Promoted_AsianPacificIslander_A_2")
            Promoted_NativeHawaiian_I_2_txt.Text = DRPromotionData("Promoted_NativeHawaiian_I_2")
            Promoted_AmericanIndian_AlaskanNative_N_2_txt.Text = DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2")
            Promoted_TwoorMoreRaces_T_2_txt.Text = DRPromotionData("Promoted_TwoorMoreRaces_T_2")

            lbl_male_promotionpercentage.Text = DRPromotionData("malepromotionpercentage")
            lbl_female_promotionpercentage.Text = DRPromotionData("femalepromotionpercentage")
            lbl_nonminoritypromotionpercentage.Text = DRPromotionData("nonminoritypromotionpercentage")
            lbl_minoritypromotionpercentage.Text = DRPromotionData("minoritypromotionpercentage")

            lbl_total_rateofpromotion.Text = DRPromotionData("totalrateofpromotion")
            lbl_male_rateofpromotion.Text = DRPromotionData("malerateofpromotion")
            lbl_femalerateofpromotion.Text = DRPromotionData("femalerateofpromotion")
            lbl_nonminorityrateofpromotion.Text = DRPromotionData("nonminorityrateofpromotion")
            lbl_minorityrateofpromotion.Text = DRPromotionData("minorityrateofpromotion")

            lbl_impact_ratio_1.Text = DRPromotionData("impactratio1")
            lbl_impact_ratio_2.Text = DRPromotionData("impactratio2")
            lbl_standarddeviation_1.Text = DRPromotionData("standarddeviation1")
            lbl_standarddeviation_2.Text = DRPromotionData("standarddeviation2")

            ' The Fisher exact labels get strNaN directly. No row column is written for them here,
            ' so they are not recomputed from the reset counts.
            lbl_Female_FisherExactTest.Text = strNaN
            lbl_Min_FisherExactTest.Text = strNaN
            ' Calls the txt_Leave handler directly with the total-employee control as sender, once
            ' per tab after its controls are filled. Whatever that handler does on leaving the box
            ' then runs against the fresh values.
            txt_Leave(txtTotalEmployee, New System.EventArgs())
        Next
        log.Debug("<<")

    End Sub

    ''' <summary>
    ''' Hover feedback shows the ClearAllActivity2 image while the pointer is over the button.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseEnter
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.Resources.ClearAllActivity2
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Restores ClearAllActivity1 when the pointer leaves, pairing with the MouseEnter handler.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseLeave
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.Resources.ClearAllActivity1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens the promotion impact report built with the parameterless constructor.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")
        Try

            ' The report window opens only when blank.gif exists under the startup folder.
            ' Otherwise a message is shown and no report form is created.
            If System.IO.File.Exists(Application.StartupPath + "\\images\\blank.gif") Then
                Dim objPromotion As Frm_Report_ImpactAnalysisPromotion = New Frm_Report_ImpactAnalysisPromotion()
                ' Setting MdiParent to this form's own parent opens the report as a sibling in the
                ' same MDI container, not as a child of this form.
                objPromotion.MdiParent = Me.MdiParent
                objPromotion.Show()
            Else
                MsgBox("File '" + Application.StartupPath + "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If

        Catch ex As Exception

            ' Exceptions from building or showing the report are caught here. The message text is
            ' checked by CrystalReportesEngineMessageError, and a recognized message produces the
            ' install prompt; any other message is shown as it is.
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If

        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Same steps as the summary handler; the only difference is the report constructor overload.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")
        Try

            If System.IO.File.Exists(Application.StartupPath + "\\images\\blank.gif") Then
                ' Passing 0 selects the report form's constructor overload that takes an argument,
                ' and that overload decides what the argument changes.
                Dim objPromotion As Frm_Report_ImpactAnalysisPromotion = New Frm_Report_ImpactAnalysisPromotion(0)
                objPromotion.MdiParent = Me.MdiParent
                objPromotion.Show()
            Else
                MsgBox("File '" + Application.StartupPath + "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If

        Catch ex As Exception

            ' Same exception handling as the summary menu: a recognized Crystal Reports engine
            ' message gives the install prompt, and anything else is shown unchanged.
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If

        End Try
        log.Debug("<<")
    End Sub
End Class
