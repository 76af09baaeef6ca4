' Recomputes and shows the promotion impact figures for each job group on this form, and moves
' between neighbouring forms. ResetValueInControls queries current employee headcounts per job
' group and pairs each with the promotion counts already held in DSPromotionData. It hands them to
' FillValueInControl, which writes counts and derived statistics into the shared DRPromotionData
' row and then into that job group's panel. A job group's panel is found by its position in
' pnlMain, so row order in DSPromotionData and child order in pnlMain must agree. The picture-box
' handlers save, may warn, then replace this MDI child with another form, and Change_Color turns
' ratio labels red below 80.
Imports EVRAZO.FUNCTIONS
Imports System.Math

Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits EVRAZO.MDIChild

    ''' <summary>
    ''' Writes one job group's figures into both its DataRow and its panel: raw counts first, then
    ''' derived values computed from them, then the controls are loaded from the row, so the row and
    ''' the screen end up holding the same values. inc is the index of the job group's panel inside
    ''' pnlMain.
    ''' </summary>
    Public Sub FillValueInControl(ByVal JobGroupCode As String, ByVal inc As Integer, ByVal totalemployee As Double, ByVal maleemployee As Double, ByVal femaleemployee As Double, ByVal nonminorityemployee As Double, ByVal minorityemployee As Double, ByVal totalpromotion As Double, ByVal femalepromotion As Double, ByVal malepromotion As Double, ByVal minoritypromotion As Double, ByVal nonminoritypromotion As Double, ByVal Promoted_BlackorAfricanAmerican_B_2 As Integer, ByVal Promoted_HispanicorLatino_H_2 As Integer, ByVal Promoted_AsianPacificIslander_A_2 As Integer, ByVal Promoted_NativeHawaiian_I_2 As Integer, ByVal Promoted_AmericanIndian_AlaskanNative_N_2 As Integer, ByVal Promoted_TwoorMoreRaces_T_2 As Integer, ByVal B_Total As Integer, ByVal H_Total As Integer, ByVal A_Total As Integer, ByVal I_Total As Integer, ByVal N_Total As Integer, ByVal T_Total As Integer)
        log.Debug(">>")
        ' JobGroupCode must exist in the table, because indexing the empty array from Select with
        ' (0) throws. Single quotes are doubled so that a code such as O'Neil stays one literal in
        ' the filter expression.
        DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode='" & Replace(JobGroupCode, "'", "''") & "'", "")(0)
        DRPromotionData("totalemployee") = totalemployee
        DRPromotionData("maleemployee") = maleemployee
        DRPromotionData("femaleemployee") = femaleemployee
        DRPromotionData("nonminorityemployee") = nonminorityemployee
        DRPromotionData("minorityemployee") = minorityemployee
        DRPromotionData("totalpromotion") = totalpromotion
        DRPromotionData("malepromotion") = malepromotion
        DRPromotionData("femalepromotion") = femalepromotion
        DRPromotionData("nonminoritypromotion") = nonminoritypromotion
        DRPromotionData("minoritypromotion") = minoritypromotion

        ' The Promotion_ columns receive the per-race employee headcounts (B_Total and so on),
        ' while the Promoted_ columns below receive the per-race promoted counts passed by the
        ' caller.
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

        ' These four percentage columns are each computed from totalemployee and one group's
        ' employee headcount; no promotion count is used here.
        DRPromotionData("malepromotionpercentage") = (AAPFunctions.Percentage(totalemployee, maleemployee))
        DRPromotionData("femalepromotionpercentage") = (AAPFunctions.Percentage(totalemployee, femaleemployee))
        DRPromotionData("nonminoritypromotionpercentage") = (AAPFunctions.Percentage(totalemployee, nonminorityemployee))
        DRPromotionData("minoritypromotionpercentage") = (AAPFunctions.Percentage(totalemployee, minorityemployee))

        ' Each rate pairs a group's employee pool with that same group's promoted count, e.g.
        ' maleemployee with malepromotion.
        DRPromotionData("totalrateofpromotion") = (AAPFunctions.RateofSubmission(totalemployee, totalpromotion))
        DRPromotionData("malerateofpromotion") = (AAPFunctions.RateofSubmission(maleemployee, malepromotion))
        DRPromotionData("femalerateofpromotion") = (AAPFunctions.RateofSubmission(femaleemployee, femalepromotion))
        DRPromotionData("nonminorityrateofpromotion") = (AAPFunctions.RateofSubmission(nonminorityemployee, nonminoritypromotion))
        DRPromotionData("minorityrateofpromotion") = (AAPFunctions.RateofSubmission(minorityemployee, minoritypromotion))

        ' Arguments are the two pools followed by their two promoted counts, in the same group
        ' order: male before female, nonminority before minority.
        DRPromotionData("impactratio1") = (AAPFunctions.ImpactRatio(maleemployee, femaleemployee, malepromotion, femalepromotion))
        DRPromotionData("impactratio2") = (AAPFunctions.ImpactRatio(nonminorityemployee, minorityemployee, nonminoritypromotion, minoritypromotion))

        ' Each test takes the overall totals plus both groups' pools and promoted counts, so
        ' totalemployee and totalpromotion feed both results.
        DRPromotionData("standarddeviation1") = (AAPFunctions.TwoStandardDeviationTest(totalemployee, maleemployee, femaleemployee, totalpromotion, malepromotion, femalepromotion))
        DRPromotionData("standarddeviation2") = (AAPFunctions.TwoStandardDeviationTest(totalemployee, nonminorityemployee, minorityemployee, totalpromotion, nonminoritypromotion, minoritypromotion))

        ' Panels are assumed to keep a fixed child layout: the container at Controls(0) holds the
        ' count boxes and result labels at indexes 11 to 33 in this order. Adding or reordering
        ' children in that container shifts these indexes.
        Dim Txt_Totalemployee As Control = pnlMain.Controls(inc).Controls(0).Controls(11)
        Dim Txt_Maleemployee As Control = pnlMain.Controls(inc).Controls(0).Controls(12)
        Dim Txt_Femaleemployee As Control = pnlMain.Controls(inc).Controls(0).Controls(13)
        Dim Txt_nonminorityemployee As Control = pnlMain.Controls(inc).Controls(0).Controls(14)
        Dim Txt_Minorityemployee As Control = pnlMain.Controls(inc).Controls(0).Controls(15)
        Dim Txt_Totalpromotion As Control = pnlMain.Controls(inc).Controls(0).Controls(16)
        Dim Txt_Malepromotion As Control = pnlMain.Controls(inc).Controls(0).Controls(17)
        Dim Txt_Femalepromotion As Control = pnlMain.Controls(inc).Controls(0).Controls(18)
        Dim Txt_nonminoritypromotion As Control = pnlMain.Controls(inc).Controls(0).Controls(19)
        Dim Txt_Minoritypromotion As Control = pnlMain.Controls(inc).Controls(0).Controls(20)
        Dim lbl_malepromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls(21)
        Dim lbl_femalepromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls(22)
        Dim lbl_nonminoritypromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls(23)
        Dim lbl_minoritypromotionpercentage As Control = pnlMain.Controls(inc).Controls(0).Controls(24)
        Dim lbl_totalpromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls(25)
        Dim lbl_malepromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls(26)
        Dim lbl_femalepromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls(27)
        Dim lbl_nonminoritypromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls(28)
        Dim lbl_minoritypromotionrate As Control = pnlMain.Controls(inc).Controls(0).Controls(29)
        Dim lbl_impact_ratio1 As Control = pnlMain.Controls(inc).Controls(0).Controls(30)
        Dim lbl_impact_ratio2 As Control = pnlMain.Controls(inc).Controls(0).Controls(31)
        Dim lbl_std_dev1 As Control = pnlMain.Controls(inc).Controls(0).Controls(32)
        Dim lbl_std_dev2 As Control = pnlMain.Controls(inc).Controls(0).Controls(33)

        ' The race boxes are looked up by name, so they must be named exactly after their DataRow
        ' columns.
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

        ' Each Text is set from the row value rather than from the argument, so any conversion
        ' applied when the row stored the value is what the user sees.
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

        ' Runs the Leave handler for the total box as if the user had just left it, so its
        ' processing also applies to values set from code.
        txt_Leave(Txt_Totalemployee, New System.EventArgs)

        ' Set after every refreshed row, whatever the values turned out to be.
        Impact_Promotion = True

        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Refreshes headcounts from the employee table while keeping the promotion counts already
    ''' entered for each job group.
    ''' </summary>
    Public Sub ResetValueInControls()
        log.Debug(">>")
        ' One row per distinct job group code, each with subquery counts of employees whose
        ' Emp_CorporateInit is not 'X' (UCase makes the test case-insensitive). Nonminority is
        ' race 'W' and minority is any other race. A null race matches neither, so with 10
        ' employees, 4 'W', 5 other and 1 blank, Emptotal is 10, NMiTotal 4 and MinTotal 5.
        ' I_Total counts race code 'P'.
        Dim Adapter As New EVRAZO_CONNECTION.ADAPTER("SELECT *, (Select Count(*) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as Emptotal, (Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('M') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MalTotal, (Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as FemTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as NMiTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MinTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('B') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as B_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('H') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as H_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('A') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as A_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('P') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as I_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('N') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as N_Total, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('T') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as T_Total FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode; ]. AS JGCode", Frm_MDI.DB_LOCATION)

        Dim DS_JobgropwithCounts As New DataSet
        DS_JobgropwithCounts = Adapter.RETURN_FILLED_DATASET

        Dim inc As Integer = 0
        Dim DRJGCode As DataRow
        Dim JGCode As String
        ' Nothing is refreshed if either dataset is missing or has no table.
        If Not DSPromotionData Is Nothing And Not DS_JobgropwithCounts Is Nothing Then
            If DSPromotionData.Tables.Count > 0 And DS_JobgropwithCounts.Tables.Count > 0 Then
                Dim Dt_Old As DataTable = DSPromotionData.Tables(0)
                Dim Dt_New As DataTable = DS_JobgropwithCounts.Tables(0)

                ' Rows are walked in DSPromotionData order, and inc tracks the matching panel in
                ' pnlMain.
                For Each Row_Old As DataRow In Dt_Old.Rows
                    JGCode = Row_Old("JobGroupCode")
                    JGCode = Replace(JGCode, "'", "''")
                    ' Job groups that no longer have any counted employees are skipped, so their
                    ' row and panel keep their previous values.
                    If Dt_New.Select("JCode='" & JGCode & "'", "").Length > 0 Then
                        DRJGCode = Dt_New.Select("JCode='" & JGCode & "'", "")(0)
                        ' Headcounts and race totals come from the fresh query (DRJGCode).
                        ' Overall, gender and minority promotion counts and per-race promoted
                        ' counts come from the existing row, so user entries survive the refresh.
                        FillValueInControl(Row_Old("JobGroupCode"), inc, DRJGCode.Item("Emptotal"), DRJGCode.Item("MalTotal"), DRJGCode.Item("FemTotal"), DRJGCode.Item("NMiTotal"), DRJGCode.Item("MinTotal"), Row_Old("totalpromotion"), Row_Old("femalepromotion"), Row_Old("malepromotion"), Row_Old("minoritypromotion"), Row_Old("nonminoritypromotion"), Row_Old("Promoted_BlackorAfricanAmerican_B_2"), Row_Old("Promoted_HispanicorLatino_H_2"), Row_Old("Promoted_AsianPacificIslander_A_2"), Row_Old("Promoted_NativeHawaiian_I_2"), Row_Old("Promoted_AmericanIndian_AlaskanNative_N_2"), Row_Old("Promoted_TwoorMoreRaces_T_2"), DRJGCode.Item("B_Total"), DRJGCode.Item("H_Total"), DRJGCode.Item("A_Total"), DRJGCode.Item("I_Total"), DRJGCode.Item("N_Total"), DRJGCode.Item("T_Total"))
                    End If
                    ' Incremented even for skipped rows, so the panel index stays aligned with the
                    ' row position.
                    inc += 1
                Next
            End If
        End If
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Goes back to the hiring analysis step after saving.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox4.Click
        log.Debug(">>")

        ' Moving focus here ends editing in the box that had focus, so its Leave processing runs
        ' before the save.
        PictureBox4.Focus()

        IsTimeToSaveData()

        ' MdiParent is read from this form before Close, so the new child joins the same MDI
        ' parent.
        Dim newMDIChild As New Frm_AdvImpactAnalysisHiringStep7
        newMDIChild.MdiParent = Me.MdiParent
        Me.Close()
        newMDIChild.Show()

        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Goes forward to the termination analysis after saving and checking that no promoted count
    ''' exceeds its employee pool.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox5.Click
        log.Debug(">>")

        PictureBox5.Focus()

        IsTimeToSaveData()

        ' Only one message is shown, however many job groups fail (Exit For), and navigation
        ' continues after it either way.
        If Not Me.DSPromotionData Is Nothing Then
            If Me.DSPromotionData.Tables.Count > 0 Then
                For Each Row As DataRow In DSPromotionData.Tables(0).Rows
                    ' For example, a row with maleemployee 3 and malepromotion 5 triggers the
                    ' message.
                    If Row("totalpromotion") > Row("totalemployee") Or Row("malepromotion") > Row("maleemployee") Or Row("femalepromotion") > Row("femaleemployee") Or Row("nonminoritypromotion") > Row("nonminorityemployee") Or Row("minoritypromotion") > Row("minorityemployee") Then
                        MsgBox("Please double check your data. For each job group, row 2 cannot be greater than row 1.")
                        Exit For
                    End If
                Next
            End If
        End If

        Dim newMDIChild As New Frm_ImpactAnalysisTermination
        newMDIChild.MdiParent = Me.MdiParent
        Me.Close()
        newMDIChild.Show()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The sender is passed on as a Label, so this handler only works for Label controls.
    ''' </summary>
    Private Sub lbl_impact_ratio_TextChanged(sender As System.Object, e As System.EventArgs)
        Change_Color(sender)
    End Sub
    ''' <summary>
    ''' Colours an impact ratio label: red when its numeric value is below 80, black otherwise or
    ''' when it shows strNaN.
    ''' </summary>
    Public Function Change_Color(Sender As Label)
        log.Debug(">>")
        If Sender.Text <> strNaN Then
            ' Any trailing percent sign is stripped before the comparison. For example, "75.5%"
            ' gives pos 4 and Mid returns "75.5", so 75.5 < 80 turns the label red. "85" has no
            ' sign, is used whole and stays black.
            Dim pos As Int16 = Sender.Text.IndexOf("%")
            Dim Text As Double
            If pos > 0 Then
                Text = Microsoft.VisualBasic.Mid(Sender.Text, 1, pos)
            Else
                Text = Sender.Text
            End If
            If Text < 80 Then
                Sender.ForeColor = Color.Red
            Else
                Sender.ForeColor = Color.Black
            End If
        Else
            ' A label showing strNaN has no number to compare, so it resets to black rather than
            ' keeping an earlier red.
            Sender.ForeColor = Color.Black
        End If

        log.Debug("<<")
    End Function
End Class
