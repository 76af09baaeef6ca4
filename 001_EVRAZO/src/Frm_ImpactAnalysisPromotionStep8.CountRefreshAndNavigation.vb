' Recounts each job group's workforce from the employee table, merges those counts with the
' promotion figures already held in DSPromotionData, and shows the result in one panel per job
' group. ResetValueInControls runs the query and calls FillValueInControl once for each promotion
' row whose job group is in the query result. FillValueInControl writes raw counts and
' AAPFunctions results into the shared row DRPromotionData, then copies them into that group's
' controls. The two picture-box handlers move to the previous or next step form; the forward one
' first runs CheckYourData, which only warns. Change_Color turns a label red when its number is
' below 80.
Imports Jet.OleDb
Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild
    ''' <summary>
    ''' Writes one job group's counts into its DSPromotionData row, derives the statistics, then
    ''' mirrors the row into the controls of panel child number inc. The promotion parameters run
    ''' female, male, minority, non-minority, unlike the employee parameters, so callers must follow
    ''' the signature order. The *_Total arguments land in the Promotion_*_2 columns and the
    ''' Promoted_* arguments in the Promoted_*_2 columns.
    ''' </summary>
    Sub FillValueInControl(ByVal JobGroupCode As String, ByVal inc As Integer, totalemployee As Double, ByVal maleemployee As Double, _
                           ByVal femaleemployee As Double, ByVal nonminorityemployee As Double, ByVal minorityemployee As Double, _
                           totalpromotion As Double, ByVal femalepromotion As Double, ByVal malepromotion As Double, _
                           ByVal minoritypromotion As Double, ByVal nonminoritypromotion As Double, _
                           ByVal Promoted_BlackorAfricanAmerican_B_2 As Integer, ByVal Promoted_HispanicorLatino_H_2 As Integer, ByVal Promoted_AsianPacificIslander_A_2 As Integer, _
                           ByVal Promoted_NativeHawaiian_I_2 As Integer, ByVal Promoted_AmericanIndian_AlaskanNative_N_2 As Integer, ByVal Promoted_TwoorMoreRaces_T_2 As Integer, _
                           ByVal B_Total As Integer, ByVal H_Total As Integer, ByVal A_Total As Integer, _
                           ByVal I_Total As Integer, ByVal N_Total As Integer, ByVal T_Total As Integer)

        log.Debug(">>")

        ' Apostrophes are doubled so the filter string stays valid for codes that contain a quote.
        ' Indexing (0) needs at least one matching row; a code missing from the table throws
        ' instead of being skipped.
        DRPromotionData = DSPromotionData.Tables(0).Select(String.Format("JobGroupCode='{0}'", Replace(JobGroupCode, "'", "''")), "")(0)
        ' Workforce counts come from the caller (the employee query in ResetValueInControls),
        ' replacing whatever the row held before.
        DRPromotionData("totalemployee") = totalemployee
        DRPromotionData("maleemployee") = maleemployee
        DRPromotionData("femaleemployee") = femaleemployee
        DRPromotionData("nonminorityemployee") = nonminorityemployee
        DRPromotionData("minorityemployee") = minorityemployee

        ' Promotion counts are written back unchanged; in ResetValueInControls they are read from
        ' this same row, so only the derived columns really change.
        DRPromotionData("totalpromotion") = totalpromotion
        DRPromotionData("malepromotion") = malepromotion
        DRPromotionData("femalepromotion") = femalepromotion
        DRPromotionData("nonminoritypromotion") = nonminoritypromotion
        DRPromotionData("minoritypromotion") = minoritypromotion

        ' The per-race workforce counts go into the Promotion_*_2 columns, which CheckYourData
        ' later treats as the upper limit for the matching Promoted_*_2 columns.
        DRPromotionData("Promotion_BlackorAfricanAmerican_B_2") = B_Total
        DRPromotionData("Promotion_HispanicorLatino_H_2") = H_Total
        DRPromotionData("Promotion_AsianPacificIslander_A_2") = A_Total
        DRPromotionData("Promotion_NativeHawaiian_I_2") = I_Total
        DRPromotionData("Promotion_AmericanIndian_AlaskanNative_N_2") = N_Total
        DRPromotionData("Promotion_TwoorMoreRaces_T_2") = T_Total
        DRPromotionData("Promoted_BlackorAfricanAmerican_B_2") = Promoted_BlackorAfricanAmerican_B_2
        DRPromotionData("Promoted_HispanicorLatino_H_2") = Promoted_HispanicorLatino_H_2
        DRPromotionData("Promoted_AsianPacificIslander_A_2") = Promoted_AsianPacificIslander_A_2
        DRPromotionData("Promoted_NativeHawaiian_I_2") = Promoted_NativeHawaiian_I_2
        DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2") = Promoted_AmericanIndian_AlaskanNative_N_2
        DRPromotionData("Promoted_TwoorMoreRaces_T_2") = Promoted_TwoorMoreRaces_T_2

        ' The derived columns must be written after the raw counts above; the controls below read
        ' them back from the row, not from these calls.
        DRPromotionData("malepromotionpercentage") = AAPFunctions.Percentage(totalemployee, maleemployee)
        DRPromotionData("femalepromotionpercentage") = AAPFunctions.Percentage(totalemployee, femaleemployee)
        DRPromotionData("nonminoritypromotionpercentage") = AAPFunctions.Percentage(totalemployee, nonminorityemployee)
        DRPromotionData("minoritypromotionpercentage") = AAPFunctions.Percentage(totalemployee, minorityemployee)
        ' Each rate pairs a group's employee count with that group's promotion count, e.g.
        ' maleemployee with malepromotion.
        DRPromotionData("totalrateofpromotion") = AAPFunctions.RateofSubmission(totalemployee, totalpromotion)
        DRPromotionData("malerateofpromotion") = AAPFunctions.RateofSubmission(maleemployee, malepromotion)
        DRPromotionData("femalerateofpromotion") = AAPFunctions.RateofSubmission(femaleemployee, femalepromotion)
        DRPromotionData("nonminorityrateofpromotion") = AAPFunctions.RateofSubmission(nonminorityemployee, nonminoritypromotion)
        DRPromotionData("minorityrateofpromotion") = AAPFunctions.RateofSubmission(minorityemployee, minoritypromotion)
        ' Argument order matters: the male (or non-minority) employee and promotion counts come
        ' first and the female (or minority) counts second.
        DRPromotionData("impactratio1") = AAPFunctions.ImpactRatio(maleemployee, femaleemployee, malepromotion, femalepromotion)
        DRPromotionData("impactratio2") = AAPFunctions.ImpactRatio(nonminorityemployee, minorityemployee, nonminoritypromotion, minoritypromotion)
        ' Both tests use the same overall totals and differ only in which pair of groups is
        ' compared.
        DRPromotionData("standarddeviation1") = AAPFunctions.TwoStandardDeviationTest(totalemployee, maleemployee, femaleemployee, totalpromotion, malepromotion, femalepromotion)
        DRPromotionData("standarddeviation2") = AAPFunctions.TwoStandardDeviationTest(totalemployee, nonminorityemployee, minorityemployee, totalpromotion, nonminoritypromotion, minoritypromotion)

        ' Every control is found by name inside the first child of panel child inc, so panel order
        ' must follow DSPromotionData row order. A name missing from that container gives Nothing,
        ' and the later .Text assignment then throws.
        Dim Txt_Totalemployee As Control = pnlMain.Controls(inc).Controls(0).Controls("totalemployee")
        ' Several lookups use names that differ from the row column names (lbl_male_noofemployee
        ' for maleemployee, and so on), so renaming a designer control means changing the string
        ' here too.
        Dim Txt_Maleemployee As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_male_noofemployee")
        Dim Txt_Femaleemployee As Control = pnlMain.Controls(inc).Controls(0).Controls("femaleemployee")
        Dim Txt_nonminorityemployee As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_non_minoritynoofemployee")
        Dim Txt_Minorityemployee As Control = pnlMain.Controls(inc).Controls(0).Controls("minorityemployee")
        Dim Txt_Totalpromotion As Control = pnlMain.Controls(inc).Controls(0).Controls("totalpromotion")
        Dim Txt_Malepromotion As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_male_noofpromotion")
        Dim Txt_Femalepromotion As Control = pnlMain.Controls(inc).Controls(0).Controls("femalepromotion")
        Dim Txt_nonminoritypromotion As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_non_minority_noofpromotion")
        Dim Txt_Minoritypromotion As Control = pnlMain.Controls(inc).Controls(0).Controls("minoritypromotion")
        Dim lbl_malepromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_male_promotionpercentage")
        Dim lbl_femalepromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_female_promotionpercentage")
        Dim lbl_nonminoritypromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_nonminoritypromotionpercentage")
        Dim lbl_minoritypromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_minoritypromotionpercentage")
        Dim lbl_totalpromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_total_rateofpromotion")
        Dim lbl_malepromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_male_rateofpromotion")
        Dim lbl_femalepromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_femalerateofpromotion")
        Dim lbl_nonminoritypromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_nonminorityrateofpromotion")
        Dim lbl_minoritypromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_minorityrateofpromotion")
        Dim lbl_impact_ratio1 As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_impact_ratio_1")
        Dim lbl_impact_ratio2 As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_impact_ratio_2")
        Dim lbl_std_dev1 As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_standarddeviation_1")
        Dim lbl_std_dev2 As Control = pnlMain.Controls(inc).Controls(0).Controls("lbl_standarddeviation_2")
        Dim Txt_PromotionBlackorAfricanAmericanB As Control = pnlMain.Controls(inc).Controls(0).Controls("Promotion_BlackorAfricanAmerican_B_2")
        Dim Txt_PromotionHispanicorLatinoH As Control = pnlMain.Controls(inc).Controls(0).Controls("Promotion_HispanicorLatino_H_2")
        Dim Txt_PromotionAsianPacificIslanderA As Control = pnlMain.Controls(inc).Controls(0).Controls("Promotion_AsianPacificIslander_A_2")
        Dim Txt_PromotionNativeHawaiianI As Control = pnlMain.Controls(inc).Controls(0).Controls("Promotion_NativeHawaiian_I_2")
        Dim Txt_PromotionAmericanIndianAlaskanNativeN As Control = pnlMain.Controls(inc).Controls(0).Controls("Promotion_AmericanIndian_AlaskanNative_N_2")

        Dim Txt_PromotionTwoorMoreRacesT As Control = pnlMain.Controls(inc).Controls(0).Controls("Promotion_TwoorMoreRaces_T_2")
        Dim Txt_PromotedBlackorAfricanAmericanB As Control = pnlMain.Controls(inc).Controls(0).Controls("Promoted_BlackorAfricanAmerican_B_2")
        Dim Txt_PromotedHispanicorLatinoH As Control = pnlMain.Controls(inc).Controls(0).Controls("Promoted_HispanicorLatino_H_2")
        Dim Txt_PromotedAsianPacificIslanderA As Control = pnlMain.Controls(inc).Controls(0).Controls("Promoted_AsianPacificIslander_A_2")
        Dim Txt_PromotedNativeHawaiianI As Control = pnlMain.Controls(inc).Controls(0).Controls("Promoted_NativeHawaiian_I_2")
        Dim Txt_PromotedAmericanIndianAlaskanNativeN As Control = pnlMain.Controls(inc).Controls(0).Controls("Promoted_AmericanIndian_AlaskanNative_N_2")
        Dim Txt_PromotedTwoorMoreRacesT As Control = pnlMain.Controls(inc).Controls(0).Controls("Promoted_TwoorMoreRaces_T_2")

        ' Text is taken from the row rather than the parameters, so the display shows the values
        ' as stored in the row's columns.
        Txt_Totalemployee.Text = DRPromotionData("totalemployee")
        Txt_Maleemployee.Text = DRPromotionData("maleemployee")
        Txt_Femaleemployee.Text = DRPromotionData("femaleemployee")
        Txt_nonminorityemployee.Text = DRPromotionData("nonminorityemployee")
        Txt_Minorityemployee.Text = DRPromotionData("minorityemployee")
        Txt_Totalpromotion.Text = DRPromotionData("totalpromotion")
        Txt_Malepromotion.Text = DRPromotionData("malepromotion")
        Txt_Femalepromotion.Text = DRPromotionData("femalepromotion")
        Txt_nonminoritypromotion.Text = DRPromotionData("nonminoritypromotion")
        Txt_Minoritypromotion.Text = DRPromotionData("minoritypromotion")

        ' These labels may have Change_Color attached through lbl_impact_ratio_TextChanged, in
        ' which case setting Text recolors them at once.
        lbl_malepromotionpercentage.Text = DRPromotionData("malepromotionpercentage")
        lbl_femalepromotionpercentage.Text = DRPromotionData("femalepromotionpercentage")
        lbl_nonminoritypromotionpercentage.Text = DRPromotionData("nonminoritypromotionpercentage")
        lbl_minoritypromotionpercentage.Text = DRPromotionData("minoritypromotionpercentage")
        lbl_totalpromotionrate.Text = DRPromotionData("totalrateofpromotion")
        lbl_malepromotionrate.Text = DRPromotionData("malerateofpromotion")
        lbl_femalepromotionrate.Text = DRPromotionData("femalerateofpromotion")
        lbl_nonminoritypromotionrate.Text = DRPromotionData("nonminorityrateofpromotion")
        lbl_minoritypromotionrate.Text = DRPromotionData("minorityrateofpromotion")
        lbl_impact_ratio1.Text = DRPromotionData("impactratio1")
        lbl_impact_ratio2.Text = DRPromotionData("impactratio2")
        lbl_std_dev1.Text = DRPromotionData("standarddeviation1")
        lbl_std_dev2.Text = DRPromotionData("standarddeviation2")

        ' Per-race workforce counts (row 1) go into the Promotion_* controls; the per-race
        ' promoted counts (row 2) follow below.
        Txt_PromotionBlackorAfricanAmericanB.Text = DRPromotionData("Promotion_BlackorAfricanAmerican_B_2")
        Txt_PromotionHispanicorLatinoH.Text = DRPromotionData("Promotion_HispanicorLatino_H_2")
        Txt_PromotionAsianPacificIslanderA.Text = DRPromotionData("Promotion_AsianPacificIslander_A_2")
        Txt_PromotionNativeHawaiianI.Text = DRPromotionData("Promotion_NativeHawaiian_I_2")
        Txt_PromotionAmericanIndianAlaskanNativeN.Text = DRPromotionData("Promotion_AmericanIndian_AlaskanNative_N_2")
        Txt_PromotionTwoorMoreRacesT.Text = DRPromotionData("Promotion_TwoorMoreRaces_T_2")

        Txt_PromotedBlackorAfricanAmericanB.Text = DRPromotionData("Promoted_BlackorAfricanAmerican_B_2")
        Txt_PromotedHispanicorLatinoH.Text = DRPromotionData("Promoted_HispanicorLatino_H_2")
        Txt_PromotedAsianPacificIslanderA.Text = DRPromotionData("Promoted_AsianPacificIslander_A_2")
        Txt_PromotedNativeHawaiianI.Text = DRPromotionData("Promoted_NativeHawaiian_I_2")
        Txt_PromotedAmericanIndianAlaskanNativeN.Text = DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2")
        Txt_PromotedTwoorMoreRacesT.Text = DRPromotionData("Promoted_TwoorMoreRaces_T_2")

        ' Runs txt_Leave against the total-employee control, as if that control had lost focus.
        Call txt_Leave(Txt_Totalemployee, New EventArgs)
        ' The flag is set after every successful fill; ResetValueInControls leaves it unchanged
        ' when no row matched.
        Impact_Promotion = True
        log.Debug("<<")

    End Sub
    ''' <summary>
    ''' Refreshes every job group panel with fresh employee counts while keeping the promotion
    ''' counts already entered in DSPromotionData.
    ''' </summary>
    Sub ResetValueInControls()
        log.Debug(">>")
        ' A derived table lists each distinct job group whose employees are not marked 'X' in
        ' Emp_CorporateInit. For each group, correlated COUNT subqueries count employees by gender
        ' and by race code. MinTotal counts race codes other than W, so NMiTotal plus MinTotal can
        ' be lower than Emptotal when Emp_Race is Null. I_Total counts race code P, not I.
        Dim objDA As New EVRAZO_CONNECTION.ADAPTER("SELECT *, (Select Count(*) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as Emptotal, (Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('M') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MalTotal, (Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as FemTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as NMiTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MinTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('B') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as B_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('H') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as H_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('A') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as A_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('P') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as I_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('N') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as N_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('T') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as T_Total FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode; ]. AS JGCode", Frm_MDI.DB_LOCATION)
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim inc As Integer = 0, str As String

        ' If the adapter returns Nothing, the guard below skips the whole refresh and leaves the
        ' controls as they were.
        ds = objDA.RETURN_FILLED_DATASET
        If Not DSPromotionData Is Nothing And Not ds Is Nothing Then
            If DSPromotionData.Tables.Count > 0 And ds.Tables.Count > 0 Then
                With DSPromotionData.Tables(0)
                    ' Inside this inner With, .Select refers to the query result ds.Tables(0), not
                    ' the outer DSPromotionData table.
                    With ds.Tables(0)
                        For Each dr1 As DataRow In DSPromotionData.Tables(0).Rows
                            ' Doubling quotes keeps the JCode filter valid for job group codes
                            ' that contain an apostrophe.
                            str = Replace(dr1("JobGroupCode"), "'", "''")
                            ' A promotion row whose job group no longer has any non-'X' employees
                            ' is skipped, and its panel keeps its old values.
                            If .Select(String.Format("JCode='{0}'", str), "").Length > 0 Then
                                dr = .Select(String.Format("JCode='{0}'", str), "")(0)
                                ' Employee counts come from the query row dr; promotion and
                                ' promoted counts come from the existing row dr1.
                                ' FillValueInControl then finds dr1 again by its job group code.
                                FillValueInControl(dr1("JobGroupCode"), inc, dr("Emptotal"), dr("MalTotal"), dr("FemTotal"), dr("NMiTotal"), dr("MinTotal"), dr1("totalpromotion"), dr1("femalepromotion"), dr1("malepromotion"), dr1("minoritypromotion"), dr1("nonminoritypromotion"), dr1("Promoted_BlackorAfricanAmerican_B_2"), dr1("Promoted_HispanicorLatino_H_2"), dr1("Promoted_AsianPacificIslander_A_2"), dr1("Promoted_NativeHawaiian_I_2"), dr1("Promoted_AmericanIndian_AlaskanNative_N_2"), dr1("Promoted_TwoorMoreRaces_T_2"), dr("B_Total"), dr("H_Total"), dr("A_Total"), dr("I_Total"), dr("N_Total"), dr("T_Total"))
                            End If
                            ' inc grows for every row, matched or not, so it stays equal to the
                            ' row's position and points at the matching panel child.
                            Inc += 1
                        Next
                    End With
                End With
            End If
        End If
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Goes back to the hiring step form after saving.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        ' Moving focus raises Leave on the control that had it, so an edit in progress is handled
        ' before IsTimeToSaveData runs.
        PictureBox4.Focus()
        Call IsTimeToSaveData()
        Dim FRMNAME As New Frm_AdvImpactAnalysisHiringStep7
        ' The new form takes this form's MDI parent before Close runs, so it opens in the same MDI
        ' container.
        FRMNAME.MdiParent = Me.MdiParent
        Me.Close()
        FRMNAME.Show()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Goes forward to the termination step after saving; the data check only warns and never
    ''' cancels the move.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        PictureBox5.Focus()
        Call IsTimeToSaveData()
        ' Runs after the save, so a flagged row has already been saved before the user sees the
        ' warning.
        Call CheckYourData()
        Dim FRMNAME As New Frm_ImpactAnalysisTermination_MostFavored
        FRMNAME.MdiParent = Me.MdiParent
        Me.Close()
        FRMNAME.Show()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Warns once if any job group has a row-2 count above its row-1 count, for the totals, the
    ''' four groups or any of the six race columns.
    ''' </summary>
    Private Sub CheckYourData()
        If Not DSPromotionData Is Nothing Then
            If DSPromotionData.Tables.Count > 0 Then
                For Each dr1 As DataRow In DSPromotionData.Tables(0).Rows
                    ' Example: totalpromotion 5 with totalemployee 4 fails, but 4 with 4 passes,
                    ' because only strictly greater values trip the check. Or is not
                    ' short-circuit, so every column in the row is read.
                    If dr1("totalpromotion") > dr1("totalemployee") Or _
                       dr1("malepromotion") > dr1("maleemployee") Or _
                       dr1("femalepromotion") > dr1("femaleemployee") Or _
                    dr1("nonminoritypromotion") > dr1("nonminorityemployee") Or _
                    dr1("minoritypromotion") > dr1("minorityemployee") Or _
                    dr1("Promoted_BlackorAfricanAmerican_B_2") > dr1("Promotion_BlackorAfricanAmerican_B_2") Or _
                    dr1("Promoted_HispanicorLatino_H_2") > dr1("Promotion_HispanicorLatino_H_2") Or _
                    dr1("Promoted_AsianPacificIslander_A_2") > dr1("Promotion_AsianPacificIslander_A_2") Or _
                    dr1("Promoted_NativeHawaiian_I_2") > dr1("Promotion_NativeHawaiian_I_2") Or _
                    dr1("Promoted_AmericanIndian_AlaskanNative_N_2") > dr1("Promotion_AmericanIndian_AlaskanNative_N_2") Or _
                    dr1("Promoted_TwoorMoreRaces_T_2") > dr1("Promotion_TwoorMoreRaces_T_2") Then
                        ' Exit For keeps the message to one dialog however many job groups fail,
                        ' and it does not say which group failed.
                        MsgBox("Please double check your data. For each job group, row 2 cannot be greater than row 1.")
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only for labels attached with AddHandler. The
    ''' sender is passed to a Label parameter, so it must be a Label.
    ''' </summary>
    Private Sub lbl_impact_ratio_TextChanged(sender As Object, e As EventArgs)
        Call Change_Color(sender)
    End Sub

    ''' <summary>
    ''' Colors a ratio label red below 80 and black otherwise. The text may end in a percent sign.
    ''' Text equal to strNaN stays black.
    ''' </summary>
    Function Change_Color(ByVal Sender As Label)
        log.Debug(">>")
        Dim i As Short
        ' The strNaN check comes first so that text is never converted to a number.
        If Sender.Text <> strNaN Then
            ' Example: "75.5%" gives i = 4, and Mid takes "75.5", which is below 80, so the label
            ' turns red.
            i = Sender.Text.IndexOf("%")
            Dim d As Double
            ' With no percent sign, i is -1 and the whole text is converted. For example "85"
            ' gives d = 85, so the label is black.
            If i > 0 Then
                d = Mid(Sender.Text, 1, i)
            Else
                d = Sender.Text
            End If
            ' Exactly 80 counts as passing and stays black.
            If d < 80 Then
                Sender.ForeColor = Color.Red
            Else
                Sender.ForeColor = Color.Black
            End If
        Else
            Sender.ForeColor = Color.Black
        End If
        log.Debug("<<")
    End Function
End Class
